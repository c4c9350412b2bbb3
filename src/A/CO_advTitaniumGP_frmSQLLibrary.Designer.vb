Namespace A
Partial Class CO_advTitaniumGP_frmSQLLibrary
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub CO_InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = Nothing
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = Nothing
        Dim resources As System.ComponentModel.ComponentResourceManager = Nothing
        Try
            DataGridViewCellStyle7 = New System.Windows.Forms.DataGridViewCellStyle()
            DataGridViewCellStyle8 = New System.Windows.Forms.DataGridViewCellStyle()
            resources = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmSQLLibrary))
            Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip()
            Me.CO_ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
            Me.CO_ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
            Me.CO_ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
            Me.CO_SplitContainer2 = New System.Windows.Forms.SplitContainer()
            Me.CO_tabSQLProperties = New System.Windows.Forms.TabControl()
            Me.CO_tabProperties = New System.Windows.Forms.TabPage()
            Me.CO_tvScripts = New System.Windows.Forms.TreeView()
            Me.CO_tabAdd = New System.Windows.Forms.TabPage()
            Me.CO_btnActivate = New System.Windows.Forms.Button()
            Me.CO_btnDeactivate = New System.Windows.Forms.Button()
            Me.CO_lbActiveSPs = New System.Windows.Forms.ListBox()
            Me.CO_lblDesccription = New System.Windows.Forms.Label()
            Me.CO_lbStoredProcs = New System.Windows.Forms.ListBox()
            Me.CO_btnSearch = New System.Windows.Forms.Button()
            Me.CO_txtSearch = New System.Windows.Forms.TextBox()
            Me.CO_Label3 = New System.Windows.Forms.Label()
            Me.CO_tabSecurity = New System.Windows.Forms.TabPage()
            Me.CO_btnUnmark = New System.Windows.Forms.Button()
            Me.CO_btnMark = New System.Windows.Forms.Button()
            Me.CO_dgvExecSecurity = New System.Windows.Forms.DataGridView()
            Me.CO_Label5 = New System.Windows.Forms.Label()
            Me.CO_cmbSecurity = New System.Windows.Forms.ComboBox()
            Me.CO_btnClear = New System.Windows.Forms.Button()
            Me.CO_Button2 = New System.Windows.Forms.Button()
            Me.CO_btnReload = New System.Windows.Forms.Button()
            Me.CO_txtSPSearch = New System.Windows.Forms.TextBox()
            Me.CO_Label2 = New System.Windows.Forms.Label()
            Me.CO_Panel1 = New System.Windows.Forms.Panel()
            Me.CO_Panel2 = New System.Windows.Forms.Panel()
            Me.CO_btnShowScript = New System.Windows.Forms.Button()
            Me.CO_btnCancel = New System.Windows.Forms.Button()
            Me.CO_btnSave = New System.Windows.Forms.Button()
            Me.CO_SplitContainer1 = New System.Windows.Forms.SplitContainer()
            Me.CO_txtTGPEDescription = New System.Windows.Forms.TextBox()
            Me.CO_txtTGPEScript = New System.Windows.Forms.TextBox()
            Me.CO_PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
            Me.CO_Label1 = New System.Windows.Forms.Label()
            Me.CO_txtSQLTitle = New System.Windows.Forms.TextBox()
            Me.CO_StatusStrip1.SuspendLayout()
            CType(Me.CO_SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.CO_SplitContainer2.Panel1.SuspendLayout()
            Me.CO_SplitContainer2.Panel2.SuspendLayout()
            Me.CO_SplitContainer2.SuspendLayout()
            Me.CO_tabSQLProperties.SuspendLayout()
            Me.CO_tabProperties.SuspendLayout()
            Me.CO_tabAdd.SuspendLayout()
            Me.CO_tabSecurity.SuspendLayout()
            CType(Me.CO_dgvExecSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.CO_Panel1.SuspendLayout()
            CType(Me.CO_SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.CO_SplitContainer1.Panel1.SuspendLayout()
            Me.CO_SplitContainer1.Panel2.SuspendLayout()
            Me.CO_SplitContainer1.SuspendLayout()
            Me.SuspendLayout()
            '
            'CO_StatusStrip1
            '
            Me.CO_StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_ToolStripStatusLabel1, Me.CO_ToolStripStatusLabel3, Me.CO_ToolStripStatusLabel2})
            Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 595)
            Me.CO_StatusStrip1.Name = "CO_StatusStrip1"
            Me.CO_StatusStrip1.Size = New System.Drawing.Size(615, 22)
            Me.CO_StatusStrip1.TabIndex = 1
            Me.CO_StatusStrip1.Text = "CO_StatusStrip1"
            '
            'CO_ToolStripStatusLabel1
            '
            Me.CO_ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.CO_ToolStripStatusLabel1.Name = "CO_ToolStripStatusLabel1"
            Me.CO_ToolStripStatusLabel1.Size = New System.Drawing.Size(56, 17)
            Me.CO_ToolStripStatusLabel1.Text = "{Status}"
            '
            'CO_ToolStripStatusLabel3
            '
            Me.CO_ToolStripStatusLabel3.ForeColor = System.Drawing.SystemColors.ButtonHighlight
            Me.CO_ToolStripStatusLabel3.Name = "CO_ToolStripStatusLabel3"
            Me.CO_ToolStripStatusLabel3.Size = New System.Drawing.Size(461, 17)
            Me.CO_ToolStripStatusLabel3.Text = "(*Note: when you start typing, control is transfered to the list. Simply start ty" & _
        "ping and when the names with this string will be highlited)"
            '
            'CO_ToolStripStatusLabel2
            '
            Me.CO_ToolStripStatusLabel2.Font = New System.Drawing.Font("Segoe UI", 9.0!)
            Me.CO_ToolStripStatusLabel2.ForeColor = System.Drawing.Color.DarkGray
            Me.CO_ToolStripStatusLabel2.Name = "CO_ToolStripStatusLabel2"
            Me.CO_ToolStripStatusLabel2.Size = New System.Drawing.Size(0, 17)
            Me.CO_ToolStripStatusLabel2.Text = ""
            '
            'CO_SplitContainer2
            '
            Me.CO_SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.CO_SplitContainer2.Location = New System.Drawing.Point(8, 6)
            Me.CO_SplitContainer2.Name = "CO_SplitContainer2"
            '
            'CO_SplitContainer2.Panel1
            '
            Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_tabSQLProperties)
            Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_btnClear)
            Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Button2)
            Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_btnReload)
            Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_txtSPSearch)
            Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Label2)
            '
            'CO_SplitContainer2.Panel2
            '
            Me.CO_SplitContainer2.Panel2.Controls.Add(Me.CO_Panel1)
            Me.CO_SplitContainer2.Size = New System.Drawing.Size(602, 589)
            Me.CO_SplitContainer2.SplitterDistance = 169
            Me.CO_SplitContainer2.SplitterWidth = 2
            Me.CO_SplitContainer2.TabIndex = 2
            '
            'CO_tabSQLProperties
            '
            Me.CO_tabSQLProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.CO_tabSQLProperties.Controls.Add(Me.CO_tabProperties)
            Me.CO_tabSQLProperties.Controls.Add(Me.CO_tabAdd)
            Me.CO_tabSQLProperties.Controls.Add(Me.CO_tabSecurity)
            Me.CO_tabSQLProperties.Location = New System.Drawing.Point(0, 3)
            Me.CO_tabSQLProperties.Name = "CO_tabSQLProperties"
            Me.CO_tabSQLProperties.SelectedIndex = 0
            Me.CO_tabSQLProperties.Size = New System.Drawing.Size(166, 557)
            Me.CO_tabSQLProperties.TabIndex = 0
            '
            'CO_tabProperties
            '
            Me.CO_tabProperties.Controls.Add(Me.CO_tvScripts)
            Me.CO_tabProperties.Location = New System.Drawing.Point(4, 22)
            Me.CO_tabProperties.Name = "CO_tabProperties"
            Me.CO_tabProperties.Padding = New System.Windows.Forms.Padding(3)
            Me.CO_tabProperties.Size = New System.Drawing.Size(158, 531)
            Me.CO_tabProperties.TabIndex = 0
            Me.CO_tabProperties.Text = "TGP Scripts"
            Me.CO_tabProperties.UseVisualStyleBackColor = True
            '
            'CO_tvScripts
            '
            Me.CO_tvScripts.Dock = System.Windows.Forms.DockStyle.Fill
            Me.CO_tvScripts.Location = New System.Drawing.Point(3, 3)
            Me.CO_tvScripts.Name = "CO_tvScripts"
            Me.CO_tvScripts.Size = New System.Drawing.Size(152, 525)
            Me.CO_tvScripts.TabIndex = 0
            '
            'CO_tabAdd
            '
            Me.CO_tabAdd.Controls.Add(Me.CO_btnActivate)
            Me.CO_tabAdd.Controls.Add(Me.CO_btnDeactivate)
            Me.CO_tabAdd.Controls.Add(Me.CO_lbActiveSPs)
            Me.CO_tabAdd.Controls.Add(Me.CO_lblDesccription)
            Me.CO_tabAdd.Controls.Add(Me.CO_lbStoredProcs)
            Me.CO_tabAdd.Controls.Add(Me.CO_btnSearch)
            Me.CO_tabAdd.Controls.Add(Me.CO_txtSearch)
            Me.CO_tabAdd.Controls.Add(Me.CO_Label3)
            Me.CO_tabAdd.Location = New System.Drawing.Point(4, 22)
            Me.CO_tabAdd.Name = "CO_tabAdd"
            Me.CO_tabAdd.Padding = New System.Windows.Forms.Padding(3)
            Me.CO_tabAdd.Size = New System.Drawing.Size(158, 531)
            Me.CO_tabAdd.TabIndex = 1
            Me.CO_tabAdd.Text = "Add/Remove"
            Me.CO_tabAdd.UseVisualStyleBackColor = True
            '
            'CO_btnActivate
            '
            Me.CO_btnActivate.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_btnActivate.Font = New System.Drawing.Font("Segoe UI", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnActivate.Image = Global.My.Resources.Resources.tab_page_down
            Me.CO_btnActivate.Location = New System.Drawing.Point(45, 77)
            Me.CO_btnActivate.Name = "CO_btnActivate"
            Me.CO_btnActivate.Size = New System.Drawing.Size(67, 62)
            Me.CO_btnActivate.TabIndex = 11
            Me.CO_btnActivate.UseVisualStyleBackColor = True
            '
            'CO_btnDeactivate
            '
            Me.CO_btnDeactivate.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_btnDeactivate.Font = New System.Drawing.Font("Segoe UI", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnDeactivate.Image = Global.My.Resources.Resources.tab_page_up
            Me.CO_btnDeactivate.Location = New System.Drawing.Point(45, 145)
            Me.CO_btnDeactivate.Name = "CO_btnDeactivate"
            Me.CO_btnDeactivate.Size = New System.Drawing.Size(67, 62)
            Me.CO_btnDeactivate.TabIndex = 10
            Me.CO_btnDeactivate.UseVisualStyleBackColor = True
            '
            'CO_lbActiveSPs
            '
            Me.CO_lbActiveSPs.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_lbActiveSPs.FormattingEnabled = True
            Me.CO_lbActiveSPs.Location = New System.Drawing.Point(7, 210)
            Me.CO_lbActiveSPs.Name = "CO_lbActiveSPs"
            Me.CO_lbActiveSPs.Size = New System.Drawing.Size(145, 316)
            Me.CO_lbActiveSPs.TabIndex = 9
            '
            'CO_lblDesccription
            '
            Me.CO_lblDesccription.Anchor = System.Windows.Forms.AnchorStyles.Bottom
            Me.CO_lblDesccription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.CO_lblDesccription.Location = New System.Drawing.Point(7, 560)
            Me.CO_lblDesccription.Name = "CO_lblDesccription"
            Me.CO_lblDesccription.Size = New System.Drawing.Size(145, 62)
            Me.CO_lblDesccription.TabIndex = 8
            Me.CO_lblDesccription.Text = "Describtion:"
            '
            'CO_lbStoredProcs
            '
            Me.CO_lbStoredProcs.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_lbStoredProcs.FormattingEnabled = True
            Me.CO_lbStoredProcs.Location = New System.Drawing.Point(7, 16)
            Me.CO_lbStoredProcs.Name = "CO_lbStoredProcs"
            Me.CO_lbStoredProcs.Size = New System.Drawing.Size(145, 56)
            Me.CO_lbStoredProcs.TabIndex = 2
            '
            'CO_btnSearch
            '
            Me.CO_btnSearch.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_btnSearch.Image = Global.My.Resources.Resources.zoom
            Me.CO_btnSearch.Location = New System.Drawing.Point(122, 489)
            Me.CO_btnSearch.Name = "CO_btnSearch"
            Me.CO_btnSearch.Size = New System.Drawing.Size(30, 43)
            Me.CO_btnSearch.TabIndex = 7
            Me.CO_btnSearch.UseVisualStyleBackColor = True
            '
            'CO_txtSearch
            '
            Me.CO_txtSearch.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_txtSearch.Location = New System.Drawing.Point(7, 489)
            Me.CO_txtSearch.Name = "CO_txtSearch"
            Me.CO_txtSearch.Size = New System.Drawing.Size(109, 20)
            Me.CO_txtSearch.TabIndex = 6
            '
            'CO_Label3
            '
            Me.CO_Label3.AutoSize = True
            Me.CO_Label3.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_Label3.Location = New System.Drawing.Point(4, 473)
            Me.CO_Label3.Name = "CO_Label3"
            Me.CO_Label3.Size = New System.Drawing.Size(122, 15)
            Me.CO_Label3.TabIndex = 5
            Me.CO_Label3.Text = "Search SQL Libraries:"
            '
            'CO_tabSecurity
            '
            Me.CO_tabSecurity.Controls.Add(Me.CO_btnUnmark)
            Me.CO_tabSecurity.Controls.Add(Me.CO_btnMark)
            Me.CO_tabSecurity.Controls.Add(Me.CO_dgvExecSecurity)
            Me.CO_tabSecurity.Controls.Add(Me.CO_Label5)
            Me.CO_tabSecurity.Controls.Add(Me.CO_cmbSecurity)
            Me.CO_tabSecurity.Location = New System.Drawing.Point(4, 22)
            Me.CO_tabSecurity.Name = "CO_tabSecurity"
            Me.CO_tabSecurity.Padding = New System.Windows.Forms.Padding(3)
            Me.CO_tabSecurity.Size = New System.Drawing.Size(158, 531)
            Me.CO_tabSecurity.TabIndex = 2
            Me.CO_tabSecurity.Text = "Security"
            Me.CO_tabSecurity.UseVisualStyleBackColor = True
            '
            'CO_btnUnmark
            '
            Me.CO_btnUnmark.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_btnUnmark.Font = New System.Drawing.Font("Segoe UI", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnUnmark.Location = New System.Drawing.Point(48, 435)
            Me.CO_btnUnmark.Name = "CO_btnUnmark"
            Me.CO_btnUnmark.Size = New System.Drawing.Size(62, 41)
            Me.CO_btnUnmark.TabIndex = 9
            Me.CO_btnUnmark.Text = "x"
            Me.CO_btnUnmark.UseVisualStyleBackColor = True
            '
            'CO_btnMark
            '
            Me.CO_btnMark.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_btnMark.Font = New System.Drawing.Font("Segoe UI", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnMark.Location = New System.Drawing.Point(47, 370)
            Me.CO_btnMark.Name = "CO_btnMark"
            Me.CO_btnMark.Size = New System.Drawing.Size(62, 41)
            Me.CO_btnMark.TabIndex = 8
            Me.CO_btnMark.Text = "v"
            Me.CO_btnMark.UseVisualStyleBackColor = True
            '
            'CO_dgvExecSecurity
            '
            Me.CO_dgvExecSecurity.AllowUserToAddRows = False
            Me.CO_dgvExecSecurity.AllowUserToDeleteRows = False
            Me.CO_dgvExecSecurity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
            DataGridViewCellStyle7.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
            DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
            Me.CO_dgvExecSecurity.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
            Me.CO_dgvExecSecurity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
            DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
            DataGridViewCellStyle8.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
            DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
            DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
            DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
            Me.CO_dgvExecSecurity.DefaultCellStyle = DataGridViewCellStyle8
            Me.CO_dgvExecSecurity.Location = New System.Drawing.Point(3, 49)
            Me.CO_dgvExecSecurity.Name = "CO_dgvExecSecurity"
            Me.CO_dgvExecSecurity.Size = New System.Drawing.Size(152, 312)
            Me.CO_dgvExecSecurity.TabIndex = 1
            '
            'CO_Label5
            '
            Me.CO_Label5.Location = New System.Drawing.Point(3, 33)
            Me.CO_Label5.Name = "CO_Label5"
            Me.CO_Label5.Size = New System.Drawing.Size(100, 20)
            Me.CO_Label5.TabIndex = 2
            Me.CO_Label5.Text = "Users with roles:"
            '
            'CO_cmbSecurity
            '
            Me.CO_cmbSecurity.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_cmbSecurity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.CO_cmbSecurity.FormattingEnabled = True
            Me.CO_cmbSecurity.Location = New System.Drawing.Point(3, 6)
            Me.CO_cmbSecurity.Name = "CO_cmbSecurity"
            Me.CO_cmbSecurity.Size = New System.Drawing.Size(152, 21)
            Me.CO_cmbSecurity.TabIndex = 0
            '
            'CO_btnClear
            '
            Me.CO_btnClear.Image = Global.My.Resources.Resources.iconClean
            Me.CO_btnClear.ImageAlign = System.Drawing.ContentAlignment.TopLeft
            Me.CO_btnClear.Location = New System.Drawing.Point(209, 8)
            Me.CO_btnClear.Name = "CO_btnClear"
            Me.CO_btnClear.Size = New System.Drawing.Size(87, 26)
            Me.CO_btnClear.TabIndex = 6
            Me.CO_btnClear.Text = "Clear"
            Me.CO_btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.CO_btnClear.UseVisualStyleBackColor = True
            '
            'CO_Button2
            '
            Me.CO_Button2.Image = Global.My.Resources.Resources.lib_Search
            Me.CO_Button2.ImageAlign = System.Drawing.ContentAlignment.TopLeft
            Me.CO_Button2.Location = New System.Drawing.Point(628, 3)
            Me.CO_Button2.Name = "CO_Button2"
            Me.CO_Button2.Size = New System.Drawing.Size(125, 37)
            Me.CO_Button2.TabIndex = 5
            Me.CO_Button2.Text = "Search"
            Me.CO_Button2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.CO_Button2.UseVisualStyleBackColor = True
            '
            'CO_btnReload
            '
            Me.CO_btnReload.Image = Global.My.Resources.Resources.lib_Reload
            Me.CO_btnReload.ImageAlign = System.Drawing.ContentAlignment.TopLeft
            Me.CO_btnReload.Location = New System.Drawing.Point(713, 294)
            Me.CO_btnReload.Name = "CO_btnReload"
            Me.CO_btnReload.Size = New System.Drawing.Size(40, 32)
            Me.CO_btnReload.TabIndex = 4
            Me.CO_btnReload.Text = "Reload"
            Me.CO_btnReload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.CO_btnReload.UseVisualStyleBackColor = True
            '
            'CO_txtSPSearch
            '
            Me.CO_txtSPSearch.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_txtSPSearch.Location = New System.Drawing.Point(549, 7)
            Me.CO_txtSPSearch.Name = "CO_txtSPSearch"
            Me.CO_txtSPSearch.Size = New System.Drawing.Size(73, 20)
            Me.CO_txtSPSearch.TabIndex = 2
            Me.CO_txtSPSearch.Visible = False
            '
            'CO_Label2
            '
            Me.CO_Label2.AutoSize = True
            Me.CO_Label2.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_Label2.ForeColor = System.Drawing.Color.DarkGray
            Me.CO_Label2.Location = New System.Drawing.Point(751, 277)
            Me.CO_Label2.Name = "CO_Label2"
            Me.CO_Label2.Size = New System.Drawing.Size(0, 15)
            Me.CO_Label2.TabIndex = 3
            Me.CO_Label2.Text = "Search"
            Me.CO_Label2.Visible = False
            '
            'CO_Panel1
            '
            Me.CO_Panel1.Controls.Add(Me.CO_Panel2)
            Me.CO_Panel1.Controls.Add(Me.CO_btnShowScript)
            Me.CO_Panel1.Controls.Add(Me.CO_btnCancel)
            Me.CO_Panel1.Controls.Add(Me.CO_btnSave)
            Me.CO_Panel1.Controls.Add(Me.CO_SplitContainer1)
            Me.CO_Panel1.Controls.Add(Me.CO_Label1)
            Me.CO_Panel1.Controls.Add(Me.CO_txtSQLTitle)
            Me.CO_Panel1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.CO_Panel1.Location = New System.Drawing.Point(0, 0)
            Me.CO_Panel1.Name = "CO_Panel1"
            Me.CO_Panel1.Size = New System.Drawing.Size(429, 589)
            Me.CO_Panel1.TabIndex = 4
            '
            'CO_Panel2
            '
            Me.CO_Panel2.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.CO_Panel2.Location = New System.Drawing.Point(84, 3)
            Me.CO_Panel2.Name = "CO_Panel2"
            Me.CO_Panel2.Size = New System.Drawing.Size(279, 4)
            Me.CO_Panel2.TabIndex = 14
            '
            'CO_btnShowScript
            '
            Me.CO_btnShowScript.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_btnShowScript.Image = Global.My.Resources.Resources.lib_Script
            Me.CO_btnShowScript.ImageAlign = System.Drawing.ContentAlignment.TopLeft
            Me.CO_btnShowScript.Location = New System.Drawing.Point(4, -1)
            Me.CO_btnShowScript.Name = "CO_btnShowScript"
            Me.CO_btnShowScript.Size = New System.Drawing.Size(30, 34)
            Me.CO_btnShowScript.TabIndex = 13
            Me.CO_btnShowScript.Text = "S"
            Me.CO_btnShowScript.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.CO_btnShowScript.UseVisualStyleBackColor = True
            '
            'CO_btnCancel
            '
            Me.CO_btnCancel.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_btnCancel.Image = Global.My.Resources.Resources.lib_Cancel
            Me.CO_btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopLeft
            Me.CO_btnCancel.Location = New System.Drawing.Point(369, -1)
            Me.CO_btnCancel.Name = "CO_btnCancel"
            Me.CO_btnCancel.Size = New System.Drawing.Size(30, 34)
            Me.CO_btnCancel.TabIndex = 12
            Me.CO_btnCancel.Text = "Cancel"
            Me.CO_btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.CO_btnCancel.UseVisualStyleBackColor = True
            '
            'CO_btnSave
            '
            Me.CO_btnSave.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_btnSave.Image = Global.My.Resources.Resources.lib_Save
            Me.CO_btnSave.ImageAlign = System.Drawing.ContentAlignment.TopLeft
            Me.CO_btnSave.Location = New System.Drawing.Point(369, -1)
            Me.CO_btnSave.Name = "CO_btnSave"
            Me.CO_btnSave.Size = New System.Drawing.Size(30, 34)
            Me.CO_btnSave.TabIndex = 11
            Me.CO_btnSave.Text = "Save"
            Me.CO_btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
            Me.CO_btnSave.UseVisualStyleBackColor = True
            '
            'CO_SplitContainer1
            '
            Me.CO_SplitContainer1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.CO_SplitContainer1.Location = New System.Drawing.Point(7, 48)
            Me.CO_SplitContainer1.Name = "CO_SplitContainer1"
            '
            'CO_SplitContainer1.Panel1
            '
            Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_txtTGPEDescription)
            Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_txtTGPEScript)
            '
            'CO_SplitContainer1.Panel2
            '
            Me.CO_SplitContainer1.Panel2.Controls.Add(Me.CO_PropertyGrid1)
            Me.CO_SplitContainer1.Size = New System.Drawing.Size(392, 538)
            Me.CO_SplitContainer1.SplitterDistance = 153
            Me.CO_SplitContainer1.SplitterWidth = 2
            Me.CO_SplitContainer1.TabIndex = 10
            '
            'CO_txtTGPEDescription
            '
            Me.CO_txtTGPEDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.CO_txtTGPEDescription.ForeColor = System.Drawing.Color.DarkGray
            Me.CO_txtTGPEDescription.Location = New System.Drawing.Point(-1, 162)
            Me.CO_txtTGPEDescription.Multiline = True
            Me.CO_txtTGPEDescription.Name = "CO_txtTGPEDescription"
            Me.CO_txtTGPEDescription.Size = New System.Drawing.Size(152, 366)
            Me.CO_txtTGPEDescription.TabIndex = 9
            Me.CO_txtTGPEDescription.Text = "Describe your library."
            '
            'CO_txtTGPEScript
            '
            Me.CO_txtTGPEScript.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
            Me.CO_txtTGPEScript.Font = New System.Drawing.Font("Courier New", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_txtTGPEScript.ForeColor = System.Drawing.Color.DarkGray
            Me.CO_txtTGPEScript.Location = New System.Drawing.Point(-1, 0)
            Me.CO_txtTGPEScript.Multiline = True
            Me.CO_txtTGPEScript.Name = "CO_txtTGPEScript"
            Me.CO_txtTGPEScript.ReadOnly = True
            Me.CO_txtTGPEScript.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
            Me.CO_txtTGPEScript.Size = New System.Drawing.Size(152, 162)
            Me.CO_txtTGPEScript.TabIndex = 8
            Me.CO_txtTGPEScript.Text = "Write your script here."
            Me.CO_txtTGPEScript.WordWrap = False
            '
            'CO_PropertyGrid1
            '
            Me.CO_PropertyGrid1.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
            Me.CO_PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
            Me.CO_PropertyGrid1.LineColor = System.Drawing.SystemColors.ControlDark
            Me.CO_PropertyGrid1.Location = New System.Drawing.Point(0, 0)
            Me.CO_PropertyGrid1.Name = "CO_PropertyGrid1"
            Me.CO_PropertyGrid1.Size = New System.Drawing.Size(237, 538)
            Me.CO_PropertyGrid1.TabIndex = 0
            '
            'CO_Label1
            '
            Me.CO_Label1.AutoSize = True
            Me.CO_Label1.ForeColor = System.Drawing.Color.DarkGray
            Me.CO_Label1.Location = New System.Drawing.Point(6, -3)
            Me.CO_Label1.Name = "CO_Label1"
            Me.CO_Label1.Size = New System.Drawing.Size(78, 13)
            Me.CO_Label1.TabIndex = 7
            Me.CO_Label1.Text = "TGP Library:"
            '
            'CO_txtSQLTitle
            '
            Me.CO_txtSQLTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.CO_txtSQLTitle.Font = New System.Drawing.Font("Malgun Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_txtSQLTitle.ForeColor = System.Drawing.Color.DarkGray
            Me.CO_txtSQLTitle.Location = New System.Drawing.Point(84, 6)
            Me.CO_txtSQLTitle.Name = "CO_txtSQLTitle"
            Me.CO_txtSQLTitle.Size = New System.Drawing.Size(279, 17)
            Me.CO_txtSQLTitle.TabIndex = 0
            Me.CO_txtSQLTitle.Text = "SQL Library"
            '
            'CO_advTitaniumGP_frmSQLLibrary
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.BackColor = System.Drawing.Color.White
            Me.ClientSize = New System.Drawing.Size(615, 617)
            Me.Controls.Add(Me.CO_SplitContainer2)
            Me.Controls.Add(Me.CO_StatusStrip1)
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Name = "CO_advTitaniumGP_frmSQLLibrary"
            Me.Text = "Ad#FORMNAME"
            Me.CO_StatusStrip1.ResumeLayout(False)
            Me.CO_StatusStrip1.PerformLayout()
            Me.CO_SplitContainer2.Panel1.ResumeLayout(False)
            Me.CO_SplitContainer2.Panel1.PerformLayout()
            Me.CO_SplitContainer2.Panel2.ResumeLayout(False)
            CType(Me.CO_SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
            Me.CO_SplitContainer2.ResumeLayout(False)
            Me.CO_tabSQLProperties.ResumeLayout(False)
            Me.CO_tabProperties.ResumeLayout(False)
            Me.CO_tabAdd.ResumeLayout(False)
            Me.CO_tabAdd.PerformLayout()
            Me.CO_tabSecurity.ResumeLayout(False)
            CType(Me.CO_dgvExecSecurity, System.ComponentModel.ISupportInitialize).EndInit()
            Me.CO_Panel1.ResumeLayout(False)
            Me.CO_Panel1.PerformLayout()
            Me.CO_SplitContainer1.Panel1.ResumeLayout(False)
            Me.CO_SplitContainer1.Panel1.PerformLayout()
            Me.CO_SplitContainer1.Panel2.ResumeLayout(False)
            CType(Me.CO_SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
            Me.CO_SplitContainer1.ResumeLayout(False)
            Me.ResumeLayout(False)
            Me.PerformLayout()

        Catch ex As Exception
            CO_ex03(ex, Me, DataGridViewCellStyle7, DataGridViewCellStyle8, resources)
            Throw
        End Try
    End Sub
End Class
End Namespace
