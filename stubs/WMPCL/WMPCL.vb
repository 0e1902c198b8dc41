' Stand-in for WMPCL, the maker's own library, which is not to be had. Its members that W10MPCL also
' holds run W10MPCL's bodies.
Imports DevComponents.DotNetBar
Imports Microsoft.Win32

Namespace WMPCL
    Public Class FormSetting
        Inherits W10MPCL.FormSetting
    End Class

    Public Class MultiLanguage
        Inherits W10MPCL.MultiLanguage
    End Class

    Public Class ShowHelpTip
        ''' <summary>
        ''' The toast of W10MPCL; the two flags choose effects of the library's own toast that this
        ''' plain one does not have.
        ''' </summary>
        Public Shared Sub ShowToastNotification(form As Form, text As String, milliseconds As Integer, position As eToastPosition, flag1 As Boolean, flag2 As Boolean)
            W10MPCL.ShowHelpTip.ToastNotification(form, text, milliseconds, position)
        End Sub
    End Class

    Public Class RegistryPermission
        ''' <summary>
        ''' W7MPCL's permission change for a key written as "[HKEY_LOCAL_MACHINE\SOFTWARE]",
        ''' "hklm\software" or "hklm\software\", and for all its subkeys where asked.
        ''' </summary>
        Public Shared Function ChangeRegistryKeyPermission(keyPath As String, readAccessOnly As Boolean, includeSubKeys As Boolean) As Boolean
            Dim subKey As String = Nothing
            Dim hive As RegistryKey = W7MPCL.RegistryPath.Split(keyPath, subKey)
            If hive Is Nothing OrElse Not W7MPCL.RegistryPermission.ChangeRegistrKeyPermission(hive, subKey, readAccessOnly) Then Return False
            If includeSubKeys Then
                Using key As RegistryKey = hive.OpenSubKey(subKey)
                    For Each name As String In key.GetSubKeyNames
                        If Not ChangeRegistryKeyPermission(hive.Name & "\" & If(subKey = "", "", subKey & "\") & name, readAccessOnly, True) Then Return False
                    Next
                End Using
            End If
            Return True
        End Function
    End Class
End Namespace
