Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class CO_advTitaniumGP_frmSQLObjects
     Inherits Microsoft.Dexterity.Shell.DexUIForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmSQLObjects))
        Me.CO_dgvCompanies = New System.Windows.Forms.DataGridView()
        Me.CO_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CO_cInterId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CO_cCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CO_btnGenerate = New System.Windows.Forms.Button()
        Me.CO_btnCancel = New System.Windows.Forms.Button()
        Me.CO_chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.CO_Label1 = New System.Windows.Forms.Label()
        Me.CO_Label2 = New System.Windows.Forms.Label()
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CO_chkSampleData = New System.Windows.Forms.CheckBox()
        CType(Me.CO_dgvCompanies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_dgvCompanies
        '
        Me.CO_dgvCompanies.AllowUserToAddRows = False
        Me.CO_dgvCompanies.AllowUserToDeleteRows = False
        Me.CO_dgvCompanies.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dgvCompanies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvCompanies.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CO_Check, Me.CO_cInterId, Me.CO_cCompany})
        Me.CO_dgvCompanies.Location = New System.Drawing.Point(12, 96)
        Me.CO_dgvCompanies.Name = "CO_dgvCompanies"
        Me.CO_dgvCompanies.RowHeadersVisible = False
        Me.CO_dgvCompanies.Size = New System.Drawing.Size(460, 250)
        Me.CO_dgvCompanies.TabIndex = 0
        '
        'CO_Check
        '
        Me.CO_Check.HeaderText = "CO_Check"
        Me.CO_Check.Name = "CO_Check"
        Me.CO_Check.Width = 50
        '
        'CO_cInterId
        '
        Me.CO_cInterId.HeaderText = ""
        Me.CO_cInterId.Name = "CO_cInterId"
        Me.CO_cInterId.ReadOnly = True
        Me.CO_cInterId.Width = 100
        '
        'CO_cCompany
        '
        Me.CO_cCompany.HeaderText = ""
        Me.CO_cCompany.Name = "CO_cCompany"
        Me.CO_cCompany.ReadOnly = True
        Me.CO_cCompany.Width = 300
        '
        'CO_btnGenerate
        '
        Me.CO_btnGenerate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnGenerate.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnGenerate, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.CO_btnGenerate.FlatAppearance.BorderSize = 0
        Me.CO_btnGenerate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnGenerate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnGenerate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnGenerate.Image = My.Resources.Resources.Toolbar_Save
        Me.CO_btnGenerate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnGenerate.Location = New System.Drawing.Point(306, 386)
        Me.CO_btnGenerate.Name = "CO_btnGenerate"
        Me.CO_btnGenerate.Size = New System.Drawing.Size(80, 25)
        Me.CO_btnGenerate.TabIndex = 3
        Me.CO_btnGenerate.Text = ""
        Me.CO_btnGenerate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_btnGenerate.UseVisualStyleBackColor = False
        '
        'CO_btnCancel
        '
        Me.CO_btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnCancel, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.CO_btnCancel.FlatAppearance.BorderSize = 0
        Me.CO_btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnCancel.Image = My.Resources.Resources.Toolbar_Delete
        Me.CO_btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnCancel.Location = New System.Drawing.Point(392, 386)
        Me.CO_btnCancel.Name = "CO_btnCancel"
        Me.CO_btnCancel.Size = New System.Drawing.Size(80, 25)
        Me.CO_btnCancel.TabIndex = 4
        Me.CO_btnCancel.Text = ""
        Me.CO_btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_btnCancel.UseVisualStyleBackColor = False
        '
        'CO_chkSelectAll
        '
        Me.CO_chkSelectAll.AutoSize = True
        Me.CO_chkSelectAll.Location = New System.Drawing.Point(12, 352)
        Me.CO_chkSelectAll.Name = "CO_chkSelectAll"
        Me.CO_chkSelectAll.Size = New System.Drawing.Size(70, 17)
        Me.CO_chkSelectAll.TabIndex = 1
        Me.CO_chkSelectAll.Text = ""
        Me.CO_chkSelectAll.UseVisualStyleBackColor = True
        '
        'CO_Label1
        '
        Me.CO_Label1.Location = New System.Drawing.Point(12, 78)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(300, 13)
        Me.CO_Label1.TabIndex = 5
        Me.CO_Label1.Text = ""
        '
        'CO_Label2
        '
        Me.CO_Label2.BackColor = System.Drawing.Color.White
        Me.CO_Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_Label2.Font = New System.Drawing.Font("", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label2.ForeColor = System.Drawing.Color.Black
        Me.CO_Label2.Location = New System.Drawing.Point(158, 12)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(314, 60)
        Me.CO_Label2.TabIndex = 6
        Me.CO_Label2.Text = ""
        Me.CO_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_PictureBox1
        '
        Me.CO_PictureBox1.Image = My.Resources.Resources.TitaniumGP
        Me.CO_PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.CO_PictureBox1.Name = "CO_PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(140, 60)
        Me.CO_PictureBox1.TabIndex = 7
        Me.CO_PictureBox1.TabStop = False
        '
        'CO_chkSampleData
        '
        Me.CO_chkSampleData.AutoSize = True
        Me.CO_chkSampleData.Location = New System.Drawing.Point(12, 375)
        Me.CO_chkSampleData.Name = "CO_chkSampleData"
        Me.CO_chkSampleData.Size = New System.Drawing.Size(120, 17)
        Me.CO_chkSampleData.TabIndex = 2
        Me.CO_chkSampleData.Text = ""
        Me.CO_chkSampleData.UseVisualStyleBackColor = True
        '
        'CO_advTitaniumGP_frmSQLObjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 421)
        Me.Controls.Add(Me.CO_chkSampleData)
        Me.Controls.Add(Me.CO_PictureBox1)
        Me.Controls.Add(Me.CO_Label2)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_chkSelectAll)
        Me.Controls.Add(Me.CO_btnCancel)
        Me.Controls.Add(Me.CO_btnGenerate)
        Me.Controls.Add(Me.CO_dgvCompanies)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "CO_frmSQLObjects"
        Me.Text = ""
        CType(Me.CO_dgvCompanies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CO_dgvCompanies As System.Windows.Forms.DataGridView
    Friend WithEvents CO_btnGenerate As System.Windows.Forms.Button
    Friend WithEvents CO_btnCancel As System.Windows.Forms.Button
    Friend WithEvents CO_chkSelectAll As System.Windows.Forms.CheckBox
    Friend WithEvents CO_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CO_cInterId As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_cCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_chkSampleData As System.Windows.Forms.CheckBox
End Class
End Namespace
