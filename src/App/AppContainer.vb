Namespace App

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Module AppContainer

        Friend ReadOnly Property ApplicationInstance() As Global.My.MyApplication
            Get
                Return Global.My.Application
            End Get
        End Property
    End Module
End Namespace
