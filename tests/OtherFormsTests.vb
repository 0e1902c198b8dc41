Namespace RegistryTools.Tests
Public Class OtherFormsTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own new key under HKEY_CURRENT_USER\Software, and Dispose removes it
    ''' along with the keys the program writes.
    ''' </summary>
    Private ReadOnly Test As New TestKey

    Public Sub Dispose() Implements IDisposable.Dispose
        Test.Dispose()
    End Sub

    ''' <summary>
    ''' A valid location makes OK write the editor's LastKey as "Computer\" plus the path. The
    ''' comparison ignores case because the test key's name comes back in lower case. An unknown
    ''' hive such as HKEY_NONE shows exactly one message box instead.
    ''' </summary>
    <Fact>
    Public Sub JumperOkOpensTheEditorAtTheKeyAndShowsWhyItCannot()
        Using jumper As New frmRegistryJumper
            jumper.Show()
            jumper.RegistryLocationTextBox.Text = Test.FullPath
            jumper.ValueNameTextBox.Text = "name"
            jumper.OkButton.PerformClick()
            Assert.Equal("Computer\" & Test.FullPath, TestKey.LastKey, ignoreCase:=True)
            jumper.RegistryLocationTextBox.Text = "HKEY_NONE\x"
            Using answers As New DialogAnswers("OK")
                jumper.OkButton.PerformClick()
                Assert.Single(answers.Messages)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' OK is enabled only for text that starts with a hive and has a backslash, so a bare hive or a
    ''' path without a hive keeps it off. Picking a hive in the combo replaces the hive part of the
    ''' text. On empty text it leaves just the hive and a backslash, which is enough to enable OK.
    ''' </summary>
    <Fact>
    Public Sub JumperOkNeedsAHiveAndABackslashAndTheMainKeyIsSwapped()
        Using jumper As New frmRegistryJumper
            jumper.Show()
            jumper.RegistryLocationTextBox.Text = "HKEY_USERS"
            Assert.False(jumper.OkButton.Enabled)
            jumper.RegistryLocationTextBox.Text = "Software\x"
            Assert.False(jumper.OkButton.Enabled)
            jumper.RegistryLocationTextBox.Text = "hkey_users\s-1\Software"
            Assert.True(jumper.OkButton.Enabled)
            jumper.MainKeyComboBox.SelectedItem = "HKEY_CURRENT_USER"
            Assert.Equal("HKEY_CURRENT_USER\s-1\Software", jumper.RegistryLocationTextBox.Text)
            jumper.RegistryLocationTextBox.Text = ""
            jumper.MainKeyComboBox.SelectedItem = "HKEY_LOCAL_MACHINE"
            Assert.Equal("HKEY_LOCAL_MACHINE\", jumper.RegistryLocationTextBox.Text)
            Assert.True(jumper.OkButton.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub PermissionOkSucceedsOnAKeyAndShowsTheFailureOnAMissingOne()
        ' The key tip is checked under both UI cultures for a leftover "{" placeholder. Finally
        ' puts the thread's culture back so the checks that follow run under the original one.
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentUICulture
        Try
            For Each language As String In {"en-US", "zh-TW"}
                Threading.Thread.CurrentThread.CurrentUICulture = New Globalization.CultureInfo(language)
                Using permission As New frmRegistryPermission
                    permission.Show()
                    Assert.DoesNotContain("{", permission.lblKeyTip.Text)
                End Using
            Next
        Finally
            Threading.Thread.CurrentThread.CurrentUICulture = culture
        End Try
        Using permission As New frmRegistryPermission
            permission.Show()
            permission.txtRegKey.Text = " "
            Assert.False(permission.btnxOK.Enabled)
            ' The bracketed form with a trailing backslash is accepted, and the child key gives
            ' the include-subkeys option a subkey to reach.
            permission.txtRegKey.Text = "[hkcu\software\" & Test.Name & "\]"
            permission.chkIncludeSubKeys.Checked = True
            Test.Key.CreateSubKey("child").Close()
            Using answers As New DialogAnswers("OK")
                ' Success shows no dialog, only a label added to the form, while a missing key
                ' shows one failure message box.
                permission.btnxOK.PerformClick()
                Assert.Empty(answers.Messages)
                Assert.Contains(permission.Controls.OfType(Of Label), Function(toast) toast.Text = "成功變更登錄機碼或子機碼的存取權限")
                permission.txtRegKey.Text = "hkcu\software\" & Test.Name & "\missing"
                permission.btnxOK.PerformClick()
                Assert.Equal({"無法變更登錄機碼或子機碼的存取權限"}, answers.Messages)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub ShortcutCreateWritesTheRegFileAndALinkToIt()
        ' Windir and the desktop folder point at new temporary folders, so the .reg file is the
        ' only file in one and the link is named after the test key.
        Dim windows As String = TempFolder(), desktop As String = TempFolder()
        Environment.SetEnvironmentVariable("Windir", windows)
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", desktop)
        Using shortcut As New frmRegistryShortcut
            shortcut.Show()
            shortcut.txtRegKey.Text = ""
            Assert.False(shortcut.btnxCreate.Enabled)
            shortcut.txtRegKey.Text = "HKEY_CURRENT_USER\Software\" & Test.Name
            shortcut.btnxCreate.PerformClick()
        End Using
        Dim regFile As String = IO.Directory.GetFiles(windows).Single
        Assert.Contains("[HKEY_CURRENT_USER\Software\" & Test.Name & "]", IO.File.ReadAllText(regFile))
        ' The link is read as UTF-16 text and must refer to the .reg file through %Windir% rather
        ' than the absolute folder.
        Dim link As String = System.Text.Encoding.Unicode.GetString(IO.File.ReadAllBytes(IO.Path.Combine(desktop, Test.Name & ".lnk")))
        Assert.Contains("%Windir%\" & IO.Path.GetFileName(regFile), link)
    End Sub
End Class
End Namespace
