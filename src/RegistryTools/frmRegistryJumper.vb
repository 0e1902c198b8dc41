' Collects a registry key path and a value name, enables OK only for text shaped like
' "HKEY_...\...", lets the root key be swapped from a combo box, and passes both fields to
' RegistryJump.RegEditJump.
Imports W7MPCL

Namespace RegistryTools
Public Class frmRegistryJumper

    Private Sub OkButton_Click(sender As Object, e As EventArgs) Handles OkButton.Click

        Try
            RegistryJump.RegEditJump(RegistryLocationTextBox.Text, ValueNameTextBox.Text)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub RegistryLocationTextBox_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles RegistryLocationTextBox.MouseDoubleClick
        RegistryLocationTextBox.SelectAll()
    End Sub

    Private Sub RegistryLocationTextBox_TextChanged(sender As Object, e As EventArgs) Handles RegistryLocationTextBox.TextChanged
        ' The prefix check ignores case, so "hkey_current_user\Software" enables OK, while
        ' "HKEY_CURRENT_USER" alone disables it because it has no backslash.
        If RegistryLocationTextBox.Text.Contains("\") AndAlso RegistryLocationTextBox.Text.ToLower.StartsWith("hkey_") Then
            OkButton.Enabled = True
        Else
            OkButton.Enabled = False
        End If
    End Sub

    Private Sub PasteButton_Click(sender As Object, e As EventArgs) Handles PasteButton.Click
        If Clipboard.ContainsText Then
            ' Setting Text raises TextChanged, which recomputes whether OK is enabled.
            RegistryLocationTextBox.Text = Clipboard.GetText
        End If
    End Sub

    Private Sub MainKeyComboBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MainKeyComboBox.SelectedIndexChanged
        If MainKeyComboBox.Text <> "" Then
            If RegistryLocationTextBox.Text <> "" AndAlso RegistryLocationTextBox.Text.ToLower.StartsWith("hkey_") Then

                ' The text before the first backslash is replaced with the chosen root, so
                ' "HKEY_CURRENT_USER\Software" with "HKEY_USERS" selected becomes
                ' "HKEY_USERS\Software".
                RegistryLocationTextBox.Text = RegistryLocationTextBox.Text.Replace(RegistryLocationTextBox.Text.Split("\"c)(0), MainKeyComboBox.Text)

            Else
                ' Otherwise the root is prefixed, so "Software" becomes "HKEY_USERS\Software" and
                ' empty text becomes "HKEY_USERS\".
                RegistryLocationTextBox.Text = MainKeyComboBox.Text & "\" & RegistryLocationTextBox.Text
            End If
        End If


    End Sub
End Class
End Namespace
