Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class landeNoModules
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
        Me.Image = New System.Windows.Forms.PictureBox()
        Me.ModuleName = New System.Windows.Forms.TextBox()
        Me.AdvPanel1 = New daltaDex.advPanel(False)
        CType(Me.Image, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Image
        '
        Me.Image.Location = New System.Drawing.Point(17, 10)
        Me.Image.Name = "Image"
        Me.Image.Size = New System.Drawing.Size(50, 50)
        Me.Image.TabIndex = 0
        Me.Image.TabStop = False
        '
        'ModuleName
        '
        Me.ModuleName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ModuleName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ModuleName.Font = New System.Drawing.Font("Segoe UI", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ModuleName.Location = New System.Drawing.Point(118, 18)
        Me.ModuleName.Name = "ModuleName"
        Me.ModuleName.Size = New System.Drawing.Size(380, 23)
        Me.ModuleName.TabIndex = 1
        '
        'AdvPanel1
        '
        Me.AdvPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.AdvPanel1.Location = New System.Drawing.Point(0, 0)
        Me.AdvPanel1.Name = "AdvPanel1"
        Me.AdvPanel1.Size = New System.Drawing.Size(523, 71)
        Me.AdvPanel1.TabIndex = 2
        '
        'landeNoModules
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Controls.Add(Me.AdvPanel1)
        Me.Controls.Add(Me.ModuleName)
        Me.Controls.Add(Me.Image)
        Me.Name = "landeNoModules"
        Me.Size = New System.Drawing.Size(526, 71)
        CType(Me.Image, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Image As System.Windows.Forms.PictureBox
    Friend WithEvents ModuleName As System.Windows.Forms.TextBox
    Friend WithEvents AdvPanel1 As daltaDex.advPanel

End Class
End Namespace
