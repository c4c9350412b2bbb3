Namespace App
Partial Friend Class DbSearchForm

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent2()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DbSearchForm))
        Me.lstProducts = New System.Windows.Forms.ListBox
        Me.btnExtract = New System.Windows.Forms.Button
        Me.IGridTGPResources = New TenTec.Windows.iGridLib.iGrid
        Me.IGrid1DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle
        Me.IGrid1DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle
        Me.lblGPRTable = New System.Windows.Forms.Label
        Me.IGrid2DefaultCellStyle = New TenTec.Windows.iGridLib.iGCellStyle
        Me.IGrid2DefaultColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle
        Me.chkIncDateTimeToDate = New System.Windows.Forms.CheckBox
        Me.chkIncAccounts = New System.Windows.Forms.CheckBox
        Me.btnExportExcel = New System.Windows.Forms.Button
        Me.lblDatabase = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtRowsSelect = New System.Windows.Forms.TextBox
        Me.btnExecSelect = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.webSQLView = New System.Windows.Forms.WebBrowser
        Me.IGridResults = New TenTec.Windows.iGridLib.iGrid
        Me.btnCopySQLClipboard = New System.Windows.Forms.Button
        Me.btnSQLRecreate = New System.Windows.Forms.Button
        Me.chkIncSpaces = New System.Windows.Forms.CheckBox
        Me.chkIncValues = New System.Windows.Forms.CheckBox
        Me.chkIncRTRIM = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtDictionaryInProcess = New System.Windows.Forms.TextBox
        Me.txtTimeLeft = New System.Windows.Forms.TextBox
        Me.picSearch = New System.Windows.Forms.PictureBox
        Me.txtSearchGrid = New System.Windows.Forms.TextBox
        Me.btnFill = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me._components)
        Me.IGAutoFilterManager1 = New TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
        Me.IGAutoFilterManager2 = New TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
        Me.lblTGPRMessage = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.btnTGPResourcesSetup = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.btnCreateView = New System.Windows.Forms.Button
        Me.pnlHeader = New System.Windows.Forms.Panel
        Me.Panel8 = New System.Windows.Forms.Panel
        Me.radSearchColumns = New System.Windows.Forms.RadioButton
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.radSearchTables = New System.Windows.Forms.RadioButton
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.chkTables = New System.Windows.Forms.CheckBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.chkTableFields = New System.Windows.Forms.CheckBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.chkFormFields = New System.Windows.Forms.CheckBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.chkForms = New System.Windows.Forms.CheckBox
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkValues = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkAll = New System.Windows.Forms.CheckBox
        Me.lblIncludeInSearch = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.pnlInitialize = New System.Windows.Forms.Panel
        Me.pnlSQL = New System.Windows.Forms.Panel
        Me.chkIncNotes = New System.Windows.Forms.CheckBox
        Me.pnlGrid = New System.Windows.Forms.Panel
        Me.lblT_TGPRemember = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Label22 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblT_DexRowID = New System.Windows.Forms.Label
        Me.lblT_Indexes = New System.Windows.Forms.Label
        Me.lblT_Triggers = New System.Windows.Forms.Label
        Me.lblT_Fields = New System.Windows.Forms.Label
        Me.lblT_Records = New System.Windows.Forms.Label
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnShowSQL = New System.Windows.Forms.Button
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlMaster = New System.Windows.Forms.Panel
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid
        CType(Me.IGridTGPResources, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.IGridResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHeader.SuspendLayout()
        Me.Panel8.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlInitialize.SuspendLayout()
        Me.pnlSQL.SuspendLayout()
        Me.pnlGrid.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.pnlMaster.SuspendLayout()
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstProducts
        '
        Me.lstProducts.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstProducts.Font = New System.Drawing.Font("Lucida Sans Unicode", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstProducts.FormattingEnabled = True
        Me.lstProducts.ItemHeight = 25
        Me.lstProducts.Location = New System.Drawing.Point(16, 23)
        Me.lstProducts.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstProducts.Name = "lstProducts"
        Me.lstProducts.Size = New System.Drawing.Size(332, 379)
        Me.lstProducts.TabIndex = 37
        '
        'btnExtract
        '
        Me.btnExtract.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btnExtract.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnExtract.Font = New System.Drawing.Font("Lucida Sans Unicode", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExtract.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnExtract.Location = New System.Drawing.Point(669, 23)
        Me.btnExtract.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnExtract.Name = "btnExtract"
        Me.btnExtract.Size = New System.Drawing.Size(393, 111)
        Me.btnExtract.TabIndex = 35
        Me.btnExtract.Text = "Create TGP Resources from  Selected Product(s)"
        Me.ToolTip1.SetToolTip(Me.btnExtract, resources.GetString("btnExtract.ToolTip"))
        Me.btnExtract.UseVisualStyleBackColor = False
        '
        'IGridTGPResources
        '
        Me.IGridTGPResources.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridTGPResources.BackColorEvenRows = System.Drawing.Color.LightBlue
        Me.IGridTGPResources.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGridTGPResources.DefaultAutoGroupRow.Height = 29
        Me.IGridTGPResources.DefaultCol.CellStyle = Me.IGrid1DefaultCellStyle
        Me.IGridTGPResources.DefaultCol.ColHdrStyle = Me.IGrid1DefaultColHdrStyle
        Me.IGridTGPResources.DefaultRow.Height = 29
        Me.IGridTGPResources.DefaultRow.NormalCellHeight = 29
        Me.IGridTGPResources.Font = New System.Drawing.Font("Lucida Sans Unicode", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGridTGPResources.GroupBox.Visible = True
        Me.IGridTGPResources.Header.Height = 29
        Me.IGridTGPResources.Location = New System.Drawing.Point(4, 137)
        Me.IGridTGPResources.Name = "IGridTGPResources"
        Me.IGridTGPResources.Size = New System.Drawing.Size(1480, 578)
        Me.IGridTGPResources.TabIndex = 4
        '
        'IGrid1DefaultCellStyle
        '
        Me.IGrid1DefaultCellStyle.BackColor = System.Drawing.Color.White
        '
        'IGrid1DefaultColHdrStyle
        '
        Me.IGrid1DefaultColHdrStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.IGrid1DefaultColHdrStyle.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGrid1DefaultColHdrStyle.ForeColor = System.Drawing.Color.White
        '
        'lblGPRTable
        '
        Me.lblGPRTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblGPRTable.Font = New System.Drawing.Font("Lucida Sans Unicode", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblGPRTable.ForeColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.lblGPRTable.Location = New System.Drawing.Point(96, 38)
        Me.lblGPRTable.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblGPRTable.Name = "lblGPRTable"
        Me.lblGPRTable.Size = New System.Drawing.Size(730, 65)
        Me.lblGPRTable.TabIndex = 7
        Me.lblGPRTable.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IGrid2DefaultCellStyle
        '
        Me.IGrid2DefaultCellStyle.BackColor = System.Drawing.Color.White
        '
        'IGrid2DefaultColHdrStyle
        '
        Me.IGrid2DefaultColHdrStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.IGrid2DefaultColHdrStyle.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGrid2DefaultColHdrStyle.ForeColor = System.Drawing.Color.White
        '
        'chkIncDateTimeToDate
        '
        Me.chkIncDateTimeToDate.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkIncDateTimeToDate.Checked = True
        Me.chkIncDateTimeToDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncDateTimeToDate.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkIncDateTimeToDate.ForeColor = System.Drawing.SystemColors.Info
        Me.chkIncDateTimeToDate.Location = New System.Drawing.Point(760, 11)
        Me.chkIncDateTimeToDate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkIncDateTimeToDate.Name = "chkIncDateTimeToDate"
        Me.chkIncDateTimeToDate.Size = New System.Drawing.Size(154, 55)
        Me.chkIncDateTimeToDate.TabIndex = 17
        Me.chkIncDateTimeToDate.Text = "ALL Dates to D/T"
        Me.chkIncDateTimeToDate.UseVisualStyleBackColor = False
        '
        'chkIncAccounts
        '
        Me.chkIncAccounts.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkIncAccounts.Checked = True
        Me.chkIncAccounts.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncAccounts.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkIncAccounts.ForeColor = System.Drawing.SystemColors.Info
        Me.chkIncAccounts.Location = New System.Drawing.Point(567, 11)
        Me.chkIncAccounts.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkIncAccounts.Name = "chkIncAccounts"
        Me.chkIncAccounts.Size = New System.Drawing.Size(184, 55)
        Me.chkIncAccounts.TabIndex = 16
        Me.chkIncAccounts.Text = "ALL Accounts to #### ### ####"
        Me.chkIncAccounts.UseVisualStyleBackColor = False
        '
        'btnExportExcel
        '
        Me.btnExportExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportExcel.BackgroundImage = ImageResources.excel_file
        Me.btnExportExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExportExcel.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExportExcel.Location = New System.Drawing.Point(902, 11)
        Me.btnExportExcel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnExportExcel.Name = "btnExportExcel"
        Me.btnExportExcel.Size = New System.Drawing.Size(54, 43)
        Me.btnExportExcel.TabIndex = 15
        Me.btnExportExcel.Text = "  "
        Me.btnExportExcel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnExportExcel, "Export SELECT result to Excel")
        Me.btnExportExcel.UseVisualStyleBackColor = True
        '
        'lblDatabase
        '
        Me.lblDatabase.AutoSize = True
        Me.lblDatabase.Location = New System.Drawing.Point(81, 71)
        Me.lblDatabase.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDatabase.Name = "lblDatabase"
        Me.lblDatabase.Size = New System.Drawing.Size(57, 20)
        Me.lblDatabase.TabIndex = 14
        Me.lblDatabase.Text = "Label6"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(1892, 80)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 20)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Rows"
        '
        'txtRowsSelect
        '
        Me.txtRowsSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRowsSelect.Location = New System.Drawing.Point(1947, 75)
        Me.txtRowsSelect.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRowsSelect.Name = "txtRowsSelect"
        Me.txtRowsSelect.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtRowsSelect.Size = New System.Drawing.Size(66, 26)
        Me.txtRowsSelect.TabIndex = 12
        Me.txtRowsSelect.Text = "500"
        '
        'btnExecSelect
        '
        Me.btnExecSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExecSelect.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExecSelect.Image = ImageResources.tab_action_go
        Me.btnExecSelect.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnExecSelect.Location = New System.Drawing.Point(972, 11)
        Me.btnExecSelect.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnExecSelect.Name = "btnExecSelect"
        Me.btnExecSelect.Size = New System.Drawing.Size(118, 43)
        Me.btnExecSelect.TabIndex = 11
        Me.btnExecSelect.Text = "Execute  "
        Me.btnExecSelect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnExecSelect, "Execute the Select SQL")
        Me.btnExecSelect.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(4, 103)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.webSQLView)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.IGridResults)
        Me.SplitContainer1.Size = New System.Drawing.Size(1108, 360)
        Me.SplitContainer1.SplitterDistance = 164
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 10
        '
        'webSQLView
        '
        Me.webSQLView.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webSQLView.Location = New System.Drawing.Point(0, 0)
        Me.webSQLView.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webSQLView.Name = "webSQLView"
        Me.webSQLView.Size = New System.Drawing.Size(1108, 164)
        Me.webSQLView.TabIndex = 0
        '
        'IGridResults
        '
        Me.IGridResults.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridResults.BackColorEvenRows = System.Drawing.SystemColors.Highlight
        Me.IGridResults.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGridResults.DefaultAutoGroupRow.Height = 29
        Me.IGridResults.DefaultCol.CellStyle = Me.IGrid2DefaultCellStyle
        Me.IGridResults.DefaultCol.ColHdrStyle = Me.IGrid2DefaultColHdrStyle
        Me.IGridResults.DefaultRow.Height = 29
        Me.IGridResults.DefaultRow.NormalCellHeight = 29
        Me.IGridResults.Font = New System.Drawing.Font("Lucida Sans Unicode", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGridResults.Header.Height = 29
        Me.IGridResults.Location = New System.Drawing.Point(0, 0)
        Me.IGridResults.Name = "IGridResults"
        Me.IGridResults.RowHeader.Appearance = TenTec.Windows.iGridLib.iGControlPaintAppearance.Raised
        Me.IGridResults.Size = New System.Drawing.Size(1108, 190)
        Me.IGridResults.TabIndex = 5
        '
        'btnCopySQLClipboard
        '
        Me.btnCopySQLClipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCopySQLClipboard.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopySQLClipboard.Image = ImageResources.tab_copy
        Me.btnCopySQLClipboard.Location = New System.Drawing.Point(837, 11)
        Me.btnCopySQLClipboard.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCopySQLClipboard.Name = "btnCopySQLClipboard"
        Me.btnCopySQLClipboard.Size = New System.Drawing.Size(54, 43)
        Me.btnCopySQLClipboard.TabIndex = 9
        Me.btnCopySQLClipboard.Text = "  "
        Me.btnCopySQLClipboard.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnCopySQLClipboard, "Export SELECT result to Excel")
        Me.btnCopySQLClipboard.UseVisualStyleBackColor = True
        '
        'btnSQLRecreate
        '
        Me.btnSQLRecreate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSQLRecreate.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSQLRecreate.Image = ImageResources.tab_action_refresh_blue
        Me.btnSQLRecreate.Location = New System.Drawing.Point(1833, 28)
        Me.btnSQLRecreate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSQLRecreate.Name = "btnSQLRecreate"
        Me.btnSQLRecreate.Size = New System.Drawing.Size(54, 43)
        Me.btnSQLRecreate.TabIndex = 4
        Me.btnSQLRecreate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnSQLRecreate, "Go back to the main Grid")
        Me.btnSQLRecreate.UseVisualStyleBackColor = True
        '
        'chkIncSpaces
        '
        Me.chkIncSpaces.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkIncSpaces.Checked = True
        Me.chkIncSpaces.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncSpaces.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkIncSpaces.ForeColor = System.Drawing.SystemColors.Info
        Me.chkIncSpaces.Location = New System.Drawing.Point(192, 11)
        Me.chkIncSpaces.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkIncSpaces.Name = "chkIncSpaces"
        Me.chkIncSpaces.Size = New System.Drawing.Size(208, 55)
        Me.chkIncSpaces.TabIndex = 3
        Me.chkIncSpaces.Text = "Remove Trailing Spaces"
        Me.chkIncSpaces.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkIncSpaces.UseVisualStyleBackColor = False
        '
        'chkIncValues
        '
        Me.chkIncValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkIncValues.Checked = True
        Me.chkIncValues.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncValues.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkIncValues.ForeColor = System.Drawing.SystemColors.Info
        Me.chkIncValues.Location = New System.Drawing.Point(414, 11)
        Me.chkIncValues.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkIncValues.Name = "chkIncValues"
        Me.chkIncValues.Size = New System.Drawing.Size(140, 55)
        Me.chkIncValues.TabIndex = 2
        Me.chkIncValues.Text = "Invalid Values"
        Me.chkIncValues.UseVisualStyleBackColor = False
        '
        'chkIncRTRIM
        '
        Me.chkIncRTRIM.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkIncRTRIM.Checked = True
        Me.chkIncRTRIM.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncRTRIM.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkIncRTRIM.ForeColor = System.Drawing.SystemColors.Info
        Me.chkIncRTRIM.Location = New System.Drawing.Point(30, 11)
        Me.chkIncRTRIM.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkIncRTRIM.Name = "chkIncRTRIM"
        Me.chkIncRTRIM.Size = New System.Drawing.Size(148, 55)
        Me.chkIncRTRIM.TabIndex = 1
        Me.chkIncRTRIM.Text = "Include RTRIMs"
        Me.chkIncRTRIM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkIncRTRIM.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(418, 23)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(224, 134)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "This will create the TGP Resources tables in GPReports."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(417, 329)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(252, 29)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Current TGP Resources Table"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(417, 157)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 29)
        Me.Label2.TabIndex = 41
        Me.Label2.Text = "The current"
        '
        'txtDictionaryInProcess
        '
        Me.txtDictionaryInProcess.Font = New System.Drawing.Font("Lucida Sans Unicode", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDictionaryInProcess.Location = New System.Drawing.Point(414, 368)
        Me.txtDictionaryInProcess.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDictionaryInProcess.Name = "txtDictionaryInProcess"
        Me.txtDictionaryInProcess.Size = New System.Drawing.Size(646, 48)
        Me.txtDictionaryInProcess.TabIndex = 40
        Me.txtDictionaryInProcess.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtTimeLeft
        '
        Me.txtTimeLeft.Font = New System.Drawing.Font("Lucida Sans Unicode", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTimeLeft.Location = New System.Drawing.Point(414, 195)
        Me.txtTimeLeft.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTimeLeft.Name = "txtTimeLeft"
        Me.txtTimeLeft.Size = New System.Drawing.Size(646, 48)
        Me.txtTimeLeft.TabIndex = 39
        Me.txtTimeLeft.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'picSearch
        '
        Me.picSearch.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picSearch.Image = ImageResources.Field_Lookup
        Me.picSearch.Location = New System.Drawing.Point(1092, 175)
        Me.picSearch.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.picSearch.Name = "picSearch"
        Me.picSearch.Size = New System.Drawing.Size(27, 28)
        Me.picSearch.TabIndex = 9
        Me.picSearch.TabStop = False
        '
        'txtSearchGrid
        '
        Me.txtSearchGrid.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.txtSearchGrid.Font = New System.Drawing.Font("Lucida Sans Unicode", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSearchGrid.Location = New System.Drawing.Point(710, 166)
        Me.txtSearchGrid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSearchGrid.Name = "txtSearchGrid"
        Me.txtSearchGrid.Size = New System.Drawing.Size(416, 39)
        Me.txtSearchGrid.TabIndex = 1
        '
        'btnFill
        '
        Me.btnFill.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnFill.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnFill.Image = ImageResources.tab_action_refresh_blue
        Me.btnFill.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnFill.Location = New System.Drawing.Point(1556, 32)
        Me.btnFill.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnFill.Name = "btnFill"
        Me.btnFill.Size = New System.Drawing.Size(118, 43)
        Me.btnFill.TabIndex = 5
        Me.btnFill.Text = "Refresh  "
        Me.btnFill.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnFill.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 300
        '
        'IGAutoFilterManager1
        '
        Me.IGAutoFilterManager1.Grid = Me.IGridTGPResources
        '
        'lblTGPRMessage
        '
        Me.lblTGPRMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblTGPRMessage.Font = New System.Drawing.Font("Lucida Sans Unicode", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTGPRMessage.Location = New System.Drawing.Point(51, 0)
        Me.lblTGPRMessage.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTGPRMessage.Name = "lblTGPRMessage"
        Me.lblTGPRMessage.Size = New System.Drawing.Size(771, 38)
        Me.lblTGPRMessage.TabIndex = 39
        Me.lblTGPRMessage.Text = "Setup the TGP Table Requirements"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(848, 8)
        Me.ProgressBar1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ProgressBar1.MarqueeAnimationSpeed = 30
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(292, 15)
        Me.ProgressBar1.Step = 1
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 40
        Me.ProgressBar1.Value = 100
        Me.ProgressBar1.Visible = False
        '
        'btnTGPResourcesSetup
        '
        Me.btnTGPResourcesSetup.Image = ImageResources.Settings
        Me.btnTGPResourcesSetup.Location = New System.Drawing.Point(0, 0)
        Me.btnTGPResourcesSetup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnTGPResourcesSetup.Name = "btnTGPResourcesSetup"
        Me.btnTGPResourcesSetup.Size = New System.Drawing.Size(42, 45)
        Me.btnTGPResourcesSetup.TabIndex = 41
        Me.ToolTip1.SetToolTip(Me.btnTGPResourcesSetup, "Installation Parameters")
        Me.btnTGPResourcesSetup.UseVisualStyleBackColor = True
        '
        'btnCreateView
        '
        Me.btnCreateView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCreateView.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCreateView.Image = ImageResources.tab_page_wizard
        Me.btnCreateView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCreateView.Location = New System.Drawing.Point(902, 60)
        Me.btnCreateView.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnCreateView.Name = "btnCreateView"
        Me.btnCreateView.Size = New System.Drawing.Size(189, 43)
        Me.btnCreateView.TabIndex = 18
        Me.btnCreateView.Text = "Create TGP Resources View"
        Me.btnCreateView.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ToolTip1.SetToolTip(Me.btnCreateView, "Execute the Select SQL")
        Me.btnCreateView.UseVisualStyleBackColor = True
        '
        'pnlHeader
        '
        Me.pnlHeader.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlHeader.Controls.Add(Me.Panel8)
        Me.pnlHeader.Controls.Add(Me.Panel7)
        Me.pnlHeader.Controls.Add(Me.Panel6)
        Me.pnlHeader.Controls.Add(Me.Panel5)
        Me.pnlHeader.Controls.Add(Me.Panel4)
        Me.pnlHeader.Controls.Add(Me.Panel3)
        Me.pnlHeader.Controls.Add(Me.Panel2)
        Me.pnlHeader.Controls.Add(Me.Panel1)
        Me.pnlHeader.Controls.Add(Me.lblIncludeInSearch)
        Me.pnlHeader.Controls.Add(Me.Label11)
        Me.pnlHeader.Controls.Add(Me.picSearch)
        Me.pnlHeader.Controls.Add(Me.txtSearchGrid)
        Me.pnlHeader.Controls.Add(Me.ProgressBar1)
        Me.pnlHeader.Controls.Add(Me.btnTGPResourcesSetup)
        Me.pnlHeader.Controls.Add(Me.btnFill)
        Me.pnlHeader.Controls.Add(Me.lblTGPRMessage)
        Me.pnlHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHeader.Location = New System.Drawing.Point(0, 0)
        Me.pnlHeader.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlHeader.Name = "pnlHeader"
        Me.pnlHeader.Size = New System.Drawing.Size(1710, 218)
        Me.pnlHeader.TabIndex = 10
        '
        'Panel8
        '
        Me.Panel8.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Panel8.Controls.Add(Me.radSearchColumns)
        Me.Panel8.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel8.Location = New System.Drawing.Point(933, 100)
        Me.Panel8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel8.Name = "Panel8"
        Me.Panel8.Size = New System.Drawing.Size(150, 62)
        Me.Panel8.TabIndex = 56
        Me.Panel8.Visible = False
        '
        'radSearchColumns
        '
        Me.radSearchColumns.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.radSearchColumns.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.radSearchColumns.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.radSearchColumns.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSearchColumns.ForeColor = System.Drawing.SystemColors.Info
        Me.radSearchColumns.Location = New System.Drawing.Point(10, 3)
        Me.radSearchColumns.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.radSearchColumns.Name = "radSearchColumns"
        Me.radSearchColumns.Size = New System.Drawing.Size(135, 52)
        Me.radSearchColumns.TabIndex = 48
        Me.radSearchColumns.Text = "TGP Columns"
        Me.radSearchColumns.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radSearchColumns.UseVisualStyleBackColor = False
        Me.radSearchColumns.Visible = False
        '
        'Panel7
        '
        Me.Panel7.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Panel7.Controls.Add(Me.radSearchTables)
        Me.Panel7.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel7.Location = New System.Drawing.Point(730, 100)
        Me.Panel7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(150, 62)
        Me.Panel7.TabIndex = 55
        Me.Panel7.Visible = False
        '
        'radSearchTables
        '
        Me.radSearchTables.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.radSearchTables.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.radSearchTables.Checked = True
        Me.radSearchTables.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.radSearchTables.Font = New System.Drawing.Font("Lucida Sans Unicode", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.radSearchTables.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.radSearchTables.Location = New System.Drawing.Point(20, 5)
        Me.radSearchTables.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.radSearchTables.Name = "radSearchTables"
        Me.radSearchTables.Size = New System.Drawing.Size(126, 54)
        Me.radSearchTables.TabIndex = 47
        Me.radSearchTables.TabStop = True
        Me.radSearchTables.Text = "Tables"
        Me.radSearchTables.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.radSearchTables.UseVisualStyleBackColor = False
        Me.radSearchTables.Visible = False
        '
        'Panel6
        '
        Me.Panel6.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Panel6.Controls.Add(Me.chkTables)
        Me.Panel6.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel6.Location = New System.Drawing.Point(28, 146)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(150, 62)
        Me.Panel6.TabIndex = 54
        '
        'chkTables
        '
        Me.chkTables.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkTables.Checked = True
        Me.chkTables.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkTables.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkTables.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTables.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.chkTables.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.chkTables.Location = New System.Drawing.Point(12, 0)
        Me.chkTables.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTables.Name = "chkTables"
        Me.chkTables.Size = New System.Drawing.Size(138, 62)
        Me.chkTables.TabIndex = 42
        Me.chkTables.Text = "Tables"
        Me.chkTables.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkTables.UseVisualStyleBackColor = False
        '
        'Panel5
        '
        Me.Panel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Panel5.Controls.Add(Me.chkTableFields)
        Me.Panel5.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel5.Location = New System.Drawing.Point(360, 146)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(150, 62)
        Me.Panel5.TabIndex = 53
        '
        'chkTableFields
        '
        Me.chkTableFields.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkTableFields.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkTableFields.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTableFields.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.chkTableFields.Location = New System.Drawing.Point(10, 0)
        Me.chkTableFields.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTableFields.Name = "chkTableFields"
        Me.chkTableFields.Size = New System.Drawing.Size(140, 62)
        Me.chkTableFields.TabIndex = 43
        Me.chkTableFields.Text = "Table Fields"
        Me.chkTableFields.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkTableFields.UseVisualStyleBackColor = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Panel4.Controls.Add(Me.chkFormFields)
        Me.Panel4.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel4.Location = New System.Drawing.Point(195, 146)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(150, 62)
        Me.Panel4.TabIndex = 53
        '
        'chkFormFields
        '
        Me.chkFormFields.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkFormFields.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkFormFields.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFormFields.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.chkFormFields.Location = New System.Drawing.Point(12, 0)
        Me.chkFormFields.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkFormFields.Name = "chkFormFields"
        Me.chkFormFields.Size = New System.Drawing.Size(140, 62)
        Me.chkFormFields.TabIndex = 45
        Me.chkFormFields.Text = "Form Fields"
        Me.chkFormFields.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkFormFields.UseVisualStyleBackColor = False
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Panel3.Controls.Add(Me.chkForms)
        Me.Panel3.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel3.Location = New System.Drawing.Point(194, 68)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(150, 62)
        Me.Panel3.TabIndex = 53
        '
        'chkForms
        '
        Me.chkForms.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkForms.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkForms.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkForms.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.chkForms.Location = New System.Drawing.Point(14, 0)
        Me.chkForms.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkForms.Name = "chkForms"
        Me.chkForms.Size = New System.Drawing.Size(132, 62)
        Me.chkForms.TabIndex = 44
        Me.chkForms.Text = "Forms"
        Me.chkForms.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkForms.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Panel2.Controls.Add(Me.chkValues)
        Me.Panel2.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel2.Location = New System.Drawing.Point(360, 68)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(150, 62)
        Me.Panel2.TabIndex = 52
        '
        'chkValues
        '
        Me.chkValues.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkValues.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkValues.FlatAppearance.BorderSize = 10
        Me.chkValues.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkValues.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.chkValues.Location = New System.Drawing.Point(10, 0)
        Me.chkValues.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkValues.Name = "chkValues"
        Me.chkValues.Size = New System.Drawing.Size(135, 62)
        Me.chkValues.TabIndex = 46
        Me.chkValues.Text = "All Values"
        Me.chkValues.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkValues.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.Panel1.Controls.Add(Me.chkAll)
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.Location = New System.Drawing.Point(28, 68)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(150, 62)
        Me.Panel1.TabIndex = 51
        '
        'chkAll
        '
        Me.chkAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkAll.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkAll.Font = New System.Drawing.Font("Lucida Sans Unicode", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAll.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.chkAll.Location = New System.Drawing.Point(12, 0)
        Me.chkAll.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAll.Name = "chkAll"
        Me.chkAll.Size = New System.Drawing.Size(138, 62)
        Me.chkAll.TabIndex = 10
        Me.chkAll.Text = "All"
        Me.chkAll.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkAll.UseVisualStyleBackColor = False
        '
        'lblIncludeInSearch
        '
        Me.lblIncludeInSearch.AutoSize = True
        Me.lblIncludeInSearch.BackColor = System.Drawing.Color.Transparent
        Me.lblIncludeInSearch.Location = New System.Drawing.Point(30, 43)
        Me.lblIncludeInSearch.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblIncludeInSearch.Name = "lblIncludeInSearch"
        Me.lblIncludeInSearch.Size = New System.Drawing.Size(144, 20)
        Me.lblIncludeInSearch.TabIndex = 50
        Me.lblIncludeInSearch.Text = "Include in search:"
        '
        'Label11
        '
        Me.Label11.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans Unicode", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(834, 69)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(122, 25)
        Me.Label11.TabIndex = 49
        Me.Label11.Text = "Search Grid:"
        '
        'pnlInitialize
        '
        Me.pnlInitialize.Controls.Add(Me.Label5)
        Me.pnlInitialize.Controls.Add(Me.lstProducts)
        Me.pnlInitialize.Controls.Add(Me.Label3)
        Me.pnlInitialize.Controls.Add(Me.btnExtract)
        Me.pnlInitialize.Controls.Add(Me.Label2)
        Me.pnlInitialize.Controls.Add(Me.txtTimeLeft)
        Me.pnlInitialize.Controls.Add(Me.txtDictionaryInProcess)
        Me.pnlInitialize.Location = New System.Drawing.Point(30, 334)
        Me.pnlInitialize.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlInitialize.Name = "pnlInitialize"
        Me.pnlInitialize.Size = New System.Drawing.Size(1084, 448)
        Me.pnlInitialize.TabIndex = 39
        '
        'pnlSQL
        '
        Me.pnlSQL.Controls.Add(Me.chkIncNotes)
        Me.pnlSQL.Controls.Add(Me.btnCreateView)
        Me.pnlSQL.Controls.Add(Me.chkIncDateTimeToDate)
        Me.pnlSQL.Controls.Add(Me.chkIncRTRIM)
        Me.pnlSQL.Controls.Add(Me.chkIncAccounts)
        Me.pnlSQL.Controls.Add(Me.chkIncValues)
        Me.pnlSQL.Controls.Add(Me.btnExportExcel)
        Me.pnlSQL.Controls.Add(Me.chkIncSpaces)
        Me.pnlSQL.Controls.Add(Me.lblDatabase)
        Me.pnlSQL.Controls.Add(Me.btnSQLRecreate)
        Me.pnlSQL.Controls.Add(Me.Label4)
        Me.pnlSQL.Controls.Add(Me.btnCopySQLClipboard)
        Me.pnlSQL.Controls.Add(Me.txtRowsSelect)
        Me.pnlSQL.Controls.Add(Me.SplitContainer1)
        Me.pnlSQL.Controls.Add(Me.btnExecSelect)
        Me.pnlSQL.Location = New System.Drawing.Point(568, 146)
        Me.pnlSQL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlSQL.Name = "pnlSQL"
        Me.pnlSQL.Size = New System.Drawing.Size(1120, 505)
        Me.pnlSQL.TabIndex = 40
        '
        'chkIncNotes
        '
        Me.chkIncNotes.BackColor = System.Drawing.Color.FromArgb(CType(CType(100, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.chkIncNotes.Checked = True
        Me.chkIncNotes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkIncNotes.FlatAppearance.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.chkIncNotes.ForeColor = System.Drawing.SystemColors.Info
        Me.chkIncNotes.Location = New System.Drawing.Point(920, 11)
        Me.chkIncNotes.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkIncNotes.Name = "chkIncNotes"
        Me.chkIncNotes.Size = New System.Drawing.Size(134, 55)
        Me.chkIncNotes.TabIndex = 19
        Me.chkIncNotes.Text = "Remove Notes"
        Me.chkIncNotes.UseVisualStyleBackColor = False
        '
        'pnlGrid
        '
        Me.pnlGrid.Controls.Add(Me.lblT_TGPRemember)
        Me.pnlGrid.Controls.Add(Me.Label18)
        Me.pnlGrid.Controls.Add(Me.Label19)
        Me.pnlGrid.Controls.Add(Me.Label20)
        Me.pnlGrid.Controls.Add(Me.Label21)
        Me.pnlGrid.Controls.Add(Me.Label22)
        Me.pnlGrid.Controls.Add(Me.Label23)
        Me.pnlGrid.Controls.Add(Me.lblT_DexRowID)
        Me.pnlGrid.Controls.Add(Me.lblT_Indexes)
        Me.pnlGrid.Controls.Add(Me.lblT_Triggers)
        Me.pnlGrid.Controls.Add(Me.lblT_Fields)
        Me.pnlGrid.Controls.Add(Me.lblT_Records)
        Me.pnlGrid.Controls.Add(Me.btnBack)
        Me.pnlGrid.Controls.Add(Me.btnShowSQL)
        Me.pnlGrid.Controls.Add(Me.Label9)
        Me.pnlGrid.Controls.Add(Me.lblGPRTable)
        Me.pnlGrid.Controls.Add(Me.Label10)
        Me.pnlGrid.Controls.Add(Me.IGridTGPResources)
        Me.pnlGrid.Controls.Add(Me.Label7)
        Me.pnlGrid.Controls.Add(Me.Label1)
        Me.pnlGrid.Controls.Add(Me.Label8)
        Me.pnlGrid.Controls.Add(Me.Label6)
        Me.pnlGrid.Location = New System.Drawing.Point(72, 25)
        Me.pnlGrid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlGrid.Name = "pnlGrid"
        Me.pnlGrid.Size = New System.Drawing.Size(1492, 720)
        Me.pnlGrid.TabIndex = 42
        '
        'lblT_TGPRemember
        '
        Me.lblT_TGPRemember.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblT_TGPRemember.Location = New System.Drawing.Point(1092, 72)
        Me.lblT_TGPRemember.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblT_TGPRemember.Name = "lblT_TGPRemember"
        Me.lblT_TGPRemember.Size = New System.Drawing.Size(66, 31)
        Me.lblT_TGPRemember.TabIndex = 61
        Me.lblT_TGPRemember.Text = "  "
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Lucida Sans Unicode", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(1242, 52)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(72, 20)
        Me.Label18.TabIndex = 69
        Me.Label18.Text = "DEX_Row_ID"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Lucida Sans Unicode", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(1168, 52)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(68, 20)
        Me.Label19.TabIndex = 68
        Me.Label19.Text = "Indexes"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Lucida Sans Unicode", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(1086, 32)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(81, 48)
        Me.Label20.TabIndex = 67
        Me.Label20.Text = "Remember?"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label21
        '
        Me.Label21.Font = New System.Drawing.Font("Lucida Sans Unicode", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(1016, 52)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(68, 20)
        Me.Label21.TabIndex = 66
        Me.Label21.Text = "Triggers"
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Lucida Sans Unicode", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(942, 52)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 20)
        Me.Label22.TabIndex = 65
        Me.Label22.Text = "Fields"
        '
        'Label23
        '
        Me.Label23.Font = New System.Drawing.Font("Lucida Sans Unicode", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(861, 52)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(68, 20)
        Me.Label23.TabIndex = 64
        Me.Label23.Text = "Records"
        '
        'lblT_DexRowID
        '
        Me.lblT_DexRowID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblT_DexRowID.Location = New System.Drawing.Point(1245, 72)
        Me.lblT_DexRowID.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblT_DexRowID.Name = "lblT_DexRowID"
        Me.lblT_DexRowID.Size = New System.Drawing.Size(66, 31)
        Me.lblT_DexRowID.TabIndex = 63
        Me.lblT_DexRowID.Text = "  "
        '
        'lblT_Indexes
        '
        Me.lblT_Indexes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblT_Indexes.Location = New System.Drawing.Point(1168, 72)
        Me.lblT_Indexes.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblT_Indexes.Name = "lblT_Indexes"
        Me.lblT_Indexes.Size = New System.Drawing.Size(66, 31)
        Me.lblT_Indexes.TabIndex = 62
        Me.lblT_Indexes.Text = "  "
        '
        'lblT_Triggers
        '
        Me.lblT_Triggers.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblT_Triggers.Location = New System.Drawing.Point(1016, 72)
        Me.lblT_Triggers.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblT_Triggers.Name = "lblT_Triggers"
        Me.lblT_Triggers.Size = New System.Drawing.Size(66, 31)
        Me.lblT_Triggers.TabIndex = 60
        Me.lblT_Triggers.Text = "  "
        '
        'lblT_Fields
        '
        Me.lblT_Fields.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblT_Fields.Location = New System.Drawing.Point(938, 72)
        Me.lblT_Fields.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblT_Fields.Name = "lblT_Fields"
        Me.lblT_Fields.Size = New System.Drawing.Size(66, 31)
        Me.lblT_Fields.TabIndex = 59
        Me.lblT_Fields.Text = "  "
        '
        'lblT_Records
        '
        Me.lblT_Records.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblT_Records.Location = New System.Drawing.Point(861, 72)
        Me.lblT_Records.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblT_Records.Name = "lblT_Records"
        Me.lblT_Records.Size = New System.Drawing.Size(66, 31)
        Me.lblT_Records.TabIndex = 58
        Me.lblT_Records.Text = "  "
        '
        'btnBack
        '
        Me.btnBack.Font = New System.Drawing.Font("Lucida Sans Unicode", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBack.Location = New System.Drawing.Point(22, 38)
        Me.btnBack.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(64, 66)
        Me.btnBack.TabIndex = 57
        Me.btnBack.Text = "<"
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnShowSQL
        '
        Me.btnShowSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowSQL.Image = ImageResources.Field_NotePresent
        Me.btnShowSQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnShowSQL.Location = New System.Drawing.Point(1322, 43)
        Me.btnShowSQL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnShowSQL.Name = "btnShowSQL"
        Me.btnShowSQL.Size = New System.Drawing.Size(156, 62)
        Me.btnShowSQL.TabIndex = 56
        Me.btnShowSQL.Text = "SQL"
        Me.btnShowSQL.UseVisualStyleBackColor = True
        Me.btnShowSQL.Visible = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(282, 5)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(25, 20)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "DB"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(219, 5)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 20)
        Me.Label10.TabIndex = 54
        Me.Label10.Text = "Tables"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(189, 5)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 20)
        Me.Label7.TabIndex = 53
        Me.Label7.Text = "DB"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 5)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(86, 20)
        Me.Label1.TabIndex = 50
        Me.Label1.Text = "TGPRESOURCE"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(128, 5)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(63, 20)
        Me.Label8.TabIndex = 52
        Me.Label8.Text = "Tables_"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(92, 5)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 20)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "DB"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 1006)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(2, 0, 21, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(1710, 32)
        Me.StatusStrip1.TabIndex = 43
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(64, 25)
        Me.ToolStripStatusLabel1.Text = "Ready"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(105, 25)
        Me.ToolStripStatusLabel2.Text = "Ready to go!"
        '
        'pnlMaster
        '
        Me.pnlMaster.Controls.Add(Me.pnlInitialize)
        Me.pnlMaster.Controls.Add(Me.pnlSQL)
        Me.pnlMaster.Controls.Add(Me.pnlGrid)
        Me.pnlMaster.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMaster.Location = New System.Drawing.Point(0, 218)
        Me.pnlMaster.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlMaster.Name = "pnlMaster"
        Me.pnlMaster.Size = New System.Drawing.Size(1710, 788)
        Me.pnlMaster.TabIndex = 44
        '
        'IGrid1
        '
        Me.IGrid1.DefaultAutoGroupRow.Height = 24
        Me.IGrid1.DefaultRow.Height = 24
        Me.IGrid1.DefaultRow.NormalCellHeight = 24
        Me.IGrid1.Header.Height = 25
        Me.IGrid1.Location = New System.Drawing.Point(0, 0)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.TabIndex = 0
        '
        'DbSearchForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1710, 1038)
        Me.Controls.Add(Me.pnlMaster)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.pnlHeader)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "DbSearchForm"
        Me.Text = "TGPR"
        CType(Me.IGridTGPResources, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.IGridResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHeader.ResumeLayout(False)
        Me.pnlHeader.PerformLayout()
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlInitialize.ResumeLayout(False)
        Me.pnlInitialize.PerformLayout()
        Me.pnlSQL.ResumeLayout(False)
        Me.pnlSQL.PerformLayout()
        Me.pnlGrid.ResumeLayout(False)
        Me.pnlGrid.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.pnlMaster.ResumeLayout(False)
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
End Namespace
