Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmListMaint
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Public Sub New()
        CO_InitializeComponent()
    End Sub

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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmListMaint))
        Me.CO_DataGridView1 = New System.Windows.Forms.DataGridView
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CO_Button1 = New System.Windows.Forms.Button
        CType(Me.CO_DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_DataGridView1
        '
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.CO_DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1

        Me.CO_DataGridView1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_DataGridView1.Location = New System.Drawing.Point(151, 96)
        Me.CO_DataGridView1.Name = "dgCOGridView1"
        Me.CO_DataGridView1.Size = New System.Drawing.Size(450, 150)
        Me.CO_DataGridView1.TabIndex = 0
        '
        'CO_StatusStrip1
        '
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(262, 492)
        Me.CO_StatusStrip1.Name = "StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(239, 22)
        Me.CO_StatusStrip1.TabIndex = 1
        Me.CO_StatusStrip1.Text = "StatusStrip1"
        '
        'CO_Button1
        '
        Me.CO_Button1.BackColor = System.Drawing.SystemColors.Control
        Me.CO_Button1.Location = New System.Drawing.Point(405, 252)
        Me.CO_Button1.Name = "CO_btnClose"
        Me.CO_Button1.Size = New System.Drawing.Size(96, 40)
        Me.CO_Button1.TabIndex = 2
        Me.CO_Button1.Text = "Close"
        Me.CO_Button1.UseVisualStyleBackColor = False
        '
        'frmListMaint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(666, 410)
        Me.Controls.Add(Me.CO_Button1)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_DataGridView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(125, 16)
        Me.Name = "CO_advTitaniumGP_frmListMaint"
        Me.Text = "CO_advTitaniumGP_ListMaintrm"
        CType(Me.CO_DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_Button1 As System.Windows.Forms.Button
End Class
End Namespace
