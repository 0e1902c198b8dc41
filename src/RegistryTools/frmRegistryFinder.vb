' Lists registry keys and values that match a keyword, opens a chosen one in the registry editor,
' and deletes the checked ones. Find opens frmScanning as a modal dialog; it reads this form's
' options through the shared reference set on Load and fills the list with rows of root, subkey
' path, value name and value data. Delete can first back up the checked keys to a .reg file, then
' removes each key tree or single value, retrying once after a permission change.
' RefreshControlStates keeps the buttons and the select-all box in step with the item, check and
' selection counts, and allowRefresh holds it off while checks change in bulk.
Imports System.IO
Imports System.Threading
Imports Microsoft.Win32
Imports W7MPCL

Namespace RegistryTools
Public Class frmRegistryFinder

    ''' <summary>
    ''' Shared main form whose status label, status bar and progress item report on the backup and
    ''' delete; it must be set before Delete is clicked.
    ''' </summary>
    Public Shared objFrmMain As frmMain
    ''' <summary>
    ''' Starts False, so ItemChecked refreshes nothing until a find or a select-all has run once.
    ''' </summary>
    Private allowRefresh As Boolean

    Private Sub frmRegistryFinder_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DPI.SetListViewColumnWidth(livRegistryFinder)

        ' frmScanning reads the keyword, options and list through this shared field, so it must be
        ' set before Find is clicked.
        frmScanning.objFrmRegistryFinder = Me
        RefreshControlStates(livRegistryFinder)
    End Sub

    Private Sub frmRegistryFinder_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Try
            ' Columns are resized to their content only while the MDI parent is maximized and rows
            ' exist; the Catch also covers a form shown without an MDI parent.
            If MdiParent.WindowState = FormWindowState.Maximized And livRegistryFinder.Items.Count > 0 Then
                livRegistryFinder.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnXFind_Click(sender As Object, e As EventArgs) Handles btnXFind.Click
        ' Each hit is added already checked and raises ItemChecked, so refreshing is held off
        ' during the scan and done once afterward.
        allowRefresh = False
        Dim frm As New frmScanning
        frm.ShowDialog()
        allowRefresh = True
        RefreshControlStates(livRegistryFinder)
    End Sub

    Private Sub btnXGoToRegistry_Click(sender As Object, e As EventArgs) Handles btnXGoToRegistry.Click
        Try
            ' Opens the key given as root plus "\" plus subkey path, selecting the value when the
            ' row names one; with no selection, SelectedItems(0) throws and the Catch ignores it,
            ' though the button is then disabled anyway.
            If livRegistryFinder.SelectedItems(0).SubItems(2).Text <> "" Then
                RegistryJump.RegEditJump(livRegistryFinder.SelectedItems(0).Text & "\" & livRegistryFinder.SelectedItems(0).SubItems(1).Text, livRegistryFinder.SelectedItems(0).SubItems(2).Text)
            Else
                RegistryJump.RegEditJump(livRegistryFinder.SelectedItems(0).Text & "\" & livRegistryFinder.SelectedItems(0).SubItems(1).Text, "")
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub btnXDelete_Click(sender As Object, e As EventArgs) Handles btnXDelete.Click
        Dim FileName As String
        If MessageBox.Show("Вы уверены удалить проверенные записи?", "Вопрос", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        If MessageBox.Show("Очень важно сделать копию ключей, которые будут удалены, сделать это сейчас?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
            With SFDBackupReg
                ' The default name carries today's date as year, month and day digits; the .reg
                ' extension is added by the dialog.
                .FileName = "BackupRegistryTools(" & Format(Now, "yyyyMMdd") & ")"
                .OverwritePrompt = True
                .AddExtension = True
                .DefaultExt = "reg"
                .Filter = "Registry File(*.reg)|*.reg"
                .InitialDirectory = App.RegistryLocation.InstallPath
                .Title = My.Application.Info.Title
                If .ShowDialog() = DialogResult.Cancel Then Exit Sub
                FileName = .FileName
                ' The chosen folder becomes the starting folder for the next backup.
                App.RegistryLocation.InstallPath = Path.GetDirectoryName(FileName)
                Try
                    ' An existing file is removed, and the loop pumps messages until it is gone,
                    ' so the backup writes a new file; a failed delete is swallowed.
                    File.Delete(FileName)
                    While File.Exists(FileName)
                        Application.DoEvents()
                    End While
                Catch ex As Exception
                End Try
            End With
            objFrmMain.StatusLabel.Text = "Резервирование ключей реестра, которые будут удалены, ожидайте..."
            Application.DoEvents()
            Dim arrayList As New ArrayList
            For Each checkedItem As ListViewItem In livRegistryFinder.CheckedItems
                ' Backup paths are whole keys, even for rows that will delete only one value.
                arrayList.Add(checkedItem.Text & "\" & checkedItem.SubItems(1).Text)
            Next
            ' A failed backup updates the status text and stops the delete, so nothing is
            ' removed without its backup.
            If BackupRestoreRegistryKey.BackupRegistryKeys(BackupRestoreRegistryKey.EnumBackupType.BackupAll, arrayList, FileName, objFrmMain.StatusBar, objFrmMain.ProgressItem) Then
                MessageBox.Show("Резервирование ключей реестра успешно!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Application.DoEvents()
            Else
                objFrmMain.StatusLabel.Text = "Не в состоянии сделать копию ключей реестра!"
                Application.DoEvents()
                Exit Sub
            End If
        End If
        objFrmMain.StatusLabel.Text = "Удаление, ожидайте..."
        Application.DoEvents()
        livRegistryFinder.BeginUpdate()
        ' Each checked row is routed by its columns: empty value name and value data delete the
        ' whole key tree, anything else deletes one value.
        For Each current As ListViewItem In livRegistryFinder.CheckedItems
            ' rootKey stays Nothing for any root not listed here, so the calls below throw and
            ' the outer Catch swallows it; the row is still removed from the list.
            Dim rootKey As RegistryKey = Nothing
            If current.Text.StartsWith("HKEY_CLASSES_ROOT") Then
                rootKey = Registry.ClassesRoot
            ElseIf current.Text.StartsWith("HKEY_CURRENT_USER") Then
                rootKey = Registry.CurrentUser
            ElseIf current.Text.StartsWith("HKEY_LOCAL_MACHINE") Then
                rootKey = Registry.LocalMachine
            ElseIf current.Text.StartsWith("HKEY_USERS") Then
                rootKey = Registry.Users
            ElseIf current.Text.StartsWith("HKEY_CURRENT_CONFIG") Then
                rootKey = Registry.CurrentConfig
            End If
            Try
                If current.SubItems(2).Text = "" And current.SubItems(3).Text = "" Then
                    Try
                        rootKey.DeleteSubKeyTree(current.SubItems(1).Text)
                    Catch ex As Exception
                        ' On failure the permission is changed, and if that call returns True the
                        ' delete is tried once more after half a second; a second failure is
                        ' swallowed.
                        Try
                            If RegistryPermission.ChangeRegistrKeyPermission(rootKey, current.SubItems(1).Text, False) Then
                                Thread.Sleep(500)
                                rootKey.DeleteSubKeyTree(current.SubItems(1).Text)
                            End If
                        Catch ex2 As Exception
                        End Try
                    End Try
                End If

                ' A row with a value name or value data deletes only that value; passing False
                ' makes a missing value no error.
                If current.SubItems(2).Text <> "" Or current.SubItems(3).Text <> "" Then
                    Try
                        Using valueKey As RegistryKey = rootKey.OpenSubKey(current.SubItems(1).Text, True)
                            ' A row for the default value has an empty value name but non-empty
                            ' data, so DeleteValue("") removes that default value.
                            valueKey.DeleteValue(current.SubItems(2).Text, False)
                        End Using
                    Catch ex3 As Exception
                        Try
                            If RegistryPermission.ChangeRegistrKeyPermission(rootKey, current.SubItems(1).Text, False) Then
                                Thread.Sleep(500)
                                Using valueKey As RegistryKey = rootKey.OpenSubKey(current.SubItems(1).Text, True)
                                    valueKey.DeleteValue(current.SubItems(2).Text, False)
                                End Using
                            End If
                        Catch ex4 As Exception
                        End Try
                    End Try
                End If
            Catch ex5 As Exception
            End Try

            ' Runs for every checked row whether or not the deletion above succeeded.
            current.Remove()
        Next

        livRegistryFinder.EndUpdate()
        RefreshControlStates(livRegistryFinder)
        objFrmMain.StatusLabel.Text = "Выбранные записи были удалены."
    End Sub

    Private Sub livRegistryFinder_SelectedIndexChanged(sender As Object, e As EventArgs) Handles livRegistryFinder.SelectedIndexChanged
        RefreshControlStates(livRegistryFinder)
    End Sub

    Private Sub livRegistryFinder_ItemChecked(sender As Object, e As ItemCheckedEventArgs) Handles livRegistryFinder.ItemChecked
        ' allowRefresh is False during a scan or a select-all, so that those bulk check changes do
        ' not each trigger a refresh.
        If allowRefresh Then RefreshControlStates(livRegistryFinder)
    End Sub

    Private Sub chkSelectAll_Click(sender As Object, e As EventArgs) Handles chkSelectAll.Click
        allowRefresh = False
        For Each item As ListViewItem In livRegistryFinder.Items
            ' Every row takes the box's current state; refreshing is held off until the loop ends.
            item.Checked = chkSelectAll.Checked
        Next
        allowRefresh = True
        RefreshControlStates(livRegistryFinder)
    End Sub

    ''' <summary>
    ''' With items present, Delete needs at least one checked row and Go To needs a selection; for
    ''' example 5 rows with 2 checked set the select-all box to Indeterminate and enable Delete, and
    ''' an empty list disables all three controls.
    ''' </summary>
    Private Sub RefreshControlStates(listView As ListView)
        Dim itemCount As Integer = listView.Items.Count
        Dim checkedCount As Integer = listView.CheckedItems.Count
        Dim selectedCount As Integer = listView.SelectedItems.Count
        If itemCount > 0 Then
            chkSelectAll.Enabled = True
            If checkedCount = 0 Then
                btnXDelete.Enabled = False
                chkSelectAll.CheckState = CheckState.Unchecked
            ElseIf checkedCount > 0 And checkedCount < itemCount Then
                btnXDelete.Enabled = True
                chkSelectAll.CheckState = CheckState.Indeterminate
            Else
                btnXDelete.Enabled = True
                chkSelectAll.CheckState = CheckState.Checked
            End If

            If selectedCount > 0 Then
                btnXGoToRegistry.Enabled = True
            Else
                btnXGoToRegistry.Enabled = False
            End If
        Else
            chkSelectAll.Enabled = False
            btnXDelete.Enabled = False
            btnXGoToRegistry.Enabled = False
        End If
    End Sub

    Private Sub txtKeyword_TextChanged(sender As Object, e As EventArgs) Handles txtKeyword.TextChanged
        ' Find stays disabled for an empty keyword, which in part-match mode would match every key
        ' and value.
        If txtKeyword.Text <> "" Then
            btnXFind.Enabled = True
        Else
            btnXFind.Enabled = False
        End If
    End Sub
End Class
End Namespace
