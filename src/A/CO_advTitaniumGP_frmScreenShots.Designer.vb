Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmScreenShots
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso CO_components IsNot Nothing Then
                CO_components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Me.CO_picScreenShot = New System.Windows.Forms.PictureBox
        Me.CO_pnlButtons = New System.Windows.Forms.Panel
        Me.CO_btnCapture = New System.Windows.Forms.Button
        Me.CO_btnSave = New System.Windows.Forms.Button
        Me.CO_btnClose = New System.Windows.Forms.Button
        CType(Me.CO_picScreenShot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_picScreenShot
        '
        Me.CO_picScreenShot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_picScreenShot.Name = "CO_picScreenShot"
        Me.CO_picScreenShot.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CO_picScreenShot.TabStop = False
        '
        'CO_pnlButtons
        '
        Me.CO_pnlButtons.Controls.Add(Me.CO_btnCapture)
        Me.CO_pnlButtons.Controls.Add(Me.CO_btnSave)
        Me.CO_pnlButtons.Controls.Add(Me.CO_btnClose)
        Me.CO_pnlButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.CO_pnlButtons.Name = "CO_pnlButtons"
        Me.CO_pnlButtons.Size = New System.Drawing.Size(640, 36)
        '
        'CO_btnCapture
        '
        Me.CO_btnCapture.Location = New System.Drawing.Point(6, 6)
        Me.CO_btnCapture.Name = "CO_btnCapture"
        Me.CO_btnCapture.Size = New System.Drawing.Size(100, 24)
        Me.CO_btnCapture.TabIndex = 0
        Me.CO_btnCapture.Text = "Capture"
        '
        'CO_btnSave
        '
        Me.CO_btnSave.Enabled = False
        Me.CO_btnSave.Location = New System.Drawing.Point(112, 6)
        Me.CO_btnSave.Name = "CO_btnSave"
        Me.CO_btnSave.Size = New System.Drawing.Size(100, 24)
        Me.CO_btnSave.TabIndex = 1
        Me.CO_btnSave.Text = "Save..."
        '
        'CO_btnClose
        '
        Me.CO_btnClose.Location = New System.Drawing.Point(218, 6)
        Me.CO_btnClose.Name = "CO_btnClose"
        Me.CO_btnClose.Size = New System.Drawing.Size(100, 24)
        Me.CO_btnClose.TabIndex = 2
        Me.CO_btnClose.Text = "Close"
        '
        'CO_advTitaniumGP_frmScreenShots
        '
        Me.ClientSize = New System.Drawing.Size(640, 480)
        Me.Controls.Add(Me.CO_picScreenShot)
        Me.Controls.Add(Me.CO_pnlButtons)
        Me.Name = "CO_advTitaniumGP_frmScreenShots"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Titanium GP - Screenshots"
        CType(Me.CO_picScreenShot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CO_picScreenShot As System.Windows.Forms.PictureBox
    Friend WithEvents CO_pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents CO_btnCapture As System.Windows.Forms.Button
    Friend WithEvents CO_btnSave As System.Windows.Forms.Button
    Friend WithEvents CO_btnClose As System.Windows.Forms.Button
End Class
End Namespace
