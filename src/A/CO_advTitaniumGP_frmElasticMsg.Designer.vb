Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmElasticMsg
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (CO_components Is Nothing) Then
                    CO_components.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Me.CO_components = New System.ComponentModel.Container
        Me.CO_lblElasticMsg = New System.Windows.Forms.Label
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CO_Timer1 = New System.Windows.Forms.Timer(Me.CO_components)
        Me.CO_PictureBox2 = New System.Windows.Forms.PictureBox
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_lblElasticMsg
        '
        Me.CO_lblElasticMsg.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lblElasticMsg.Location = New System.Drawing.Point(114, 18)
        Me.CO_lblElasticMsg.Name = "lblElasticMsg"
        Me.CO_lblElasticMsg.Size = New System.Drawing.Size(314, 38)
        Me.CO_lblElasticMsg.TabIndex = 1
        Me.CO_lblElasticMsg.Text = "Creando Factura Electronica"
        '
        'CO_PictureBox1
        '
        Me.CO_PictureBox1.Image = My.Resources.Resources.SqreGifs
        Me.CO_PictureBox1.Location = New System.Drawing.Point(84, 12)
        Me.CO_PictureBox1.Name = "PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(351, 48)
        Me.CO_PictureBox1.TabIndex = 2
        Me.CO_PictureBox1.TabStop = False
        Me.CO_PictureBox1.UseWaitCursor = True
        Me.CO_PictureBox1.WaitOnLoad = True
        '
        'CO_Timer1
        '
        Me.CO_Timer1.Interval = 1
        '
        'CO_PictureBox2
        '
        Me.CO_PictureBox2.Image = My.Resources.Resources.TGPGif
        Me.CO_PictureBox2.Location = New System.Drawing.Point(12, 6)
        Me.CO_PictureBox2.Name = "PictureBox2"
        Me.CO_PictureBox2.Size = New System.Drawing.Size(62, 61)
        Me.CO_PictureBox2.TabIndex = 3
        Me.CO_PictureBox2.TabStop = False
        '
        'frmElasticMsg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(447, 84)
        Me.ControlArea = False
        Me.Controls.Add(Me.CO_PictureBox2)
        Me.Controls.Add(Me.CO_PictureBox1)
        Me.Controls.Add(Me.CO_lblElasticMsg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(20, 20)
        Me.Name = "advTitaniumGP_frmElasticMsg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.StatusArea = False
        Me.Text = "advTitaniumGP_frmElasticMsg"
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CO_lblElasticMsg As System.Windows.Forms.Label
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CO_PictureBox2 As System.Windows.Forms.PictureBox

End Class
End Namespace
