Namespace RegistryTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistryJumper
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRegistryJumper))
        Me.OptionalLabel = New System.Windows.Forms.Label()
        Me.ValueNameTextBox = New System.Windows.Forms.TextBox()
        Me.ValueNameLabel = New System.Windows.Forms.Label()
        Me.MainKeyLabel = New System.Windows.Forms.Label()
        Me.MainKeyComboBox = New System.Windows.Forms.ComboBox()
        Me.RegistryLocationTextBox = New System.Windows.Forms.TextBox()
        Me.KeyLabel = New System.Windows.Forms.Label()
        Me.JumperTipLabel = New System.Windows.Forms.Label()
        Me.MainGroupBox = New System.Windows.Forms.GroupBox()
        Me.PasteButton = New DevComponents.DotNetBar.ButtonX()
        Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
        Me.BottomPanel = New System.Windows.Forms.Panel()
        Me.OkButton = New DevComponents.DotNetBar.ButtonX()
        Me.MainGroupBox.SuspendLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BottomPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'OptionalLabel
        '
        Me.OptionalLabel.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.OptionalLabel.AutoSize = True
        Me.OptionalLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.OptionalLabel.Location = New System.Drawing.Point(273, 265)
        Me.OptionalLabel.Name = "lblOptional"
        Me.OptionalLabel.Size = New System.Drawing.Size(58, 17)
        Me.OptionalLabel.TabIndex = 8
        Me.OptionalLabel.Text = "optional"
        '
        'ValueNameTextBox
        '
        Me.ValueNameTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValueNameTextBox.Location = New System.Drawing.Point(108, 262)
        Me.ValueNameTextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ValueNameTextBox.Name = "txtValueName"
        Me.ValueNameTextBox.Size = New System.Drawing.Size(158, 24)
        Me.ValueNameTextBox.TabIndex = 7
        '
        'ValueNameLabel
        '
        Me.ValueNameLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ValueNameLabel.AutoSize = True
        Me.ValueNameLabel.Location = New System.Drawing.Point(24, 265)
        Me.ValueNameLabel.Name = "lblValueName"
        Me.ValueNameLabel.Size = New System.Drawing.Size(79, 17)
        Me.ValueNameLabel.TabIndex = 6
        Me.ValueNameLabel.Text = "Value Name"
        Me.ValueNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MainKeyLabel
        '
        Me.MainKeyLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainKeyLabel.AutoSize = True
        Me.MainKeyLabel.Location = New System.Drawing.Point(41, 77)
        Me.MainKeyLabel.Name = "Label1"
        Me.MainKeyLabel.Size = New System.Drawing.Size(62, 17)
        Me.MainKeyLabel.TabIndex = 0
        Me.MainKeyLabel.Text = "Main Key"
        Me.MainKeyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MainKeyComboBox
        '
        Me.MainKeyComboBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainKeyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MainKeyComboBox.FormattingEnabled = True
        Me.MainKeyComboBox.Items.AddRange(New Object() {"HKEY_CLASSES_ROOT", "HKEY_CURRENT_USER", "HKEY_LOCAL_MACHINE", "HKEY_USERS", "HKEY_CURRENT_CONFIG"})
        Me.MainKeyComboBox.Location = New System.Drawing.Point(108, 75)
        Me.MainKeyComboBox.Name = "cboMainKey"
        Me.MainKeyComboBox.Size = New System.Drawing.Size(172, 25)
        Me.MainKeyComboBox.TabIndex = 1
        '
        'RegistryLocationTextBox
        '
        Me.RegistryLocationTextBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegistryLocationTextBox.Location = New System.Drawing.Point(108, 168)
        Me.RegistryLocationTextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.RegistryLocationTextBox.Name = "txtRegistryLocation"
        Me.RegistryLocationTextBox.Size = New System.Drawing.Size(382, 24)
        Me.RegistryLocationTextBox.TabIndex = 3
        '
        'KeyLabel
        '
        Me.KeyLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KeyLabel.AutoSize = True
        Me.KeyLabel.Location = New System.Drawing.Point(74, 171)
        Me.KeyLabel.Name = "lblKey"
        Me.KeyLabel.Size = New System.Drawing.Size(29, 17)
        Me.KeyLabel.TabIndex = 2
        Me.KeyLabel.Text = "Key"
        Me.KeyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'JumperTipLabel
        '
        Me.JumperTipLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.JumperTipLabel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.JumperTipLabel.Location = New System.Drawing.Point(14, 206)
        Me.JumperTipLabel.Name = "lblJumperTip"
        Me.JumperTipLabel.Size = New System.Drawing.Size(558, 20)
        Me.JumperTipLabel.TabIndex = 5
        Me.JumperTipLabel.Text = "Trim is done automatically on paste. Use ""clear"" as a value name to reset value " & _
    "to ""empty"""
        Me.JumperTipLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'MainGroupBox
        '
        Me.MainGroupBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.MainGroupBox.Controls.Add(Me.PasteButton)
        Me.MainGroupBox.Controls.Add(Me.LogoPictureBox)
        Me.MainGroupBox.Controls.Add(Me.MainKeyComboBox)
        Me.MainGroupBox.Controls.Add(Me.RegistryLocationTextBox)
        Me.MainGroupBox.Controls.Add(Me.ValueNameTextBox)
        Me.MainGroupBox.Controls.Add(Me.JumperTipLabel)
        Me.MainGroupBox.Controls.Add(Me.KeyLabel)
        Me.MainGroupBox.Controls.Add(Me.OptionalLabel)
        Me.MainGroupBox.Controls.Add(Me.ValueNameLabel)
        Me.MainGroupBox.Controls.Add(Me.MainKeyLabel)
        Me.MainGroupBox.Location = New System.Drawing.Point(10, 9)
        Me.MainGroupBox.Name = "GroupBox1"
        Me.MainGroupBox.Size = New System.Drawing.Size(587, 404)
        Me.MainGroupBox.TabIndex = 0
        Me.MainGroupBox.TabStop = False
        Me.MainGroupBox.Text = "Registry Jumper"
        '
        'PasteButton
        '
        Me.PasteButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.PasteButton.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.PasteButton.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.PasteButton.Location = New System.Drawing.Point(496, 166)
        Me.PasteButton.Name = "btnXPaste"
        Me.PasteButton.Size = New System.Drawing.Size(61, 27)
        Me.PasteButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.PasteButton.TabIndex = 4
        Me.PasteButton.Text = "Paste"
        '
        'LogoPictureBox
        '
        Me.LogoPictureBox.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LogoPictureBox.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.LogoPictureBox.Location = New System.Drawing.Point(481, 17)
        Me.LogoPictureBox.Name = "PictureBox1"
        Me.LogoPictureBox.Size = New System.Drawing.Size(96, 96)
        Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.LogoPictureBox.TabIndex = 21
        Me.LogoPictureBox.TabStop = False
        '
        'BottomPanel
        '
        Me.BottomPanel.BackColor = System.Drawing.SystemColors.Control
        Me.BottomPanel.Controls.Add(Me.OkButton)
        Me.BottomPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.BottomPanel.Location = New System.Drawing.Point(0, 425)
        Me.BottomPanel.Name = "Panel1"
        Me.BottomPanel.Size = New System.Drawing.Size(607, 41)
        Me.BottomPanel.TabIndex = 1
        '
        'OkButton
        '
        Me.OkButton.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.OkButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OkButton.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.OkButton.Enabled = False
        Me.OkButton.Location = New System.Drawing.Point(510, 6)
        Me.OkButton.Name = "btnXOK"
        Me.OkButton.Size = New System.Drawing.Size(86, 29)
        Me.OkButton.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.OkButton.TabIndex = 0
        Me.OkButton.Text = "OK Paste"
        '
        'frmRegistryJumper
        '
        Me.AcceptButton = Me.OkButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(607, 466)
        Me.Controls.Add(Me.BottomPanel)
        Me.Controls.Add(Me.MainGroupBox)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmRegistryJumper"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.MainGroupBox.ResumeLayout(False)
        Me.MainGroupBox.PerformLayout()
        CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BottomPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OptionalLabel As System.Windows.Forms.Label
    Friend WithEvents ValueNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ValueNameLabel As System.Windows.Forms.Label
    Friend WithEvents MainKeyLabel As System.Windows.Forms.Label
    Friend WithEvents MainKeyComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents RegistryLocationTextBox As System.Windows.Forms.TextBox
    Friend WithEvents KeyLabel As System.Windows.Forms.Label
    Friend WithEvents JumperTipLabel As System.Windows.Forms.Label
    Friend WithEvents MainGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BottomPanel As System.Windows.Forms.Panel
    Friend WithEvents OkButton As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PasteButton As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
