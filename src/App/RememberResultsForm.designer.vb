Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RememberResultsForm
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(RememberResultsForm))
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtRows = New System.Windows.Forms.TextBox
        Me.dgvPrimaryKeyFields = New System.Windows.Forms.DataGridView
        Me.Label4 = New System.Windows.Forms.Label
        Me.tabTGPRememberResults = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.IGridDet = New TenTec.Windows.iGridLib.iGrid
        Me.btnExport = New System.Windows.Forms.Button
        Me.btnFilter = New System.Windows.Forms.Button
        Me.btnTGPRemember = New System.Windows.Forms.Button
        Me.IGridTGPRemember = New TenTec.Windows.iGridLib.iGrid
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtSearchGrid = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dgvRemember = New System.Windows.Forms.DataGridView
        Me.btnExecute = New System.Windows.Forms.Button
        Me.lstProducts = New System.Windows.Forms.ListBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.dtStartDate = New System.Windows.Forms.DateTimePicker
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbTables = New System.Windows.Forms.ComboBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.rbKeyFields = New System.Windows.Forms.RadioButton
        Me.rbAllFields = New System.Windows.Forms.RadioButton
        Me.GroupBox2.SuspendLayout()
        CType(Me.dgvPrimaryKeyFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabTGPRememberResults.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.IGridDet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.IGridTGPRemember, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvRemember, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtRows)
        Me.GroupBox2.Location = New System.Drawing.Point(448, 25)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(78, 48)
        Me.GroupBox2.TabIndex = 34
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Rows"
        '
        'txtRows
        '
        Me.txtRows.Location = New System.Drawing.Point(19, 17)
        Me.txtRows.Name = "txtRows"
        Me.txtRows.Size = New System.Drawing.Size(41, 20)
        Me.txtRows.TabIndex = 23
        Me.txtRows.Text = "5000"
        '
        'dgvPrimaryKeyFields
        '
        Me.dgvPrimaryKeyFields.AllowDrop = True
        Me.dgvPrimaryKeyFields.AllowUserToAddRows = False
        Me.dgvPrimaryKeyFields.AllowUserToDeleteRows = False
        Me.dgvPrimaryKeyFields.AllowUserToOrderColumns = True
        Me.dgvPrimaryKeyFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvPrimaryKeyFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvPrimaryKeyFields.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvPrimaryKeyFields.Location = New System.Drawing.Point(12, 146)
        Me.dgvPrimaryKeyFields.Name = "dgvPrimaryKeyFields"
        Me.dgvPrimaryKeyFields.RowHeadersVisible = False
        Me.dgvPrimaryKeyFields.Size = New System.Drawing.Size(1169, 106)
        Me.dgvPrimaryKeyFields.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(5, 127)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(103, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "KEY FIELDS"
        '
        'tabTGPRememberResults
        '
        Me.tabTGPRememberResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabTGPRememberResults.Controls.Add(Me.TabPage1)
        Me.tabTGPRememberResults.Controls.Add(Me.TabPage2)
        Me.tabTGPRememberResults.Location = New System.Drawing.Point(12, 258)
        Me.tabTGPRememberResults.Name = "tabTGPRememberResults"
        Me.tabTGPRememberResults.SelectedIndex = 0
        Me.tabTGPRememberResults.Size = New System.Drawing.Size(1181, 689)
        Me.tabTGPRememberResults.TabIndex = 13
        Me.tabTGPRememberResults.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.IGridDet)
        Me.TabPage1.Controls.Add(Me.btnExport)
        Me.TabPage1.Controls.Add(Me.btnFilter)
        Me.TabPage1.Controls.Add(Me.btnTGPRemember)
        Me.TabPage1.Controls.Add(Me.IGridTGPRemember)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.txtSearchGrid)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1173, 663)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "BY KEY FIELDS"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'IGridDet
        '
        Me.IGridDet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridDet.BackColorEvenRows = System.Drawing.SystemColors.InactiveBorder
        Me.IGridDet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.IGridDet.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGridDet.Header.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.IGridDet.Location = New System.Drawing.Point(553, 31)
        Me.IGridDet.Margin = New System.Windows.Forms.Padding(2)
        Me.IGridDet.Name = "IGridDet"
        Me.IGridDet.Size = New System.Drawing.Size(596, 618)
        Me.IGridDet.TabIndex = 26
        Me.IGridDet.Visible = False
        '
        'btnExport
        '
        Me.btnExport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport.BackColor = System.Drawing.Color.Transparent
        Me.btnExport.FlatAppearance.BorderSize = 0
        Me.btnExport.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnExport.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnExport.Image = Global.App.ImageResources.tab_page_down
        Me.btnExport.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExport.Location = New System.Drawing.Point(876, 4)
        Me.btnExport.Name = "btnExport"
        Me.btnExport.Size = New System.Drawing.Size(93, 23)
        Me.btnExport.TabIndex = 19
        Me.btnExport.Text = "Export"
        Me.btnExport.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport.UseVisualStyleBackColor = False
        '
        'btnFilter
        '
        Me.btnFilter.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFilter.BackColor = System.Drawing.Color.Transparent
        Me.btnFilter.FlatAppearance.BorderSize = 0
        Me.btnFilter.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnFilter.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnFilter.Image = Global.App.ImageResources.tab_page_find
        Me.btnFilter.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFilter.Location = New System.Drawing.Point(975, 4)
        Me.btnFilter.Name = "btnFilter"
        Me.btnFilter.Size = New System.Drawing.Size(93, 23)
        Me.btnFilter.TabIndex = 18
        Me.btnFilter.Text = "Filter"
        Me.btnFilter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFilter.UseVisualStyleBackColor = False
        '
        'btnTGPRemember
        '
        Me.btnTGPRemember.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTGPRemember.BackColor = System.Drawing.Color.Transparent
        Me.btnTGPRemember.FlatAppearance.BorderSize = 0
        Me.btnTGPRemember.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnTGPRemember.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnTGPRemember.Image = Global.App.ImageResources.tab_action_refresh
        Me.btnTGPRemember.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTGPRemember.Location = New System.Drawing.Point(1074, 3)
        Me.btnTGPRemember.Name = "btnTGPRemember"
        Me.btnTGPRemember.Size = New System.Drawing.Size(93, 23)
        Me.btnTGPRemember.TabIndex = 17
        Me.btnTGPRemember.Text = "Refresh"
        Me.btnTGPRemember.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTGPRemember.UseVisualStyleBackColor = False
        '
        'IGridTGPRemember
        '
        Me.IGridTGPRemember.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridTGPRemember.Appearance = CType(1, TenTec.Windows.iGridLib.iGControlPaintAppearance)
        Me.IGridTGPRemember.BackColorEvenRows = System.Drawing.Color.LightBlue
        Me.IGridTGPRemember.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGridTGPRemember.GroupBox.Visible = True
        Me.IGridTGPRemember.Header.Font = New System.Drawing.Font("Verdana", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGridTGPRemember.Header.Height = 18
        Me.IGridTGPRemember.Location = New System.Drawing.Point(3, 31)
        Me.IGridTGPRemember.Margin = New System.Windows.Forms.Padding(2)
        Me.IGridTGPRemember.Name = "IGridTGPRemember"
        Me.IGridTGPRemember.Size = New System.Drawing.Size(1169, 629)
        Me.IGridTGPRemember.TabIndex = 5
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(326, 7)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'txtSearchGrid
        '
        Me.txtSearchGrid.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSearchGrid.Location = New System.Drawing.Point(67, 6)
        Me.txtSearchGrid.Name = "txtSearchGrid"
        Me.txtSearchGrid.Size = New System.Drawing.Size(279, 20)
        Me.txtSearchGrid.TabIndex = 14
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 15)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "Search"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvRemember)
        Me.TabPage2.Controls.Add(Me.btnExecute)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1173, 663)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "BY TGP RULE"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvRemember
        '
        Me.dgvRemember.AllowUserToAddRows = False
        Me.dgvRemember.AllowUserToDeleteRows = False
        Me.dgvRemember.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvRemember.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.dgvRemember.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvRemember.Location = New System.Drawing.Point(3, 33)
        Me.dgvRemember.Name = "dgvRemember"
        Me.dgvRemember.ReadOnly = True
        Me.dgvRemember.Size = New System.Drawing.Size(847, 202)
        Me.dgvRemember.TabIndex = 0
        '
        'btnExecute
        '
        Me.btnExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecute.BackColor = System.Drawing.Color.Transparent
        Me.btnExecute.FlatAppearance.BorderSize = 0
        Me.btnExecute.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnExecute.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnExecute.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExecute.Location = New System.Drawing.Point(755, 6)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(93, 23)
        Me.btnExecute.TabIndex = 1
        Me.btnExecute.Text = "Refresh"
        Me.btnExecute.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExecute.UseVisualStyleBackColor = False
        '
        'lstProducts
        '
        Me.lstProducts.FormattingEnabled = True
        Me.lstProducts.Location = New System.Drawing.Point(1435, 30)
        Me.lstProducts.Name = "lstProducts"
        Me.lstProducts.Size = New System.Drawing.Size(326, 43)
        Me.lstProducts.TabIndex = 31
        Me.lstProducts.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(1, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(536, 17)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "REMEMBER window is for template source lines. "
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.dtEndDate)
        Me.GroupBox1.Controls.Add(Me.dtStartDate)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(69, 25)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(352, 48)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Period"
        '
        'dtEndDate
        '
        Me.dtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtEndDate.Location = New System.Drawing.Point(225, 19)
        Me.dtEndDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtEndDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.ShowCheckBox = True
        Me.dtEndDate.Size = New System.Drawing.Size(114, 20)
        Me.dtEndDate.TabIndex = 6
        '
        'dtStartDate
        '
        Me.dtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtStartDate.Location = New System.Drawing.Point(59, 19)
        Me.dtStartDate.MaxDate = New Date(2099, 12, 31, 0, 0, 0, 0)
        Me.dtStartDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.dtStartDate.Name = "dtStartDate"
        Me.dtStartDate.ShowCheckBox = True
        Me.dtStartDate.Size = New System.Drawing.Size(114, 20)
        Me.dtStartDate.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(14, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "From"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(193, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(26, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "To"
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 950)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1193, 22)
        Me.StatusStrip1.TabIndex = 28
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Verdana", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(4, 93)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(165, 18)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Tables with T2T Rules"
        '
        'cmbTables
        '
        Me.cmbTables.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbTables.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbTables.Location = New System.Drawing.Point(175, 90)
        Me.cmbTables.Name = "cmbTables"
        Me.cmbTables.Size = New System.Drawing.Size(1017, 28)
        Me.cmbTables.TabIndex = 29
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = Global.App.ImageResources.TGPR_execute
        Me.PictureBox2.Location = New System.Drawing.Point(9, 25)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(53, 50)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 35
        Me.PictureBox2.TabStop = False
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(184, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(203, Byte), Integer))
        Me.Label7.Font = New System.Drawing.Font("Verdana", 60.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(115, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(115, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(543, -2)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(649, 102)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "TGP REMEMBER"
        '
        'rbKeyFields
        '
        Me.rbKeyFields.AutoSize = True
        Me.rbKeyFields.Checked = True
        Me.rbKeyFields.Location = New System.Drawing.Point(114, 123)
        Me.rbKeyFields.Name = "rbKeyFields"
        Me.rbKeyFields.Size = New System.Drawing.Size(73, 17)
        Me.rbKeyFields.TabIndex = 37
        Me.rbKeyFields.TabStop = True
        Me.rbKeyFields.Text = "KeyFields"
        Me.rbKeyFields.UseVisualStyleBackColor = True
        Me.rbKeyFields.Visible = False
        '
        'rbAllFields
        '
        Me.rbAllFields.AutoSize = True
        Me.rbAllFields.Location = New System.Drawing.Point(225, 123)
        Me.rbAllFields.Name = "rbAllFields"
        Me.rbAllFields.Size = New System.Drawing.Size(66, 17)
        Me.rbAllFields.TabIndex = 38
        Me.rbAllFields.Text = "All Fields"
        Me.rbAllFields.UseVisualStyleBackColor = True
        Me.rbAllFields.Visible = False
        '
        'cTGPRemember
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1193, 972)
        Me.Controls.Add(Me.rbAllFields)
        Me.Controls.Add(Me.rbKeyFields)
        Me.Controls.Add(Me.lstProducts)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgvPrimaryKeyFields)
        Me.Controls.Add(Me.tabTGPRememberResults)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmbTables)
        Me.Controls.Add(Me.Label7)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "cTGPRemember"
        Me.Text = "TGP REMEMBER"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvPrimaryKeyFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabTGPRememberResults.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.IGridDet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.IGridTGPRemember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvRemember, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtRows As System.Windows.Forms.TextBox
    Friend WithEvents dgvPrimaryKeyFields As System.Windows.Forms.DataGridView
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tabTGPRememberResults As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnFilter As System.Windows.Forms.Button
    Friend WithEvents btnTGPRemember As System.Windows.Forms.Button
    Private WithEvents IGridTGPRemember As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtSearchGrid As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvRemember As System.Windows.Forms.DataGridView
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents lstProducts As System.Windows.Forms.ListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Private WithEvents cmbTables As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Private WithEvents IGridDet As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents rbKeyFields As System.Windows.Forms.RadioButton
    Friend WithEvents rbAllFields As System.Windows.Forms.RadioButton
End Class

End Namespace
