Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmTGPSecurity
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmTGPSecurity))
        Me.CO_dgvExecSecurity = New System.Windows.Forms.DataGridView
        Me.CO_btnUnmark = New System.Windows.Forms.Button
        Me.CO_btnMark = New System.Windows.Forms.Button
        Me.CO_Label1 = New System.Windows.Forms.Label
        CType(Me.CO_dgvExecSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvExecSecurity
        '
        Me.CO_dgvExecSecurity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvExecSecurity.Location = New System.Drawing.Point(5, 5)
        Me.CO_dgvExecSecurity.Name = "CO_dgvExecSecurity"
        Me.CO_dgvExecSecurity.Size = New System.Drawing.Size(800, 423)
        Me.CO_dgvExecSecurity.TabIndex = 2
        '
        'btnUnmark
        '
        Me.CO_btnUnmark.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CO_btnUnmark.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnUnmark.Location = New System.Drawing.Point(497, 455)
        Me.CO_btnUnmark.Name = "CO_btnUnmark"
        Me.CO_btnUnmark.Size = New System.Drawing.Size(40, 40)
        Me.CO_btnUnmark.TabIndex = 1
        Me.CO_btnUnmark.Text = " "
        Me.CO_btnUnmark.UseVisualStyleBackColor = True
        '
        'btnMark
        '
        Me.CO_btnMark.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CO_btnMark.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnMark.Location = New System.Drawing.Point(445, 455)
        Me.CO_btnMark.Name = "CO_btnMark"
        Me.CO_btnMark.Size = New System.Drawing.Size(40, 40)
        Me.CO_btnMark.TabIndex = 0
        Me.CO_btnMark.Text = " "
        Me.CO_btnMark.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.CO_Label1.AutoSize = True
        Me.CO_Label1.Font = New System.Drawing.Font("Arial", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label1.Location = New System.Drawing.Point(5, 460)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(439, 22)
        Me.CO_Label1.TabIndex = 5
        Me.CO_Label1.Text = "Mark (Green/Check) to add Execute security."
        '
        'frmTGPSecurity
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(812, 501)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_btnUnmark)
        Me.Controls.Add(Me.CO_btnMark)
        Me.Controls.Add(Me.CO_dgvExecSecurity)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CO_frmTGPSecurity"
        Me.Text = "Configure Security"
        CType(Me.CO_dgvExecSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CO_dgvExecSecurity As System.Windows.Forms.DataGridView
    Friend WithEvents CO_btnUnmark As System.Windows.Forms.Button
    Friend WithEvents CO_btnMark As System.Windows.Forms.Button
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
End Class
End Namespace
