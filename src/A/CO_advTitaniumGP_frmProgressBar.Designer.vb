Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmProgressBar
    Inherits System.Windows.Forms.Form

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
        Me.CO_components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmProgressBar))
        Me.CO_ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.CO_Timer1 = New System.Windows.Forms.Timer(Me.CO_components)
        Me.CO_lblMessage = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'CO_ProgressBar1
        '
        Me.CO_ProgressBar1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_ProgressBar1.Location = New System.Drawing.Point(10, 45)
        Me.CO_ProgressBar1.Name = "CO_ProgressBar1"
        Me.CO_ProgressBar1.Size = New System.Drawing.Size(336, 23)
        Me.CO_ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.CO_ProgressBar1.TabIndex = 4
        '
        'CO_Timer1
        '
        Me.CO_Timer1.Enabled = True
        Me.CO_Timer1.Interval = 250
        '
        'CO_lblMessage
        '
        Me.CO_lblMessage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lblMessage.Location = New System.Drawing.Point(0, 5)
        Me.CO_lblMessage.Name = "CO_lblMessage"
        Me.CO_lblMessage.Size = New System.Drawing.Size(360, 39)
        Me.CO_lblMessage.TabIndex = 4
        Me.CO_lblMessage.Text = "CO_lblMessage"
        Me.CO_lblMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 72)
        Me.Controls.Add(Me.CO_lblMessage)
        Me.Controls.Add(Me.CO_ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "Operation in Progress"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CO_ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents CO_Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CO_lblMessage As System.Windows.Forms.Label
End Class
End Namespace
