Namespace A
Partial Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'NOTE: The following procedure is required by the Window Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Me.CO_components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmSQLExecute))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CO_lblVersion = New System.Windows.Forms.Label()
        Me.CO_tcExecute = New System.Windows.Forms.TabControl()
        Me.CO_tabScript = New System.Windows.Forms.TabPage()
        Me.CO_ListView1 = New System.Windows.Forms.ListView()
        Me.CO_Panel4 = New System.Windows.Forms.Panel()
        Me.CO_txtSPName = New System.Windows.Forms.TextBox()
        Me.CO_picShowSPs = New System.Windows.Forms.PictureBox()
        Me.CO_tvSPs = New System.Windows.Forms.TreeView()
        Me.CO_ImageList1 = New System.Windows.Forms.ImageList(Me.CO_components)
        Me.CO_btnShowSQL = New System.Windows.Forms.Button()
        Me.CO_btnEditName = New System.Windows.Forms.Button()
        Me.CO_lblExecuteOn = New System.Windows.Forms.Label()
        Me.CO_cmbSPName = New System.Windows.Forms.ComboBox()
        Me.CO_lblSPDescription = New System.Windows.Forms.Label()
        Me.CO_Panel1 = New System.Windows.Forms.Panel()
        Me.CO_tabResults = New System.Windows.Forms.TabPage()
        Me.CO_splitCResults = New System.Windows.Forms.SplitContainer()
        Me.CO_TabControl1 = New System.Windows.Forms.TabControl()
        Me.CO_tabPageResults1 = New System.Windows.Forms.TabPage()
        Me.CO_Panel2 = New System.Windows.Forms.Panel()
        Me.CO_Panel3 = New System.Windows.Forms.Panel()
        Me.CO_rtResults = New System.Windows.Forms.RichTextBox()
        Me.CO_tabHistory = New System.Windows.Forms.TabPage()
        Me.CO_lblSP = New System.Windows.Forms.Label()
        Me.CO_Label6 = New System.Windows.Forms.Label()
        Me.CO_dgvHistory = New System.Windows.Forms.DataGridView()
        Me.CO_btnRefreshHistory = New System.Windows.Forms.Button()
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.CO_ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CO_btnConfig = New System.Windows.Forms.Button()
        Me.CO_btnExecute = New System.Windows.Forms.Button()
        Me.CO_btnClear = New System.Windows.Forms.Button()
        Me.CO_chkRollback = New System.Windows.Forms.CheckBox()
        Me.CO_tabHidden = New System.Windows.Forms.TabControl()
        Me.CO_TabPage1 = New System.Windows.Forms.TabPage()
        Me.CO_TabPage2 = New System.Windows.Forms.TabPage()
        Me.CO_btnExcel = New System.Windows.Forms.Button()
        Me.CO_ListAll = New System.Windows.Forms.ListView()
        Me.CO_btnCancel = New System.Windows.Forms.Button()
        Me.CO_tcExecute.SuspendLayout()
        Me.CO_tabScript.SuspendLayout()
        Me.CO_Panel4.SuspendLayout()
        CType(Me.CO_picShowSPs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_tabResults.SuspendLayout()
        Me.CO_splitCResults.Panel1.SuspendLayout()
        Me.CO_splitCResults.Panel2.SuspendLayout()
        Me.CO_splitCResults.SuspendLayout()
        Me.CO_TabControl1.SuspendLayout()
        Me.CO_tabPageResults1.SuspendLayout()
        Me.CO_Panel3.SuspendLayout()
        Me.CO_tabHistory.SuspendLayout()
        CType(Me.CO_dgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_StatusStrip1.SuspendLayout()
        Me.CO_tabHidden.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_lblVersion
        '
        Me.CO_lblVersion.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lblVersion.Location = New System.Drawing.Point(6, 5)
        Me.CO_lblVersion.Name = "CO_lblVersion"
        Me.CO_lblVersion.Size = New System.Drawing.Size(100, 19)
        Me.CO_lblVersion.TabIndex = 16
        '
        'CO_tcExecute
        '
        Me.CO_tcExecute.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_tcExecute.Controls.Add(Me.CO_tabScript)
        Me.CO_tcExecute.Controls.Add(Me.CO_tabResults)
        Me.CO_tcExecute.Controls.Add(Me.CO_tabHistory)
        Me.CO_tcExecute.Location = New System.Drawing.Point(0, 26)
        Me.CO_tcExecute.Multiline = True
        Me.CO_tcExecute.Name = "CO_tcExecute"
        Me.CO_tcExecute.Padding = New System.Drawing.Point(6, 6)
        Me.CO_tcExecute.SelectedIndex = 0
        Me.CO_tcExecute.Size = New System.Drawing.Size(916, 635)
        Me.CO_tcExecute.TabIndex = 16
        '
        'CO_tabScript
        '
        Me.CO_tabScript.AutoScroll = True
        Me.CO_tabScript.Controls.Add(Me.CO_ListView1)
        Me.CO_tabScript.Controls.Add(Me.CO_Panel4)
        Me.CO_tabScript.Controls.Add(Me.CO_tvSPs)
        Me.CO_tabScript.Controls.Add(Me.CO_btnShowSQL)
        Me.CO_tabScript.Controls.Add(Me.CO_btnEditName)
        Me.CO_tabScript.Controls.Add(Me.CO_lblExecuteOn)
        Me.CO_tabScript.Controls.Add(Me.CO_cmbSPName)
        Me.CO_tabScript.Controls.Add(Me.CO_lblSPDescription)
        Me.CO_tabScript.Controls.Add(Me.CO_Panel1)
        Me.CO_tabScript.Location = New System.Drawing.Point(4, 22)
        Me.CO_tabScript.Name = "CO_tabScript"
        Me.CO_tabScript.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_tabScript.Size = New System.Drawing.Size(908, 609)
        Me.CO_tabScript.TabIndex = 0
        Me.CO_tabScript.Text = "Script"
        Me.CO_tabScript.UseVisualStyleBackColor = True
        '
        'CO_ListView1
        '
        Me.CO_ListView1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_ListView1.FullRowSelect = True
        Me.CO_ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.CO_ListView1.Location = New System.Drawing.Point(-7, 255)
        Me.CO_ListView1.Name = "CO_ListView1"
        Me.CO_ListView1.Size = New System.Drawing.Size(910, 357)
        Me.CO_ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.CO_ListView1.TabIndex = 507
        Me.CO_ListView1.UseCompatibleStateImageBehavior = False
        Me.CO_ListView1.Visible = False
        '
        'CO_Panel4
        '
        Me.CO_Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_Panel4.BackColor = System.Drawing.Color.White
        Me.CO_Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_Panel4.Controls.Add(Me.CO_txtSPName)
        Me.CO_Panel4.Controls.Add(Me.CO_picShowSPs)
        Me.CO_Panel4.Location = New System.Drawing.Point(92, 93)
        Me.CO_Panel4.Name = "CO_Panel4"
        Me.CO_Panel4.Size = New System.Drawing.Size(817, 23)
        Me.CO_Panel4.TabIndex = 505
        '
        'CO_txtSPName
        '
        Me.CO_txtSPName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_txtSPName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CO_txtSPName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllUrl
        Me.CO_txtSPName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_txtSPName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_txtSPName.Location = New System.Drawing.Point(4, 3)
        Me.CO_txtSPName.Name = "CO_txtSPName"
        Me.CO_txtSPName.Size = New System.Drawing.Size(783, 16)
        Me.CO_txtSPName.TabIndex = 502
        '
        'CO_picShowSPs
        '
        Me.CO_picShowSPs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_picShowSPs.Image = CO_advTitaniumGP_My_Resources_Resources.ArrowDown
        Me.CO_picShowSPs.Location = New System.Drawing.Point(788, 1)
        Me.CO_picShowSPs.Name = "CO_picShowSPs"
        Me.CO_picShowSPs.Size = New System.Drawing.Size(23, 20)
        Me.CO_picShowSPs.TabIndex = 503
        Me.CO_picShowSPs.TabStop = False
        '
        'CO_tvSPs
        '
        Me.CO_tvSPs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_tvSPs.ImageIndex = 0
        Me.CO_tvSPs.ImageList = Me.CO_ImageList1
        Me.CO_tvSPs.Location = New System.Drawing.Point(92, 116)
        Me.CO_tvSPs.Name = "CO_tvSPs"
        Me.CO_tvSPs.SelectedImageIndex = 0
        Me.CO_tvSPs.Size = New System.Drawing.Size(817, 368)
        Me.CO_tvSPs.TabIndex = 506
        Me.CO_tvSPs.Visible = False
        '
        'CO_ImageList1
        '
        Me.CO_ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.CO_ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.CO_ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'CO_btnShowSQL
        '
        Me.CO_btnShowSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnShowSQL.Image = CO_advTitaniumGP_My_Resources_Resources.Field_Expansion
        Me.CO_btnShowSQL.Location = New System.Drawing.Point(671, 29)
        Me.CO_btnShowSQL.Name = "CO_btnShowSQL"
        Me.CO_btnShowSQL.Size = New System.Drawing.Size(22, 21)
        Me.CO_btnShowSQL.TabIndex = 504
        Me.CO_btnShowSQL.UseVisualStyleBackColor = True
        Me.CO_btnShowSQL.Visible = False
        '
        'CO_btnEditName
        '
        Me.CO_btnEditName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnEditName.Image = CType(resources.GetObject("CO_btnEditName.Image"), System.Drawing.Image)
        Me.CO_btnEditName.Location = New System.Drawing.Point(694, 29)
        Me.CO_btnEditName.Name = "CO_btnEditName"
        Me.CO_btnEditName.Size = New System.Drawing.Size(20, 21)
        Me.CO_btnEditName.TabIndex = 500
        Me.CO_btnEditName.Text = "."
        Me.CO_btnEditName.UseVisualStyleBackColor = True
        Me.CO_btnEditName.Visible = False
        '
        'CO_lblExecuteOn
        '
        Me.CO_lblExecuteOn.AutoSize = True
        Me.CO_lblExecuteOn.Location = New System.Drawing.Point(11, 6)
        Me.CO_lblExecuteOn.Name = "CO_lblExecuteOn"
        Me.CO_lblExecuteOn.Size = New System.Drawing.Size(72, 13)
        Me.CO_lblExecuteOn.TabIndex = 17
        Me.CO_lblExecuteOn.Text = "Execute on:"
        '
        'CO_cmbSPName
        '
        Me.CO_cmbSPName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.AllSystemSources
        Me.CO_cmbSPName.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_cmbSPName.FormattingEnabled = True
        Me.CO_cmbSPName.Location = New System.Drawing.Point(92, 2)
        Me.CO_cmbSPName.Name = "CO_cmbSPName"
        Me.CO_cmbSPName.Size = New System.Drawing.Size(99, 21)
        Me.CO_cmbSPName.TabIndex = 18
        Me.CO_cmbSPName.Visible = False
        '
        'CO_lblSPDescription
        '
        Me.CO_lblSPDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_lblSPDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_lblSPDescription.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lblSPDescription.Location = New System.Drawing.Point(0, 28)
        Me.CO_lblSPDescription.Name = "CO_lblSPDescription"
        Me.CO_lblSPDescription.Size = New System.Drawing.Size(817, 23)
        Me.CO_lblSPDescription.TabIndex = 506
        '
        'CO_Panel1
        '
        Me.CO_Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_Panel1.Location = New System.Drawing.Point(0, 51)
        Me.CO_Panel1.Name = "CO_Panel1"
        Me.CO_Panel1.Size = New System.Drawing.Size(909, 534)
        Me.CO_Panel1.TabIndex = 15
        '
        'CO_tabResults
        '
        Me.CO_tabResults.Controls.Add(Me.CO_splitCResults)
        Me.CO_tabResults.Location = New System.Drawing.Point(4, 22)
        Me.CO_tabResults.Name = "CO_tabResults"
        Me.CO_tabResults.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_tabResults.Size = New System.Drawing.Size(908, 609)
        Me.CO_tabResults.TabIndex = 2
        Me.CO_tabResults.Text = "Results"
        Me.CO_tabResults.UseVisualStyleBackColor = True
        '
        'CO_splitCResults
        '
        Me.CO_splitCResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_splitCResults.Location = New System.Drawing.Point(0, 0)
        Me.CO_splitCResults.Name = "CO_splitCResults"
        Me.CO_splitCResults.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'CO_splitCResults.Panel1
        '
        Me.CO_splitCResults.Panel1.Controls.Add(Me.CO_TabControl1)
        '
        'CO_splitCResults.Panel2
        '
        Me.CO_splitCResults.Panel2.Controls.Add(Me.CO_Panel3)
        Me.CO_splitCResults.Size = New System.Drawing.Size(908, 609)
        Me.CO_splitCResults.SplitterDistance = 207
        Me.CO_splitCResults.TabIndex = 491
        '
        'CO_TabControl1
        '
        Me.CO_TabControl1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.CO_TabControl1.Controls.Add(Me.CO_tabPageResults1)
        Me.CO_TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.CO_TabControl1.Name = "CO_TabControl1"
        Me.CO_TabControl1.SelectedIndex = 0
        Me.CO_TabControl1.Size = New System.Drawing.Size(908, 207)
        Me.CO_TabControl1.TabIndex = 15
        '
        'CO_tabPageResults1
        '
        Me.CO_tabPageResults1.Controls.Add(Me.CO_Panel2)
        Me.CO_tabPageResults1.Location = New System.Drawing.Point(4, 4)
        Me.CO_tabPageResults1.Name = "CO_tabPageResults1"
        Me.CO_tabPageResults1.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_tabPageResults1.Size = New System.Drawing.Size(900, 182)
        Me.CO_tabPageResults1.TabIndex = 0
        Me.CO_tabPageResults1.Text = "Results"
        Me.CO_tabPageResults1.UseVisualStyleBackColor = True
        '
        'CO_Panel2
        '
        Me.CO_Panel2.BackColor = System.Drawing.Color.Transparent
        Me.CO_Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_Panel2.Location = New System.Drawing.Point(3, 3)
        Me.CO_Panel2.Name = "CO_Panel2"
        Me.CO_Panel2.Size = New System.Drawing.Size(894, 176)
        Me.CO_Panel2.TabIndex = 2
        '
        'CO_Panel3
        '
        Me.CO_Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_Panel3.Controls.Add(Me.CO_rtResults)
        Me.CO_Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_Panel3.Location = New System.Drawing.Point(0, 0)
        Me.CO_Panel3.Name = "CO_Panel3"
        Me.CO_Panel3.Size = New System.Drawing.Size(908, 398)
        Me.CO_Panel3.TabIndex = 1
        '
        'CO_rtResults
        '
        Me.CO_rtResults.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CO_rtResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_rtResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_rtResults.Location = New System.Drawing.Point(0, 0)
        Me.CO_rtResults.Name = "CO_rtResults"
        Me.CO_rtResults.ReadOnly = True
        Me.CO_rtResults.Size = New System.Drawing.Size(906, 396)
        Me.CO_rtResults.TabIndex = 0
        Me.CO_rtResults.Text = ""
        '
        'CO_tabHistory
        '
        Me.CO_tabHistory.Controls.Add(Me.CO_lblSP)
        Me.CO_tabHistory.Controls.Add(Me.CO_Label6)
        Me.CO_tabHistory.Controls.Add(Me.CO_dgvHistory)
        Me.CO_tabHistory.Controls.Add(Me.CO_btnRefreshHistory)
        Me.CO_tabHistory.Location = New System.Drawing.Point(4, 22)
        Me.CO_tabHistory.Name = "CO_tabHistory"
        Me.CO_tabHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_tabHistory.Size = New System.Drawing.Size(908, 609)
        Me.CO_tabHistory.TabIndex = 4
        Me.CO_tabHistory.Text = "History"
        Me.CO_tabHistory.UseVisualStyleBackColor = True
        '
        'CO_lblSP
        '
        Me.CO_lblSP.AutoSize = True
        Me.CO_lblSP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lblSP.Location = New System.Drawing.Point(373, 23)
        Me.CO_lblSP.Name = "CO_lblSP"
        Me.CO_lblSP.Size = New System.Drawing.Size(10, 14)
        Me.CO_lblSP.TabIndex = 5
        Me.CO_lblSP.Text = "."
        '
        'CO_Label6
        '
        Me.CO_Label6.AutoSize = True
        Me.CO_Label6.Location = New System.Drawing.Point(307, 23)
        Me.CO_Label6.Name = "CO_Label6"
        Me.CO_Label6.Size = New System.Drawing.Size(60, 13)
        Me.CO_Label6.TabIndex = 4
        Me.CO_Label6.Text = "executions."
        '
        'CO_dgvHistory
        '
        Me.CO_dgvHistory.AllowUserToAddRows = False
        Me.CO_dgvHistory.AllowUserToDeleteRows = False
        Me.CO_dgvHistory.AllowUserToOrderColumns = True
        Me.CO_dgvHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CO_dgvHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.CO_dgvHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.CO_dgvHistory.DefaultCellStyle = DataGridViewCellStyle2
        Me.CO_dgvHistory.Location = New System.Drawing.Point(3, 44)
        Me.CO_dgvHistory.Name = "CO_dgvHistory"
        Me.CO_dgvHistory.ReadOnly = True
        Me.CO_dgvHistory.Size = New System.Drawing.Size(905, 562)
        Me.CO_dgvHistory.TabIndex = 3
        '
        'CO_btnRefreshHistory
        '
        Me.CO_btnRefreshHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnRefreshHistory.Image = CO_advTitaniumGP_My_Resources_Resources.iconReload
        Me.CO_btnRefreshHistory.Location = New System.Drawing.Point(867, 18)
        Me.CO_btnRefreshHistory.Name = "CO_btnRefreshHistory"
        Me.CO_btnRefreshHistory.Size = New System.Drawing.Size(41, 25)
        Me.CO_btnRefreshHistory.TabIndex = 2
        Me.CO_btnRefreshHistory.UseVisualStyleBackColor = True
        '
        'CO_StatusStrip1
        '
        Me.CO_StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_ToolStripStatusLabel1})
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 664)
        Me.CO_StatusStrip1.Name = "CO_StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(944, 22)
        Me.CO_StatusStrip1.TabIndex = 18
        Me.CO_StatusStrip1.Text = "CO_StatusStrip1"
        '
        'CO_ToolStripStatusLabel1
        '
        Me.CO_ToolStripStatusLabel1.Name = "CO_ToolStripStatusLabel1"
        Me.CO_ToolStripStatusLabel1.Size = New System.Drawing.Size(39, 17)
        '
        'CO_btnConfig
        '
        Me.CO_btnConfig.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnConfig.Image = CO_advTitaniumGP_My_Resources_Resources.iconLibrary
        Me.CO_btnConfig.Location = New System.Drawing.Point(63, 0)
        Me.CO_btnConfig.Name = "CO_btnConfig"
        Me.CO_btnConfig.Size = New System.Drawing.Size(35, 25)
        Me.CO_btnConfig.TabIndex = 199
        Me.CO_btnConfig.Text = "..."
        Me.CO_btnConfig.UseVisualStyleBackColor = False
        '
        'CO_btnExecute
        '
        Me.CO_btnExecute.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnExecute.Enabled = False
        Me.CO_btnExecute.Image = CO_advTitaniumGP_My_Resources_Resources.iconExecute
        Me.CO_btnExecute.Location = New System.Drawing.Point(315, 0)
        Me.CO_btnExecute.Name = "CO_btnExecute"
        Me.CO_btnExecute.Size = New System.Drawing.Size(103, 25)
        Me.CO_btnExecute.TabIndex = 198
        Me.CO_btnExecute.Text = "Execute"
        Me.CO_btnExecute.UseVisualStyleBackColor = False
        '
        'CO_btnClear
        '
        Me.CO_btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnClear.Image = CO_advTitaniumGP_My_Resources_Resources.iconClean
        Me.CO_btnClear.Location = New System.Drawing.Point(104, 0)
        Me.CO_btnClear.Name = "CO_btnClear"
        Me.CO_btnClear.Size = New System.Drawing.Size(88, 25)
        Me.CO_btnClear.TabIndex = 197
        Me.CO_btnClear.Text = "Clear"
        Me.CO_btnClear.UseVisualStyleBackColor = False
        '
        'CO_chkRollback
        '
        Me.CO_chkRollback.AutoSize = True
        Me.CO_chkRollback.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_chkRollback.Location = New System.Drawing.Point(2, 2)
        Me.CO_chkRollback.Name = "CO_chkRollback"
        Me.CO_chkRollback.Size = New System.Drawing.Size(110, 19)
        Me.CO_chkRollback.TabIndex = 196
        Me.CO_chkRollback.Text = "Execute as test"
        Me.CO_chkRollback.UseVisualStyleBackColor = True
        '
        'CO_tabHidden
        '
        Me.CO_tabHidden.Controls.Add(Me.CO_TabPage1)
        Me.CO_tabHidden.Controls.Add(Me.CO_TabPage2)
        Me.CO_tabHidden.Location = New System.Drawing.Point(177, 664)
        Me.CO_tabHidden.Name = "CO_tabHidden"
        Me.CO_tabHidden.SelectedIndex = 0
        Me.CO_tabHidden.Size = New System.Drawing.Size(764, 390)
        Me.CO_tabHidden.TabIndex = 200
        Me.CO_tabHidden.Visible = False
        '
        'CO_TabPage1
        '
        Me.CO_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.CO_TabPage1.Name = "CO_TabPage1"
        Me.CO_TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_TabPage1.Size = New System.Drawing.Size(756, 364)
        Me.CO_TabPage1.TabIndex = 0
        Me.CO_TabPage1.Text = "CO_TabPage1"
        Me.CO_TabPage1.UseVisualStyleBackColor = True
        '
        'CO_TabPage2
        '
        Me.CO_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.CO_TabPage2.Name = "CO_TabPage2"
        Me.CO_TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_TabPage2.Size = New System.Drawing.Size(756, 364)
        Me.CO_TabPage2.TabIndex = 1
        Me.CO_TabPage2.Text = "CO_TabPage2"
        Me.CO_TabPage2.UseVisualStyleBackColor = True
        '
        'CO_btnExcel
        '
        Me.CO_btnExcel.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnExcel.Image = CO_advTitaniumGP_My_Resources_Resources.excel_file
        Me.CO_btnExcel.Location = New System.Drawing.Point(451, 0)
        Me.CO_btnExcel.Name = "CO_btnExcel"
        Me.CO_btnExcel.Size = New System.Drawing.Size(88, 25)
        Me.CO_btnExcel.TabIndex = 201
        Me.CO_btnExcel.Text = "To Excel"
        Me.CO_btnExcel.UseVisualStyleBackColor = False
        '
        'CO_ListAll
        '
        Me.CO_ListAll.Location = New System.Drawing.Point(4, 729)
        Me.CO_ListAll.Name = "CO_ListAll"
        Me.CO_ListAll.Size = New System.Drawing.Size(167, 325)
        Me.CO_ListAll.TabIndex = 508
        Me.CO_ListAll.UseCompatibleStateImageBehavior = False
        Me.CO_ListAll.Visible = False
        '
        'CO_btnCancel
        '
        Me.CO_btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnCancel.Enabled = False
        Me.CO_btnCancel.Image = CO_advTitaniumGP_My_Resources_Resources.lib_Cancel
        Me.CO_btnCancel.Location = New System.Drawing.Point(741, 0)
        Me.CO_btnCancel.Name = "CO_btnCancel"
        Me.CO_btnCancel.Size = New System.Drawing.Size(88, 25)
        Me.CO_btnCancel.TabIndex = 202
        Me.CO_btnCancel.Text = "Cancel"
        Me.CO_btnCancel.UseVisualStyleBackColor = False
        '
        'CO_advTitaniumGP_frmSQLExecute
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.dexDefaultColorsProvider.SetAutoSetDexColors(Me, False)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.ClientSize = New System.Drawing.Size(944, 686)
        Me.ControlArea = True
        Me.Controls.Add(Me.CO_btnCancel)
        Me.Controls.Add(Me.CO_ListAll)
        Me.Controls.Add(Me.CO_btnExcel)
        Me.Controls.Add(Me.CO_tabHidden)
        Me.Controls.Add(Me.CO_chkRollback)
        Me.Controls.Add(Me.CO_btnConfig)
        Me.Controls.Add(Me.CO_btnExecute)
        Me.Controls.Add(Me.CO_btnClear)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_tcExecute)
        Me.Controls.Add(Me.CO_lblVersion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "CO_advTitaniumGP_frmSQLExecute"
        Me.StatusArea = True
        Me.Text = "Execute Process"
        Me.CO_tcExecute.ResumeLayout(False)
        Me.CO_tabScript.ResumeLayout(False)
        Me.CO_tabScript.PerformLayout()
        Me.CO_Panel4.ResumeLayout(False)
        Me.CO_Panel4.PerformLayout()
        CType(Me.CO_picShowSPs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_tabResults.ResumeLayout(False)
        Me.CO_splitCResults.Panel1.ResumeLayout(False)
        Me.CO_splitCResults.Panel2.ResumeLayout(False)
        Me.CO_splitCResults.ResumeLayout(False)
        Me.CO_TabControl1.ResumeLayout(False)
        Me.CO_tabPageResults1.ResumeLayout(False)
        Me.CO_Panel3.ResumeLayout(False)
        Me.CO_tabHistory.ResumeLayout(False)
        Me.CO_tabHistory.PerformLayout()
        CType(Me.CO_dgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_StatusStrip1.ResumeLayout(False)
        Me.CO_StatusStrip1.PerformLayout()
        Me.CO_tabHidden.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
