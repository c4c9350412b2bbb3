Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmElasticDesigner))
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Fields")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Labels")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Events")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Triggers", New System.Windows.Forms.TreeNode() {TreeNode3, TreeNode4})
        Dim TreeNode6 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Formats")
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Forms", New System.Windows.Forms.TreeNode() {TreeNode6})
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Key Links")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Files")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Procedures")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Scripts", New System.Windows.Forms.TreeNode() {TreeNode10})
        Me.CO_ilTabImages = New System.Windows.Forms.ImageList(Me.components)
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.CO_tsStatusBar = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CO_tsElastic = New System.Windows.Forms.ToolStrip()
        Me.CO_tsbNew = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsbEdit = New System.Windows.Forms.ToolStripButton()
        Me.CO_ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CO_tsbCancel = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsClearWindow = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsArrangeIcons = New System.Windows.Forms.ToolStripButton()
        Me.CO_ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.CO_tsCreateElasticWindow = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsShowSQL = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsbRemoveElasticWindow = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsApplyProperties = New System.Windows.Forms.ToolStripButton()
        Me.CO_ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.CO_HelpToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.CO_ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.CO_SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.CO_SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.CO_ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.CO_tsbCollapse = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsbExpand = New System.Windows.Forms.ToolStripButton()
        Me.CO_Label2 = New System.Windows.Forms.Label()
        Me.CO_tvElasticWindows = New System.Windows.Forms.TreeView()
        Me.CO_tsElasticControls = New System.Windows.Forms.ToolStrip()
        Me.CO_ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.CO_tsTextBox = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsNumericBox = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsCheckBox = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsPictureBox = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsComboBox = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsComments = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsLabel = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsDate = New System.Windows.Forms.ToolStripButton()
        Me.CO_ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CO_ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.CO_tsFiles = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsGrid = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsLookup = New System.Windows.Forms.ToolStripButton()
        Me.CO_tsTreeView = New System.Windows.Forms.ToolStripButton()
        Me.CO_SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.CO_Label4 = New System.Windows.Forms.Label()
        Me.CO_SplitContainer4 = New System.Windows.Forms.SplitContainer()
        Me.CO_pnlDrawing = New System.Windows.Forms.Panel()
        Me.CO_tabControlDemo = New System.Windows.Forms.TabControl()
        Me.CO_tabDesigner = New System.Windows.Forms.TabPage()
        Me.CO_panelDesigner = New System.Windows.Forms.Panel()
        Me.CO_lDescription = New System.Windows.Forms.Label()
        Me.CO_TabPage2 = New System.Windows.Forms.TabPage()
        Me.CO_GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CO_chkIndexes = New System.Windows.Forms.CheckBox()
        Me.CO_chkRowID = New System.Windows.Forms.CheckBox()
        Me.CO_chkTimeStamp = New System.Windows.Forms.CheckBox()
        Me.CO_CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.CO_CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.CO_CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.CO_CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CO_CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CO_CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.CO_btnAttach = New System.Windows.Forms.Button()
        Me.CO_btnBKImage = New System.Windows.Forms.Button()
        Me.CO_GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CO_btnPosScriptRibbon = New System.Windows.Forms.Button()
        Me.CO_btnPosScriptNoRibbon = New System.Windows.Forms.Button()
        Me.CO_cmbElasticWindowSize = New System.Windows.Forms.ComboBox()
        Me.CO_Label1 = New System.Windows.Forms.Label()
        Me.CO_cmbControlName = New System.Windows.Forms.ComboBox()
        Me.CO_propGrid = New System.Windows.Forms.PropertyGrid()
        Me.CO_cmbTabImage = New System.Windows.Forms.ComboBox()
        Me.CO_ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.CO_StatusStrip1.SuspendLayout()
        Me.CO_tsElastic.SuspendLayout()
        Me.CO_SplitContainer2.Panel1.SuspendLayout()
        Me.CO_SplitContainer2.Panel2.SuspendLayout()
        Me.CO_SplitContainer2.SuspendLayout()
        Me.CO_SplitContainer1.Panel1.SuspendLayout()
        Me.CO_SplitContainer1.Panel2.SuspendLayout()
        Me.CO_SplitContainer1.SuspendLayout()
        Me.CO_ToolStrip1.SuspendLayout()
        Me.CO_tsElasticControls.SuspendLayout()
        Me.CO_SplitContainer3.Panel1.SuspendLayout()
        Me.CO_SplitContainer3.Panel2.SuspendLayout()
        Me.CO_SplitContainer3.SuspendLayout()
        Me.CO_SplitContainer4.Panel1.SuspendLayout()
        Me.CO_SplitContainer4.Panel2.SuspendLayout()
        Me.CO_SplitContainer4.SuspendLayout()
        Me.CO_pnlDrawing.SuspendLayout()
        Me.CO_tabControlDemo.SuspendLayout()
        Me.CO_tabDesigner.SuspendLayout()
        Me.CO_GroupBox1.SuspendLayout()
        Me.CO_GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_ilTabImages
        '
        Me.CO_ilTabImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.CO_ilTabImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.CO_ilTabImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'CO_StatusStrip1
        '
        Me.CO_StatusStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CO_StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_tsStatusBar})
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 749)
        Me.CO_StatusStrip1.Name = "CO_StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(1111, 22)
        Me.CO_StatusStrip1.TabIndex = 18
        Me.CO_StatusStrip1.Text = "CO_StatusStrip1"
        '
        'CO_tsStatusBar
        '
        Me.CO_tsStatusBar.BackColor = System.Drawing.Color.Transparent
        Me.CO_tsStatusBar.Name = "CO_tsStatusBar"
        Me.CO_tsStatusBar.Size = New System.Drawing.Size(1096, 17)
        Me.CO_tsStatusBar.Text = "CO_tsStatusBar"
        '
        'CO_tsElastic
        '
        Me.CO_tsElastic.AutoSize = False
        Me.CO_tsElastic.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CO_tsElastic.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_tsbNew, Me.CO_tsbEdit, Me.CO_ToolStripSeparator3, Me.CO_tsbCancel, Me.CO_tsClearWindow, Me.CO_tsArrangeIcons, Me.CO_ToolStripSeparator2, Me.CO_tsCreateElasticWindow, Me.CO_tsShowSQL, Me.CO_tsbRemoveElasticWindow, Me.CO_tsApplyProperties, Me.CO_ToolStripSeparator4, Me.CO_HelpToolStripButton, Me.CO_ToolStripButton1})
        Me.CO_tsElastic.Location = New System.Drawing.Point(0, 0)
        Me.CO_tsElastic.Name = "CO_tsElastic"
        Me.CO_tsElastic.Size = New System.Drawing.Size(1111, 25)
        Me.CO_tsElastic.TabIndex = 11
        Me.CO_tsElastic.Text = "CO_ToolStrip1"
        '
        'CO_tsbNew
        '
        Me.CO_tsbNew.Image = Global.My.Resources.Resources.tab_page_new
        Me.CO_tsbNew.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsbNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsbNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsbNew.Name = "CO_tsbNew"
        Me.CO_tsbNew.Size = New System.Drawing.Size(49, 25)
        Me.CO_tsbNew.Text = "New"
        '
        'CO_tsbEdit
        '
        Me.CO_tsbEdit.Image = Global.My.Resources.Resources.tab_list_images
        Me.CO_tsbEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsbEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsbEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsbEdit.Name = "CO_tsbEdit"
        Me.CO_tsbEdit.Size = New System.Drawing.Size(47, 25)
        Me.CO_tsbEdit.Text = "Edit"
        '
        'CO_ToolStripSeparator3
        '
        Me.CO_ToolStripSeparator3.Name = "CO_ToolStripSeparator3"
        Me.CO_ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'CO_tsbCancel
        '
        Me.CO_tsbCancel.Enabled = False
        Me.CO_tsbCancel.Image = Global.My.Resources.Resources.tab_page_cross
        Me.CO_tsbCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsbCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsbCancel.Name = "CO_tsbCancel"
        Me.CO_tsbCancel.Size = New System.Drawing.Size(56, 25)
        Me.CO_tsbCancel.Text = "Cancel"
        '
        'CO_tsClearWindow
        '
        Me.CO_tsClearWindow.Image = Global.My.Resources.Resources.tab_page_edit
        Me.CO_tsClearWindow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsClearWindow.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsClearWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsClearWindow.Name = "CO_tsClearWindow"
        Me.CO_tsClearWindow.Size = New System.Drawing.Size(70, 25)
        Me.CO_tsClearWindow.Text = "Clear All"
        '
        'CO_tsArrangeIcons
        '
        Me.CO_tsArrangeIcons.Image = Global.My.Resources.Resources.tab_page_dynamic
        Me.CO_tsArrangeIcons.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsArrangeIcons.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsArrangeIcons.Name = "CO_tsArrangeIcons"
        Me.CO_tsArrangeIcons.Size = New System.Drawing.Size(68, 25)
        Me.CO_tsArrangeIcons.Text = "Layout"
        '
        'CO_ToolStripSeparator2
        '
        Me.CO_ToolStripSeparator2.Name = "CO_ToolStripSeparator2"
        Me.CO_ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'CO_tsCreateElasticWindow
        '
        Me.CO_tsCreateElasticWindow.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(83) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(103) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(32) + Global.Microsoft.VisualBasic.ChrW(85) + Global.Microsoft.VisualBasic.ChrW(73), 9.0!, System.Drawing.FontStyle.Regular)
        Me.CO_tsCreateElasticWindow.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO_tsCreateElasticWindow.Image = Global.My.Resources.Resources.tab_note_new
        Me.CO_tsCreateElasticWindow.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsCreateElasticWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsCreateElasticWindow.Name = "CO_tsCreateElasticWindow"
        Me.CO_tsCreateElasticWindow.Size = New System.Drawing.Size(63, 25)
        Me.CO_tsCreateElasticWindow.Text = "Create"
        '
        'CO_tsShowSQL
        '
        Me.CO_tsShowSQL.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(83) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(103) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(32) + Global.Microsoft.VisualBasic.ChrW(85) + Global.Microsoft.VisualBasic.ChrW(73), 9.0!, System.Drawing.FontStyle.Regular)
        Me.CO_tsShowSQL.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO_tsShowSQL.Image = Global.My.Resources.Resources.tab_page_bookmark
        Me.CO_tsShowSQL.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsShowSQL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsShowSQL.Name = "CO_tsShowSQL"
        Me.CO_tsShowSQL.Size = New System.Drawing.Size(56, 25)
        Me.CO_tsShowSQL.Text = "SQL"
        '
        'CO_tsbRemoveElasticWindow
        '
        Me.CO_tsbRemoveElasticWindow.Enabled = False
        Me.CO_tsbRemoveElasticWindow.Image = Global.My.Resources.Resources.Toolbar_Delete
        Me.CO_tsbRemoveElasticWindow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsbRemoveElasticWindow.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsbRemoveElasticWindow.Name = "CO_tsbRemoveElasticWindow"
        Me.CO_tsbRemoveElasticWindow.Size = New System.Drawing.Size(70, 25)
        Me.CO_tsbRemoveElasticWindow.Text = "Remove"
        '
        'CO_tsApplyProperties
        '
        Me.CO_tsApplyProperties.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(83) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(103) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(32) + Global.Microsoft.VisualBasic.ChrW(85) + Global.Microsoft.VisualBasic.ChrW(73), 9.0!)
        Me.CO_tsApplyProperties.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CO_tsApplyProperties.Image = Global.My.Resources.Resources.tab_list_settings
        Me.CO_tsApplyProperties.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsApplyProperties.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsApplyProperties.Name = "CO_tsApplyProperties"
        Me.CO_tsApplyProperties.Size = New System.Drawing.Size(74, 25)
        Me.CO_tsApplyProperties.Text = "Apply"
        Me.CO_tsApplyProperties.ToolTipText = "Apply"
        '
        'CO_ToolStripSeparator4
        '
        Me.CO_ToolStripSeparator4.Name = "CO_ToolStripSeparator4"
        Me.CO_ToolStripSeparator4.Size = New System.Drawing.Size(6, 25)
        '
        'CO_HelpToolStripButton
        '
        Me.CO_HelpToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.CO_HelpToolStripButton.Image = CType(resources.GetObject("CO_HelpToolStripButton.Image"), System.Drawing.Image)
        Me.CO_HelpToolStripButton.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_HelpToolStripButton.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_HelpToolStripButton.Name = "CO_HelpToolStripButton"
        Me.CO_HelpToolStripButton.Size = New System.Drawing.Size(28, 25)
        Me.CO_HelpToolStripButton.Text = "Help"
        '
        'CO_ToolStripButton1
        '
        Me.CO_ToolStripButton1.Image = Global.My.Resources.Resources.rtf_Redo
        Me.CO_ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_ToolStripButton1.Name = "CO_ToolStripButton1"
        Me.CO_ToolStripButton1.Size = New System.Drawing.Size(60, 25)
        Me.CO_ToolStripButton1.Text = "Refresh"
        Me.CO_ToolStripButton1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CO_SplitContainer2
        '
        Me.CO_SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_SplitContainer2.Location = New System.Drawing.Point(0, 25)
        Me.CO_SplitContainer2.Name = "CO_SplitContainer2"
        '
        'CO_SplitContainer2.Panel1
        '
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_SplitContainer1)
        '
        'CO_SplitContainer2.Panel2
        '
        Me.CO_SplitContainer2.Panel2.Controls.Add(Me.CO_SplitContainer3)
        Me.CO_SplitContainer2.Size = New System.Drawing.Size(1111, 724)
        Me.CO_SplitContainer2.SplitterDistance = 344
        Me.CO_SplitContainer2.TabIndex = 22
        '
        'CO_SplitContainer1
        '
        Me.CO_SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.CO_SplitContainer1.Name = "CO_SplitContainer1"
        Me.CO_SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'CO_SplitContainer1.Panel1
        '
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_ToolStrip1)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_Label2)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_tvElasticWindows)
        '
        'CO_SplitContainer1.Panel2
        '
        Me.CO_SplitContainer1.Panel2.Controls.Add(Me.CO_tsElasticControls)
        Me.CO_SplitContainer1.Size = New System.Drawing.Size(344, 724)
        Me.CO_SplitContainer1.SplitterDistance = 362
        Me.CO_SplitContainer1.TabIndex = 21
        '
        'CO_ToolStrip1
        '
        Me.CO_ToolStrip1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_ToolStrip1.AutoSize = False
        Me.CO_ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.CO_ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CO_ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_tsbCollapse, Me.CO_tsbExpand})
        Me.CO_ToolStrip1.Location = New System.Drawing.Point(173, 4)
        Me.CO_ToolStrip1.Name = "CO_ToolStrip1"
        Me.CO_ToolStrip1.Size = New System.Drawing.Size(132, 25)
        Me.CO_ToolStrip1.TabIndex = 15
        Me.CO_ToolStrip1.Text = "CO_ToolStrip1"
        '
        'CO_tsbCollapse
        '
        Me.CO_tsbCollapse.Image = Global.My.Resources.Resources.zoom_out
        Me.CO_tsbCollapse.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsbCollapse.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsbCollapse.Name = "CO_tsbCollapse"
        Me.CO_tsbCollapse.Size = New System.Drawing.Size(60, 22)
        Me.CO_tsbCollapse.Text = "Expand"
        '
        'CO_tsbExpand
        '
        Me.CO_tsbExpand.Image = Global.My.Resources.Resources.zoom_in
        Me.CO_tsbExpand.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsbExpand.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsbExpand.Name = "CO_tsbExpand"
        Me.CO_tsbExpand.Size = New System.Drawing.Size(68, 22)
        Me.CO_tsbExpand.Text = "Collapse"
        '
        'CO_Label2
        '
        Me.CO_Label2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.CO_Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_Label2.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(84) + Global.Microsoft.VisualBasic.ChrW(97) + Global.Microsoft.VisualBasic.ChrW(104) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(109) + Global.Microsoft.VisualBasic.ChrW(97), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label2.Location = New System.Drawing.Point(0, 0)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(344, 30)
        Me.CO_Label2.TabIndex = 0
        Me.CO_Label2.Text = "Elastic Windows"
        Me.CO_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_tvElasticWindows
        '
        Me.CO_tvElasticWindows.ImageIndex = 0
        Me.CO_tvElasticWindows.ImageList = Me.CO_ilTabImages
        Me.CO_tvElasticWindows.Location = New System.Drawing.Point(0, 30)
        Me.CO_tvElasticWindows.Name = "CO_tvElasticWindows"
        TreeNode2.Name = "Node1"
        TreeNode2.Text = "Fields"
        TreeNode3.Name = "Node11"
        TreeNode3.Text = "Labels"
        TreeNode4.Name = "Node18"
        TreeNode4.Text = "Events"
        TreeNode5.Name = "Node4"
        TreeNode5.Text = "Triggers"
        TreeNode6.Name = "Node13"
        TreeNode6.Text = "Formats"
        TreeNode7.Name = "Node5"
        TreeNode7.Text = "Forms"
        TreeNode8.Name = "Node6"
        TreeNode8.Text = "Key Links"
        TreeNode9.Name = "Node7"
        TreeNode9.Text = "Files"
        TreeNode10.Name = "Node114"
        TreeNode10.Text = "Procedures"
        TreeNode11.Name = "Node0"
        TreeNode11.Text = "Scripts"
        Me.CO_tvElasticWindows.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode2, TreeNode5, TreeNode7, TreeNode8, TreeNode9, TreeNode11})
        Me.CO_tvElasticWindows.SelectedImageIndex = 4
        Me.CO_tvElasticWindows.Size = New System.Drawing.Size(344, 332)
        Me.CO_tvElasticWindows.TabIndex = 14
        '
        'CO_tsElasticControls
        '
        Me.CO_tsElasticControls.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CO_tsElasticControls.AutoSize = False
        Me.CO_tsElasticControls.Dock = System.Windows.Forms.DockStyle.None
        Me.CO_tsElasticControls.Enabled = False
        Me.CO_tsElasticControls.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(83) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(103) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(32) + Global.Microsoft.VisualBasic.ChrW(85) + Global.Microsoft.VisualBasic.ChrW(73), 9.0!)
        Me.CO_tsElasticControls.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.CO_tsElasticControls.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_ToolStripLabel1, Me.CO_tsTextBox, Me.CO_tsNumericBox, Me.CO_tsCheckBox, Me.CO_tsPictureBox, Me.CO_tsComboBox, Me.CO_tsComments, Me.CO_tsLabel, Me.CO_tsDate, Me.CO_ToolStripSeparator1, Me.CO_ToolStripLabel2, Me.CO_tsFiles, Me.CO_tsGrid, Me.CO_tsLookup, Me.CO_tsTreeView})
        Me.CO_tsElasticControls.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.CO_tsElasticControls.Location = New System.Drawing.Point(3, 6)
        Me.CO_tsElasticControls.Name = "CO_tsElasticControls"
        Me.CO_tsElasticControls.Size = New System.Drawing.Size(350, 90)
        Me.CO_tsElasticControls.Stretch = True
        Me.CO_tsElasticControls.TabIndex = 3
        Me.CO_tsElasticControls.Text = "CO_tsElasticControls"
        '
        'CO_ToolStripLabel1
        '
        Me.CO_ToolStripLabel1.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(83) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(103) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(32) + Global.Microsoft.VisualBasic.ChrW(85) + Global.Microsoft.VisualBasic.ChrW(73), 9.0!, System.Drawing.FontStyle.Bold)
        Me.CO_ToolStripLabel1.Name = "CO_ToolStripLabel1"
        Me.CO_ToolStripLabel1.Size = New System.Drawing.Size(54, 17)
        Me.CO_ToolStripLabel1.Text = "Fields:"
        '
        'CO_tsTextBox
        '
        Me.CO_tsTextBox.Image = Global.My.Resources.Resources.tab_interface_dialog
        Me.CO_tsTextBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsTextBox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsTextBox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsTextBox.Name = "CO_tsTextBox"
        Me.CO_tsTextBox.Size = New System.Drawing.Size(71, 22)
        Me.CO_tsTextBox.Text = "TextBox"
        '
        'CO_tsNumericBox
        '
        Me.CO_tsNumericBox.Image = Global.My.Resources.Resources.tab_interface_installer
        Me.CO_tsNumericBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsNumericBox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsNumericBox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsNumericBox.Name = "CO_tsNumericBox"
        Me.CO_tsNumericBox.Size = New System.Drawing.Size(83, 22)
        Me.CO_tsNumericBox.Text = "NumberField"
        '
        'CO_tsCheckBox
        '
        Me.CO_tsCheckBox.Image = Global.My.Resources.Resources.tab_page
        Me.CO_tsCheckBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsCheckBox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsCheckBox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsCheckBox.Name = "CO_tsCheckBox"
        Me.CO_tsCheckBox.Size = New System.Drawing.Size(58, 22)
        Me.CO_tsCheckBox.Text = "CheckBox"
        '
        'CO_tsPictureBox
        '
        Me.CO_tsPictureBox.Image = Global.My.Resources.Resources.tab_image
        Me.CO_tsPictureBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsPictureBox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsPictureBox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsPictureBox.Name = "CO_tsPictureBox"
        Me.CO_tsPictureBox.Size = New System.Drawing.Size(75, 22)
        Me.CO_tsPictureBox.Text = "PictureBox"
        '
        'CO_tsComboBox
        '
        Me.CO_tsComboBox.Image = Global.My.Resources.Resources.tab_list_images
        Me.CO_tsComboBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsComboBox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsComboBox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsComboBox.Name = "CO_tsComboBox"
        Me.CO_tsComboBox.Size = New System.Drawing.Size(62, 22)
        Me.CO_tsComboBox.Text = "ComboBox"
        '
        'CO_tsComments
        '
        Me.CO_tsComments.Image = Global.My.Resources.Resources.tab_comment
        Me.CO_tsComments.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsComments.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsComments.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsComments.Name = "CO_tsComments"
        Me.CO_tsComments.Size = New System.Drawing.Size(84, 22)
        Me.CO_tsComments.Text = "TextArea"
        '
        'CO_tsLabel
        '
        Me.CO_tsLabel.Image = Global.My.Resources.Resources.tab_file_font
        Me.CO_tsLabel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsLabel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsLabel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsLabel.Name = "CO_tsLabel"
        Me.CO_tsLabel.Size = New System.Drawing.Size(56, 22)
        Me.CO_tsLabel.Text = "Label"
        '
        'CO_tsDate
        '
        Me.CO_tsDate.Image = Global.My.Resources.Resources.Field_Calendar
        Me.CO_tsDate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsDate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsDate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsDate.Name = "CO_tsDate"
        Me.CO_tsDate.Size = New System.Drawing.Size(52, 22)
        Me.CO_tsDate.Text = "Date"
        '
        'CO_ToolStripSeparator1
        '
        Me.CO_ToolStripSeparator1.Name = "CO_ToolStripSeparator1"
        Me.CO_ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'CO_ToolStripLabel2
        '
        Me.CO_ToolStripLabel2.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(83) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(103) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(101) + Global.Microsoft.VisualBasic.ChrW(32) + Global.Microsoft.VisualBasic.ChrW(85) + Global.Microsoft.VisualBasic.ChrW(73), 9.0!, System.Drawing.FontStyle.Bold)
        Me.CO_ToolStripLabel2.Name = "CO_ToolStripLabel2"
        Me.CO_ToolStripLabel2.Size = New System.Drawing.Size(67, 17)
        Me.CO_ToolStripLabel2.Text = "Controls:"
        '
        'CO_tsFiles
        '
        Me.CO_tsFiles.Image = Global.My.Resources.Resources.tab_icon_attachment
        Me.CO_tsFiles.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsFiles.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsFiles.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsFiles.Name = "CO_tsFiles"
        Me.CO_tsFiles.Size = New System.Drawing.Size(40, 22)
        Me.CO_tsFiles.Text = "Files"
        '
        'CO_tsGrid
        '
        Me.CO_tsGrid.Image = Global.My.Resources.Resources.tab_table
        Me.CO_tsGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsGrid.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsGrid.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsGrid.Name = "CO_tsGrid"
        Me.CO_tsGrid.Size = New System.Drawing.Size(44, 22)
        Me.CO_tsGrid.Text = "Grid"
        '
        'CO_tsLookup
        '
        Me.CO_tsLookup.Image = Global.My.Resources.Resources.Field_Lookup
        Me.CO_tsLookup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsLookup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsLookup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsLookup.Name = "CO_tsLookup"
        Me.CO_tsLookup.Size = New System.Drawing.Size(60, 22)
        Me.CO_tsLookup.Text = "Lookup"
        '
        'CO_tsTreeView
        '
        Me.CO_tsTreeView.Image = Global.My.Resources.Resources.tab_page_new
        Me.CO_tsTreeView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_tsTreeView.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CO_tsTreeView.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsTreeView.Name = "CO_tsTreeView"
        Me.CO_tsTreeView.Size = New System.Drawing.Size(53, 22)
        Me.CO_tsTreeView.Text = "Tree"
        '
        'CO_SplitContainer3
        '
        Me.CO_SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.CO_SplitContainer3.IsSplitterFixed = True
        Me.CO_SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.CO_SplitContainer3.Name = "CO_SplitContainer3"
        Me.CO_SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'CO_SplitContainer3.Panel1
        '
        Me.CO_SplitContainer3.Panel1.Controls.Add(Me.CO_Label4)
        '
        'CO_SplitContainer3.Panel2
        '
        Me.CO_SplitContainer3.Panel2.Controls.Add(Me.CO_SplitContainer4)
        Me.CO_SplitContainer3.Size = New System.Drawing.Size(763, 724)
        Me.CO_SplitContainer3.TabIndex = 0
        '
        'CO_Label4
        '
        Me.CO_Label4.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.CO_Label4.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(84) + Global.Microsoft.VisualBasic.ChrW(97) + Global.Microsoft.VisualBasic.ChrW(104) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(109) + Global.Microsoft.VisualBasic.ChrW(97), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label4.Location = New System.Drawing.Point(3, 5)
        Me.CO_Label4.Name = "CO_Label4"
        Me.CO_Label4.Size = New System.Drawing.Size(260, 20)
        Me.CO_Label4.TabIndex = 0
        Me.CO_Label4.Text = "Elastic Window - Component View "
        '
        'CO_SplitContainer4
        '
        Me.CO_SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.CO_SplitContainer4.Name = "CO_SplitContainer4"
        '
        'CO_SplitContainer4.Panel1
        '
        Me.CO_SplitContainer4.Panel1.Controls.Add(Me.CO_pnlDrawing)
        Me.CO_SplitContainer4.Panel1.Controls.Add(Me.CO_GroupBox1)
        '
        'CO_SplitContainer4.Panel2
        '
        Me.CO_SplitContainer4.Panel2.Controls.Add(Me.CO_btnAttach)
        Me.CO_SplitContainer4.Panel2.Controls.Add(Me.CO_btnBKImage)
        Me.CO_SplitContainer4.Panel2.Controls.Add(Me.CO_GroupBox2)
        Me.CO_SplitContainer4.Panel2.Controls.Add(Me.CO_cmbControlName)
        Me.CO_SplitContainer4.Panel2.Controls.Add(Me.CO_propGrid)
        Me.CO_SplitContainer4.Panel2.Controls.Add(Me.CO_cmbTabImage)
        Me.CO_SplitContainer4.Size = New System.Drawing.Size(763, 724)
        Me.CO_SplitContainer4.SplitterDistance = 501
        Me.CO_SplitContainer4.TabIndex = 0
        '
        'CO_pnlDrawing
        '
        Me.CO_pnlDrawing.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_pnlDrawing.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CO_pnlDrawing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_pnlDrawing.Controls.Add(Me.CO_tabControlDemo)
        Me.CO_pnlDrawing.Location = New System.Drawing.Point(0, 176)
        Me.CO_pnlDrawing.Name = "CO_pnlDrawing"
        Me.CO_pnlDrawing.Size = New System.Drawing.Size(501, 383)
        Me.CO_pnlDrawing.TabIndex = 21
        '
        'CO_tabControlDemo
        '
        Me.CO_tabControlDemo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_tabControlDemo.Controls.Add(Me.CO_tabDesigner)
        Me.CO_tabControlDemo.Controls.Add(Me.CO_TabPage2)
        Me.CO_tabControlDemo.HotTrack = True
        Me.CO_tabControlDemo.ImageList = Me.CO_ilTabImages
        Me.CO_tabControlDemo.Location = New System.Drawing.Point(36, -3)
        Me.CO_tabControlDemo.Multiline = True
        Me.CO_tabControlDemo.Name = "CO_tabControlDemo"
        Me.CO_tabControlDemo.SelectedIndex = 0
        Me.CO_tabControlDemo.ShowToolTips = True
        Me.CO_tabControlDemo.Size = New System.Drawing.Size(419, 369)
        Me.CO_tabControlDemo.TabIndex = 0
        '
        'CO_tabDesigner
        '
        Me.CO_tabDesigner.BackColor = System.Drawing.Color.White
        Me.CO_tabDesigner.Controls.Add(Me.CO_panelDesigner)
        Me.CO_tabDesigner.Controls.Add(Me.CO_lDescription)
        Me.CO_tabDesigner.Location = New System.Drawing.Point(4, 22)
        Me.CO_tabDesigner.Name = "CO_tabDesigner"
        Me.CO_tabDesigner.Padding = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.CO_tabDesigner.Size = New System.Drawing.Size(411, 343)
        Me.CO_tabDesigner.TabIndex = 0
        Me.CO_tabDesigner.Text = "Designer"
        '
        'CO_panelDesigner
        '
        Me.CO_panelDesigner.AllowDrop = True
        Me.CO_panelDesigner.AutoScroll = True
        Me.CO_panelDesigner.BackColor = System.Drawing.Color.Transparent
        Me.CO_panelDesigner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_panelDesigner.Location = New System.Drawing.Point(3, 32)
        Me.CO_panelDesigner.Margin = New System.Windows.Forms.Padding(3, 30, 3, 3)
        Me.CO_panelDesigner.Name = "CO_panelDesigner"
        Me.CO_panelDesigner.Size = New System.Drawing.Size(405, 308)
        Me.CO_panelDesigner.TabIndex = 23
        '
        'CO_lDescription
        '
        Me.CO_lDescription.AutoSize = True
        Me.CO_lDescription.Location = New System.Drawing.Point(7, 9)
        Me.CO_lDescription.Name = "CO_lDescription"
        Me.CO_lDescription.Size = New System.Drawing.Size(96, 13)
        Me.CO_lDescription.TabIndex = 22
        '
        'CO_TabPage2
        '
        Me.CO_TabPage2.AutoScroll = True
        Me.CO_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.CO_TabPage2.Name = "CO_TabPage2"
        Me.CO_TabPage2.Padding = New System.Windows.Forms.Padding(3, 4, 3, 3)
        Me.CO_TabPage2.Size = New System.Drawing.Size(411, 343)
        Me.CO_TabPage2.TabIndex = 1
        Me.CO_TabPage2.Text = "CO_TabPage2"
        Me.CO_TabPage2.UseVisualStyleBackColor = True
        '
        'CO_GroupBox1
        '
        Me.CO_GroupBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_GroupBox1.Controls.Add(Me.CO_chkIndexes)
        Me.CO_GroupBox1.Controls.Add(Me.CO_chkRowID)
        Me.CO_GroupBox1.Controls.Add(Me.CO_chkTimeStamp)
        Me.CO_GroupBox1.Controls.Add(Me.CO_CheckBox6)
        Me.CO_GroupBox1.Controls.Add(Me.CO_CheckBox5)
        Me.CO_GroupBox1.Controls.Add(Me.CO_CheckBox4)
        Me.CO_GroupBox1.Controls.Add(Me.CO_CheckBox3)
        Me.CO_GroupBox1.Controls.Add(Me.CO_CheckBox2)
        Me.CO_GroupBox1.Controls.Add(Me.CO_CheckBox1)
        Me.CO_GroupBox1.Location = New System.Drawing.Point(0, 14)
        Me.CO_GroupBox1.Name = "CO_GroupBox1"
        Me.CO_GroupBox1.Size = New System.Drawing.Size(501, 156)
        Me.CO_GroupBox1.TabIndex = 20
        Me.CO_GroupBox1.TabStop = False
        Me.CO_GroupBox1.Text = "Controls"
        '
        'CO_chkIndexes
        '
        Me.CO_chkIndexes.AutoSize = True
        Me.CO_chkIndexes.Checked = True
        Me.CO_chkIndexes.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CO_chkIndexes.Enabled = False
        Me.CO_chkIndexes.Location = New System.Drawing.Point(21, 42)
        Me.CO_chkIndexes.Name = "CO_chkIndexes"
        Me.CO_chkIndexes.Size = New System.Drawing.Size(65, 17)
        Me.CO_chkIndexes.TabIndex = 4
        Me.CO_chkIndexes.Text = "&Indexes"
        Me.CO_chkIndexes.UseVisualStyleBackColor = True
        '
        'CO_chkRowID
        '
        Me.CO_chkRowID.AutoSize = True
        Me.CO_chkRowID.Checked = True
        Me.CO_chkRowID.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CO_chkRowID.Enabled = False
        Me.CO_chkRowID.Location = New System.Drawing.Point(232, 42)
        Me.CO_chkRowID.Name = "CO_chkRowID"
        Me.CO_chkRowID.Size = New System.Drawing.Size(58, 17)
        Me.CO_chkRowID.TabIndex = 3
        Me.CO_chkRowID.Text = "&RowID"
        Me.CO_chkRowID.UseVisualStyleBackColor = True
        '
        'CO_chkTimeStamp
        '
        Me.CO_chkTimeStamp.AutoSize = True
        Me.CO_chkTimeStamp.Checked = True
        Me.CO_chkTimeStamp.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CO_chkTimeStamp.Enabled = False
        Me.CO_chkTimeStamp.Location = New System.Drawing.Point(117, 42)
        Me.CO_chkTimeStamp.Name = "CO_chkTimeStamp"
        Me.CO_chkTimeStamp.Size = New System.Drawing.Size(85, 17)
        Me.CO_chkTimeStamp.TabIndex = 2
        Me.CO_chkTimeStamp.Text = "&TimeStamp"
        Me.CO_chkTimeStamp.UseVisualStyleBackColor = True
        '
        'CO_CheckBox6
        '
        Me.CO_CheckBox6.AutoSize = True
        Me.CO_CheckBox6.Location = New System.Drawing.Point(33, 93)
        Me.CO_CheckBox6.Name = "CO_CheckBox6"
        Me.CO_CheckBox6.Size = New System.Drawing.Size(48, 17)
        Me.CO_CheckBox6.TabIndex = 1
        Me.CO_CheckBox6.Text = "CO_CheckBox6"
        Me.CO_CheckBox6.UseVisualStyleBackColor = True
        Me.CO_CheckBox6.Visible = False
        '
        'CO_CheckBox5
        '
        Me.CO_CheckBox5.AutoSize = True
        Me.CO_CheckBox5.Location = New System.Drawing.Point(33, 78)
        Me.CO_CheckBox5.Name = "CO_CheckBox5"
        Me.CO_CheckBox5.Size = New System.Drawing.Size(48, 17)
        Me.CO_CheckBox5.TabIndex = 1
        Me.CO_CheckBox5.Text = "CO_CheckBox5"
        Me.CO_CheckBox5.UseVisualStyleBackColor = True
        Me.CO_CheckBox5.Visible = False
        '
        'CO_CheckBox4
        '
        Me.CO_CheckBox4.AutoSize = True
        Me.CO_CheckBox4.Location = New System.Drawing.Point(33, 63)
        Me.CO_CheckBox4.Name = "CO_CheckBox4"
        Me.CO_CheckBox4.Size = New System.Drawing.Size(48, 17)
        Me.CO_CheckBox4.TabIndex = 1
        Me.CO_CheckBox4.Text = "CO_CheckBox4"
        Me.CO_CheckBox4.UseVisualStyleBackColor = True
        Me.CO_CheckBox4.Visible = False
        '
        'CO_CheckBox3
        '
        Me.CO_CheckBox3.AutoSize = True
        Me.CO_CheckBox3.Location = New System.Drawing.Point(33, 48)
        Me.CO_CheckBox3.Name = "CO_CheckBox3"
        Me.CO_CheckBox3.Size = New System.Drawing.Size(48, 17)
        Me.CO_CheckBox3.TabIndex = 1
        Me.CO_CheckBox3.Text = "CO_CheckBox3"
        Me.CO_CheckBox3.UseVisualStyleBackColor = True
        Me.CO_CheckBox3.Visible = False
        '
        'CO_CheckBox2
        '
        Me.CO_CheckBox2.AutoSize = True
        Me.CO_CheckBox2.Location = New System.Drawing.Point(33, 33)
        Me.CO_CheckBox2.Name = "CO_CheckBox2"
        Me.CO_CheckBox2.Size = New System.Drawing.Size(48, 17)
        Me.CO_CheckBox2.TabIndex = 1
        Me.CO_CheckBox2.Text = "CO_CheckBox2"
        Me.CO_CheckBox2.UseVisualStyleBackColor = True
        Me.CO_CheckBox2.Visible = False
        '
        'CO_CheckBox1
        '
        Me.CO_CheckBox1.AutoSize = True
        Me.CO_CheckBox1.Location = New System.Drawing.Point(33, 18)
        Me.CO_CheckBox1.Name = "CO_CheckBox1"
        Me.CO_CheckBox1.Size = New System.Drawing.Size(48, 17)
        Me.CO_CheckBox1.TabIndex = 1
        Me.CO_CheckBox1.Text = "CO_CheckBox1"
        Me.CO_CheckBox1.UseVisualStyleBackColor = True
        Me.CO_CheckBox1.Visible = False
        '
        'CO_btnAttach
        '
        Me.CO_btnAttach.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_btnAttach.Location = New System.Drawing.Point(20, 46)
        Me.CO_btnAttach.Name = "CO_btnAttach"
        Me.CO_btnAttach.Size = New System.Drawing.Size(71, 22)
        Me.CO_btnAttach.TabIndex = 6
        Me.CO_btnAttach.Text = "Properties"
        Me.CO_btnAttach.UseVisualStyleBackColor = True
        Me.CO_btnAttach.Visible = False
        '
        'CO_btnBKImage
        '
        Me.CO_btnBKImage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_btnBKImage.Location = New System.Drawing.Point(173, 46)
        Me.CO_btnBKImage.Name = "CO_btnBKImage"
        Me.CO_btnBKImage.Size = New System.Drawing.Size(75, 22)
        Me.CO_btnBKImage.TabIndex = 7
        Me.CO_btnBKImage.Text = "BK Image"
        Me.CO_btnBKImage.UseVisualStyleBackColor = True
        Me.CO_btnBKImage.Visible = False
        '
        'CO_GroupBox2
        '
        Me.CO_GroupBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_GroupBox2.Controls.Add(Me.CO_btnPosScriptRibbon)
        Me.CO_GroupBox2.Controls.Add(Me.CO_btnPosScriptNoRibbon)
        Me.CO_GroupBox2.Controls.Add(Me.CO_cmbElasticWindowSize)
        Me.CO_GroupBox2.Controls.Add(Me.CO_Label1)
        Me.CO_GroupBox2.Location = New System.Drawing.Point(16, 74)
        Me.CO_GroupBox2.Name = "CO_GroupBox2"
        Me.CO_GroupBox2.Size = New System.Drawing.Size(233, 88)
        Me.CO_GroupBox2.TabIndex = 13
        Me.CO_GroupBox2.TabStop = False
        Me.CO_GroupBox2.Text = "Elastic Window Properties"
        '
        'CO_btnPosScriptRibbon
        '
        Me.CO_btnPosScriptRibbon.Enabled = False
        Me.CO_btnPosScriptRibbon.Location = New System.Drawing.Point(68, 56)
        Me.CO_btnPosScriptRibbon.Name = "CO_btnPosScriptRibbon"
        Me.CO_btnPosScriptRibbon.Size = New System.Drawing.Size(98, 24)
        Me.CO_btnPosScriptRibbon.TabIndex = 5
        Me.CO_btnPosScriptRibbon.Text = "Post Elastic"
        Me.CO_btnPosScriptRibbon.UseVisualStyleBackColor = True
        '
        'CO_btnPosScriptNoRibbon
        '
        Me.CO_btnPosScriptNoRibbon.Enabled = False
        Me.CO_btnPosScriptNoRibbon.Location = New System.Drawing.Point(172, 56)
        Me.CO_btnPosScriptNoRibbon.Name = "CO_btnPosScriptNoRibbon"
        Me.CO_btnPosScriptNoRibbon.Size = New System.Drawing.Size(55, 24)
        Me.CO_btnPosScriptNoRibbon.TabIndex = 4
        Me.CO_btnPosScriptNoRibbon.Text = "Pre"
        Me.CO_btnPosScriptNoRibbon.UseVisualStyleBackColor = True
        '
        'CO_cmbElasticWindowSize
        '
        Me.CO_cmbElasticWindowSize.FormattingEnabled = True
        Me.CO_cmbElasticWindowSize.Items.AddRange(New Object() {"Small", "Medium", "Large"})
        Me.CO_cmbElasticWindowSize.Location = New System.Drawing.Point(89, 18)
        Me.CO_cmbElasticWindowSize.Name = "CO_cmbElasticWindowSize"
        Me.CO_cmbElasticWindowSize.Size = New System.Drawing.Size(138, 21)
        Me.CO_cmbElasticWindowSize.TabIndex = 2
        '
        'CO_Label1
        '
        Me.CO_Label1.AutoSize = True
        Me.CO_Label1.Location = New System.Drawing.Point(10, 21)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(65, 13)
        Me.CO_Label1.TabIndex = 1
        Me.CO_Label1.Text = "Window Size"
        '
        'CO_cmbControlName
        '
        Me.CO_cmbControlName.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.CO_cmbControlName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CO_cmbControlName.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CO_cmbControlName.Font = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(84) + Global.Microsoft.VisualBasic.ChrW(97) + Global.Microsoft.VisualBasic.ChrW(104) + Global.Microsoft.VisualBasic.ChrW(111) + Global.Microsoft.VisualBasic.ChrW(109) + Global.Microsoft.VisualBasic.ChrW(97), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_cmbControlName.FormattingEnabled = True
        Me.CO_cmbControlName.IntegralHeight = False
        Me.CO_cmbControlName.ItemHeight = 13
        Me.CO_cmbControlName.Location = New System.Drawing.Point(0, 3)
        Me.CO_cmbControlName.Name = "CO_cmbControlName"
        Me.CO_cmbControlName.Size = New System.Drawing.Size(255, 20)
        Me.CO_cmbControlName.TabIndex = 12
        '
        'CO_propGrid
        '
        Me.CO_propGrid.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_propGrid.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CO_propGrid.Enabled = False
        Me.CO_propGrid.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CO_propGrid.Location = New System.Drawing.Point(0, 176)
        Me.CO_propGrid.Name = "CO_propGrid"
        Me.CO_propGrid.Size = New System.Drawing.Size(255, 451)
        Me.CO_propGrid.TabIndex = 11
        '
        'CO_cmbTabImage
        '
        Me.CO_cmbTabImage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CO_cmbTabImage.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CO_cmbTabImage.Location = New System.Drawing.Point(0, -200)
        Me.CO_cmbTabImage.Name = "CO_cmbTabImage"
        Me.CO_cmbTabImage.Size = New System.Drawing.Size(255, 21)
        Me.CO_cmbTabImage.TabIndex = 8
        '
        'CO_ImageList1
        '
        Me.CO_ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.CO_ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.CO_ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'CO_advTitaniumGP_frmElasticDesigner
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.ClientSize = New System.Drawing.Size(1111, 771)
        Me.Controls.Add(Me.CO_SplitContainer2)
        Me.Controls.Add(Me.CO_tsElastic)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Icon = CType(resources.GetObject("CO_advTitaniumGP_frmElasticDesigner.Icon"), System.Drawing.Icon)
        Me.Name = "CO_advTitaniumGP_frmElasticDesigner"
        Me.Text = "Elastic Windows (Standalone Designer)"
        Me.CO_StatusStrip1.ResumeLayout(False)
        Me.CO_StatusStrip1.PerformLayout()
        Me.CO_tsElastic.ResumeLayout(False)
        Me.CO_tsElastic.PerformLayout()
        Me.CO_SplitContainer2.Panel1.ResumeLayout(False)
        Me.CO_SplitContainer2.Panel2.ResumeLayout(False)
        Me.CO_SplitContainer2.ResumeLayout(False)
        Me.CO_SplitContainer1.Panel1.ResumeLayout(False)
        Me.CO_SplitContainer1.Panel2.ResumeLayout(False)
        Me.CO_SplitContainer1.ResumeLayout(False)
        Me.CO_ToolStrip1.ResumeLayout(False)
        Me.CO_ToolStrip1.PerformLayout()
        Me.CO_tsElasticControls.ResumeLayout(False)
        Me.CO_tsElasticControls.PerformLayout()
        Me.CO_SplitContainer3.Panel1.ResumeLayout(False)
        Me.CO_SplitContainer3.Panel2.ResumeLayout(False)
        Me.CO_SplitContainer3.ResumeLayout(False)
        Me.CO_SplitContainer4.Panel1.ResumeLayout(False)
        Me.CO_SplitContainer4.Panel2.ResumeLayout(False)
        Me.CO_SplitContainer4.ResumeLayout(False)
        Me.CO_pnlDrawing.ResumeLayout(False)
        Me.CO_tabControlDemo.ResumeLayout(False)
        Me.CO_tabDesigner.ResumeLayout(False)
        Me.CO_tabDesigner.PerformLayout()
        Me.CO_GroupBox1.ResumeLayout(False)
        Me.CO_GroupBox1.PerformLayout()
        Me.CO_GroupBox2.ResumeLayout(False)
        Me.CO_GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
End Namespace
