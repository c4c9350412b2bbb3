Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class advCheckBox
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If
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
        Me.picToggle = New System.Windows.Forms.PictureBox()
        Me.tglLabel = New System.Windows.Forms.Label()
        Me.lblValue = New System.Windows.Forms.Label()
        CType(Me.picToggle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picToggle
        '
        Me.picToggle.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picToggle.Image = Global.App.ImageResources.tglNo
        Me.picToggle.Location = New System.Drawing.Point(125, 0)
        Me.picToggle.Name = "picToggle"
        Me.picToggle.Size = New System.Drawing.Size(36, 15)
        Me.picToggle.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picToggle.TabIndex = 0
        Me.picToggle.TabStop = False
        '
        'tglLabel
        '
        Me.tglLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tglLabel.Location = New System.Drawing.Point(1, 1)
        Me.tglLabel.Name = "tglLabel"
        Me.tglLabel.Size = New System.Drawing.Size(95, 15)
        Me.tglLabel.TabIndex = 1
        Me.tglLabel.Text = "tglLabel"
        '
        'lblValue
        '
        Me.lblValue.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblValue.Location = New System.Drawing.Point(102, 1)
        Me.lblValue.Name = "lblValue"
        Me.lblValue.Size = New System.Drawing.Size(25, 13)
        Me.lblValue.TabIndex = 2
        Me.lblValue.Text = "No"
        Me.lblValue.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'advCheckBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.picToggle)
        Me.Controls.Add(Me.lblValue)
        Me.Controls.Add(Me.tglLabel)
        Me.Name = "advCheckBox"
        Me.Size = New System.Drawing.Size(162, 18)
        CType(Me.picToggle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picToggle As System.Windows.Forms.PictureBox
    Friend WithEvents tglLabel As System.Windows.Forms.Label
    Friend WithEvents lblValue As System.Windows.Forms.Label

End Class
End Namespace
