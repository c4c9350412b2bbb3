Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class ItemFindForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemFindForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.lblCompanyDate = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnFind = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblFindBy = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.CodeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DescriptionDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnSelect = New System.Windows.Forms.Button
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.chkSearchAllGrid = New System.Windows.Forms.CheckBox
        Me.rbStartsWith = New System.Windows.Forms.RadioButton
        Me.rbContains = New System.Windows.Forms.RadioButton
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblCompanyDate
        '
        Me.lblCompanyDate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCompanyDate.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.lblCompanyDate.Location = New System.Drawing.Point(314, 0)
        Me.lblCompanyDate.Name = "lblCompanyDate"
        Me.lblCompanyDate.Size = New System.Drawing.Size(280, 23)
        Me.lblCompanyDate.TabIndex = 15
        Me.lblCompanyDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(37, 303)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(372, 38)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = "Label2"
        '
        'btnFind
        '
        Me.btnFind.BackColor = System.Drawing.SystemColors.Control
        Me.btnFind.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnFind.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnFind.Image = CType(resources.GetObject("btnFind.Image"), System.Drawing.Image)
        Me.btnFind.Location = New System.Drawing.Point(418, 29)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(22, 20)
        Me.btnFind.TabIndex = 13
        Me.btnFind.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Location = New System.Drawing.Point(510, 317)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'lblFindBy
        '
        Me.lblFindBy.Location = New System.Drawing.Point(13, 32)
        Me.lblFindBy.Name = "lblFindBy"
        Me.lblFindBy.Size = New System.Drawing.Size(120, 14)
        Me.lblFindBy.TabIndex = 8
        Me.lblFindBy.Text = "Search by"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.DataGridView1.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(1, 60)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.DataGridView1.Size = New System.Drawing.Size(592, 239)
        Me.DataGridView1.TabIndex = 10
        '
        'CodeDataGridViewTextBoxColumn
        '
        Me.CodeDataGridViewTextBoxColumn.DataPropertyName = "Code"
        Me.CodeDataGridViewTextBoxColumn.HeaderText = "Code"
        Me.CodeDataGridViewTextBoxColumn.Name = "CodeDataGridViewTextBoxColumn"
        Me.CodeDataGridViewTextBoxColumn.ReadOnly = True
        Me.CodeDataGridViewTextBoxColumn.Width = 150
        '
        'DescriptionDataGridViewTextBoxColumn
        '
        Me.DescriptionDataGridViewTextBoxColumn.DataPropertyName = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.HeaderText = "Description"
        Me.DescriptionDataGridViewTextBoxColumn.Name = "DescriptionDataGridViewTextBoxColumn"
        Me.DescriptionDataGridViewTextBoxColumn.ReadOnly = True
        Me.DescriptionDataGridViewTextBoxColumn.Width = 400
        '
        'btnSelect
        '
        Me.btnSelect.BackColor = System.Drawing.SystemColors.Control
        Me.btnSelect.Location = New System.Drawing.Point(425, 317)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnSelect.TabIndex = 11
        Me.btnSelect.Text = "Select"
        Me.btnSelect.UseVisualStyleBackColor = False
        '
        'txtFind
        '
        Me.txtFind.BackColor = System.Drawing.SystemColors.Window
        Me.txtFind.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtFind.Location = New System.Drawing.Point(139, 33)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(277, 13)
        Me.txtFind.TabIndex = 9
        '
        'chkSearchAllGrid
        '
        Me.chkSearchAllGrid.AutoSize = True
        Me.chkSearchAllGrid.Font = New System.Drawing.Font("Tahoma", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSearchAllGrid.Location = New System.Drawing.Point(454, 26)
        Me.chkSearchAllGrid.Name = "chkSearchAllGrid"
        Me.chkSearchAllGrid.Size = New System.Drawing.Size(105, 16)
        Me.chkSearchAllGrid.TabIndex = 16
        Me.chkSearchAllGrid.Text = "Search All Grid"
        Me.chkSearchAllGrid.UseVisualStyleBackColor = True
        '
        'rbStartsWith
        '
        Me.rbStartsWith.AutoSize = True
        Me.rbStartsWith.Font = New System.Drawing.Font("Tahoma", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStartsWith.Location = New System.Drawing.Point(454, 42)
        Me.rbStartsWith.Name = "rbStartsWith"
        Me.rbStartsWith.Size = New System.Drawing.Size(68, 16)
        Me.rbStartsWith.TabIndex = 17
        Me.rbStartsWith.TabStop = True
        Me.rbStartsWith.Text = "Starts With"
        Me.rbStartsWith.UseVisualStyleBackColor = True
        '
        'rbContains
        '
        Me.rbContains.AutoSize = True
        Me.rbContains.Font = New System.Drawing.Font("Tahoma", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbContains.Location = New System.Drawing.Point(526, 42)
        Me.rbContains.Name = "rbContains"
        Me.rbContains.Size = New System.Drawing.Size(60, 16)
        Me.rbContains.TabIndex = 18
        Me.rbContains.TabStop = True
        Me.rbContains.Text = "Contains"
        Me.rbContains.UseVisualStyleBackColor = True
        '
        'NV_LookUP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.DexDefaultColorsProvider.SetAutoSetDexColors(Me, False)
        Me.ClientSize = New System.Drawing.Size(594, 344)
        Me.Controls.Add(Me.rbContains)
        Me.Controls.Add(Me.rbStartsWith)
        Me.Controls.Add(Me.chkSearchAllGrid)
        Me.Controls.Add(Me.lblCompanyDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnFind)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblFindBy)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.txtFind)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "NV_LookUP"
        Me.StatusArea = False
        Me.Text = "Look Up"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCompanyDate As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblFindBy As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents CodeDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DescriptionDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents chkSearchAllGrid As System.Windows.Forms.CheckBox
    Friend WithEvents rbStartsWith As System.Windows.Forms.RadioButton
    Friend WithEvents rbContains As System.Windows.Forms.RadioButton
End Class
End Namespace
