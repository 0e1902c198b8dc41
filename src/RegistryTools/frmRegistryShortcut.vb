' Lets the user type or paste a registry key path, then on Create writes a small .reg file naming
' that key into the Windows folder and places a desktop shortcut to it with a shell32.dll icon. On
' load it replaces control texts and messages for any language other than zh_cn, then applies the
' shared font size. Create is enabled only while the text box is non-empty, and pasting goes
' through that same rule.
Imports W10MPCL

Namespace RegistryTools
Public Class frmRegistryShortcut
    ''' <summary>
    ''' These defaults are the zh_cn texts; MultiLanguage replaces both before they are shown in any
    ''' other language.
    ''' </summary>
    Dim strKeyTip As String = "輸入鍵值"
    Dim strShortcutSuccess As String = "成功创建注册表快捷方式"

    Private Sub frmRegistryShortcut_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MultiLanguage()
        SetControlProperty()
    End Sub

    Private Sub MultiLanguage()
        If W10MPCL.MultiLanguage.CurrentLanguage <> W10MPCL.MultiLanguage.LanguageType.zh_cn.ToString Then
            W10MPCL.MultiLanguage.ComponentUpdateLangText(gbTip, 1870)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(lblSubKey, 329)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(btnXPaste, 1873)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(btnxCreate, 53)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(btnxCreate, 53)
            W10MPCL.MultiLanguage.ComponentUpdateLangText(gbTip, 459)

            W10MPCL.MultiLanguage.StringUpdateLangText(strKeyTip, 1872)
            lblKeyTip.Text = strKeyTip

            W10MPCL.MultiLanguage.StringUpdateLangText(strShortcutSuccess, 947)
        End If
    End Sub

    Private Sub SetControlProperty()
        FormSetting.SetFormAllControlsFontSize(Me)
    End Sub

    Private Sub btnxCreate_Click(sender As Object, e As EventArgs) Handles btnxCreate.Click
        FormSetting.WaitCursor(True, Me, Nothing)
        Try

            Dim keyName As String = txtRegKey.Text
            ' Split always returns at least one element, so text without a backslash yields the
            ' whole text as the last segment; a trailing backslash is dropped first.
            Dim keySegments() As String = keyName.TrimEnd("\"c).Split("\")

            If keySegments.Length > 0 Then
                ' For HKEY_CURRENT_USER\Software\Demo\ the trailing backslash is trimmed and the
                ' last segment is Demo, so the file becomes %Windir%\Demo- followed by the tick
                ' count and .reg, and the shortcut becomes Demo.lnk.
                Dim mainKeyName As String = keySegments(keySegments.Length - 1)
                ' A character that a file name may not hold, such as the * key, becomes "_".
                For Each invalidChar As Char In System.IO.Path.GetInvalidFileNameChars
                    mainKeyName = mainKeyName.Replace(invalidChar, "_"c)
                Next

                ' Ticks 用于区分文件名
                Dim fileName As String = DateAndTime.Now.Ticks.ToString
                ' 文件路径
                Dim fileFullPath As String = "%Windir%\" & mainKeyName & "-" & fileName & ".reg"

                ' 向文本文件中写入内容  
                Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(Environment.ExpandEnvironmentVariables(fileFullPath))
                If sw IsNot Nothing Then
                    sw.WriteLine("Windows Registry Editor Version 5.00")
                    sw.WriteLine("")
                    ' The key is written exactly as the user typed it, trailing backslash
                    ' included; the blank lines and the semicolon comment lines carry no registry
                    ' data.
                    sw.WriteLine("[" & keyName & "]")
                    sw.WriteLine("")
                    sw.WriteLine("")
                    sw.WriteLine("")
                    sw.WriteLine("; Added by HKTool by Contributor")
                    sw.WriteLine("; http://author.example")
                    ' 关闭流  
                    sw.Close()
                End If

                ' 创建快捷方式
                Dim lnkName As String = mainKeyName & ".lnk"

                ' The shortcut name has no tick suffix, so two keys that end in the same segment
                ' share one desktop name. The toast appears only when CreateShortcut returns True.
                If W10MPCL.Shortcut.CreateShortcut(Environment.GetFolderPath(Environment.SpecialFolder.Desktop) & "\" & lnkName, fileFullPath, "", Environment.GetFolderPath(Environment.SpecialFolder.Windows) & "\System32\shell32.dll", 0, "", "", Keys.None, ProcessWindowStyle.Normal, False) Then
                    ShowHelpTip.ToastNotification(Me, strShortcutSuccess, 5000, DevComponents.DotNetBar.eToastPosition.MiddleCenter)
                End If
            End If
        Catch ex As Exception
            ' A failure here, such as lacking permission to write to the Windows folder, is shown
            ' as a message box, and the cursor is still reset afterwards.
            MessageBox.Show(ex.Message)
        End Try

        FormSetting.WaitCursor(False, Me, Nothing)
    End Sub

    Private Sub btnXPaste_Click(sender As Object, e As EventArgs) Handles btnXPaste.Click
        ' If the clipboard holds no text, the box is left unchanged.
        If Clipboard.ContainsText = True Then
            txtRegKey.Text = Clipboard.GetText
        End If
    End Sub

    Private Sub txtRegKey_TextChanged(sender As Object, e As EventArgs) Handles txtRegKey.TextChanged
        If txtRegKey.Text <> "" Then
            btnxCreate.Enabled = True
        Else
            btnxCreate.Enabled = False
        End If
    End Sub

End Class
End Namespace
