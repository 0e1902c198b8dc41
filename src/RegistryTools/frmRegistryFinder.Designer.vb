Namespace RegistryTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegistryFinder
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
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.SFDBackupReg = New System.Windows.Forms.SaveFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.chbConfig = New System.Windows.Forms.CheckBox()
        Me.chbUsers = New System.Windows.Forms.CheckBox()
        Me.chbLM = New System.Windows.Forms.CheckBox()
        Me.chbCU = New System.Windows.Forms.CheckBox()
        Me.chbCR = New System.Windows.Forms.CheckBox()
        Me.chkFullMatch = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkFindValue = New System.Windows.Forms.CheckBox()
        Me.chkFindValueName = New System.Windows.Forms.CheckBox()
        Me.chkFindKey = New System.Windows.Forms.CheckBox()
        Me.livRegistryFinder = New System.Windows.Forms.ListView()
        Me.CHMainKey = New System.Windows.Forms.ColumnHeader()
        Me.CHKey = New System.Windows.Forms.ColumnHeader()
        Me.CHValueName = New System.Windows.Forms.ColumnHeader()
        Me.CHValue = New System.Windows.Forms.ColumnHeader()
        Me.txtKeyword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnXGoToRegistry = New DevComponents.DotNetBar.ButtonX()
        Me.btnXDelete = New DevComponents.DotNetBar.ButtonX()
        Me.btnXFind = New DevComponents.DotNetBar.ButtonX()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkSelectAll
        '
        Me.chkSelectAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSelectAll.AutoSize = True
        Me.chkSelectAll.Checked = True
        Me.chkSelectAll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSelectAll.Location = New System.Drawing.Point(8, 10)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(79, 21)
        Me.chkSelectAll.TabIndex = 11
        Me.chkSelectAll.Text = "Select All"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.chbConfig)
        Me.GroupBox3.Controls.Add(Me.chbUsers)
        Me.GroupBox3.Controls.Add(Me.chbLM)
        Me.GroupBox3.Controls.Add(Me.chbCU)
        Me.GroupBox3.Controls.Add(Me.chbCR)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 67)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(584, 77)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Search Range"
        '
        'chbConfig
        '
        Me.chbConfig.AutoSize = True
        Me.chbConfig.Checked = True
        Me.chbConfig.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbConfig.Location = New System.Drawing.Point(211, 49)
        Me.chbConfig.Name = "chbConfig"
        Me.chbConfig.Size = New System.Drawing.Size(171, 21)
        Me.chbConfig.TabIndex = 4
        Me.chbConfig.Text = "HKEY_CURRENT_CONFIG"
        Me.chbConfig.UseVisualStyleBackColor = True
        '
        'chbUsers
        '
        Me.chbUsers.AutoSize = True
        Me.chbUsers.Checked = True
        Me.chbUsers.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbUsers.Location = New System.Drawing.Point(28, 49)
        Me.chbUsers.Name = "chbUsers"
        Me.chbUsers.Size = New System.Drawing.Size(101, 21)
        Me.chbUsers.TabIndex = 3
        Me.chbUsers.Text = "HKEY_USERS"
        Me.chbUsers.UseVisualStyleBackColor = True
        '
        'chbLM
        '
        Me.chbLM.AutoSize = True
        Me.chbLM.Checked = True
        Me.chbLM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbLM.Location = New System.Drawing.Point(395, 24)
        Me.chbLM.Name = "chbLM"
        Me.chbLM.Size = New System.Drawing.Size(163, 21)
        Me.chbLM.TabIndex = 2
        Me.chbLM.Text = "HKEY_LOCAL_MACHINE"
        Me.chbLM.UseVisualStyleBackColor = True
        '
        'chbCU
        '
        Me.chbCU.AutoSize = True
        Me.chbCU.Checked = True
        Me.chbCU.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbCU.Location = New System.Drawing.Point(211, 24)
        Me.chbCU.Name = "chbCU"
        Me.chbCU.Size = New System.Drawing.Size(156, 21)
        Me.chbCU.TabIndex = 1
        Me.chbCU.Text = "HKEY_CURRENT_USER"
        Me.chbCU.UseVisualStyleBackColor = True
        '
        'chbCR
        '
        Me.chbCR.AutoSize = True
        Me.chbCR.Checked = True
        Me.chbCR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chbCR.Location = New System.Drawing.Point(28, 24)
        Me.chbCR.Name = "chbCR"
        Me.chbCR.Size = New System.Drawing.Size(153, 21)
        Me.chbCR.TabIndex = 0
        Me.chbCR.Text = "HKEY_CLASSES_ROOT"
        Me.chbCR.UseVisualStyleBackColor = True
        '
        'chkFullMatch
        '
        Me.chkFullMatch.AutoSize = True
        Me.chkFullMatch.Location = New System.Drawing.Point(200, 41)
        Me.chkFullMatch.Name = "chkFullMatch"
        Me.chkFullMatch.Size = New System.Drawing.Size(86, 21)
        Me.chkFullMatch.TabIndex = 19
        Me.chkFullMatch.Text = "Full Match"
        Me.chkFullMatch.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.chkFindValue)
        Me.GroupBox2.Controls.Add(Me.chkFindValueName)
        Me.GroupBox2.Controls.Add(Me.chkFindKey)
        Me.GroupBox2.Location = New System.Drawing.Point(314, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(281, 58)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Search Type"
        '
        'chkFindValue
        '
        Me.chkFindValue.AutoSize = True
        Me.chkFindValue.Checked = True
        Me.chkFindValue.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFindValue.Location = New System.Drawing.Point(203, 24)
        Me.chkFindValue.Name = "chkFindValue"
        Me.chkFindValue.Size = New System.Drawing.Size(59, 21)
        Me.chkFindValue.TabIndex = 2
        Me.chkFindValue.Text = "Value"
        Me.chkFindValue.UseVisualStyleBackColor = True
        '
        'chkFindValueName
        '
        Me.chkFindValueName.AutoSize = True
        Me.chkFindValueName.Checked = True
        Me.chkFindValueName.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFindValueName.Location = New System.Drawing.Point(88, 24)
        Me.chkFindValueName.Name = "chkFindValueName"
        Me.chkFindValueName.Size = New System.Drawing.Size(98, 21)
        Me.chkFindValueName.TabIndex = 1
        Me.chkFindValueName.Text = "Value Name"
        Me.chkFindValueName.UseVisualStyleBackColor = True
        '
        'chkFindKey
        '
        Me.chkFindKey.AutoSize = True
        Me.chkFindKey.Checked = True
        Me.chkFindKey.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFindKey.Location = New System.Drawing.Point(23, 24)
        Me.chkFindKey.Name = "chkFindKey"
        Me.chkFindKey.Size = New System.Drawing.Size(48, 21)
        Me.chkFindKey.TabIndex = 0
        Me.chkFindKey.Text = "Key"
        Me.chkFindKey.UseVisualStyleBackColor = True
        '
        'livRegistryFinder
        '
        Me.livRegistryFinder.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.livRegistryFinder.CheckBoxes = True
        Me.livRegistryFinder.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CHMainKey, Me.CHKey, Me.CHValueName, Me.CHValue})
        Me.livRegistryFinder.FullRowSelect = True
        Me.livRegistryFinder.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.livRegistryFinder.Location = New System.Drawing.Point(11, 151)
        Me.livRegistryFinder.MultiSelect = False
        Me.livRegistryFinder.Name = "livRegistryFinder"
        Me.livRegistryFinder.Size = New System.Drawing.Size(583, 267)
        Me.livRegistryFinder.TabIndex = 4
        Me.livRegistryFinder.UseCompatibleStateImageBehavior = False
        Me.livRegistryFinder.View = System.Windows.Forms.View.Details
        '
        'CHMainKey
        '
        Me.CHMainKey.Text = "Main Key"
        Me.CHMainKey.Width = 165
        '
        'CHKey
        '
        Me.CHKey.Text = "Key"
        Me.CHKey.Width = 210
        '
        'CHValueName
        '
        Me.CHValueName.Text = "Value Name"
        Me.CHValueName.Width = 100
        '
        'CHValue
        '
        Me.CHValue.Text = "Value"
        Me.CHValue.Width = 80
        '
        'txtKeyword
        '
        Me.txtKeyword.Location = New System.Drawing.Point(93, 10)
        Me.txtKeyword.Name = "txtKeyword"
        Me.txtKeyword.Size = New System.Drawing.Size(195, 24)
        Me.txtKeyword.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(59, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Keyword"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.Control
        Me.Panel1.Controls.Add(Me.btnXGoToRegistry)
        Me.Panel1.Controls.Add(Me.btnXDelete)
        Me.Panel1.Controls.Add(Me.btnXFind)
        Me.Panel1.Controls.Add(Me.chkSelectAll)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 425)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(606, 41)
        Me.Panel1.TabIndex = 5
        '
        'btnXGoToRegistry
        '
        Me.btnXGoToRegistry.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXGoToRegistry.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXGoToRegistry.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnXGoToRegistry.Enabled = False
        Me.btnXGoToRegistry.Location = New System.Drawing.Point(324, 6)
        Me.btnXGoToRegistry.Name = "btnXGoToRegistry"
        Me.btnXGoToRegistry.Size = New System.Drawing.Size(86, 29)
        Me.btnXGoToRegistry.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXGoToRegistry.TabIndex = 1
        Me.btnXGoToRegistry.Text = "To Registry"
        '
        'btnXDelete
        '
        Me.btnXDelete.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXDelete.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnXDelete.Enabled = False
        Me.btnXDelete.Location = New System.Drawing.Point(416, 6)
        Me.btnXDelete.Name = "btnXDelete"
        Me.btnXDelete.Size = New System.Drawing.Size(86, 29)
        Me.btnXDelete.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXDelete.TabIndex = 2
        Me.btnXDelete.Text = "Delete"
        '
        'btnXFind
        '
        Me.btnXFind.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnXFind.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnXFind.Enabled = False
        Me.btnXFind.Location = New System.Drawing.Point(508, 6)
        Me.btnXFind.Name = "btnXFind"
        Me.btnXFind.Size = New System.Drawing.Size(86, 29)
        Me.btnXFind.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXFind.TabIndex = 3
        Me.btnXFind.Text = "Search"
        '
        'frmRegistryFinder
        '
        Me.AcceptButton = Me.btnXFind
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.ClientSize = New System.Drawing.Size(606, 466)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.chkFullMatch)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.livRegistryFinder)
        Me.Controls.Add(Me.txtKeyword)
        Me.Controls.Add(Me.Label2)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmRegistryFinder"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents SFDBackupReg As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chbUsers As System.Windows.Forms.CheckBox
    Friend WithEvents chbLM As System.Windows.Forms.CheckBox
    Friend WithEvents chbCU As System.Windows.Forms.CheckBox
    Friend WithEvents chbCR As System.Windows.Forms.CheckBox
    Friend WithEvents chkFullMatch As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkFindValue As System.Windows.Forms.CheckBox
    Friend WithEvents chkFindValueName As System.Windows.Forms.CheckBox
    Friend WithEvents chkFindKey As System.Windows.Forms.CheckBox
    Friend WithEvents livRegistryFinder As System.Windows.Forms.ListView
    Friend WithEvents CHMainKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHKey As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHValueName As System.Windows.Forms.ColumnHeader
    Friend WithEvents CHValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents txtKeyword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chbConfig As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnXGoToRegistry As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnXDelete As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnXFind As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
