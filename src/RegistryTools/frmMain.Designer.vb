Namespace RegistryTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.BackupSaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.RestoreOpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.TopPanel = New DevComponents.DotNetBar.PanelEx
        Me.MenuItemPanel = New DevComponents.DotNetBar.ItemPanel
        Me.RegistryFinderItem = New DevComponents.DotNetBar.ButtonItem
        Me.RegistryJumperItem = New DevComponents.DotNetBar.ButtonItem
        Me.RegistryEditorItem = New DevComponents.DotNetBar.ButtonItem
        Me.BackupRegistryItem = New DevComponents.DotNetBar.ButtonItem
        Me.RestoreRegistryItem = New DevComponents.DotNetBar.ButtonItem
        Me.StatusBar = New DevComponents.DotNetBar.Bar
        Me.StatusLabel = New DevComponents.DotNetBar.LabelItem
        Me.ProgressItem = New DevComponents.DotNetBar.ProgressBarItem
        CType(Me.StatusBar, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BackupSaveDialog
        '
        '
        'RestoreOpenDialog
        '
        '
        'TopPanel
        '
        Me.TopPanel.CanvasColor = System.Drawing.SystemColors.Control
        Me.TopPanel.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.TopPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.TopPanel.Font = New System.Drawing.Font(My.Resources.STRINGSBASE.FONTNAME, 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.TopPanel.Location = New System.Drawing.Point(0, 0)
        Me.TopPanel.Name = My.Resources.STRINGSBASE.TOPPANEL
        Me.TopPanel.Size = New System.Drawing.Size(767, 40)
        Me.TopPanel.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.TopPanel.Style.BackColor1.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground
        Me.TopPanel.Style.BackColor2.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarBackground2
        Me.TopPanel.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.TopPanel.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarDockedBorder
        Me.TopPanel.Style.BorderSide = DevComponents.DotNetBar.eBorderSide.Bottom
        Me.TopPanel.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.BarText
        Me.TopPanel.Style.GradientAngle = 90
        Me.TopPanel.TabIndex = 51
        Me.TopPanel.Text = My.Resources.STRINGSBASE.APPNAME
        '
        'MenuItemPanel
        '
        Me.MenuItemPanel.BackColor = System.Drawing.SystemColors.Window
        Me.MenuItemPanel.BackgroundStyle.Class = My.Resources.STRINGSBASE.RIBBONTAB
        Me.MenuItemPanel.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.MenuItemPanel.ContainerControlProcessDialogKey = True
        Me.MenuItemPanel.Dock = System.Windows.Forms.DockStyle.Left
        Me.MenuItemPanel.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.RegistryFinderItem, Me.RegistryJumperItem, Me.RegistryEditorItem, Me.BackupRegistryItem, Me.RestoreRegistryItem})
        Me.MenuItemPanel.ItemSpacing = 7
        Me.MenuItemPanel.LayoutOrientation = DevComponents.DotNetBar.eOrientation.Vertical
        Me.MenuItemPanel.Location = New System.Drawing.Point(0, 40)
        Me.MenuItemPanel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MenuItemPanel.Name = "ItemPanel1"
        Me.MenuItemPanel.Size = New System.Drawing.Size(155, 488)
        Me.MenuItemPanel.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.MenuItemPanel.TabIndex = 52
        '
        'RegistryFinderItem
        '
        Me.RegistryFinderItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.RegistryFinderItem.Image = CType(resources.GetObject("biRegistryFinder.Image"), System.Drawing.Image)
        Me.RegistryFinderItem.ImageFixedSize = New System.Drawing.Size(24, 24)
        Me.RegistryFinderItem.Name = My.Resources.STRINGSBASE.BIREGISTRYFINDER
        Me.RegistryFinderItem.Text = My.Resources.STRINGSBASE.REGISTRYFINDER
        '
        'RegistryJumperItem
        '
        Me.RegistryJumperItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.RegistryJumperItem.Image = CType(resources.GetObject("biRegistryJumper.Image"), System.Drawing.Image)
        Me.RegistryJumperItem.ImageFixedSize = New System.Drawing.Size(24, 24)
        Me.RegistryJumperItem.Name = My.Resources.STRINGSBASE.BIREGISTRYJUMPER
        Me.RegistryJumperItem.Text = My.Resources.STRINGSBASE.REGISTRYJUMPER
        '
        'RegistryEditorItem
        '
        Me.RegistryEditorItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.RegistryEditorItem.Image = CType(resources.GetObject("biRegistryEditor.Image"), System.Drawing.Image)
        Me.RegistryEditorItem.ImageFixedSize = New System.Drawing.Size(24, 24)
        Me.RegistryEditorItem.Name = My.Resources.STRINGSBASE.BIREGISTRYEDITOR
        Me.RegistryEditorItem.Text = My.Resources.STRINGSBASE.REGISTRYEDITOR
        '
        'BackupRegistryItem
        '
        Me.BackupRegistryItem.BeginGroup = True
        Me.BackupRegistryItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.BackupRegistryItem.Image = CType(resources.GetObject("biBackupRegistry.Image"), System.Drawing.Image)
        Me.BackupRegistryItem.ImageFixedSize = New System.Drawing.Size(24, 24)
        Me.BackupRegistryItem.Name = My.Resources.STRINGSBASE.BIBACKUPREGISTRY
        Me.BackupRegistryItem.Text = My.Resources.STRINGSBASE.BACKUPREGISTRY
        Me.BackupRegistryItem.Tooltip = My.Resources.STRINGSBASE.TOOLTIPBACKUPREGISTRY
        '
        'RestoreRegistryItem
        '
        Me.RestoreRegistryItem.ButtonStyle = DevComponents.DotNetBar.eButtonStyle.ImageAndText
        Me.RestoreRegistryItem.Image = CType(resources.GetObject("biRestoreRegistry.Image"), System.Drawing.Image)
        Me.RestoreRegistryItem.ImageFixedSize = New System.Drawing.Size(24, 24)
        Me.RestoreRegistryItem.Name = My.Resources.STRINGSBASE.BIRESTOREREGISTRY
        Me.RestoreRegistryItem.Text = My.Resources.STRINGSBASE.RESTOREREGISTRY
        Me.RestoreRegistryItem.Tooltip = My.Resources.STRINGSBASE.TOOLTIPRESTOREREGISTRY
        '
        'StatusBar
        '
        Me.StatusBar.BarType = DevComponents.DotNetBar.eBarType.StatusBar
        Me.StatusBar.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.StatusBar.Font = New System.Drawing.Font(My.Resources.STRINGSBASE.FONTNAME, 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.StatusBar.Items.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.StatusLabel, Me.ProgressItem})
        Me.StatusBar.Location = New System.Drawing.Point(155, 508)
        Me.StatusBar.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.StatusBar.Name = My.Resources.STRINGSBASE.BARSTATUS
        Me.StatusBar.Size = New System.Drawing.Size(612, 20)
        Me.StatusBar.Stretch = True
        Me.StatusBar.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.StatusBar.TabIndex = 53
        Me.StatusBar.TabStop = False
        Me.StatusBar.Text = My.Resources.STRINGSBASE.EMPTYCHAR
        '
        'StatusLabel
        '
        Me.StatusLabel.Name = My.Resources.STRINGSBASE.LISTATUS
        Me.StatusLabel.SingleLineColor = System.Drawing.Color.Empty
        Me.StatusLabel.Stretch = True
        Me.StatusLabel.Width = 400
        '
        'ProgressItem
        '
        '
        '
        '
        Me.ProgressItem.BackStyle.Class = ""
        Me.ProgressItem.BackStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ProgressItem.ChunkGradientAngle = 0.0!
        Me.ProgressItem.ItemAlignment = DevComponents.DotNetBar.eItemAlignment.Far
        Me.ProgressItem.MenuVisibility = DevComponents.DotNetBar.eMenuVisibility.VisibleAlways
        Me.ProgressItem.Name = My.Resources.STRINGSBASE.PROGRESSBARITEM
        Me.ProgressItem.RecentlyUsed = False
        Me.ProgressItem.Visible = False
        Me.ProgressItem.Width = 200
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(767, 528)
        Me.Controls.Add(Me.StatusBar)
        Me.Controls.Add(Me.MenuItemPanel)
        Me.Controls.Add(Me.TopPanel)
        Me.Font = New System.Drawing.Font(My.Resources.STRINGSBASE.FONTNAME, 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = My.Resources.STRINGSBASE.FRMMAIN
        CType(Me.StatusBar, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackupSaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents RestoreOpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TopPanel As DevComponents.DotNetBar.PanelEx
    Friend WithEvents MenuItemPanel As DevComponents.DotNetBar.ItemPanel
    Friend WithEvents RegistryFinderItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RegistryJumperItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RegistryEditorItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents BackupRegistryItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents RestoreRegistryItem As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents StatusBar As DevComponents.DotNetBar.Bar
    Friend WithEvents StatusLabel As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ProgressItem As DevComponents.DotNetBar.ProgressBarItem

End Class
End Namespace
