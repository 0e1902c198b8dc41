Namespace RegistryTools.Tests
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and calls Dispose after it, so every test gets its
    ''' own main window and test key.
    ''' </summary>
    Private ReadOnly Main As frmMain = NewMain()
    Private ReadOnly Test As New TestKey

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Dispose()
        Test.Dispose()
    End Sub

    <Fact>
    Public Sub FinderAndJumperItemsOpenTheirWindowOnceAndCheckOnlyTheClickedItem()
        Main.RegistryFinderItem.RaiseClick()
        Dim finder As Form = Main.MdiChildren.Single
        Assert.IsType(Of frmRegistryFinder)(finder)
        Assert.Equal(My.Resources.STRINGSBASE.BIREGISTRYFINDER, Main.StatusLabel.Text)
        Main.RegistryJumperItem.RaiseClick()
        Main.RegistryJumperItem.RaiseClick()
        Assert.Equal(2, Main.MdiChildren.Length)
        Assert.IsType(Of frmRegistryJumper)(Main.MdiChildren(1))
        Assert.Equal(My.Resources.STRINGSBASE.BIREGISTRYJUMPER, Main.StatusLabel.Text)
        ' Of the five menu buttons, only the second (the jumper's) is checked after its clicks.
        Assert.Equal({False, True, False, False, False}, Main.MenuItemPanel.Items.Cast(Of DevComponents.DotNetBar.ButtonItem).Select(Function(item) item.Checked))
        Main.RegistryFinderItem.RaiseClick()
        ' Clicking the finder item again brings back the same window rather than opening a third
        ' one.
        Assert.Same(finder, Main.MdiChildren(0))
        Assert.Equal(2, Main.MdiChildren.Length)
        Assert.True(Main.RegistryFinderItem.Checked And Not Main.RegistryJumperItem.Checked)
        Dim jumper As Form = Main.MdiChildren(1)
        finder.Close()
        jumper.Close()
        ' Once both windows are closed, their items open fresh windows, so the count is back to
        ' two.
        Main.RegistryFinderItem.RaiseClick()
        Main.RegistryJumperItem.RaiseClick()
        Assert.Equal(2, Main.MdiChildren.Length)
    End Sub

    <Fact>
    Public Sub BackupExportsTheRegistryAndRestoreImportsAFile()
        Test.Key.SetValue("name", "value")
        Test.Key.SetValue("count", 42)
        Dim folder As String = TempFolder()
        Dim backup As String = IO.Path.Combine(folder, "whole.reg")
        Using answers As New DialogAnswers("Save|" & backup, "Yes")
            Main.BackupRegistryItem.RaiseClick()
            Assert.Equal(My.Resources.STRINGSBASE.CONFIRMVIEWMESSAGE, answers.Messages(1))
        End Using
        Assert.Equal(My.Resources.STRINGSBASE.BACKUPREGISTRYSUCCEEDED, Main.StatusLabel.Text)
        Assert.Equal(folder, App.RegistryLocation.InstallPath)
        Dim text As String = IO.File.ReadAllText(backup)
        ' The DWORD 42 is written by FormatValue as eight hex digits, 0000002a, and each string
        ' value is quoted.
        Assert.Contains("[" & Test.FullPath & "]" & vbCrLf & """count""=dword:0000002a" & vbCrLf & """name""=""value""", text)

        Test.Key.DeleteValue("name")
        ' The version header as the first line lets ImportRegKey accept the file; the bracketed
        ' line creates the "restored" subkey, and the next line sets its value through ReadQuoted.
        IO.File.WriteAllText(backup, "Windows Registry Editor Version 5.00" & vbCrLf & vbCrLf & "[" & Test.FullPath & "\restored]" & vbCrLf & """name""=""back""" & vbCrLf, System.Text.Encoding.Unicode)
        Using answers As New DialogAnswers("Open|" & backup)
            Main.RestoreRegistryItem.RaiseClick()
        End Using
        Assert.Equal(My.Resources.STRINGSBASE.RESTOREREGISTRYSUCCEEDED, Main.StatusLabel.Text)
        Assert.Equal("back", Test.Key.OpenSubKey("restored").GetValue("name"))
    End Sub
    <Fact>
    Public Sub CancelledBackupWritesNothingAndARestoreOfANonRegistryFileFails()
        Dim folder As String = TempFolder()
        App.RegistryLocation.InstallPath = folder
        Using answers As New DialogAnswers("Cancel")
            Main.BackupRegistryItem.RaiseClick()
        End Using
        Assert.Empty(IO.Directory.GetFiles(folder))
        ' A cancelled save dialog leaves the status label empty.
        Assert.Equal("", Main.StatusLabel.Text)
        Dim notRegistry As String = IO.Path.Combine(folder, "notes.reg")
        ' This file's first line is neither the version header nor REGEDIT4, so ImportRegKey
        ' refuses it before applying any line, and the test key must stay without subkeys.
        IO.File.WriteAllText(notRegistry, "[HKEY_CURRENT_USER\software\" & Test.Name & "\never]")
        Using answers As New DialogAnswers("Open|" & notRegistry)
            Main.RestoreRegistryItem.RaiseClick()
        End Using
        Assert.Equal(My.Resources.STRINGSBASE.RESTOREREGISTRYFAILED, Main.StatusLabel.Text)
        Assert.Empty(Test.Key.GetSubKeyNames)
    End Sub
End Class
End Namespace
