' Part of the stand-in for W10MPCL, the maker's own library, which is not to be had: a Windows
' shell link (.lnk) written in the MS-SHLLINK binary format.
Imports System.IO
Imports System.Text

Namespace W10MPCL
    Public Class Shortcut
        ''' <summary>
        ''' Writes a .lnk to the target (kept unexpanded, as in "%Windir%\x.reg", in its environment
        ''' block), creating the shortcut's folder and overwriting an old file. True when written.
        ''' </summary>
        Public Shared Function CreateShortcut(shortcutPath As String, targetPath As String, arguments As String, iconPath As String, iconIndex As Integer, workingDirectory As String, description As String, hotKey As Keys, windowStyle As ProcessWindowStyle, runAsAdministrator As Boolean) As Boolean
            Try
                ' NAME_STRING, RELATIVE_PATH, WORKING_DIR, COMMAND_LINE_ARGUMENTS, ICON_LOCATION: flags 4 to &H40.
                Dim strings As String() = {description, targetPath, workingDirectory, arguments, iconPath}
                Dim flags As Integer = &H80 Or &H200 Or If(runAsAdministrator, &H2000, 0) ' IsUnicode, HasExpString, RunAsUser
                For i As Integer = 0 To strings.Length - 1
                    If strings(i) <> "" Then flags = flags Or (4 << i)
                Next
                Dim data As New MemoryStream
                Dim writer As New BinaryWriter(data)
                writer.Write(&H4C)
                writer.Write(New Guid("00021401-0000-0000-C000-000000000046").ToByteArray)
                writer.Write(flags)
                writer.Write(New Byte(31) {}) ' FileAttributes, creation, access and write times, FileSize
                writer.Write(iconIndex)
                writer.Write(If(windowStyle = ProcessWindowStyle.Maximized, 3, If(windowStyle = ProcessWindowStyle.Minimized, 7, 1)))
                writer.Write(CUShort((hotKey And Keys.KeyCode And &HFF) Or ((CInt(hotKey) >> 16) And 7) << 8))
                writer.Write(New Byte(9) {})
                For Each text As String In strings.Where(Function(s) s <> "")
                    writer.Write(CUShort(text.Length))
                    writer.Write(Encoding.Unicode.GetBytes(text))
                Next
                writer.Write(&H314)
                writer.Write(&HA0000001)
                writer.Write(Fixed(Encoding.Default.GetBytes(targetPath), 260))
                writer.Write(Fixed(Encoding.Unicode.GetBytes(targetPath), 520))
                writer.Write(0)
                Dim linkFile As String = shortcutPath.Replace("\"c, Path.DirectorySeparatorChar)
                Directory.CreateDirectory(Path.GetDirectoryName(linkFile))
                File.WriteAllBytes(linkFile, data.ToArray)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        ''' <summary>
        ''' The bytes in a zero-filled field of the size, cut to leave a terminating zero.
        ''' </summary>
        Private Shared Function Fixed(bytes As Byte(), size As Integer) As Byte()
            Dim field(size - 1) As Byte
            Array.Copy(bytes, field, Math.Min(bytes.Length, size - 2))
            Return field
        End Function
    End Class
End Namespace
