Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmListLookup
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If CO_components IsNot Nothing Then
                    CO_components.Dispose()
                End If
            End If
            MyBase.Dispose(disposing)
        Catch
            Throw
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
        Dim CO_resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmListLookup))
        Dim CO_DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim CO_DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CO_lblCompanyDate = New System.Windows.Forms.Label()
        Me.CO_Label2 = New System.Windows.Forms.Label()
        Me.CO_ToolTip1 = New System.Windows.Forms.ToolTip(Me.CO_components)
        Me.CO_btnFind = New System.Windows.Forms.Button()
        Me.CO_btnCancel = New System.Windows.Forms.Button()
        Me.CO_lblFindBy = New System.Windows.Forms.Label()
        Me.CO_DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CO_CodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CO_DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CO_btnSelect = New System.Windows.Forms.Button()
        Me.CO_txtFind = New System.Windows.Forms.TextBox()
        Me.CO_chkSearchAllGrid = New System.Windows.Forms.CheckBox()
        Me.CO_rbStartsWith = New System.Windows.Forms.RadioButton()
        Me.CO_rbContains = New System.Windows.Forms.RadioButton()
        CType(Me.CO_DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_lblCompanyDate
        '
        Me.CO_lblCompanyDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_lblCompanyDate.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.CO_lblCompanyDate.Location = New System.Drawing.Point(-1, 6)
        Me.CO_lblCompanyDate.Name = "CO_lblCompanyDate"
        Me.CO_lblCompanyDate.Size = New System.Drawing.Size(365, 22)
        Me.CO_lblCompanyDate.TabIndex = 65
        Me.CO_lblCompanyDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_Label2
        '
        Me.CO_Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_Label2.Location = New System.Drawing.Point(-1, 30)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(328, 58)
        Me.CO_Label2.TabIndex = 64
        Me.CO_Label2.Text = "Customer Lookup"
        '
        'CO_btnFind
        '
        Me.CO_btnFind.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnFind.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.CO_btnFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnFind.Image = CType(CO_resources.GetObject("CO_btnFind.Image"), System.Drawing.Image)
        Me.CO_btnFind.Location = New System.Drawing.Point(288, 168)
        Me.CO_btnFind.Name = "CO_btnFind"
        Me.CO_btnFind.Size = New System.Drawing.Size(40, 40)
        Me.CO_btnFind.TabIndex = 62
        Me.CO_btnFind.UseVisualStyleBackColor = True
        '
        'CO_btnCancel
        '
        Me.CO_btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnCancel.Location = New System.Drawing.Point(240, 371)
        Me.CO_btnCancel.Name = "CO_btnCancel"
        Me.CO_btnCancel.Size = New System.Drawing.Size(101, 31)
        Me.CO_btnCancel.TabIndex = 67
        Me.CO_btnCancel.Text = "Cancel"
        Me.CO_btnCancel.UseVisualStyleBackColor = True
        '
        'CO_lblFindBy
        '
        Me.CO_lblFindBy.Location = New System.Drawing.Point(3, 126)
        Me.CO_lblFindBy.Name = "CO_lblFindBy"
        Me.CO_lblFindBy.Size = New System.Drawing.Size(358, 20)
        Me.CO_lblFindBy.TabIndex = 71
        Me.CO_lblFindBy.Text = "Find By     Customer ID"
        '
        'CO_DataGridView1
        '
        Me.CO_DataGridView1.AllowUserToAddRows = False
        Me.CO_DataGridView1.AllowUserToDeleteRows = False
        CO_DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.CO_DataGridView1.AlternatingRowsDefaultCellStyle = CO_DataGridViewCellStyle1
        Me.CO_DataGridView1.Anchor = System.Windows.Forms.AnchorStyles.Top
        CO_DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        CO_DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        CO_DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CO_DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        CO_DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        CO_DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        CO_DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CO_DataGridView1.ColumnHeadersDefaultCellStyle = CO_DataGridViewCellStyle2
        Me.CO_DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_DataGridView1.Location = New System.Drawing.Point(-1, 147)
        Me.CO_DataGridView1.Name = "CO_DataGridView1"
        Me.CO_DataGridView1.ReadOnly = True
        Me.CO_DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CO_DataGridView1.Size = New System.Drawing.Size(364, 201)
        Me.CO_DataGridView1.TabIndex = 72
        '
        'CO_CodeDataGridViewTextBoxColumn
        '
        Me.CO_CodeDataGridViewTextBoxColumn.DataPropertyName = "Customer ID"
        Me.CO_CodeDataGridViewTextBoxColumn.HeaderText = "Customer ID"
        Me.CO_CodeDataGridViewTextBoxColumn.Name = "CO_CodeDataGridViewTextBoxColumn"
        Me.CO_CodeDataGridViewTextBoxColumn.ReadOnly = True
        Me.CO_CodeDataGridViewTextBoxColumn.Width = 125
        '
        'CO_DescriptionDataGridViewTextBoxColumn
        '
        Me.CO_DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Customer Name"
        Me.CO_DescriptionDataGridViewTextBoxColumn.HeaderText = "Customer Name"
        Me.CO_DescriptionDataGridViewTextBoxColumn.Name = "CO_DescriptionDataGridViewTextBoxColumn"
        Me.CO_DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        Me.CO_DescriptionDataGridViewTextBoxColumn.Width = 225
        '
        'CO_btnSelect
        '
        Me.CO_btnSelect.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnSelect.Location = New System.Drawing.Point(114, 371)
        Me.CO_btnSelect.Name = "CO_btnSelect"
        Me.CO_btnSelect.Size = New System.Drawing.Size(101, 31)
        Me.CO_btnSelect.TabIndex = 73
        Me.CO_btnSelect.Text = "Select"
        Me.CO_btnSelect.UseVisualStyleBackColor = True
        '
        'CO_txtFind
        '
        Me.CO_txtFind.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtFind.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtFind.Location = New System.Drawing.Point(0, 175)
        Me.CO_txtFind.Name = "CO_txtFind"
        Me.CO_txtFind.Size = New System.Drawing.Size(287, 22)
        Me.CO_txtFind.TabIndex = 74
        '
        'CO_chkSearchAllGrid
        '
        Me.CO_chkSearchAllGrid.AutoSize = True
        Me.CO_chkSearchAllGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_chkSearchAllGrid.Location = New System.Drawing.Point(0, 101)
        Me.CO_chkSearchAllGrid.Name = "CO_chkSearchAllGrid"
        Me.CO_chkSearchAllGrid.Size = New System.Drawing.Size(105, 15)
        Me.CO_chkSearchAllGrid.TabIndex = 75
        Me.CO_chkSearchAllGrid.Text = "Search All Grids"
        Me.CO_chkSearchAllGrid.UseVisualStyleBackColor = True
        '
        'CO_rbStartsWith
        '
        Me.CO_rbStartsWith.AutoSize = True
        Me.CO_rbStartsWith.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_rbStartsWith.Location = New System.Drawing.Point(133, 101)
        Me.CO_rbStartsWith.Name = "CO_rbStartsWith"
        Me.CO_rbStartsWith.Size = New System.Drawing.Size(72, 15)
        Me.CO_rbStartsWith.TabIndex = 76
        Me.CO_rbStartsWith.TabStop = True
        Me.CO_rbStartsWith.Text = "Starts With"
        Me.CO_rbStartsWith.UseVisualStyleBackColor = True
        '
        'CO_rbContains
        '
        Me.CO_rbContains.AutoSize = True
        Me.CO_rbContains.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_rbContains.Location = New System.Drawing.Point(241, 101)
        Me.CO_rbContains.Name = "CO_rbContains"
        Me.CO_rbContains.Size = New System.Drawing.Size(67, 15)
        Me.CO_rbContains.TabIndex = 77
        Me.CO_rbContains.TabStop = True
        Me.CO_rbContains.Text = "Contains"
        Me.CO_rbContains.UseVisualStyleBackColor = True
        '
        'CO_advTitaniumGP_frmListLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.dexDefaultColorsProvider.SetAutoSetDexColors(Me, True)
        Me.ClientSize = New System.Drawing.Size(365, 408)
        Me.Controls.Add(Me.CO_rbContains)
        Me.Controls.Add(Me.CO_rbStartsWith)
        Me.Controls.Add(Me.CO_chkSearchAllGrid)
        Me.Controls.Add(Me.CO_lblCompanyDate)
        Me.Controls.Add(Me.CO_Label2)
        Me.Controls.Add(Me.CO_btnFind)
        Me.Controls.Add(Me.CO_btnCancel)
        Me.Controls.Add(Me.CO_lblFindBy)
        Me.Controls.Add(Me.CO_DataGridView1)
        Me.Controls.Add(Me.CO_btnSelect)
        Me.Controls.Add(Me.CO_txtFind)
        Me.Icon = CType(CO_resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "CO_advTitaniumGP_frmListLookup"
        Me.StatusArea = False
        Me.Text = "CO_advTitaniumGP_frmListLookup"
        CType(Me.CO_DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_lblCompanyDate As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents CO_btnFind As System.Windows.Forms.Button
    Friend WithEvents CO_btnCancel As System.Windows.Forms.Button
    Friend WithEvents CO_lblFindBy As System.Windows.Forms.Label
    Friend WithEvents CO_DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents CO_CodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CO_btnSelect As System.Windows.Forms.Button
    Friend WithEvents CO_txtFind As System.Windows.Forms.TextBox
    Friend WithEvents CO_chkSearchAllGrid As System.Windows.Forms.CheckBox
    Friend WithEvents CO_rbStartsWith As System.Windows.Forms.RadioButton
    Friend WithEvents CO_rbContains As System.Windows.Forms.RadioButton
End Class
End Namespace
