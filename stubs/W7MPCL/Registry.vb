' Part of the stand-in for W7MPCL, the maker's own library, which is not to be had: reading and
' writing settings, key permissions and the jump into the registry editor, on Mono's registry.
Imports Microsoft.Win32

Namespace W7MPCL
    Public Class MyClsREG_SZ
        ''' <summary>
        ''' The text of the value, or defaultValue where the key or the value is missing.
        ''' </summary>
        Public Shared Function GetRegValue(root As RegistryKey, subKey As String, valueName As String, defaultValue As String) As String
            Using key As RegistryKey = root.OpenSubKey(subKey)
                If key Is Nothing Then Return defaultValue
                Return CStr(key.GetValue(valueName, defaultValue))
            End Using
        End Function

        ''' <summary>
        ''' Writes the value as REG_SZ, creating the key where it is missing.
        ''' </summary>
        Public Shared Sub SetRegValue(root As RegistryKey, subKey As String, valueName As String, value As String)
            Using key As RegistryKey = root.CreateSubKey(subKey)
                key.SetValue(valueName, value, RegistryValueKind.String)
            End Using
        End Sub
    End Class

    Public Class RegistryPermission
        ''' <summary>
        ''' Mono's registry keeps no access lists, so there is no permission to change: True when the
        ''' key then opens for writing (for reading where readAccessOnly).
        ''' </summary>
        Public Shared Function ChangeRegistrKeyPermission(root As RegistryKey, subKey As String, readAccessOnly As Boolean) As Boolean
            Try
                Using key As RegistryKey = root.OpenSubKey(subKey, Not readAccessOnly)
                    Return key IsNot Nothing
                End Using
            Catch ex As Exception
                Return False
            End Try
        End Function
    End Class

    Public Class RegistryJump
        Private Const EditorSettings As String = "Software\Microsoft\Windows\CurrentVersion\Applets\Regedit"

        ''' <summary>
        ''' Opens the registry editor at the key (full or short hive name), and at the value where
        ''' one is named: the key becomes the editor's LastKey, the value name its argument.
        ''' </summary>
        Public Shared Sub RegEditJump(keyPath As String, valueName As String)
            Dim subKey As String = Nothing
            Dim hive As RegistryKey = RegistryPath.Split(keyPath, subKey)
            If hive Is Nothing Then Throw New ArgumentException("Not a registry key: " & keyPath)
            MyClsREG_SZ.SetRegValue(Registry.CurrentUser, EditorSettings, "LastKey", "Computer\" & hive.Name & If(subKey = "", "", "\" & subKey))
            Dim editor As New ProcessStartInfo("regedit.exe") With {.UseShellExecute = False}
            If valueName <> "" Then editor.Arguments = """" & valueName & """"
            Process.Start(editor)
        End Sub
    End Class
End Namespace
