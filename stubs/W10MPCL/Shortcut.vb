' Part of the stand-in for W10MPCL, the maker's own library, which is not to be had.
Namespace W10MPCL
    Public Class Shortcut
        Public Shared Function CreateShortcut(shortcutPath As String, targetPath As String, arguments As String, iconPath As String, iconIndex As Integer, workingDirectory As String, description As String, hotKey As Keys, windowStyle As ProcessWindowStyle, runAsAdministrator As Boolean) As Boolean
            Throw New NotImplementedException
        End Function
    End Class
End Namespace
