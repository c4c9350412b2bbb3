Namespace App
Partial Class DetailsForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DetailsForm))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.tcExecute = New System.Windows.Forms.TabControl()
        Me.tabScript = New System.Windows.Forms.TabPage()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.txtSPName = New System.Windows.Forms.TextBox()
        Me.picShowSPs = New System.Windows.Forms.PictureBox()
        Me.ServiceProviderTree = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.btnShowSQL = New System.Windows.Forms.Button()
        Me.btnEditName = New System.Windows.Forms.Button()
        Me.lblExecuteOn = New System.Windows.Forms.Label()
        Me.cmbSPName = New System.Windows.Forms.ComboBox()
        Me.lblSPDescription = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.tabResults = New System.Windows.Forms.TabPage()
        Me.splitCResults = New System.Windows.Forms.SplitContainer()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabPageResults1 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rtResults = New System.Windows.Forms.RichTextBox()
        Me.tabHistory = New System.Windows.Forms.TabPage()
        Me.lblSP = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgvHistory = New System.Windows.Forms.DataGridView()
        Me.btnRefreshHistory = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.btnConfig = New System.Windows.Forms.Button()
        Me.btnExecute = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.chkRollback = New System.Windows.Forms.CheckBox()
        Me.tabHidden = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnExcel = New System.Windows.Forms.Button()
        Me.ListAll = New System.Windows.Forms.ListView()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tcExecute.SuspendLayout()
        Me.tabScript.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.picShowSPs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabResults.SuspendLayout()
        CType(Me.splitCResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitCResults.Panel1.SuspendLayout()
        Me.splitCResults.Panel2.SuspendLayout()
        Me.splitCResults.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tabPageResults1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.tabHistory.SuspendLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.tabHidden.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.Location = New System.Drawing.Point(12, 135)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(100, 13)
        Me.lblVersion.TabIndex = 11
        '
        'tcExecute
        '
        Me.tcExecute.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tcExecute.Controls.Add(Me.tabScript)
        Me.tcExecute.Controls.Add(Me.tabResults)
        Me.tcExecute.Controls.Add(Me.tabHistory)
        Me.tcExecute.Location = New System.Drawing.Point(4, 93)
        Me.tcExecute.Multiline = True
        Me.tcExecute.Name = "tcExecute"
        Me.tcExecute.Padding = New System.Drawing.Point(14, 3)
        Me.tcExecute.SelectedIndex = 0
        Me.tcExecute.Size = New System.Drawing.Size(357, 495)
        Me.tcExecute.TabIndex = 15
        '
        'tabScript
        '
        Me.tabScript.AutoScroll = True
        Me.tabScript.Controls.Add(Me.ListView1)
        Me.tabScript.Controls.Add(Me.Panel4)
        Me.tabScript.Controls.Add(Me.ServiceProviderTree)
        Me.tabScript.Controls.Add(Me.btnShowSQL)
        Me.tabScript.Controls.Add(Me.btnEditName)
        Me.tabScript.Controls.Add(Me.lblExecuteOn)
        Me.tabScript.Controls.Add(Me.cmbSPName)
        Me.tabScript.Controls.Add(Me.lblSPDescription)
        Me.tabScript.Controls.Add(Me.Panel1)
        Me.tabScript.Location = New System.Drawing.Point(4, 22)
        Me.tabScript.Name = "tabScript"
        Me.tabScript.Padding = New System.Windows.Forms.Padding(3)
        Me.tabScript.Size = New System.Drawing.Size(349, 469)
        Me.tabScript.TabIndex = 0
        Me.tabScript.Text = "Script"
        Me.tabScript.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.FullRowSelect = True
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(9, 64)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(306, 185)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 26
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel4.BackColor = System.Drawing.Color.White
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.txtSPName)
        Me.Panel4.Controls.Add(Me.picShowSPs)
        Me.Panel4.Location = New System.Drawing.Point(9, 43)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(180, 22)
        Me.Panel4.TabIndex = 25
        '
        'txtSPName
        '
        Me.txtSPName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSPName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtSPName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.txtSPName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSPName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSPName.Location = New System.Drawing.Point(2, 2)
        Me.txtSPName.Name = "txtSPName"
        Me.txtSPName.Size = New System.Drawing.Size(157, 16)
        Me.txtSPName.TabIndex = 0
        '
        'picShowSPs
        '
        Me.picShowSPs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picShowSPs.Image = ImageResources.ArrowDown
        Me.picShowSPs.Location = New System.Drawing.Point(162, -1)
        Me.picShowSPs.Name = "picShowSPs"
        Me.picShowSPs.Size = New System.Drawing.Size(17, 22)
        Me.picShowSPs.TabIndex = 29
        Me.picShowSPs.TabStop = False
        '
        'ServiceProviderTree
        '
        Me.ServiceProviderTree.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ServiceProviderTree.ImageIndex = 0
        Me.ServiceProviderTree.ImageList = Me.ImageList1
        Me.ServiceProviderTree.Location = New System.Drawing.Point(9, 64)
        Me.ServiceProviderTree.Name = "tvSPs"
        Me.ServiceProviderTree.SelectedImageIndex = 0
        Me.ServiceProviderTree.Size = New System.Drawing.Size(225, 267)
        Me.ServiceProviderTree.TabIndex = 24
        Me.ServiceProviderTree.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'btnShowSQL
        '
        Me.btnShowSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowSQL.Image = ImageResources.Field_Expansion
        Me.btnShowSQL.Location = New System.Drawing.Point(216, 40)
        Me.btnShowSQL.Name = "btnShowSQL"
        Me.btnShowSQL.Size = New System.Drawing.Size(28, 26)
        Me.btnShowSQL.TabIndex = 23
        Me.btnShowSQL.UseVisualStyleBackColor = True
        Me.btnShowSQL.Visible = False
        '
        'btnEditName
        '
        Me.btnEditName.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEditName.Image = CType(resources.GetObject("btnEditName.Image"), System.Drawing.Image)
        Me.btnEditName.Location = New System.Drawing.Point(189, 40)
        Me.btnEditName.Name = "btnEditName"
        Me.btnEditName.Size = New System.Drawing.Size(28, 26)
        Me.btnEditName.TabIndex = 22
        Me.btnEditName.Text = "..."
        Me.btnEditName.UseVisualStyleBackColor = True
        Me.btnEditName.Visible = False
        '
        'lblExecuteOn
        '
        Me.lblExecuteOn.AutoSize = True
        Me.lblExecuteOn.Location = New System.Drawing.Point(9, 5)
        Me.lblExecuteOn.Name = "lblExecuteOn"
        Me.lblExecuteOn.Size = New System.Drawing.Size(90, 13)
        Me.lblExecuteOn.TabIndex = 21
        Me.lblExecuteOn.Text = "CHOOSE SERIES"
        '
        'cmbSPName
        '
        Me.cmbSPName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.CustomSource
        Me.cmbSPName.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbSPName.FormattingEnabled = True
        Me.cmbSPName.Location = New System.Drawing.Point(270, 40)
        Me.cmbSPName.Name = "cmbSPName"
        Me.cmbSPName.Size = New System.Drawing.Size(71, 24)
        Me.cmbSPName.TabIndex = 19
        Me.cmbSPName.Visible = False
        '
        'lblSPDescription
        '
        Me.lblSPDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSPDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblSPDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSPDescription.Location = New System.Drawing.Point(6, 77)
        Me.lblSPDescription.Name = "lblSPDescription"
        Me.lblSPDescription.Size = New System.Drawing.Size(340, 60)
        Me.lblSPDescription.TabIndex = 18
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.Location = New System.Drawing.Point(6, 140)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(340, 306)
        Me.Panel1.TabIndex = 17
        '
        'tabResults
        '
        Me.tabResults.Controls.Add(Me.splitCResults)
        Me.tabResults.Location = New System.Drawing.Point(4, 22)
        Me.tabResults.Name = "tabResults"
        Me.tabResults.Padding = New System.Windows.Forms.Padding(3)
        Me.tabResults.Size = New System.Drawing.Size(349, 469)
        Me.tabResults.TabIndex = 1
        Me.tabResults.Text = "Results"
        Me.tabResults.UseVisualStyleBackColor = True
        '
        'splitCResults
        '
        Me.splitCResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitCResults.Location = New System.Drawing.Point(3, 3)
        Me.splitCResults.Name = "splitCResults"
        Me.splitCResults.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'splitCResults.Panel1
        '
        Me.splitCResults.Panel1.Controls.Add(Me.TabControl1)
        '
        'splitCResults.Panel2
        '
        Me.splitCResults.Panel2.Controls.Add(Me.Panel3)
        Me.splitCResults.Size = New System.Drawing.Size(343, 463)
        Me.splitCResults.SplitterDistance = 342
        Me.splitCResults.TabIndex = 29
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.TabControl1.Controls.Add(Me.tabPageResults1)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(343, 342)
        Me.TabControl1.TabIndex = 0
        '
        'tabPageResults1
        '
        Me.tabPageResults1.Controls.Add(Me.Panel2)
        Me.tabPageResults1.Location = New System.Drawing.Point(4, 4)
        Me.tabPageResults1.Name = "tabPageResults1"
        Me.tabPageResults1.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPageResults1.Size = New System.Drawing.Size(335, 316)
        Me.tabPageResults1.TabIndex = 0
        Me.tabPageResults1.Text = "Resultados"
        Me.tabPageResults1.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(329, 310)
        Me.Panel2.TabIndex = 0
        '
        'Panel3
        '
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.rtResults)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(343, 117)
        Me.Panel3.TabIndex = 31
        '
        'rtResults
        '
        Me.rtResults.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.rtResults.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rtResults.Location = New System.Drawing.Point(0, 0)
        Me.rtResults.Name = "rtResults"
        Me.rtResults.ReadOnly = True
        Me.rtResults.Size = New System.Drawing.Size(341, 115)
        Me.rtResults.TabIndex = 31
        Me.rtResults.Text = ""
        '
        'tabHistory
        '
        Me.tabHistory.Controls.Add(Me.lblSP)
        Me.tabHistory.Controls.Add(Me.Label6)
        Me.tabHistory.Controls.Add(Me.dgvHistory)
        Me.tabHistory.Controls.Add(Me.btnRefreshHistory)
        Me.tabHistory.Location = New System.Drawing.Point(4, 22)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHistory.Size = New System.Drawing.Size(349, 469)
        Me.tabHistory.TabIndex = 2
        Me.tabHistory.Text = "History"
        Me.tabHistory.UseVisualStyleBackColor = True
        '
        'lblSP
        '
        Me.lblSP.AutoSize = True
        Me.lblSP.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSP.Location = New System.Drawing.Point(14, 11)
        Me.lblSP.Name = "lblSP"
        Me.lblSP.Size = New System.Drawing.Size(13, 20)
        Me.lblSP.TabIndex = 19
        Me.lblSP.Text = "..."
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 41)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(200, 26)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Execution history of all the selected SP on" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "the current series"
        '
        'dgvHistory
        '
        Me.dgvHistory.AllowUserToAddRows = False
        Me.dgvHistory.AllowUserToDeleteRows = False
        Me.dgvHistory.AllowUserToOrderColumns = True
        Me.dgvHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHistory.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHistory.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHistory.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHistory.Location = New System.Drawing.Point(8, 82)
        Me.dgvHistory.Name = "dgvHistory"
        Me.dgvHistory.ReadOnly = True
        Me.dgvHistory.Size = New System.Drawing.Size(338, 376)
        Me.dgvHistory.TabIndex = 17
        '
        'btnRefreshHistory
        '
        Me.btnRefreshHistory.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnRefreshHistory.Image = ImageResources.iconReload
        Me.btnRefreshHistory.Location = New System.Drawing.Point(282, 6)
        Me.btnRefreshHistory.Name = "btnRefreshHistory"
        Me.btnRefreshHistory.Size = New System.Drawing.Size(62, 61)
        Me.btnRefreshHistory.TabIndex = 16
        Me.btnRefreshHistory.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 591)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(361, 22)
        Me.StatusStrip1.TabIndex = 16
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'btnConfig
        '
        Me.btnConfig.BackColor = System.Drawing.SystemColors.Control
        Me.btnConfig.Image = ImageResources.iconLibrary
        Me.btnConfig.Location = New System.Drawing.Point(277, 0)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(75, 23)
        Me.btnConfig.TabIndex = 24
        Me.btnConfig.Text = "&Config"
        Me.btnConfig.UseVisualStyleBackColor = False
        '
        'btnExecute
        '
        Me.btnExecute.BackColor = System.Drawing.SystemColors.Control
        Me.btnExecute.Enabled = False
        Me.btnExecute.Image = ImageResources.iconExecute
        Me.btnExecute.Location = New System.Drawing.Point(4, 0)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(75, 23)
        Me.btnExecute.TabIndex = 23
        Me.btnExecute.Text = "&Execute"
        Me.btnExecute.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.SystemColors.Control
        Me.btnClear.Image = ImageResources.iconClean
        Me.btnClear.Location = New System.Drawing.Point(68, 0)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 22
        Me.btnClear.Text = "&Clear"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'chkRollback
        '
        Me.chkRollback.AutoSize = True
        Me.chkRollback.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRollback.Location = New System.Drawing.Point(5, 74)
        Me.chkRollback.Name = "chkRollback"
        Me.chkRollback.Size = New System.Drawing.Size(212, 17)
        Me.chkRollback.TabIndex = 25
        Me.chkRollback.Text = "Rollback "
        Me.chkRollback.UseVisualStyleBackColor = True
        '
        'tabHidden
        '
        Me.tabHidden.Controls.Add(Me.TabPage1)
        Me.tabHidden.Controls.Add(Me.TabPage2)
        Me.tabHidden.Location = New System.Drawing.Point(422, 12)
        Me.tabHidden.Name = "tabHidden"
        Me.tabHidden.SelectedIndex = 0
        Me.tabHidden.Size = New System.Drawing.Size(116, 69)
        Me.tabHidden.TabIndex = 27
        Me.tabHidden.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(108, 43)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(108, 43)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'btnExcel
        '
        Me.btnExcel.BackColor = System.Drawing.SystemColors.Control
        Me.btnExcel.Image = ImageResources.excel_file
        Me.btnExcel.Location = New System.Drawing.Point(208, 0)
        Me.btnExcel.Name = "btnExcel"
        Me.btnExcel.Size = New System.Drawing.Size(75, 23)
        Me.btnExcel.TabIndex = 28
        Me.btnExcel.Text = "Ex&port"
        Me.btnExcel.UseVisualStyleBackColor = False
        '
        'ListAll
        '
        Me.ListAll.HideSelection = False
        Me.ListAll.Location = New System.Drawing.Point(353, 12)
        Me.ListAll.Name = "ListAll"
        Me.ListAll.Size = New System.Drawing.Size(63, 54)
        Me.ListAll.TabIndex = 29
        Me.ListAll.UseCompatibleStateImageBehavior = False
        Me.ListAll.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Enabled = False
        Me.btnCancel.Image = ImageResources.lib_Cancel
        Me.btnCancel.Location = New System.Drawing.Point(139, 0)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 30
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'DetailsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.DexDefaultColorsProvider.SetAutoSetDexColors(Me, False)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(361, 613)
        Me.ControlArea = False
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.ListAll)
        Me.Controls.Add(Me.btnExcel)
        Me.Controls.Add(Me.tabHidden)
        Me.Controls.Add(Me.chkRollback)
        Me.Controls.Add(Me.btnConfig)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tcExecute)
        Me.Controls.Add(Me.lblVersion)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "DetailsForm"
        Me.StatusArea = False
        Me.Text = "SQL Execute"
        Me.tcExecute.ResumeLayout(False)
        Me.tabScript.ResumeLayout(False)
        Me.tabScript.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.picShowSPs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabResults.ResumeLayout(False)
        Me.splitCResults.Panel1.ResumeLayout(False)
        Me.splitCResults.Panel2.ResumeLayout(False)
        CType(Me.splitCResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitCResults.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tabPageResults1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.tabHistory.ResumeLayout(False)
        Me.tabHistory.PerformLayout()
        CType(Me.dgvHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.tabHidden.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
