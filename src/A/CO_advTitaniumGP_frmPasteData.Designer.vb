Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmPasteData
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso CO_components IsNot Nothing Then
            CO_components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private CO_components As System.ComponentModel.IContainer

    'Required by the Windows Form Designer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim resources As New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmPasteData))
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CO_Panel1 = New System.Windows.Forms.Panel
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 420)
        Me.CO_StatusStrip1.Name = "StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(766, 22)
        Me.CO_StatusStrip1.TabIndex = 0
        Me.CO_StatusStrip1.Text = "StatusStrip1"
        '
        'Panel1
        '
        Me.CO_Panel1.Anchor = (System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)
        Me.CO_Panel1.Location = New System.Drawing.Point(0, 0)
        Me.CO_Panel1.Name = "Panel1"
        Me.CO_Panel1.Size = New System.Drawing.Size(766, 420)
        Me.CO_Panel1.TabIndex = 1
        '
        'frmPasteData
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(766, 442)
        Me.Controls.Add(Me.CO_Panel1)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(200, 200)
        Me.Name = "frmPasteData"
        Me.Text = "advTitaniumGP"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_Panel1 As System.Windows.Forms.Panel
End Class
End Namespace
