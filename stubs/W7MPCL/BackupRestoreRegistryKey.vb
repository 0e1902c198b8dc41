' Part of the stand-in for W7MPCL, the maker's own library, which is not to be had: .reg files
' written and read as the Windows registry editor does.
Imports System.IO
Imports System.Text
Imports DevComponents.DotNetBar
Imports Microsoft.Win32

Namespace W7MPCL
    Public Class BackupRestoreRegistryKey
        Public Enum EnumBackupType
            BackupAll
        End Enum

        Private Const Header As String = "Windows Registry Editor Version 5.00"

        ''' <summary>
        ''' Writes the tree of the key, or of all five hives where keyPath is "", to a .reg file; done
        ''' when it returns. False when the key is missing or the file can't be written.
        ''' </summary>
        Public Shared Function ExportRegKey(fileName As String, keyPath As String, wait As Boolean) As Boolean
            If keyPath = "" Then Return WriteRegFile(fileName, RegistryPath.AllHives.Select(Function(hive) hive.Name).ToList, Nothing)
            Dim subKey As String = Nothing
            Dim root As RegistryKey = RegistryPath.Split(keyPath, subKey)
            Using key As RegistryKey = If(root Is Nothing, Nothing, TryOpen(root, subKey))
                If key Is Nothing Then Return False
            End Using
            Return WriteRegFile(fileName, {keyPath}, Nothing)
        End Function

        ''' <summary>
        ''' Writes a .reg file (also REGEDIT4) into the registry. False when the file can't be read, isn't
        ''' a registry file, or a line of it could not be written (the other lines still are).
        ''' </summary>
        Public Shared Function ImportRegKey(fileName As String) As Boolean
            Dim lines As String()
            Try
                lines = File.ReadAllLines(fileName)
            Catch ex As Exception
                Return False
            End Try
            If lines.Length = 0 OrElse (lines(0).Trim <> Header AndAlso lines(0).Trim <> "REGEDIT4") Then Return False
            Dim ok As Boolean = True
            Dim key As RegistryKey = Nothing
            Dim line As String = ""
            For Each part As String In lines.Skip(1)
                line &= part.Trim
                If line.EndsWith("\") Then
                    line = line.Remove(line.Length - 1)
                    Continue For
                End If
                Try
                    Dim subKey As String = Nothing
                    If line = "" OrElse line.StartsWith(";") Then ' blank or comment
                    ElseIf line.StartsWith("[-") Then
                        Dim root As RegistryKey = RegistryPath.Split(line.Substring(2), subKey)
                        If subKey <> "" Then root.DeleteSubKeyTree(subKey, False) ' never a whole hive
                    ElseIf line.StartsWith("[") Then
                        key?.Close()
                        key = Nothing
                        key = RegistryPath.Split(line, subKey).CreateSubKey(subKey)
                    Else
                        SetValue(key, line)
                    End If
                Catch ex As Exception
                    ok = False
                End Try
                line = ""
            Next
            key?.Close()
            Return ok
        End Function

        ''' <summary>
        ''' Writes the trees of the listed keys (each once) into one .reg file, advancing the progress
        ''' bar per key; it shows while working. True when the file was written.
        ''' </summary>
        Public Shared Function BackupRegistryKeys(backupType As EnumBackupType, keys As ArrayList, fileName As String, bar As Bar, progress As ProgressBarItem) As Boolean
            Dim paths As List(Of String) = keys.Cast(Of String).Distinct(StringComparer.OrdinalIgnoreCase).ToList
            progress.Minimum = 0
            progress.Maximum = paths.Count
            progress.Value = 0
            progress.Visible = True
            Try
                Return WriteRegFile(fileName, paths, Sub(done)
                                                         progress.Value = done
                                                         bar.Refresh()
                                                         Application.DoEvents()
                                                     End Sub)
            Finally
                progress.Visible = False
            End Try
        End Function

        Private Shared Function WriteRegFile(fileName As String, paths As IList(Of String), stepDone As Action(Of Integer)) As Boolean
            Try
                Using writer As New StreamWriter(fileName, False, Encoding.Unicode) With {.NewLine = vbCrLf}
                    writer.WriteLine(Header)
                    writer.WriteLine()
                    For i As Integer = 0 To paths.Count - 1
                        Dim subKey As String = Nothing
                        Dim root As RegistryKey = RegistryPath.Split(paths(i), subKey)
                        Using key As RegistryKey = If(root Is Nothing, Nothing, TryOpen(root, subKey))
                            If key IsNot Nothing Then WriteTree(writer, key, root.Name & If(subKey = "", "", "\" & subKey))
                        End Using
                        stepDone?.Invoke(i + 1)
                    Next
                End Using
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The key opened for reading, or Nothing where it is missing or may not be read.
        ''' </summary>
        Private Shared Function TryOpen(parent As RegistryKey, name As String) As RegistryKey
            Try
                Return parent.OpenSubKey(name)
            Catch ex As Exception
                Return Nothing
            End Try
        End Function

        Private Shared Sub WriteTree(writer As StreamWriter, key As RegistryKey, path As String)
            writer.WriteLine("[" & path & "]")
            For Each name As String In key.GetValueNames
                Dim value As Object = key.GetValue(name, Nothing, RegistryValueOptions.DoNotExpandEnvironmentNames)
                writer.WriteLine(FormatValue(If(name = "", "@", Quote(name)) & "=", value, key.GetValueKind(name)))
            Next
            writer.WriteLine()
            For Each child As String In key.GetSubKeyNames
                Using subKey As RegistryKey = TryOpen(key, child)
                    If subKey IsNot Nothing Then WriteTree(writer, subKey, path & "\" & child)
                End Using
            Next
        End Sub

        ''' <summary>
        ''' The value's line (lines, for hex data), after its name's "name"= or @=.
        ''' </summary>
        Private Shared Function FormatValue(name As String, value As Object, kind As RegistryValueKind) As String
            Select Case kind
                Case RegistryValueKind.String : Return name & Quote(CStr(value))
                Case RegistryValueKind.DWord : Return name & "dword:" & CInt(value).ToString("x8")
                Case RegistryValueKind.QWord : Return HexLines(name & "hex(b):", BitConverter.GetBytes(CLng(value)))
                Case RegistryValueKind.Binary : Return HexLines(name & "hex:", CType(value, Byte()))
                Case RegistryValueKind.ExpandString : Return HexLines(name & "hex(2):", Encoding.Unicode.GetBytes(CStr(value) & vbNullChar))
                Case RegistryValueKind.MultiString
                    Return HexLines(name & "hex(7):", Encoding.Unicode.GetBytes(String.Concat(CType(value, String()).Select(Function(s) s & vbNullChar)) & vbNullChar))
                Case Else : Return HexLines(name & "hex(0):", If(TryCast(value, Byte()), New Byte() {}))
            End Select
        End Function

        Private Shared Function Quote(text As String) As String
            Return """" & text.Replace("\", "\\").Replace("""", "\""") & """"
        End Function

        ''' <summary>
        ''' The bytes as "xx,xx", wrapped as the registry editor does: "\" ending lines of at most 80
        ''' characters, continued two spaces in.
        ''' </summary>
        Private Shared Function HexLines(prefix As String, data As Byte()) As String
            Dim text As New StringBuilder(prefix)
            Dim lineStart As Integer = 0
            For i As Integer = 0 To data.Length - 1
                text.Append(data(i).ToString("x2"))
                If i = data.Length - 1 Then Exit For
                text.Append(","c)
                If text.Length - lineStart > 76 Then
                    text.Append("\" & vbCrLf & "  ")
                    lineStart = text.Length - 2
                End If
            Next
            Return text.ToString
        End Function

        Private Shared Sub SetValue(key As RegistryKey, line As String)
            Dim position As Integer = 0
            Dim name As String = If(line.StartsWith("@"), "", ReadQuoted(line, position))
            Dim data As String = line.Substring(line.IndexOf("="c, position) + 1).Trim
            If data = "-" Then
                key.DeleteValue(name, False)
            ElseIf data.StartsWith("""") Then
                key.SetValue(name, ReadQuoted(data, 0), RegistryValueKind.String)
            ElseIf data.StartsWith("dword:", StringComparison.OrdinalIgnoreCase) Then
                key.SetValue(name, Convert.ToInt32(data.Substring(6), 16), RegistryValueKind.DWord)
            Else
                Dim colon As Integer = data.IndexOf(":"c)
                Dim type As String = data.Substring(0, colon).ToLower
                Dim bytes As Byte() = data.Substring(colon + 1).Split(","c).Where(Function(b) b.Trim <> "").Select(Function(b) Convert.ToByte(b.Trim, 16)).ToArray
                Select Case type
                    Case "hex" : key.SetValue(name, bytes, RegistryValueKind.Binary)
                    Case "hex(2)" : key.SetValue(name, Unterminated(Encoding.Unicode.GetString(bytes)), RegistryValueKind.ExpandString)
                    Case "hex(b)" : key.SetValue(name, BitConverter.ToInt64(bytes, 0), RegistryValueKind.QWord)
                    Case "hex(7)"
                        Dim text As String = Unterminated(Unterminated(Encoding.Unicode.GetString(bytes)))
                        key.SetValue(name, If(text = "", New String() {}, text.Split(vbNullChar)), RegistryValueKind.MultiString)
                    Case Else
                        Try
                            key.SetValue(name, bytes, RegistryValueKind.None)
                        Catch ex As ArgumentException ' Mono's registry has no REG_NONE
                            key.SetValue(name, bytes, RegistryValueKind.Binary)
                        End Try
                End Select
            End If
        End Sub

        ''' <summary>
        ''' The quoted text starting at position, unescaped; position ends past its closing quote.
        ''' </summary>
        Private Shared Function ReadQuoted(text As String, ByRef position As Integer) As String
            Dim result As New StringBuilder
            position += 1
            Do While text(position) <> """"c
                If text(position) = "\"c Then position += 1
                result.Append(text(position))
                position += 1
            Loop
            position += 1
            Return result.ToString
        End Function

        Private Shared Function Unterminated(text As String) As String
            Return If(text.EndsWith(vbNullChar), text.Substring(0, text.Length - 1), text)
        End Function
    End Class
End Namespace
