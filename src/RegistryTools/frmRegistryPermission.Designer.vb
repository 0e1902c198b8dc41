Namespace RegistryTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistryPermission
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnxOK = New DevComponents.DotNetBar.ButtonX()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkIncludeSubKeys = New System.Windows.Forms.CheckBox()
        Me.txtRegKey = New System.Windows.Forms.TextBox()
        Me.lblSubKey = New System.Windows.Forms.Label()
        Me.btnXPaste = New DevComponents.DotNetBar.ButtonX()
        Me.gbTip = New System.Windows.Forms.GroupBox()
        Me.lblKeyTip = New System.Windows.Forms.Label()
        Me.Panel1.SuspendLayout()
        Me.gbTip.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnxOK
        '
        Me.btnxOK.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnxOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnxOK.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnxOK.Enabled = False
        Me.btnxOK.Location = New System.Drawing.Point(650, 5)
        Me.btnxOK.Name = "btnxOK"
        Me.btnxOK.Size = New System.Drawing.Size(86, 30)
        Me.btnxOK.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnxOK.TabIndex = 0
        Me.btnxOK.Text = "確定"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnxOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 539)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(745, 41)
        Me.Panel1.TabIndex = 1
        '
        'txtRegKey
        '
        Me.txtRegKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRegKey.Location = New System.Drawing.Point(46, 164)
        Me.txtRegKey.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.txtRegKey.Name = "txtRegKey"
        Me.txtRegKey.Size = New System.Drawing.Size(570, 23)
        Me.txtRegKey.TabIndex = 3
        '
        'chkIncludeSubKeys
        '
        Me.chkIncludeSubKeys.AutoSize = True
        Me.chkIncludeSubKeys.Checked = False
        Me.chkIncludeSubKeys.CheckState = System.Windows.Forms.CheckState.Unchecked
        Me.chkIncludeSubKeys.Location = New System.Drawing.Point(46, 198)
        Me.chkIncludeSubKeys.Name = "chkIncludeSubKeys"
        Me.chkIncludeSubKeys.Size = New System.Drawing.Size(180, 19)
        Me.chkIncludeSubKeys.TabIndex = 24
        Me.chkIncludeSubKeys.Text = "同時變更子機碼存取權限"
        Me.chkIncludeSubKeys.UseVisualStyleBackColor = True
        '
        'lblSubKey
        '
        Me.lblSubKey.AutoSize = True
        Me.lblSubKey.Font = New System.Drawing.Font("微軟正黑體", 9.0!)
        Me.lblSubKey.Location = New System.Drawing.Point(21, 137)
        Me.lblSubKey.Name = "lblSubKey"
        Me.lblSubKey.Size = New System.Drawing.Size(71, 15)
        Me.lblSubKey.TabIndex = 2
        Me.lblSubKey.Text = "路徑(&P):"
        Me.lblSubKey.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnXPaste
        '
        Me.btnXPaste.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXPaste.ColorTable = DevComponents.DotNetBar.eButtonColor.BlueWithBackground
        Me.btnXPaste.Location = New System.Drawing.Point(622, 162)
        Me.btnXPaste.Name = "btnXPaste"
        Me.btnXPaste.Size = New System.Drawing.Size(75, 27)
        Me.btnXPaste.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXPaste.TabIndex = 22
        Me.btnXPaste.Text = "貼上"
        '
        'gbTip
        '
        Me.gbTip.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gbTip.Controls.Add(Me.chkIncludeSubKeys)
        Me.gbTip.Controls.Add(Me.lblKeyTip)
        Me.gbTip.Controls.Add(Me.btnXPaste)
        Me.gbTip.Controls.Add(Me.lblSubKey)
        Me.gbTip.Controls.Add(Me.txtRegKey)
        Me.gbTip.Location = New System.Drawing.Point(10, 9)
        Me.gbTip.Name = "gbTip"
        Me.gbTip.Size = New System.Drawing.Size(725, 519)
        Me.gbTip.TabIndex = 0
        Me.gbTip.TabStop = False
        Me.gbTip.Text = "取得機碼或子機碼的存取權限"
        '
        'lblKeyTip
        '
        Me.lblKeyTip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblKeyTip.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblKeyTip.Location = New System.Drawing.Point(18, 228)
        Me.lblKeyTip.Name = "lblKeyTip"
        Me.lblKeyTip.Size = New System.Drawing.Size(689, 48)
        Me.lblKeyTip.TabIndex = 23
        Me.lblKeyTip.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmRegistryPermission
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(745, 580)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.gbTip)
        Me.Font = New System.Drawing.Font("微軟正黑體", 9.0!)
        Me.ForeColor = System.Drawing.SystemColors.WindowText
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmRegistryPermission"
        Me.Panel1.ResumeLayout(False)
        Me.gbTip.ResumeLayout(False)
        Me.gbTip.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnxOK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkIncludeSubKeys As System.Windows.Forms.CheckBox
    Friend WithEvents txtRegKey As System.Windows.Forms.TextBox
    Friend WithEvents lblSubKey As System.Windows.Forms.Label
    Friend WithEvents btnXPaste As DevComponents.DotNetBar.ButtonX
    Friend WithEvents gbTip As GroupBox
    Friend WithEvents lblKeyTip As Label
End Class
End Namespace
