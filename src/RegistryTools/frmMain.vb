' Main MDI window of the registry tool. On load it checks startup conditions and ends the process
' if any fails, applies styling, and passes itself to the scanning and finder forms through shared
' fields. It then opens the finder child by raising its menu item's click. Menu clicks open or
' reactivate single finder and jumper child windows, launch the system registry editor, or back up
' and restore the registry through files chosen in dialogs. The folder of the last backup is
' stored in App.RegistryLocation.InstallPath, and both dialogs start there.
Imports System.IO.Path
Namespace RegistryTools
Public Class frmMain

    Dim objFrmRegistryFinder As frmRegistryFinder
    Dim objFrmRegistryJumper As frmRegistryJumper
    Dim BackupRestoreRegistryFileName As String

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form stays hidden while checks, styling and sizing run, and is shown again only at
        ' the end of the handler.
        Me.Visible = False
        ' Builds the caption from the application title plus the major and minor version numbers,
        ' using separator strings taken from resources.
        Me.Text = My.Application.Info.Title & My.Resources.STRINGSBASE.SPACECHAR & My.Resources.STRINGSBASE.CHARV & My.Application.Info.Version.Major & My.Resources.STRINGSBASE.EMPTYCHAR & My.Resources.STRINGSBASE.CHARVDOT & My.Application.Info.Version.Minor

        ' End stops the whole application at once, so no later setup runs and no form closing
        ' events fire.
        If W7MPCL.DetectWindowsVersion.WindowsVersionOK() = False Then End
        If W7MPCL.InstanceRunning.InstanceRunning() = True Then End
        If W7MPCL.RegisterPWDOK.RegisteredAndPasswordOK(Me) = False Then End
        W7MPCL.DotNetBarColorSchemeType.SetDotNetBarColorSchemeStyle(New DevComponents.DotNetBar.StyleManager)
        W7MPCL.FormSetting.SetMDIClientFlat(Me)
        SetItemPanelImageFixedSize()

        ' These shared fields are set before the finder opens below, so the child forms can reach
        ' this window as soon as they exist.
        frmScanning.objFrmMain = Me
        frmRegistryFinder.objFrmMain = Me

        ' Runs RegistryFinderItem_Click, so the finder child is already open when the window first
        ' appears.
        RegistryFinderItem.RaiseClick()
        W7MPCL.FormSetting.SetFormHeightByScreenScale(Me, True)

        Me.Visible = True
    End Sub

    Private Sub SetItemPanelImageFixedSize()
        W7MPCL.DPI.SetItemPanelImageFixedSize(MenuItemPanel)
    End Sub

    Private Sub RegistryFinderItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistryFinderItem.Click
        ' A closed MDI child is disposed, so a new instance is made only if none exists yet or the
        ' earlier one was closed; otherwise the existing one is brought forward.
        If objFrmRegistryFinder Is Nothing OrElse objFrmRegistryFinder.IsDisposed Then
            objFrmRegistryFinder = New frmRegistryFinder
            W7MPCL.FormSetting.ShowMDIForm(objFrmRegistryFinder, Me)
        Else
            objFrmRegistryFinder.Activate()
        End If
        StatusLabel.Text = My.Resources.STRINGSBASE.BIREGISTRYFINDER
    End Sub

    Private Sub RegistryJumperItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistryJumperItem.Click
        If objFrmRegistryJumper Is Nothing OrElse objFrmRegistryJumper.IsDisposed Then
            objFrmRegistryJumper = New frmRegistryJumper
            W7MPCL.FormSetting.ShowMDIForm(objFrmRegistryJumper, Me)
        Else
            objFrmRegistryJumper.Activate()
        End If
        StatusLabel.Text = My.Resources.STRINGSBASE.BIREGISTRYJUMPER
    End Sub

    Private Sub RegistryEditorItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistryEditorItem.Click
        Try
            Using objProcess As New Process
                ' The parent of the system directory is the Windows folder; the executable name
                ' from resources is appended to it.
                objProcess.StartInfo.FileName = IO.Directory.GetParent(System.Environment.SystemDirectory).ToString + My.Resources.STRINGSBASE.REGEDITEXE
                objProcess.Start()
                ' Waits at most 5 seconds. Leaving the Using block disposes only the Process
                ' object and does not close the editor.
                objProcess.WaitForExit(5000)
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub BackupRegistryItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BackupRegistryItem.Click
        Dim ButtonClicked As DialogResult
        With BackupSaveDialog
            ' Default name is the computer-name resource, today's date in the resource format, and
            ' the .reg extension.
            .FileName = My.Resources.STRINGSBASE.COMPUTERNAME + Format(Now(), My.Resources.STRINGSBASE.FORMATYYYYMMDD) + My.Resources.STRINGSBASE.DOTREG
            .OverwritePrompt = True
            .AddExtension = True
            .DefaultExt = My.Resources.STRINGSBASE.REG
            .Filter = My.Resources.STRINGSBASE.SEARCHFILTER
            .InitialDirectory = App.RegistryLocation.InstallPath
            .Title = My.Application.Info.Title
            If .ShowDialog() = DialogResult.Cancel Then
                Exit Sub
            Else
                BackupRestoreRegistryFileName = .FileName
                ' Stores the chosen folder so the next backup or restore dialog opens there.
                App.RegistryLocation.InstallPath = IO.Path.GetDirectoryName(BackupRestoreRegistryFileName)
                StatusLabel.Text = My.Resources.STRINGSBASE.BACKUPREGISTRYINPROGRESS
                ' DoEvents lets the status text repaint before the export blocks the UI thread.
                Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor
                ' Disabling the form blocks other menu clicks while the export runs; both result
                ' branches fall through to re-enable it.
                Me.Enabled = False
                ' A True result selects the success status and offers to open the exported file in
                ' Notepad.
                If W7MPCL.BackupRestoreRegistryKey.ExportRegKey(BackupRestoreRegistryFileName, "", True) = True Then
                    StatusLabel.Text = My.Resources.STRINGSBASE.BACKUPREGISTRYSUCCEEDED
                    Application.DoEvents()
                    ButtonClicked = MessageBox.Show(My.Resources.STRINGSBASE.CONFIRMVIEWMESSAGE, My.Application.Info.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
                    If ButtonClicked = DialogResult.Yes Then
                        Process.Start(My.Resources.STRINGSBASE.NOTEPADEXE, My.Resources.STRINGSBASE.NOTEPADARGUMENTPREFIX + BackupRestoreRegistryFileName)
                    End If
                Else
                    StatusLabel.Text = My.Resources.STRINGSBASE.BACKUPREGISTRYFAILED
                    Application.DoEvents()
                End If
                Me.Enabled = True
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub

    Private Sub RestoreRegistryItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RestoreRegistryItem.Click
        With RestoreOpenDialog
            .Filter = My.Resources.STRINGSBASE.SEARCHFILTER
            .Title = My.Application.Info.Title
            .InitialDirectory = App.RegistryLocation.InstallPath
            If .ShowDialog() = DialogResult.OK Then
                BackupRestoreRegistryFileName = .FileName
                StatusLabel.Text = My.Resources.STRINGSBASE.RESTOREREGISTRYINPROGRESS
                Application.DoEvents()
                Me.Cursor = Cursors.WaitCursor
                ' Unlike backup, the form stays enabled here; only the cursor and status text
                ' change during the import.
                If W7MPCL.BackupRestoreRegistryKey.ImportRegKey(BackupRestoreRegistryFileName) = True Then
                    StatusLabel.Text = My.Resources.STRINGSBASE.RESTOREREGISTRYSUCCEEDED
                    Application.DoEvents()
                Else
                    StatusLabel.Text = My.Resources.STRINGSBASE.RESTOREREGISTRYFAILED
                    Application.DoEvents()
                End If
                Me.Cursor = Cursors.Default
            End If
        End With
    End Sub

    Private Sub MenuItemPanel_ItemClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MenuItemPanel.ItemClick
        ' Only button items take part; each item in the panel is unchecked except the one that was
        ' clicked, which is matched by reference.
        If TypeOf (sender) Is DevComponents.DotNetBar.ButtonItem Then
            For Each Item As DevComponents.DotNetBar.ButtonItem In MenuItemPanel.Items
                If Item Is sender Then
                    Item.Checked = True
                Else
                    Item.Checked = False
                End If
            Next
        End If
    End Sub
End Class
End Namespace
