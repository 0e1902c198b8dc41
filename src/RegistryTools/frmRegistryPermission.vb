' Takes a registry key path from the user and asks RegistryPermission.ChangeRegistryKeyPermission
' to change its access permission, optionally including subkeys, with a toast on success and a
' message box on failure. On load, any language other than Traditional Chinese swaps in localized
' captions and the three message strings before the key hint label is filled. TextChanged disables
' OK while the box is blank or whitespace, and a paste button fills the box from the clipboard.
Imports DevComponents.DotNetBar
Imports WMPCL

Namespace RegistryTools
Public Class frmRegistryPermission
    ''' <summary>
    ''' Format template for the hint label; every caller passes empty strings for all three
    ''' placeholders.
    ''' </summary>
    Dim strForExample As String = "[{0}[HKEY_LOCAL_MACHINE\SOFTWARE]{1}、[hklm\software]{1}或[hklm\software\]{2}，以「hkcu/hkcr/hklm/hku」代表不同登錄機碼"
    Dim strOwnershipSuccess As String = "成功變更登錄機碼或子機碼的存取權限", strOwnershipFailed As String = "無法變更登錄機碼或子機碼的存取權限"

    Private Sub frmRegistryPermission_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        MultiLanguage()
        SetControlProperty()
        ' Only the Traditional Chinese case formats the hint here, because MultiLanguage already
        ' formatted it from the translated template for other languages.
        If WMPCL.MultiLanguage.CurrentLanguage = WMPCL.MultiLanguage.LanguageType.Traditional_Chinese.ToString Then
            lblKeyTip.Text = String.Format(strForExample, "", "", "")
        End If
    End Sub

    Private Sub MultiLanguage()
        If WMPCL.MultiLanguage.CurrentLanguage <> WMPCL.MultiLanguage.LanguageType.Traditional_Chinese.ToString Then
            WMPCL.MultiLanguage.ComponentUpdateLangText(gbTip, 3306)
            WMPCL.MultiLanguage.ComponentUpdateLangText(lblSubKey, 329)
            WMPCL.MultiLanguage.ComponentUpdateLangText(btnXPaste, 1873)
            WMPCL.MultiLanguage.ComponentUpdateLangText(btnxOK, 53)
            WMPCL.MultiLanguage.ComponentUpdateLangText(chkIncludeSubKeys, 3309)
            WMPCL.MultiLanguage.StringUpdateLangText(strForExample, 1872)
            WMPCL.MultiLanguage.StringUpdateLangText(strOwnershipSuccess, 3307)
            WMPCL.MultiLanguage.StringUpdateLangText(strOwnershipFailed, 3308)
            lblKeyTip.Text = String.Format(strForExample, "", "", "")
        End If
    End Sub

    Private Sub SetControlProperty()
        FormSetting.SetFormAllControlsFontSize(Me)
    End Sub

    Private Sub btnxOK_Click(sender As Object, e As EventArgs) Handles btnxOK.Click
        ' The null-conditional avoids an exception on Nothing; whitespace-only input trims to
        ' empty and the click does nothing.
        Dim strKey As String = txtRegKey.Text?.Trim
        If String.IsNullOrEmpty(strKey) = False Then
            FormSetting.WaitCursor(True, Me, Nothing)
            Try
                If RegistryPermission.ChangeRegistryKeyPermission(strKey, False, chkIncludeSubKeys.Checked) = True Then
                    ShowHelpTip.ShowToastNotification(Me, strOwnershipSuccess, 4000, eToastPosition.MiddleCenter, False, False)
                Else
                    MessageBox.Show(strOwnershipFailed, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Catch ex As Exception
                ' The format order puts the exception message between the failure text and the
                ' fixed literal.
                MessageBox.Show(String.Format("{0}{2}{1}", strOwnershipFailed, "請重新啟動電腦後取得完整控制權再試。", ex.Message), Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End Try
            ' Sits after the Try so the wait cursor is cleared after success, a false result or a
            ' caught exception.
            FormSetting.WaitCursor(False, Me, Nothing)
        End If
    End Sub

    Private Sub btnXPaste_Click(sender As Object, e As EventArgs) Handles btnXPaste.Click
        If System.Windows.Forms.Clipboard.ContainsText = True Then txtRegKey.Text = System.Windows.Forms.Clipboard.GetText
    End Sub

    Private Sub txtRegKey_TextChanged(sender As Object, e As EventArgs) Handles txtRegKey.TextChanged
        btnxOK.Enabled = Not String.IsNullOrWhiteSpace(txtRegKey.Text)
    End Sub

End Class
End Namespace
