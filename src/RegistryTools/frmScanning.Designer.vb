Namespace RegistryTools
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmScanning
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
        Me.lblKey = New System.Windows.Forms.Label()
        Me.ScanningProgressBar = New System.Windows.Forms.ProgressBar()
        Me.btnXStop = New DevComponents.DotNetBar.ButtonX()
        Me.SuspendLayout()
        '
        'lblKey
        '
        Me.lblKey.AutoEllipsis = True
        Me.lblKey.Location = New System.Drawing.Point(12, 12)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(396, 20)
        Me.lblKey.TabIndex = 0
        '
        'ScanningProgressBar
        '
        Me.ScanningProgressBar.Location = New System.Drawing.Point(12, 40)
        Me.ScanningProgressBar.Name = "ScanningProgressBar"
        Me.ScanningProgressBar.Size = New System.Drawing.Size(396, 20)
        Me.ScanningProgressBar.TabIndex = 1
        '
        'btnXStop
        '
        Me.btnXStop.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnXStop.ColorTable = DevComponents.DotNetBar.eButtonColor.OrangeWithBackground
        Me.btnXStop.Location = New System.Drawing.Point(322, 70)
        Me.btnXStop.Name = "btnXStop"
        Me.btnXStop.Size = New System.Drawing.Size(86, 29)
        Me.btnXStop.Style = DevComponents.DotNetBar.eDotNetBarStyle.StyleManagerControlled
        Me.btnXStop.TabIndex = 2
        Me.btnXStop.Text = "Stop"
        '
        'frmScanning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(420, 110)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.ScanningProgressBar)
        Me.Controls.Add(Me.btnXStop)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmScanning"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Searching"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents ScanningProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnXStop As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
