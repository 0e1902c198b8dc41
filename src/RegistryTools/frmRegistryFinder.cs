/*
 * Shows registry search results in a checkable list with four columns: root, key path, value name
 * and value. From here the user can open a scan dialog, jump to the selected entry in the registry
 * editor, or delete the checked entries after an optional .reg backup. RefreshControlStates keeps
 * the Delete button, the To Registry button and the select-all checkbox in line with the item,
 * checked and selected counts. The allowRefresh flag holds those refreshes back while many
 * checkboxes change at once. The static objFrmMain must be assigned before Delete runs, because
 * the delete path writes to that form's status label and progress bar.
 */
#pragma warning disable RCS1018, RCS1037, RCS1047, RCS1048, RCS1057, RCS1058, RCS1110, RCS1163, RCS1213, RCS1235
using System;
using System.Collections;
using System.Collections.Generic;
using System.IO;
using System.Threading;
using System.Windows.Forms;
using Microsoft.Win32;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using W7MPCL;
using RegistryTools.My;
using static ns0.Class1;

namespace RegistryTools
{
    public partial class frmRegistryFinder : Form
    {

        /// <summary>
        /// Main form that supplies the status label, status bar and progress bar used by
        /// btnXDelete_Click; it is read without a null check.
        /// </summary>
        public static frmMain objFrmMain;
        private string appRegistryKey;
        /// <summary>
        /// Starts false, so ItemChecked does not refresh control states until a scan dialog or a
        /// select-all pass has finished.
        /// </summary>
        private bool allowRefresh;

        public frmRegistryFinder()
        {
            Load += frmRegistryFinder_Load;
            Resize += frmRegistryFinder_Resize;
            // Takes the two parts of the application title on either side of the first '-',
            // trimmed; a title of "A - B" from company "C" gives Software\C\A\B. A title with no
            // '-' makes the [1] index throw here, in the constructor.
            appRegistryKey = @"Software\" + Strings.Trim(MyProject.Application.Info.CompanyName) + @"\" + Strings.Trim(MyProject.Application.Info.Title.Split('-')[0]) + @"\" + Strings.Trim(MyProject.Application.Info.Title.Split('-')[1]);
            InitializeComponent();
        }

        private void frmRegistryFinder_Load(object sender, EventArgs e)
        {
            DPI.SetListViewColumnWidth(livRegistryFinder);

            // Hands this form to frmScanning through its static field, before btnXFind can open a
            // scan dialog.
            frmScanning.objFrmRegistryFinder = this;
            RefreshControlStates(livRegistryFinder);
        }

        private void frmRegistryFinder_Resize(object sender, EventArgs e)
        {
            try
            {
                // Columns are auto-sized only when the MDI parent is maximized and the list has
                // rows; with no MDI parent the access throws and the catch below discards it.
                if (MdiParent.WindowState == FormWindowState.Maximized & livRegistryFinder.Items.Count > 0)
                    livRegistryFinder.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        private void btnXFind_Click(object sender, EventArgs e)
        {
            // Checkbox changes raised while the modal scan dialog is open skip the per-item
            // refresh; a single refresh runs once it closes.
            allowRefresh = false;
            var frm = new frmScanning();
            frm.ShowDialog();
            allowRefresh = true;
            RefreshControlStates(livRegistryFinder);
        }

        private void btnXGoToRegistry_Click(object sender, EventArgs e)
        {
            try
            {
                // Builds the path as root plus "\" plus key column, e.g. "HKEY_CURRENT_USER" and
                // "Software\X" give "HKEY_CURRENT_USER\Software\X". An empty value-name column
                // sends only the key; with no selection, SelectedItems[0] throws and the error is
                // discarded.
                if (Operators.CompareString(livRegistryFinder.SelectedItems[0].SubItems[2].Text, "", false) != 0)
                    RegistryJump.RegEditJump(livRegistryFinder.SelectedItems[0].Text + @"\" + livRegistryFinder.SelectedItems[0].SubItems[1].Text, livRegistryFinder.SelectedItems[0].SubItems[2].Text);
                else
                    RegistryJump.RegEditJump(livRegistryFinder.SelectedItems[0].Text + @"\" + livRegistryFinder.SelectedItems[0].SubItems[1].Text, "");
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                ProjectData.ClearProjectError();
            }
        }

        private void btnXDelete_Click(object sender, EventArgs e)
        {
            if (MessageBox.Show("Вы уверены удалить проверенные записи?", "Вопрос", MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
                return;
            // Answering No here skips the backup entirely and goes straight to deletion.
            if (MessageBox.Show("Очень важно сделать копию ключей, которые будут удалены, сделать это сейчас?", "Warning", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) == DialogResult.Yes)
            {
                var sfd = SFDBackupReg;
                // Default file name carries today's date in yyyyMMdd form; .reg is appended
                // through AddExtension.
                sfd.FileName = "BackupRegistryTools(" + Strings.Format(DateAndTime.Now, "yyyyMMdd") + ")";
                sfd.OverwritePrompt = true;
                sfd.AddExtension = true;
                sfd.DefaultExt = "reg";
                sfd.Filter = "Registry File(*.reg)|*.reg";
                sfd.InitialDirectory = MyRegistry.RegistryPath;
                sfd.Title = MyProject.Application.Info.Title;
                if (sfd.ShowDialog() == DialogResult.Cancel)
                    return;
                string FileName = sfd.FileName;
                // Remembers the chosen folder so the next backup dialog opens there.
                MyRegistry.RegistryPath = Path.GetDirectoryName(FileName);
                try
                {
                    // Removes any existing file first and pumps messages until it is gone, so the
                    // backup writes a fresh file; a failed delete is ignored and the loop is not
                    // entered.
                    File.Delete(FileName);
                    while (File.Exists(FileName))
                        Application.DoEvents();
                }
                catch (Exception ex)
                {
                    ProjectData.SetProjectError(ex);
                    ProjectData.ClearProjectError();
                }
                objFrmMain.liStatus.Text = "Резервирование ключей реестра, которые будут удалены, ожидайте...";
                Application.DoEvents();
                // Collects root\key for every checked row, so a row that names a single value
                // still has its whole key backed up.
                var arrayList = new ArrayList();
                foreach (ListViewItem checkedItem in livRegistryFinder.CheckedItems)
                    arrayList.Add(checkedItem.Text + @"\" + checkedItem.SubItems[1].Text);
                // A failed backup updates the status text and stops the delete, so nothing is
                // removed without its backup.
                if (W7MPCL.BackupRestoreRegistryKey.BackupRegistryKeys(W7MPCL.BackupRestoreRegistryKey.EnumBackupType.BackupAll, arrayList, FileName, objFrmMain.BarStatus, objFrmMain.ProgressBarItem1))
                {
                    MessageBox.Show("Резервирование ключей реестра успешно!", MyProject.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    Application.DoEvents();
                }
                else
                {
                    objFrmMain.liStatus.Text = "Не в состоянии сделать копию ключей реестра!";
                    Application.DoEvents();
                    return;
                }
            }
            objFrmMain.liStatus.Text = "Удаление, ожидайте...";
            Application.DoEvents();
            // Suspends list repainting while rows are removed; EndUpdate below resumes it.
            livRegistryFinder.BeginUpdate();
            foreach (ListViewItem current in livRegistryFinder.CheckedItems)
            {
                // rootKey stays null for any root not listed here, so the calls below throw and
                // the outer catch swallows it; the row is still removed from the list.
                RegistryKey rootKey = null;
                if (current.Text.StartsWith("HKEY_CLASSES_ROOT"))
                    rootKey = Registry.ClassesRoot;
                else if (current.Text.StartsWith("HKEY_CURRENT_USER"))
                    rootKey = Registry.CurrentUser;
                else if (current.Text.StartsWith("HKEY_LOCAL_MACHINE"))
                    rootKey = Registry.LocalMachine;
                else if (current.Text.StartsWith("HKEY_USERS"))
                    rootKey = Registry.Users;
                else if (current.Text.StartsWith("HKEY_CURRENT_CONFIG"))
                    rootKey = Registry.CurrentConfig;
                try
                {
                    // A row with empty value-name and value columns stands for a whole key, and
                    // its entire subtree is deleted. If that fails, the key's permissions are
                    // changed and, when that reports success, one more attempt follows after a
                    // half-second pause; errors from the retry are discarded.
                    if (Operators.CompareString(current.SubItems[2].Text, "", false) == 0 & Operators.CompareString(current.SubItems[3].Text, "", false) == 0)
                    {
                        try
                        {
                            rootKey.DeleteSubKeyTree(current.SubItems[1].Text);
                        }
                        catch (Exception ex)
                        {
                            ProjectData.SetProjectError(ex);
                            try
                            {
                                if (W7MPCL.RegistryPermission.ChangeRegistrKeyPermission(rootKey, current.SubItems[1].Text, false))
                                {
                                    Thread.Sleep(500);
                                    rootKey.DeleteSubKeyTree(current.SubItems[1].Text);
                                }
                            }
                            catch (Exception ex2)
                            {
                                ProjectData.SetProjectError(ex2);
                                ProjectData.ClearProjectError();
                            }
                            ProjectData.ClearProjectError();
                        }
                    }

                    // A row with a value name or value data deletes only that value; passing false
                    // makes a missing value no error.
                    if (Operators.CompareString(current.SubItems[2].Text, "", false) != 0 | Operators.CompareString(current.SubItems[3].Text, "", false) != 0)
                    {
                        try
                        {
                            // The key is opened writable; if it no longer exists, OpenSubKey
                            // yields null and the resulting error leads into the permission-change
                            // retry. An empty value-name column with non-empty data deletes the
                            // key's default value.
                            using (RegistryKey valueKey = rootKey.OpenSubKey(current.SubItems[1].Text, true))
                                valueKey.DeleteValue(current.SubItems[2].Text, false);
                        }
                        catch (Exception ex3)
                        {
                            ProjectData.SetProjectError(ex3);
                            try
                            {
                                if (W7MPCL.RegistryPermission.ChangeRegistrKeyPermission(rootKey, current.SubItems[1].Text, false))
                                {
                                    Thread.Sleep(500);
                                    using (RegistryKey valueKey = rootKey.OpenSubKey(current.SubItems[1].Text, true))
                                        valueKey.DeleteValue(current.SubItems[2].Text, false);
                                }
                            }
                            catch (Exception ex4)
                            {
                                ProjectData.SetProjectError(ex4);
                                ProjectData.ClearProjectError();
                            }
                            ProjectData.ClearProjectError();
                        }
                    }
                }
                catch (Exception ex5)
                {
                    ProjectData.SetProjectError(ex5);
                    ProjectData.ClearProjectError();
                }

                // Each processed row leaves the list, whether its registry deletion succeeded or
                // not.
                current.Remove();
            }

            livRegistryFinder.EndUpdate();
            // Recomputes button states for the shrunken list before the final status message.
            RefreshControlStates(livRegistryFinder);
            objFrmMain.liStatus.Text = "Выбранные записи были удалены.";
        }

        private void livRegistryFinder_SelectedIndexChanged(object sender, EventArgs e)
        {
            RefreshControlStates(livRegistryFinder);
        }

        private void livRegistryFinder_ItemChecked(object sender, ItemCheckedEventArgs e)
        {
            // Ignored while a bulk check change is in progress; the code that sets allowRefresh
            // back to true refreshes once at the end.
            if (allowRefresh)
                RefreshControlStates(livRegistryFinder);
        }

        private void chkSelectAll_Click(object sender, EventArgs e)
        {
            // Sets every row to the checkbox's new state with per-item refreshes held back, then
            // refreshes once.
            allowRefresh = false;
            foreach (ListViewItem item in livRegistryFinder.Items)
                item.Checked = chkSelectAll.Checked;
            allowRefresh = true;
            RefreshControlStates(livRegistryFinder);
        }

        private void RefreshControlStates(ListView listView)
        {
            // With 5 rows: 0 checked disables Delete and clears select-all, 2 checked enables
            // Delete and shows select-all as indeterminate, 5 checked shows it checked. An empty
            // list disables all three controls, and To Registry follows the selection alone.
            int itemCount = listView.Items.Count;
            int checkedCount = listView.CheckedItems.Count;
            int selectedCount = listView.SelectedItems.Count;
            if (itemCount > 0)
            {
                chkSelectAll.Enabled = true;
                if (checkedCount == 0)
                {
                    btnXDelete.Enabled = false;
                    chkSelectAll.CheckState = CheckState.Unchecked;
                }
                else if (checkedCount > 0 & checkedCount < itemCount)
                {
                    btnXDelete.Enabled = true;
                    chkSelectAll.CheckState = CheckState.Indeterminate;
                }
                else
                {
                    btnXDelete.Enabled = true;
                    chkSelectAll.CheckState = CheckState.Checked;
                }

                if (selectedCount > 0)
                    btnXGoToRegistry.Enabled = true;
                else
                    btnXGoToRegistry.Enabled = false;
            }
            else
            {
                chkSelectAll.Enabled = false;
                btnXDelete.Enabled = false;
                btnXGoToRegistry.Enabled = false;
            }
        }

        private void txtKeyword_TextChanged(object sender, EventArgs e)
        {
            // Search is enabled for any non-empty keyword, including one made only of spaces.
            if (Operators.CompareString(txtKeyword.Text, "", false) != 0)
                btnXFind.Enabled = true;
            else
                btnXFind.Enabled = false;
        }
    }
}
