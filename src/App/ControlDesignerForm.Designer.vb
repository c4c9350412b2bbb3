Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ControlDesignerForm))
        Me.ilTabImages = New System.Windows.Forms.ImageList(Me._components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.tsStatusBar = New System.Windows.Forms.ToolStripStatusLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.SplitContainer4 = New System.Windows.Forms.SplitContainer
        Me.pnlDrawing = New System.Windows.Forms.Panel
        Me.lblChanged = New System.Windows.Forms.Label
        Me.chkAutoPosition = New System.Windows.Forms.CheckBox
        Me.tabControlDemo = New System.Windows.Forms.TabControl
        Me.tabDesigner = New System.Windows.Forms.TabPage
        Me.panelDesigner = New System.Windows.Forms.Panel
        Me.lDescription = New System.Windows.Forms.Label
        Me.grpGPWindowFields = New System.Windows.Forms.GroupBox
        Me.CheckBox6 = New System.Windows.Forms.CheckBox
        Me.CheckBox5 = New System.Windows.Forms.CheckBox
        Me.CheckBox4 = New System.Windows.Forms.CheckBox
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnAttach = New System.Windows.Forms.Button
        Me.btnBKImage = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnPosScriptRibbon = New System.Windows.Forms.Button
        Me.btnPosScriptNoRibbon = New System.Windows.Forms.Button
        Me.cmbElasticWindowSize = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbControlName = New System.Windows.Forms.ComboBox
        Me.propGrid = New System.Windows.Forms.PropertyGrid
        Me.cmbTabImage = New System.Windows.Forms.ComboBox
        Me.imgListModules = New System.Windows.Forms.ImageList(Me._components)
        Me.lblMenuIndicator = New System.Windows.Forms.Label
        Me.FlowLayoutPanel2 = New System.Windows.Forms.FlowLayoutPanel
        Me.Label67 = New System.Windows.Forms.Label
        Me.btn_P_Feedback = New System.Windows.Forms.Button
        Me.btn_P_SystemConfig = New System.Windows.Forms.Button
        Me.FlowLayoutPanel1 = New System.Windows.Forms.FlowLayoutPanel
        Me.btn_P_Home = New System.Windows.Forms.Button
        Me.btn_P_Blank = New System.Windows.Forms.Button
        Me.btn_P_Edit = New System.Windows.Forms.Button
        Me.btn_P_Spacing = New System.Windows.Forms.Button
        Me.btn_D_Label = New System.Windows.Forms.Button
        Me.btn_D_Space1 = New System.Windows.Forms.Button
        Me.btn_D_TextBox = New System.Windows.Forms.Button
        Me.btn_D_NumericBox = New System.Windows.Forms.Button
        Me.btn_D_CheckBox = New System.Windows.Forms.Button
        Me.btn_D_ComboBox = New System.Windows.Forms.Button
        Me.btn_D_Lookup = New System.Windows.Forms.Button
        Me.btn_D_Date = New System.Windows.Forms.Button
        Me.btn_D_Comments = New System.Windows.Forms.Button
        Me.btn_D_Space2 = New System.Windows.Forms.Button
        Me.btn_D_Picture = New System.Windows.Forms.Button
        Me.btn_D_TreeView = New System.Windows.Forms.Button
        Me.btn_D_Grid = New System.Windows.Forms.Button
        Me.btn_D_Files = New System.Windows.Forms.Button
        Me.pnl_ED_SelectNew = New System.Windows.Forms.Panel
        Me.lblCurrentObject = New System.Windows.Forms.Label
        Me.pnl_Instruction = New System.Windows.Forms.Panel
        Me.flpElasticWindows = New System.Windows.Forms.FlowLayoutPanel
        Me.lbl_Instructions = New System.Windows.Forms.Label
        Me.flpGPModules = New System.Windows.Forms.FlowLayoutPanel
        Me.GpModules1 = New daltaDex.landeNoModules
        Me.GpModules2 = New daltaDex.landeNoModules
        Me.GpModules3 = New daltaDex.landeNoModules
        Me.GpModules4 = New daltaDex.landeNoModules
        Me.GpModules5 = New daltaDex.landeNoModules
        Me.GpModules6 = New daltaDex.landeNoModules
        Me.GpModules7 = New daltaDex.landeNoModules
        Me.GpModules8 = New daltaDex.landeNoModules
        Me.GpModules9 = New daltaDex.landeNoModules
        Me.GPModules10 = New daltaDex.landeNoModules
        Me.flpWindowNames = New System.Windows.Forms.FlowLayoutPanel
        Me.pnl_ED_Designer = New System.Windows.Forms.Panel
        Me.pnl_ED_Library = New System.Windows.Forms.Panel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ll_EW_Library = New System.Windows.Forms.LinkLabel
        Me.lblNotFinding = New System.Windows.Forms.Label
        Me.FlowLayoutPanel3 = New System.Windows.Forms.FlowLayoutPanel
        Me.btn_Library_Blank = New System.Windows.Forms.Button
        Me.btn_Library_2 = New System.Windows.Forms.Button
        Me.btn_Library_3 = New System.Windows.Forms.Button
        Me.btn_Library_4 = New System.Windows.Forms.Button
        Me.btn_Library_5 = New System.Windows.Forms.Button
        Me.lblFields = New System.Windows.Forms.Label
        Me.pnl_ED_Start = New System.Windows.Forms.Panel
        Me.pnl_Sel_EditWindow = New System.Windows.Forms.Panel
        Me.pic_Sel_EditWindow = New System.Windows.Forms.PictureBox
        Me.lbl_Sel_Edit1 = New System.Windows.Forms.Label
        Me.lbl_Sel_Edit2 = New System.Windows.Forms.Label
        Me.btn_EW_EditWindow = New System.Windows.Forms.Button
        Me.pnl_Sel_Blank = New System.Windows.Forms.Panel
        Me.pic_Sel_Blank = New System.Windows.Forms.PictureBox
        Me.lbl_Sel_Blank1 = New System.Windows.Forms.Label
        Me.lbl_Sel_Blank2 = New System.Windows.Forms.Label
        Me.btn_EW_Blank = New System.Windows.Forms.Button
        Me.pnl_Sel_Library = New System.Windows.Forms.Panel
        Me.pic_Sel_Library = New System.Windows.Forms.PictureBox
        Me.lbl_Sel_Library1 = New System.Windows.Forms.Label
        Me.lbl_Sel_Library2 = New System.Windows.Forms.Label
        Me.btn_EW_Library = New System.Windows.Forms.Button
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.btnEDT_CreateElasticWindow = New System.Windows.Forms.Button
        Me.btnEDT_SaveChanges = New System.Windows.Forms.Button
        Me.btnEDT_ShowSQL = New System.Windows.Forms.Button
        Me.btnEDT_Remove = New System.Windows.Forms.Button
        Me.btnEDT_Edit = New System.Windows.Forms.Button
        Me.btnEDT_Refresh = New System.Windows.Forms.Button
        Me.btnEDT_Cancel = New System.Windows.Forms.Button
        Me.btnResetPosition = New System.Windows.Forms.Button
        Me.FlowLayoutPanel4 = New System.Windows.Forms.FlowLayoutPanel
        Me.picHelp = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer4.Panel1.SuspendLayout()
        Me.SplitContainer4.Panel2.SuspendLayout()
        Me.SplitContainer4.SuspendLayout()
        Me.pnlDrawing.SuspendLayout()
        Me.tabControlDemo.SuspendLayout()
        Me.tabDesigner.SuspendLayout()
        Me.grpGPWindowFields.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.FlowLayoutPanel2.SuspendLayout()
        Me.FlowLayoutPanel1.SuspendLayout()
        Me.pnl_ED_SelectNew.SuspendLayout()
        Me.flpGPModules.SuspendLayout()
        Me.pnl_ED_Designer.SuspendLayout()
        Me.pnl_ED_Library.SuspendLayout()
        Me.FlowLayoutPanel3.SuspendLayout()
        Me.pnl_ED_Start.SuspendLayout()
        Me.pnl_Sel_EditWindow.SuspendLayout()
        CType(Me.pic_Sel_EditWindow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Sel_Blank.SuspendLayout()
        CType(Me.pic_Sel_Blank, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_Sel_Library.SuspendLayout()
        CType(Me.pic_Sel_Library, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FlowLayoutPanel4.SuspendLayout()
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ilTabImages
        '
        Me.ilTabImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.ilTabImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilTabImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusStrip1
        '
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsStatusBar})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 291)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(446, 22)
        Me.StatusStrip1.TabIndex = 87
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsStatusBar
        '
        Me.tsStatusBar.BackColor = System.Drawing.Color.Transparent
        Me.tsStatusBar.Name = "tsStatusBar"
        Me.tsStatusBar.Size = New System.Drawing.Size(65, 17)
        Me.tsStatusBar.Text = "tsStatusBar"
        '
        'Label4
        '
        Me.Label4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.BackColor = System.Drawing.SystemColors.Window
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(1259, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(0, 32)
        Me.Label4.TabIndex = 99
        Me.Label4.Text = "ALL THE STATIC AND TEXT OF THE GP WINDOW SHOULD BE PUT HERE"
        '
        'SplitContainer4
        '
        Me.SplitContainer4.BackColor = System.Drawing.Color.White
        Me.SplitContainer4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer4.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer4.Name = "SplitContainer4"
        '
        'SplitContainer4.Panel1
        '
        Me.SplitContainer4.Panel1.Controls.Add(Me.pnlDrawing)
        Me.SplitContainer4.Panel1.Controls.Add(Me.grpGPWindowFields)
        '
        'SplitContainer4.Panel2
        '
        Me.SplitContainer4.Panel2.BackColor = System.Drawing.SystemColors.Window
        Me.SplitContainer4.Panel2.Controls.Add(Me.Label2)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnAttach)
        Me.SplitContainer4.Panel2.Controls.Add(Me.btnBKImage)
        Me.SplitContainer4.Panel2.Controls.Add(Me.GroupBox2)
        Me.SplitContainer4.Panel2.Controls.Add(Me.cmbControlName)
        Me.SplitContainer4.Panel2.Controls.Add(Me.propGrid)
        Me.SplitContainer4.Panel2.Controls.Add(Me.cmbTabImage)
        Me.SplitContainer4.Size = New System.Drawing.Size(811, 407)
        Me.SplitContainer4.SplitterDistance = 451
        Me.SplitContainer4.TabIndex = 98
        '
        'pnlDrawing
        '
        Me.pnlDrawing.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlDrawing.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnlDrawing.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlDrawing.Controls.Add(Me.lblChanged)
        Me.pnlDrawing.Controls.Add(Me.chkAutoPosition)
        Me.pnlDrawing.Controls.Add(Me.tabControlDemo)
        Me.pnlDrawing.Controls.Add(Me.StatusStrip1)
        Me.pnlDrawing.Location = New System.Drawing.Point(0, 89)
        Me.pnlDrawing.Name = "pnlDrawing"
        Me.pnlDrawing.Size = New System.Drawing.Size(448, 315)
        Me.pnlDrawing.TabIndex = 102
        '
        'lblChanged
        '
        Me.lblChanged.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChanged.BackColor = System.Drawing.Color.Transparent
        Me.lblChanged.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChanged.ForeColor = System.Drawing.Color.Firebrick
        Me.lblChanged.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblChanged.Location = New System.Drawing.Point(431, 270)
        Me.lblChanged.Margin = New System.Windows.Forms.Padding(0)
        Me.lblChanged.Name = "lblChanged"
        Me.lblChanged.Size = New System.Drawing.Size(15, 17)
        Me.lblChanged.TabIndex = 105
        Me.lblChanged.Text = "*"
        Me.lblChanged.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblChanged.Visible = False
        '
        'chkAutoPosition
        '
        Me.chkAutoPosition.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkAutoPosition.AutoSize = True
        Me.chkAutoPosition.Location = New System.Drawing.Point(349, 10)
        Me.chkAutoPosition.Name = "chkAutoPosition"
        Me.chkAutoPosition.Size = New System.Drawing.Size(88, 17)
        Me.chkAutoPosition.TabIndex = 41
        Me.chkAutoPosition.Text = "Auto Position"
        Me.chkAutoPosition.UseVisualStyleBackColor = True
        '
        'tabControlDemo
        '
        Me.tabControlDemo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tabControlDemo.Controls.Add(Me.tabDesigner)
        Me.tabControlDemo.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.tabControlDemo.HotTrack = True
        Me.tabControlDemo.ImageList = Me.ilTabImages
        Me.tabControlDemo.ItemSize = New System.Drawing.Size(62, 25)
        Me.tabControlDemo.Location = New System.Drawing.Point(49, 10)
        Me.tabControlDemo.Multiline = True
        Me.tabControlDemo.Name = "tabControlDemo"
        Me.tabControlDemo.SelectedIndex = 0
        Me.tabControlDemo.ShowToolTips = True
        Me.tabControlDemo.Size = New System.Drawing.Size(338, 273)
        Me.tabControlDemo.TabIndex = 40
        '
        'tabDesigner
        '
        Me.tabDesigner.AutoScroll = True
        Me.tabDesigner.BackColor = System.Drawing.SystemColors.Control
        Me.tabDesigner.Controls.Add(Me.panelDesigner)
        Me.tabDesigner.Controls.Add(Me.lDescription)
        Me.tabDesigner.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.tabDesigner.Location = New System.Drawing.Point(4, 29)
        Me.tabDesigner.Name = "tabDesigner"
        Me.tabDesigner.Padding = New System.Windows.Forms.Padding(3)
        Me.tabDesigner.Size = New System.Drawing.Size(330, 240)
        Me.tabDesigner.TabIndex = 0
        Me.tabDesigner.Text = "Edit"
        '
        'panelDesigner
        '
        Me.panelDesigner.AllowDrop = True
        Me.panelDesigner.AutoScroll = True
        Me.panelDesigner.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.panelDesigner.BackColor = System.Drawing.Color.Transparent
        Me.panelDesigner.BackgroundImage = CType(resources.GetObject("panelDesigner.BackgroundImage"), System.Drawing.Image)
        Me.panelDesigner.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.panelDesigner.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelDesigner.Location = New System.Drawing.Point(3, 3)
        Me.panelDesigner.Margin = New System.Windows.Forms.Padding(1)
        Me.panelDesigner.Name = "panelDesigner"
        Me.panelDesigner.Size = New System.Drawing.Size(324, 234)
        Me.panelDesigner.TabIndex = 1
        '
        'lDescription
        '
        Me.lDescription.AutoSize = True
        Me.lDescription.Location = New System.Drawing.Point(1, 1)
        Me.lDescription.Name = "lDescription"
        Me.lDescription.Size = New System.Drawing.Size(0, 13)
        Me.lDescription.TabIndex = 0
        '
        'grpGPWindowFields
        '
        Me.grpGPWindowFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.grpGPWindowFields.BackColor = System.Drawing.SystemColors.Window
        Me.grpGPWindowFields.Controls.Add(Me.CheckBox6)
        Me.grpGPWindowFields.Controls.Add(Me.CheckBox5)
        Me.grpGPWindowFields.Controls.Add(Me.CheckBox4)
        Me.grpGPWindowFields.Controls.Add(Me.CheckBox3)
        Me.grpGPWindowFields.Controls.Add(Me.CheckBox2)
        Me.grpGPWindowFields.Controls.Add(Me.CheckBox1)
        Me.grpGPWindowFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpGPWindowFields.Location = New System.Drawing.Point(3, 8)
        Me.grpGPWindowFields.Name = "grpGPWindowFields"
        Me.grpGPWindowFields.Size = New System.Drawing.Size(445, 75)
        Me.grpGPWindowFields.TabIndex = 101
        Me.grpGPWindowFields.TabStop = False
        Me.grpGPWindowFields.Text = "Great Plains Window Fields"
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.Location = New System.Drawing.Point(300, 51)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox6.TabIndex = 56
        Me.CheckBox6.Text = "CheckBox6"
        Me.CheckBox6.UseVisualStyleBackColor = True
        Me.CheckBox6.Visible = False
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.Location = New System.Drawing.Point(300, 33)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox5.TabIndex = 55
        Me.CheckBox5.Text = "CheckBox5"
        Me.CheckBox5.UseVisualStyleBackColor = True
        Me.CheckBox5.Visible = False
        '
        'CheckBox4
        '
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.Location = New System.Drawing.Point(300, 15)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox4.TabIndex = 54
        Me.CheckBox4.Text = "CheckBox4"
        Me.CheckBox4.UseVisualStyleBackColor = True
        Me.CheckBox4.Visible = False
        '
        'CheckBox3
        '
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.Location = New System.Drawing.Point(76, 51)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox3.TabIndex = 53
        Me.CheckBox3.Text = "CheckBox3"
        Me.CheckBox3.UseVisualStyleBackColor = True
        Me.CheckBox3.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(76, 33)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox2.TabIndex = 52
        Me.CheckBox2.Text = "CheckBox2"
        Me.CheckBox2.UseVisualStyleBackColor = True
        Me.CheckBox2.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(76, 15)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 51
        Me.CheckBox1.Text = "CheckBox1"
        Me.CheckBox1.UseVisualStyleBackColor = True
        Me.CheckBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 104
        Me.Label2.Text = "Control :"
        '
        'btnAttach
        '
        Me.btnAttach.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAttach.Location = New System.Drawing.Point(250, 47)
        Me.btnAttach.Name = "btnAttach"
        Me.btnAttach.Size = New System.Drawing.Size(53, 37)
        Me.btnAttach.TabIndex = 102
        Me.btnAttach.Text = "Reattach &Close"
        Me.btnAttach.UseVisualStyleBackColor = True
        Me.btnAttach.Visible = False
        '
        'btnBKImage
        '
        Me.btnBKImage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBKImage.Location = New System.Drawing.Point(250, 9)
        Me.btnBKImage.Name = "btnBKImage"
        Me.btnBKImage.Size = New System.Drawing.Size(101, 39)
        Me.btnBKImage.TabIndex = 100
        Me.btnBKImage.Text = "Add Background Image"
        Me.btnBKImage.UseVisualStyleBackColor = True
        Me.btnBKImage.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.btnPosScriptRibbon)
        Me.GroupBox2.Controls.Add(Me.btnPosScriptNoRibbon)
        Me.GroupBox2.Controls.Add(Me.cmbElasticWindowSize)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(240, 80)
        Me.GroupBox2.TabIndex = 103
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "ELASTIC WINDOW ATTRIBUTES"
        '
        'btnPosScriptRibbon
        '
        Me.btnPosScriptRibbon.Enabled = False
        Me.btnPosScriptRibbon.Location = New System.Drawing.Point(9, 55)
        Me.btnPosScriptRibbon.Name = "btnPosScriptRibbon"
        Me.btnPosScriptRibbon.Size = New System.Drawing.Size(212, 23)
        Me.btnPosScriptRibbon.TabIndex = 3
        Me.btnPosScriptRibbon.Text = "Position Script - Ribbon"
        Me.btnPosScriptRibbon.UseVisualStyleBackColor = True
        Me.btnPosScriptRibbon.Visible = False
        '
        'btnPosScriptNoRibbon
        '
        Me.btnPosScriptNoRibbon.Enabled = False
        Me.btnPosScriptNoRibbon.Location = New System.Drawing.Point(9, 34)
        Me.btnPosScriptNoRibbon.Name = "btnPosScriptNoRibbon"
        Me.btnPosScriptNoRibbon.Size = New System.Drawing.Size(212, 23)
        Me.btnPosScriptNoRibbon.TabIndex = 2
        Me.btnPosScriptNoRibbon.Text = "Position Script - No Ribbon"
        Me.btnPosScriptNoRibbon.UseVisualStyleBackColor = True
        Me.btnPosScriptNoRibbon.Visible = False
        '
        'cmbElasticWindowSize
        '
        Me.cmbElasticWindowSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbElasticWindowSize.FormattingEnabled = True
        Me.cmbElasticWindowSize.Items.AddRange(New Object() {"Small", "Medium", "Large"})
        Me.cmbElasticWindowSize.Location = New System.Drawing.Point(115, 13)
        Me.cmbElasticWindowSize.Name = "cmbElasticWindowSize"
        Me.cmbElasticWindowSize.Size = New System.Drawing.Size(106, 21)
        Me.cmbElasticWindowSize.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ELASTIC WINDOW :"
        '
        'cmbControlName
        '
        Me.cmbControlName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbControlName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbControlName.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbControlName.FormattingEnabled = True
        Me.cmbControlName.IntegralHeight = False
        Me.cmbControlName.ItemHeight = 13
        Me.cmbControlName.Location = New System.Drawing.Point(148, 89)
        Me.cmbControlName.Name = "cmbControlName"
        Me.cmbControlName.Size = New System.Drawing.Size(203, 21)
        Me.cmbControlName.TabIndex = 103
        '
        'propGrid
        '
        Me.propGrid.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.propGrid.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.propGrid.Enabled = False
        Me.propGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.propGrid.LineColor = System.Drawing.SystemColors.ControlLight
        Me.propGrid.Location = New System.Drawing.Point(0, 116)
        Me.propGrid.Name = "propGrid"
        Me.propGrid.Size = New System.Drawing.Size(351, 291)
        Me.propGrid.TabIndex = 102
        '
        'cmbTabImage
        '
        Me.cmbTabImage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTabImage.Location = New System.Drawing.Point(62, 89)
        Me.cmbTabImage.Name = "cmbTabImage"
        Me.cmbTabImage.Size = New System.Drawing.Size(63, 21)
        Me.cmbTabImage.TabIndex = 101
        '
        'imgListModules
        '
        Me.imgListModules.ImageStream = CType(resources.GetObject("imgListModules.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgListModules.TransparentColor = System.Drawing.Color.Transparent
        Me.imgListModules.Images.SetKeyName(0, "4176_Module_48x48.jpg")
        Me.imgListModules.Images.SetKeyName(1, "BudgetAdministration_48x48.png")
        Me.imgListModules.Images.SetKeyName(2, "Bank Deposit_48x48.png")
        Me.imgListModules.Images.SetKeyName(3, "Payables Trx Entry_48x48.png")
        Me.imgListModules.Images.SetKeyName(4, "coaMaintenance_48x48.png")
        Me.imgListModules.Images.SetKeyName(5, "GL_Batches_48x48.png")
        Me.imgListModules.Images.SetKeyName(6, "GL_Transactions_48x48.png")
        Me.imgListModules.Images.SetKeyName(7, "Installed_Modules_48x48.png")
        Me.imgListModules.Images.SetKeyName(8, "receivable_trx_entry_48x48.png")
        Me.imgListModules.Images.SetKeyName(9, "smart_14_vendor_48.jpg")
        Me.imgListModules.Images.SetKeyName(10, "Smart_36_Employee_maintenance.jpg")
        Me.imgListModules.Images.SetKeyName(11, "TimesheetEntry_48x48.png")
        Me.imgListModules.Images.SetKeyName(12, "currency_maintenance_48x48.png")
        Me.imgListModules.Images.SetKeyName(13, "customer_45x45.png")
        '
        'lblMenuIndicator
        '
        Me.lblMenuIndicator.BackColor = System.Drawing.Color.Navy
        Me.lblMenuIndicator.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenuIndicator.ForeColor = System.Drawing.Color.White
        Me.lblMenuIndicator.Location = New System.Drawing.Point(-1, 0)
        Me.lblMenuIndicator.Name = "lblMenuIndicator"
        Me.lblMenuIndicator.Size = New System.Drawing.Size(164, 37)
        Me.lblMenuIndicator.TabIndex = 99
        Me.lblMenuIndicator.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'FlowLayoutPanel2
        '
        Me.FlowLayoutPanel2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel2.BackColor = System.Drawing.Color.Navy
        Me.FlowLayoutPanel2.Controls.Add(Me.Label67)
        Me.FlowLayoutPanel2.Controls.Add(Me.btn_P_Feedback)
        Me.FlowLayoutPanel2.Controls.Add(Me.btn_P_SystemConfig)
        Me.FlowLayoutPanel2.Location = New System.Drawing.Point(-1, 938)
        Me.FlowLayoutPanel2.Name = "FlowLayoutPanel2"
        Me.FlowLayoutPanel2.Size = New System.Drawing.Size(164, 95)
        Me.FlowLayoutPanel2.TabIndex = 98
        '
        'Label67
        '
        Me.Label67.BackColor = System.Drawing.Color.White
        Me.Label67.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label67.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label67.Location = New System.Drawing.Point(3, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(149, 2)
        Me.Label67.TabIndex = 11
        '
        'btn_P_Feedback
        '
        Me.btn_P_Feedback.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_P_Feedback.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_P_Feedback.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P_Feedback.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_P_Feedback.Location = New System.Drawing.Point(3, 5)
        Me.btn_P_Feedback.Name = "btn_P_Feedback"
        Me.btn_P_Feedback.Size = New System.Drawing.Size(148, 37)
        Me.btn_P_Feedback.TabIndex = 10
        Me.btn_P_Feedback.Text = "Feedback"
        Me.btn_P_Feedback.UseVisualStyleBackColor = True
        '
        'btn_P_SystemConfig
        '
        Me.btn_P_SystemConfig.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_P_SystemConfig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_P_SystemConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P_SystemConfig.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_P_SystemConfig.Location = New System.Drawing.Point(3, 48)
        Me.btn_P_SystemConfig.Name = "btn_P_SystemConfig"
        Me.btn_P_SystemConfig.Size = New System.Drawing.Size(148, 37)
        Me.btn_P_SystemConfig.TabIndex = 8
        Me.btn_P_SystemConfig.Text = "System Config"
        Me.btn_P_SystemConfig.UseVisualStyleBackColor = True
        '
        'FlowLayoutPanel1
        '
        Me.FlowLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.FlowLayoutPanel1.AutoScroll = True
        Me.FlowLayoutPanel1.BackColor = System.Drawing.Color.Navy
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_P_Home)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_P_Blank)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_P_Edit)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_P_Spacing)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Label)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Space1)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_TextBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_NumericBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_CheckBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_ComboBox)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Lookup)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Date)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Comments)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Space2)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Picture)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_TreeView)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Grid)
        Me.FlowLayoutPanel1.Controls.Add(Me.btn_D_Files)
        Me.FlowLayoutPanel1.Location = New System.Drawing.Point(-1, 81)
        Me.FlowLayoutPanel1.Name = "FlowLayoutPanel1"
        Me.FlowLayoutPanel1.Size = New System.Drawing.Size(164, 857)
        Me.FlowLayoutPanel1.TabIndex = 97
        '
        'btn_P_Home
        '
        Me.btn_P_Home.BackgroundImage = CType(resources.GetObject("btn_P_Home.BackgroundImage"), System.Drawing.Image)
        Me.btn_P_Home.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_P_Home.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_P_Home.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P_Home.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_P_Home.ImageAlign = System.Drawing.ContentAlignment.TopRight
        Me.btn_P_Home.Location = New System.Drawing.Point(3, 3)
        Me.btn_P_Home.Name = "btn_P_Home"
        Me.btn_P_Home.Size = New System.Drawing.Size(148, 150)
        Me.btn_P_Home.TabIndex = 9
        Me.btn_P_Home.Text = "Choose a tool >>"
        Me.btn_P_Home.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P_Home.UseVisualStyleBackColor = True
        '
        'btn_P_Blank
        '
        Me.btn_P_Blank.BackgroundImage = CType(resources.GetObject("btn_P_Blank.BackgroundImage"), System.Drawing.Image)
        Me.btn_P_Blank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_P_Blank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_P_Blank.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P_Blank.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_P_Blank.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P_Blank.Location = New System.Drawing.Point(3, 159)
        Me.btn_P_Blank.Name = "btn_P_Blank"
        Me.btn_P_Blank.Size = New System.Drawing.Size(222, 225)
        Me.btn_P_Blank.TabIndex = 10
        Me.btn_P_Blank.Text = "Switch to Blank Window"
        Me.btn_P_Blank.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P_Blank.UseVisualStyleBackColor = True
        '
        'btn_P_Edit
        '
        Me.btn_P_Edit.BackgroundImage = CType(resources.GetObject("btn_P_Edit.BackgroundImage"), System.Drawing.Image)
        Me.btn_P_Edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_P_Edit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_P_Edit.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P_Edit.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_P_Edit.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P_Edit.Location = New System.Drawing.Point(3, 390)
        Me.btn_P_Edit.Name = "btn_P_Edit"
        Me.btn_P_Edit.Size = New System.Drawing.Size(222, 225)
        Me.btn_P_Edit.TabIndex = 23
        Me.btn_P_Edit.Text = "Switch to Edit Window"
        Me.btn_P_Edit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P_Edit.UseVisualStyleBackColor = True
        '
        'btn_P_Spacing
        '
        Me.btn_P_Spacing.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_P_Spacing.Enabled = False
        Me.btn_P_Spacing.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_P_Spacing.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_P_Spacing.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_P_Spacing.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_P_Spacing.Location = New System.Drawing.Point(3, 621)
        Me.btn_P_Spacing.Name = "btn_P_Spacing"
        Me.btn_P_Spacing.Size = New System.Drawing.Size(222, 99)
        Me.btn_P_Spacing.TabIndex = 36
        Me.btn_P_Spacing.Text = "-"
        Me.btn_P_Spacing.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_P_Spacing.UseVisualStyleBackColor = True
        '
        'btn_D_Label
        '
        Me.btn_D_Label.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_Label.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Label.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Label.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Label.Image = ImageResources.tab_file_font
        Me.btn_D_Label.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Label.Location = New System.Drawing.Point(3, 726)
        Me.btn_D_Label.Name = "btn_D_Label"
        Me.btn_D_Label.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_Label.TabIndex = 24
        Me.btn_D_Label.Text = "Label"
        Me.btn_D_Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Label.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_Label.UseVisualStyleBackColor = True
        Me.btn_D_Label.Visible = False
        '
        'btn_D_Space1
        '
        Me.btn_D_Space1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_D_Space1.Enabled = False
        Me.btn_D_Space1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Space1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Space1.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Space1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Space1.Location = New System.Drawing.Point(3, 788)
        Me.btn_D_Space1.Name = "btn_D_Space1"
        Me.btn_D_Space1.Size = New System.Drawing.Size(222, 22)
        Me.btn_D_Space1.TabIndex = 39
        Me.btn_D_Space1.Text = "-"
        Me.btn_D_Space1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_D_Space1.UseVisualStyleBackColor = True
        '
        'btn_D_TextBox
        '
        Me.btn_D_TextBox.AllowDrop = True
        Me.btn_D_TextBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_TextBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_TextBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_TextBox.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_TextBox.Image = ImageResources.tab_file_font_truetype
        Me.btn_D_TextBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_TextBox.Location = New System.Drawing.Point(3, 816)
        Me.btn_D_TextBox.Name = "btn_D_TextBox"
        Me.btn_D_TextBox.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_TextBox.TabIndex = 25
        Me.btn_D_TextBox.Text = "Text Box"
        Me.btn_D_TextBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_TextBox.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ToolTip1.SetToolTip(Me.btn_D_TextBox, "Data Entry of any data type")
        Me.btn_D_TextBox.UseVisualStyleBackColor = True
        Me.btn_D_TextBox.Visible = False
        '
        'btn_D_NumericBox
        '
        Me.btn_D_NumericBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_NumericBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_NumericBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_NumericBox.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_NumericBox.Image = ImageResources.tab_icon_world
        Me.btn_D_NumericBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_NumericBox.Location = New System.Drawing.Point(3, 878)
        Me.btn_D_NumericBox.Name = "btn_D_NumericBox"
        Me.btn_D_NumericBox.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_NumericBox.TabIndex = 26
        Me.btn_D_NumericBox.Text = "Numeric Box"
        Me.btn_D_NumericBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_NumericBox.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_NumericBox.UseVisualStyleBackColor = True
        Me.btn_D_NumericBox.Visible = False
        '
        'btn_D_CheckBox
        '
        Me.btn_D_CheckBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_CheckBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_CheckBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_CheckBox.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_CheckBox.Image = ImageResources.tab_icon_settings
        Me.btn_D_CheckBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_CheckBox.Location = New System.Drawing.Point(3, 940)
        Me.btn_D_CheckBox.Name = "btn_D_CheckBox"
        Me.btn_D_CheckBox.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_CheckBox.TabIndex = 27
        Me.btn_D_CheckBox.Text = "Check Box"
        Me.btn_D_CheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_CheckBox.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_CheckBox.UseVisualStyleBackColor = True
        Me.btn_D_CheckBox.Visible = False
        '
        'btn_D_ComboBox
        '
        Me.btn_D_ComboBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_ComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_ComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_ComboBox.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_ComboBox.Image = ImageResources.tab_file_font
        Me.btn_D_ComboBox.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_ComboBox.Location = New System.Drawing.Point(3, 1002)
        Me.btn_D_ComboBox.Name = "btn_D_ComboBox"
        Me.btn_D_ComboBox.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_ComboBox.TabIndex = 35
        Me.btn_D_ComboBox.Text = "Combo Box"
        Me.btn_D_ComboBox.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_ComboBox.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_ComboBox.UseVisualStyleBackColor = True
        Me.btn_D_ComboBox.Visible = False
        '
        'btn_D_Lookup
        '
        Me.btn_D_Lookup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_Lookup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Lookup.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Lookup.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Lookup.Image = ImageResources.tab_icon_wand
        Me.btn_D_Lookup.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Lookup.Location = New System.Drawing.Point(3, 1064)
        Me.btn_D_Lookup.Name = "btn_D_Lookup"
        Me.btn_D_Lookup.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_Lookup.TabIndex = 33
        Me.btn_D_Lookup.Text = "Lookup Window"
        Me.btn_D_Lookup.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Lookup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_Lookup.UseVisualStyleBackColor = True
        Me.btn_D_Lookup.Visible = False
        '
        'btn_D_Date
        '
        Me.btn_D_Date.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_Date.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Date.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Date.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Date.Image = ImageResources.tab_icon_clock
        Me.btn_D_Date.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Date.Location = New System.Drawing.Point(3, 1126)
        Me.btn_D_Date.Name = "btn_D_Date"
        Me.btn_D_Date.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_Date.TabIndex = 28
        Me.btn_D_Date.Text = "Date"
        Me.btn_D_Date.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Date.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_Date.UseVisualStyleBackColor = True
        Me.btn_D_Date.Visible = False
        '
        'btn_D_Comments
        '
        Me.btn_D_Comments.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_Comments.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Comments.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Comments.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Comments.Image = ImageResources.tab_file_font
        Me.btn_D_Comments.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Comments.Location = New System.Drawing.Point(3, 1188)
        Me.btn_D_Comments.Name = "btn_D_Comments"
        Me.btn_D_Comments.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_Comments.TabIndex = 29
        Me.btn_D_Comments.Text = "Comments"
        Me.btn_D_Comments.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Comments.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_Comments.UseVisualStyleBackColor = True
        Me.btn_D_Comments.Visible = False
        '
        'btn_D_Space2
        '
        Me.btn_D_Space2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btn_D_Space2.Enabled = False
        Me.btn_D_Space2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Space2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Space2.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Space2.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Space2.Location = New System.Drawing.Point(3, 1250)
        Me.btn_D_Space2.Name = "btn_D_Space2"
        Me.btn_D_Space2.Size = New System.Drawing.Size(222, 22)
        Me.btn_D_Space2.TabIndex = 40
        Me.btn_D_Space2.Text = "-"
        Me.btn_D_Space2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_D_Space2.UseVisualStyleBackColor = True
        '
        'btn_D_Picture
        '
        Me.btn_D_Picture.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_Picture.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Picture.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Picture.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Picture.Image = ImageResources.tab_icon_monitor_mac
        Me.btn_D_Picture.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Picture.Location = New System.Drawing.Point(3, 1278)
        Me.btn_D_Picture.Name = "btn_D_Picture"
        Me.btn_D_Picture.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_Picture.TabIndex = 31
        Me.btn_D_Picture.Text = "Picture"
        Me.btn_D_Picture.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Picture.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_Picture.UseVisualStyleBackColor = True
        Me.btn_D_Picture.Visible = False
        '
        'btn_D_TreeView
        '
        Me.btn_D_TreeView.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_TreeView.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_TreeView.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_TreeView.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_TreeView.Image = ImageResources.tab_list_extensions
        Me.btn_D_TreeView.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_TreeView.Location = New System.Drawing.Point(3, 1340)
        Me.btn_D_TreeView.Name = "btn_D_TreeView"
        Me.btn_D_TreeView.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_TreeView.TabIndex = 34
        Me.btn_D_TreeView.Text = "Tree View Window"
        Me.btn_D_TreeView.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_TreeView.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_TreeView.UseVisualStyleBackColor = True
        Me.btn_D_TreeView.Visible = False
        '
        'btn_D_Grid
        '
        Me.btn_D_Grid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_Grid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Grid.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Grid.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Grid.Image = ImageResources.tab_interface_dialog
        Me.btn_D_Grid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Grid.Location = New System.Drawing.Point(3, 1402)
        Me.btn_D_Grid.Name = "btn_D_Grid"
        Me.btn_D_Grid.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_Grid.TabIndex = 32
        Me.btn_D_Grid.Text = "Grid Window"
        Me.btn_D_Grid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Grid.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_Grid.UseVisualStyleBackColor = True
        Me.btn_D_Grid.Visible = False
        '
        'btn_D_Files
        '
        Me.btn_D_Files.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.btn_D_Files.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_D_Files.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_D_Files.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_D_Files.Image = ImageResources.tab_copy
        Me.btn_D_Files.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Files.Location = New System.Drawing.Point(3, 1464)
        Me.btn_D_Files.Name = "btn_D_Files"
        Me.btn_D_Files.Size = New System.Drawing.Size(222, 56)
        Me.btn_D_Files.TabIndex = 30
        Me.btn_D_Files.Text = "Attachments"
        Me.btn_D_Files.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_D_Files.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_D_Files.UseVisualStyleBackColor = True
        Me.btn_D_Files.Visible = False
        '
        'pnl_ED_SelectNew
        '
        Me.pnl_ED_SelectNew.Controls.Add(Me.lblCurrentObject)
        Me.pnl_ED_SelectNew.Controls.Add(Me.pnl_Instruction)
        Me.pnl_ED_SelectNew.Controls.Add(Me.flpElasticWindows)
        Me.pnl_ED_SelectNew.Controls.Add(Me.lbl_Instructions)
        Me.pnl_ED_SelectNew.Controls.Add(Me.flpGPModules)
        Me.pnl_ED_SelectNew.Controls.Add(Me.flpWindowNames)
        Me.pnl_ED_SelectNew.Location = New System.Drawing.Point(169, 79)
        Me.pnl_ED_SelectNew.Name = "pnl_ED_SelectNew"
        Me.pnl_ED_SelectNew.Size = New System.Drawing.Size(674, 311)
        Me.pnl_ED_SelectNew.TabIndex = 101
        '
        'lblCurrentObject
        '
        Me.lblCurrentObject.AutoSize = True
        Me.lblCurrentObject.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCurrentObject.Location = New System.Drawing.Point(5, 3)
        Me.lblCurrentObject.Name = "lblCurrentObject"
        Me.lblCurrentObject.Size = New System.Drawing.Size(211, 50)
        Me.lblCurrentObject.TabIndex = 110
        Me.lblCurrentObject.Text = "GP Windows"
        '
        'pnl_Instruction
        '
        Me.pnl_Instruction.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnl_Instruction.Location = New System.Drawing.Point(11, 292)
        Me.pnl_Instruction.Name = "pnl_Instruction"
        Me.pnl_Instruction.Size = New System.Drawing.Size(647, 13)
        Me.pnl_Instruction.TabIndex = 109
        '
        'flpElasticWindows
        '
        Me.flpElasticWindows.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.flpElasticWindows.Location = New System.Drawing.Point(1059, 114)
        Me.flpElasticWindows.Name = "flpElasticWindows"
        Me.flpElasticWindows.Size = New System.Drawing.Size(337, 173)
        Me.flpElasticWindows.TabIndex = 108
        '
        'lbl_Instructions
        '
        Me.lbl_Instructions.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl_Instructions.Location = New System.Drawing.Point(364, 70)
        Me.lbl_Instructions.Name = "lbl_Instructions"
        Me.lbl_Instructions.Size = New System.Drawing.Size(684, 22)
        Me.lbl_Instructions.TabIndex = 107
        Me.lbl_Instructions.Text = "These buttons are the same ones as the Action Pane buttons in GP Ribbon - which i" & _
            "s hidden in this application. The text in the button is the text in GP Actions."
        Me.lbl_Instructions.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_Instructions.Visible = False
        '
        'flpGPModules
        '
        Me.flpGPModules.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.flpGPModules.Controls.Add(Me.GpModules1)
        Me.flpGPModules.Controls.Add(Me.GpModules2)
        Me.flpGPModules.Controls.Add(Me.GpModules3)
        Me.flpGPModules.Controls.Add(Me.GpModules4)
        Me.flpGPModules.Controls.Add(Me.GpModules5)
        Me.flpGPModules.Controls.Add(Me.GpModules6)
        Me.flpGPModules.Controls.Add(Me.GpModules7)
        Me.flpGPModules.Controls.Add(Me.GpModules8)
        Me.flpGPModules.Controls.Add(Me.GpModules9)
        Me.flpGPModules.Controls.Add(Me.GPModules10)
        Me.flpGPModules.Location = New System.Drawing.Point(14, 113)
        Me.flpGPModules.Margin = New System.Windows.Forms.Padding(1)
        Me.flpGPModules.Name = "flpGPModules"
        Me.flpGPModules.Size = New System.Drawing.Size(331, 140)
        Me.flpGPModules.TabIndex = 105
        '
        'GpModules1
        '
        Me.GpModules1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules1.Location = New System.Drawing.Point(4, 5)
        Me.GpModules1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules1.Name = "GpModules1"
        Me.GpModules1.Size = New System.Drawing.Size(320, 71)
        Me.GpModules1.TabIndex = 0
        '
        'GpModules2
        '
        Me.GpModules2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules2.Location = New System.Drawing.Point(4, 86)
        Me.GpModules2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules2.Name = "GpModules2"
        Me.GpModules2.Size = New System.Drawing.Size(320, 71)
        Me.GpModules2.TabIndex = 1
        '
        'GpModules3
        '
        Me.GpModules3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules3.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules3.Location = New System.Drawing.Point(4, 167)
        Me.GpModules3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules3.Name = "GpModules3"
        Me.GpModules3.Size = New System.Drawing.Size(320, 71)
        Me.GpModules3.TabIndex = 2
        '
        'GpModules4
        '
        Me.GpModules4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules4.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules4.Location = New System.Drawing.Point(4, 248)
        Me.GpModules4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules4.Name = "GpModules4"
        Me.GpModules4.Size = New System.Drawing.Size(320, 71)
        Me.GpModules4.TabIndex = 3
        '
        'GpModules5
        '
        Me.GpModules5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules5.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules5.Location = New System.Drawing.Point(4, 329)
        Me.GpModules5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules5.Name = "GpModules5"
        Me.GpModules5.Size = New System.Drawing.Size(320, 71)
        Me.GpModules5.TabIndex = 4
        '
        'GpModules6
        '
        Me.GpModules6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules6.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules6.Location = New System.Drawing.Point(4, 410)
        Me.GpModules6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules6.Name = "GpModules6"
        Me.GpModules6.Size = New System.Drawing.Size(320, 71)
        Me.GpModules6.TabIndex = 5
        '
        'GpModules7
        '
        Me.GpModules7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules7.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules7.Location = New System.Drawing.Point(4, 491)
        Me.GpModules7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules7.Name = "GpModules7"
        Me.GpModules7.Size = New System.Drawing.Size(320, 71)
        Me.GpModules7.TabIndex = 6
        '
        'GpModules8
        '
        Me.GpModules8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules8.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules8.Location = New System.Drawing.Point(4, 572)
        Me.GpModules8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules8.Name = "GpModules8"
        Me.GpModules8.Size = New System.Drawing.Size(320, 71)
        Me.GpModules8.TabIndex = 7
        '
        'GpModules9
        '
        Me.GpModules9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GpModules9.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GpModules9.Location = New System.Drawing.Point(4, 653)
        Me.GpModules9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GpModules9.Name = "GpModules9"
        Me.GpModules9.Size = New System.Drawing.Size(320, 71)
        Me.GpModules9.TabIndex = 8
        '
        'GPModules10
        '
        Me.GPModules10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GPModules10.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.GPModules10.Location = New System.Drawing.Point(4, 734)
        Me.GPModules10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GPModules10.Name = "GPModules10"
        Me.GPModules10.Size = New System.Drawing.Size(320, 71)
        Me.GPModules10.TabIndex = 9
        '
        'flpWindowNames
        '
        Me.flpWindowNames.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.flpWindowNames.AutoScroll = True
        Me.flpWindowNames.Location = New System.Drawing.Point(367, 113)
        Me.flpWindowNames.Name = "flpWindowNames"
        Me.flpWindowNames.Size = New System.Drawing.Size(542, 175)
        Me.flpWindowNames.TabIndex = 104
        '
        'pnl_ED_Designer
        '
        Me.pnl_ED_Designer.Controls.Add(Me.SplitContainer4)
        Me.pnl_ED_Designer.Location = New System.Drawing.Point(904, 586)
        Me.pnl_ED_Designer.Name = "pnl_ED_Designer"
        Me.pnl_ED_Designer.Size = New System.Drawing.Size(811, 407)
        Me.pnl_ED_Designer.TabIndex = 102
        '
        'pnl_ED_Library
        '
        Me.pnl_ED_Library.Controls.Add(Me.Panel1)
        Me.pnl_ED_Library.Controls.Add(Me.ll_EW_Library)
        Me.pnl_ED_Library.Controls.Add(Me.lblNotFinding)
        Me.pnl_ED_Library.Controls.Add(Me.FlowLayoutPanel3)
        Me.pnl_ED_Library.Location = New System.Drawing.Point(214, 489)
        Me.pnl_ED_Library.Name = "pnl_ED_Library"
        Me.pnl_ED_Library.Size = New System.Drawing.Size(640, 560)
        Me.pnl_ED_Library.TabIndex = 103
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(13, 539)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(616, 13)
        Me.Panel1.TabIndex = 110
        '
        'll_EW_Library
        '
        Me.ll_EW_Library.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ll_EW_Library.AutoSize = True
        Me.ll_EW_Library.Location = New System.Drawing.Point(354, 518)
        Me.ll_EW_Library.Name = "ll_EW_Library"
        Me.ll_EW_Library.Size = New System.Drawing.Size(197, 13)
        Me.ll_EW_Library.TabIndex = 98
        Me.ll_EW_Library.TabStop = True
        Me.ll_EW_Library.Text = "OK, Let me show you how it works"
        '
        'lblNotFinding
        '
        Me.lblNotFinding.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNotFinding.AutoSize = True
        Me.lblNotFinding.Location = New System.Drawing.Point(354, 505)
        Me.lblNotFinding.Name = "lblNotFinding"
        Me.lblNotFinding.Size = New System.Drawing.Size(215, 13)
        Me.lblNotFinding.TabIndex = 96
        Me.lblNotFinding.Text = "Not finding what you are looking for?"
        '
        'FlowLayoutPanel3
        '
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_Library_Blank)
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_Library_2)
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_Library_3)
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_Library_4)
        Me.FlowLayoutPanel3.Controls.Add(Me.btn_Library_5)
        Me.FlowLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.FlowLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.FlowLayoutPanel3.Name = "FlowLayoutPanel3"
        Me.FlowLayoutPanel3.Size = New System.Drawing.Size(640, 484)
        Me.FlowLayoutPanel3.TabIndex = 95
        '
        'btn_Library_Blank
        '
        Me.btn_Library_Blank.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Library_Blank.Image = CType(resources.GetObject("btn_Library_Blank.Image"), System.Drawing.Image)
        Me.btn_Library_Blank.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Library_Blank.Location = New System.Drawing.Point(3, 3)
        Me.btn_Library_Blank.Name = "btn_Library_Blank"
        Me.btn_Library_Blank.Size = New System.Drawing.Size(213, 213)
        Me.btn_Library_Blank.TabIndex = 0
        Me.btn_Library_Blank.Text = "Switch to Blank Window"
        Me.btn_Library_Blank.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Library_Blank.UseVisualStyleBackColor = True
        '
        'btn_Library_2
        '
        Me.btn_Library_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Library_2.Image = ImageResources.Field_NoteAbsent
        Me.btn_Library_2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Library_2.Location = New System.Drawing.Point(222, 3)
        Me.btn_Library_2.Name = "btn_Library_2"
        Me.btn_Library_2.Size = New System.Drawing.Size(194, 213)
        Me.btn_Library_2.TabIndex = 1
        Me.btn_Library_2.Text = "Options"
        Me.btn_Library_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Library_2.UseVisualStyleBackColor = True
        '
        'btn_Library_3
        '
        Me.btn_Library_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Library_3.Image = ImageResources.Field_NoteAbsent
        Me.btn_Library_3.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Library_3.Location = New System.Drawing.Point(422, 3)
        Me.btn_Library_3.Name = "btn_Library_3"
        Me.btn_Library_3.Size = New System.Drawing.Size(194, 213)
        Me.btn_Library_3.TabIndex = 2
        Me.btn_Library_3.Text = "Options"
        Me.btn_Library_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Library_3.UseVisualStyleBackColor = True
        '
        'btn_Library_4
        '
        Me.btn_Library_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Library_4.Image = CType(resources.GetObject("btn_Library_4.Image"), System.Drawing.Image)
        Me.btn_Library_4.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Library_4.Location = New System.Drawing.Point(3, 222)
        Me.btn_Library_4.Name = "btn_Library_4"
        Me.btn_Library_4.Size = New System.Drawing.Size(194, 213)
        Me.btn_Library_4.TabIndex = 3
        Me.btn_Library_4.Text = "Switch to Edit Window"
        Me.btn_Library_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Library_4.UseVisualStyleBackColor = True
        '
        'btn_Library_5
        '
        Me.btn_Library_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_Library_5.Image = CType(resources.GetObject("btn_Library_5.Image"), System.Drawing.Image)
        Me.btn_Library_5.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Library_5.Location = New System.Drawing.Point(203, 222)
        Me.btn_Library_5.Name = "btn_Library_5"
        Me.btn_Library_5.Size = New System.Drawing.Size(207, 213)
        Me.btn_Library_5.TabIndex = 4
        Me.btn_Library_5.Text = "Switch to Transaction Entry Window"
        Me.btn_Library_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Library_5.UseVisualStyleBackColor = True
        '
        'lblFields
        '
        Me.lblFields.BackColor = System.Drawing.Color.Navy
        Me.lblFields.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFields.ForeColor = System.Drawing.Color.White
        Me.lblFields.Location = New System.Drawing.Point(-1, 37)
        Me.lblFields.Name = "lblFields"
        Me.lblFields.Size = New System.Drawing.Size(164, 44)
        Me.lblFields.TabIndex = 104
        Me.lblFields.Text = "Fields"
        Me.lblFields.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnl_ED_Start
        '
        Me.pnl_ED_Start.Controls.Add(Me.pnl_Sel_EditWindow)
        Me.pnl_ED_Start.Controls.Add(Me.pnl_Sel_Blank)
        Me.pnl_ED_Start.Controls.Add(Me.pnl_Sel_Library)
        Me.pnl_ED_Start.Location = New System.Drawing.Point(262, 54)
        Me.pnl_ED_Start.Name = "pnl_ED_Start"
        Me.pnl_ED_Start.Size = New System.Drawing.Size(1153, 779)
        Me.pnl_ED_Start.TabIndex = 105
        '
        'pnl_Sel_EditWindow
        '
        Me.pnl_Sel_EditWindow.Controls.Add(Me.pic_Sel_EditWindow)
        Me.pnl_Sel_EditWindow.Controls.Add(Me.lbl_Sel_Edit1)
        Me.pnl_Sel_EditWindow.Controls.Add(Me.lbl_Sel_Edit2)
        Me.pnl_Sel_EditWindow.Controls.Add(Me.btn_EW_EditWindow)
        Me.pnl_Sel_EditWindow.Location = New System.Drawing.Point(864, 79)
        Me.pnl_Sel_EditWindow.Name = "pnl_Sel_EditWindow"
        Me.pnl_Sel_EditWindow.Size = New System.Drawing.Size(360, 696)
        Me.pnl_Sel_EditWindow.TabIndex = 4
        '
        'pic_Sel_EditWindow
        '
        Me.pic_Sel_EditWindow.BackgroundImage = ImageResources.EW_Modify
        Me.pic_Sel_EditWindow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pic_Sel_EditWindow.Location = New System.Drawing.Point(14, 14)
        Me.pic_Sel_EditWindow.Name = "pic_Sel_EditWindow"
        Me.pic_Sel_EditWindow.Size = New System.Drawing.Size(332, 292)
        Me.pic_Sel_EditWindow.TabIndex = 3
        Me.pic_Sel_EditWindow.TabStop = False
        '
        'lbl_Sel_Edit1
        '
        Me.lbl_Sel_Edit1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Sel_Edit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sel_Edit1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lbl_Sel_Edit1.Location = New System.Drawing.Point(3, 340)
        Me.lbl_Sel_Edit1.Name = "lbl_Sel_Edit1"
        Me.lbl_Sel_Edit1.Size = New System.Drawing.Size(354, 23)
        Me.lbl_Sel_Edit1.TabIndex = 2
        Me.lbl_Sel_Edit1.Text = "Create a new Elastic Window"
        Me.lbl_Sel_Edit1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Sel_Edit2
        '
        Me.lbl_Sel_Edit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sel_Edit2.Location = New System.Drawing.Point(58, 413)
        Me.lbl_Sel_Edit2.Name = "lbl_Sel_Edit2"
        Me.lbl_Sel_Edit2.Size = New System.Drawing.Size(259, 93)
        Me.lbl_Sel_Edit2.TabIndex = 1
        Me.lbl_Sel_Edit2.Text = "Change, Add to or Remove Fields, Objects, Controls and Tabs from any Elastic Windo" & _
            "w."
        Me.lbl_Sel_Edit2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_EW_EditWindow
        '
        Me.btn_EW_EditWindow.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EW_EditWindow.BackColor = System.Drawing.Color.FromArgb(CType(CType(74, Byte), Integer), CType(CType(76, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.btn_EW_EditWindow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EW_EditWindow.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EW_EditWindow.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_EW_EditWindow.Location = New System.Drawing.Point(24, 632)
        Me.btn_EW_EditWindow.Name = "btn_EW_EditWindow"
        Me.btn_EW_EditWindow.Size = New System.Drawing.Size(314, 51)
        Me.btn_EW_EditWindow.TabIndex = 0
        Me.btn_EW_EditWindow.Text = "Create an Elastic Window"
        Me.btn_EW_EditWindow.UseVisualStyleBackColor = False
        '
        'pnl_Sel_Blank
        '
        Me.pnl_Sel_Blank.Controls.Add(Me.pic_Sel_Blank)
        Me.pnl_Sel_Blank.Controls.Add(Me.lbl_Sel_Blank1)
        Me.pnl_Sel_Blank.Controls.Add(Me.lbl_Sel_Blank2)
        Me.pnl_Sel_Blank.Controls.Add(Me.btn_EW_Blank)
        Me.pnl_Sel_Blank.Location = New System.Drawing.Point(89, 79)
        Me.pnl_Sel_Blank.Name = "pnl_Sel_Blank"
        Me.pnl_Sel_Blank.Size = New System.Drawing.Size(361, 696)
        Me.pnl_Sel_Blank.TabIndex = 4
        '
        'pic_Sel_Blank
        '
        Me.pic_Sel_Blank.BackgroundImage = ImageResources.EW_Scratch
        Me.pic_Sel_Blank.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pic_Sel_Blank.Location = New System.Drawing.Point(14, 14)
        Me.pic_Sel_Blank.Name = "pic_Sel_Blank"
        Me.pic_Sel_Blank.Size = New System.Drawing.Size(332, 292)
        Me.pic_Sel_Blank.TabIndex = 3
        Me.pic_Sel_Blank.TabStop = False
        '
        'lbl_Sel_Blank1
        '
        Me.lbl_Sel_Blank1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Sel_Blank1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sel_Blank1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lbl_Sel_Blank1.Location = New System.Drawing.Point(3, 340)
        Me.lbl_Sel_Blank1.Name = "lbl_Sel_Blank1"
        Me.lbl_Sel_Blank1.Size = New System.Drawing.Size(355, 23)
        Me.lbl_Sel_Blank1.TabIndex = 2
        Me.lbl_Sel_Blank1.Text = "Start from scratch and build a Blank Window"
        Me.lbl_Sel_Blank1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Sel_Blank2
        '
        Me.lbl_Sel_Blank2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sel_Blank2.Location = New System.Drawing.Point(52, 413)
        Me.lbl_Sel_Blank2.Name = "lbl_Sel_Blank2"
        Me.lbl_Sel_Blank2.Size = New System.Drawing.Size(259, 93)
        Me.lbl_Sel_Blank2.TabIndex = 1
        Me.lbl_Sel_Blank2.Text = "Create a new Elastic Window, where the initial tabs and fields are optional"
        Me.lbl_Sel_Blank2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_EW_Blank
        '
        Me.btn_EW_Blank.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EW_Blank.BackColor = System.Drawing.Color.FromArgb(CType(CType(157, Byte), Integer), CType(CType(165, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.btn_EW_Blank.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EW_Blank.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EW_Blank.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_EW_Blank.Location = New System.Drawing.Point(24, 632)
        Me.btn_EW_Blank.Name = "btn_EW_Blank"
        Me.btn_EW_Blank.Size = New System.Drawing.Size(320, 51)
        Me.btn_EW_Blank.TabIndex = 0
        Me.btn_EW_Blank.Text = "Switch to Blank Window"
        Me.btn_EW_Blank.UseVisualStyleBackColor = False
        '
        'pnl_Sel_Library
        '
        Me.pnl_Sel_Library.Controls.Add(Me.pic_Sel_Library)
        Me.pnl_Sel_Library.Controls.Add(Me.lbl_Sel_Library1)
        Me.pnl_Sel_Library.Controls.Add(Me.lbl_Sel_Library2)
        Me.pnl_Sel_Library.Controls.Add(Me.btn_EW_Library)
        Me.pnl_Sel_Library.Location = New System.Drawing.Point(476, 79)
        Me.pnl_Sel_Library.Name = "pnl_Sel_Library"
        Me.pnl_Sel_Library.Size = New System.Drawing.Size(362, 696)
        Me.pnl_Sel_Library.TabIndex = 0
        '
        'pic_Sel_Library
        '
        Me.pic_Sel_Library.BackgroundImage = ImageResources.EW_Library
        Me.pic_Sel_Library.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.pic_Sel_Library.Location = New System.Drawing.Point(14, 14)
        Me.pic_Sel_Library.Name = "pic_Sel_Library"
        Me.pic_Sel_Library.Size = New System.Drawing.Size(332, 292)
        Me.pic_Sel_Library.TabIndex = 3
        Me.pic_Sel_Library.TabStop = False
        '
        'lbl_Sel_Library1
        '
        Me.lbl_Sel_Library1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_Sel_Library1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sel_Library1.ForeColor = System.Drawing.SystemColors.MenuHighlight
        Me.lbl_Sel_Library1.Location = New System.Drawing.Point(3, 340)
        Me.lbl_Sel_Library1.Name = "lbl_Sel_Library1"
        Me.lbl_Sel_Library1.Size = New System.Drawing.Size(356, 23)
        Me.lbl_Sel_Library1.TabIndex = 2
        Me.lbl_Sel_Library1.Text = "Select from a Pre-Built Elastic Window"
        Me.lbl_Sel_Library1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_Sel_Library2
        '
        Me.lbl_Sel_Library2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sel_Library2.Location = New System.Drawing.Point(47, 411)
        Me.lbl_Sel_Library2.Name = "lbl_Sel_Library2"
        Me.lbl_Sel_Library2.Size = New System.Drawing.Size(259, 93)
        Me.lbl_Sel_Library2.TabIndex = 1
        Me.lbl_Sel_Library2.Text = "Take a look at our library of pre-made Elastic Windows and find what you are looki" & _
            "ng for."
        Me.lbl_Sel_Library2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_EW_Library
        '
        Me.btn_EW_Library.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_EW_Library.BackColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(121, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btn_EW_Library.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_EW_Library.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_EW_Library.ForeColor = System.Drawing.SystemColors.ButtonFace
        Me.btn_EW_Library.Location = New System.Drawing.Point(24, 632)
        Me.btn_EW_Library.Name = "btn_EW_Library"
        Me.btn_EW_Library.Size = New System.Drawing.Size(316, 51)
        Me.btn_EW_Library.TabIndex = 0
        Me.btn_EW_Library.Text = "Switch to Library Window"
        Me.btn_EW_Library.UseVisualStyleBackColor = False
        '
        'ToolTip1
        '
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'btnEDT_CreateElasticWindow
        '
        Me.btnEDT_CreateElasticWindow.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEDT_CreateElasticWindow.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEDT_CreateElasticWindow.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnEDT_CreateElasticWindow.Image = CType(resources.GetObject("btnEDT_CreateElasticWindow.Image"), System.Drawing.Image)
        Me.btnEDT_CreateElasticWindow.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEDT_CreateElasticWindow.Location = New System.Drawing.Point(3, 0)
        Me.btnEDT_CreateElasticWindow.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.btnEDT_CreateElasticWindow.Name = "btnEDT_CreateElasticWindow"
        Me.btnEDT_CreateElasticWindow.Size = New System.Drawing.Size(63, 94)
        Me.btnEDT_CreateElasticWindow.TabIndex = 0
        Me.btnEDT_CreateElasticWindow.Text = "Create"
        Me.btnEDT_CreateElasticWindow.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEDT_CreateElasticWindow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnEDT_CreateElasticWindow, resources.GetString("btnEDT_CreateElasticWindow.ToolTip"))
        Me.btnEDT_CreateElasticWindow.UseVisualStyleBackColor = False
        '
        'btnEDT_SaveChanges
        '
        Me.btnEDT_SaveChanges.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEDT_SaveChanges.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEDT_SaveChanges.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnEDT_SaveChanges.Image = ImageResources.EW_R_save_elastic_window_42x42
        Me.btnEDT_SaveChanges.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEDT_SaveChanges.Location = New System.Drawing.Point(72, 0)
        Me.btnEDT_SaveChanges.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.btnEDT_SaveChanges.Name = "btnEDT_SaveChanges"
        Me.btnEDT_SaveChanges.Size = New System.Drawing.Size(71, 94)
        Me.btnEDT_SaveChanges.TabIndex = 1
        Me.btnEDT_SaveChanges.Text = "Save"
        Me.btnEDT_SaveChanges.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEDT_SaveChanges.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnEDT_SaveChanges, "Save new or changed Elastic Window, and if applicable directly open at edit mode." &
        "")
        Me.btnEDT_SaveChanges.UseVisualStyleBackColor = False
        '
        'btnEDT_ShowSQL
        '
        Me.btnEDT_ShowSQL.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEDT_ShowSQL.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEDT_ShowSQL.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnEDT_ShowSQL.Image = CType(resources.GetObject("btnEDT_ShowSQL.Image"), System.Drawing.Image)
        Me.btnEDT_ShowSQL.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEDT_ShowSQL.Location = New System.Drawing.Point(149, 0)
        Me.btnEDT_ShowSQL.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.btnEDT_ShowSQL.Name = "btnEDT_ShowSQL"
        Me.btnEDT_ShowSQL.Size = New System.Drawing.Size(71, 94)
        Me.btnEDT_ShowSQL.TabIndex = 4
        Me.btnEDT_ShowSQL.Text = "ShowSQL"
        Me.btnEDT_ShowSQL.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEDT_ShowSQL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnEDT_ShowSQL, "This window displays all tables and its weight that were affected by this window." &
        " Additionally represents the PPs.dbo.SDW information.")
        Me.btnEDT_ShowSQL.UseVisualStyleBackColor = False
        '
        'btnEDT_Remove
        '
        Me.btnEDT_Remove.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEDT_Remove.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEDT_Remove.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnEDT_Remove.Image = ImageResources.EW_R_delete_elastic_window_42x42
        Me.btnEDT_Remove.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEDT_Remove.Location = New System.Drawing.Point(224, 1)
        Me.btnEDT_Remove.Margin = New System.Windows.Forms.Padding(1)
        Me.btnEDT_Remove.Name = "btnEDT_Remove"
        Me.btnEDT_Remove.Size = New System.Drawing.Size(71, 94)
        Me.btnEDT_Remove.TabIndex = 4
        Me.btnEDT_Remove.Text = "Remove"
        Me.btnEDT_Remove.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEDT_Remove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnEDT_Remove, "Removes the Elastic Window (Tab) from the Database and the program")
        Me.btnEDT_Remove.UseVisualStyleBackColor = False
        '
        'btnEDT_Edit
        '
        Me.btnEDT_Edit.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEDT_Edit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEDT_Edit.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnEDT_Edit.Image = ImageResources.EW_R_edit_elastic_window_42x42
        Me.btnEDT_Edit.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEDT_Edit.Location = New System.Drawing.Point(297, 1)
        Me.btnEDT_Edit.Margin = New System.Windows.Forms.Padding(1)
        Me.btnEDT_Edit.Name = "btnEDT_Edit"
        Me.btnEDT_Edit.Size = New System.Drawing.Size(71, 94)
        Me.btnEDT_Edit.TabIndex = 2
        Me.btnEDT_Edit.Text = "Edit"
        Me.btnEDT_Edit.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEDT_Edit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnEDT_Edit, "Edit Elastic Window")
        Me.btnEDT_Edit.UseVisualStyleBackColor = False
        '
        'btnEDT_Refresh
        '
        Me.btnEDT_Refresh.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEDT_Refresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEDT_Refresh.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnEDT_Refresh.Image = ImageResources.EW_R_refresh_elastic_window_42x42
        Me.btnEDT_Refresh.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEDT_Refresh.Location = New System.Drawing.Point(370, 1)
        Me.btnEDT_Refresh.Margin = New System.Windows.Forms.Padding(1)
        Me.btnEDT_Refresh.Name = "btnEDT_Refresh"
        Me.btnEDT_Refresh.Size = New System.Drawing.Size(71, 94)
        Me.btnEDT_Refresh.TabIndex = 5
        Me.btnEDT_Refresh.Text = "Refresh"
        Me.btnEDT_Refresh.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEDT_Refresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnEDT_Refresh, "This refreshes the list of all Elastic Windows. When saving or modifing this list" &
        " is affected. Use this as an alternative.")
        Me.btnEDT_Refresh.UseVisualStyleBackColor = False
        '
        'btnEDT_Cancel
        '
        Me.btnEDT_Cancel.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnEDT_Cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnEDT_Cancel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnEDT_Cancel.Image = ImageResources.EW_R_cancel_window_42x42
        Me.btnEDT_Cancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnEDT_Cancel.Location = New System.Drawing.Point(443, 1)
        Me.btnEDT_Cancel.Margin = New System.Windows.Forms.Padding(1)
        Me.btnEDT_Cancel.Name = "btnEDT_Cancel"
        Me.btnEDT_Cancel.Size = New System.Drawing.Size(71, 94)
        Me.btnEDT_Cancel.TabIndex = 3
        Me.btnEDT_Cancel.Text = "Cancel"
        Me.btnEDT_Cancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnEDT_Cancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnEDT_Cancel, "A way to close the ELastic Window edit mode. It is important that it shows differe" &
        "nt while working in the Edit Window or Designer in different modes.")
        Me.btnEDT_Cancel.UseVisualStyleBackColor = False
        '
        'btnResetPosition
        '
        Me.btnResetPosition.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.btnResetPosition.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.btnResetPosition.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.btnResetPosition.Image = ImageResources.EW_R_cancel_window_42x42
        Me.btnResetPosition.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnResetPosition.Location = New System.Drawing.Point(516, 1)
        Me.btnResetPosition.Margin = New System.Windows.Forms.Padding(1)
        Me.btnResetPosition.Name = "btnResetPosition"
        Me.btnResetPosition.Size = New System.Drawing.Size(71, 94)
        Me.btnResetPosition.TabIndex = 6
        Me.btnResetPosition.Text = "Reset"
        Me.btnResetPosition.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnResetPosition.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolTip1.SetToolTip(Me.btnResetPosition, "A way to close the ELastic Window edit mode. It is important that it shows differe" &
        "nt while working in the Edit Window or Designer in different modes.")
        Me.btnResetPosition.UseVisualStyleBackColor = False
        '
        'FlowLayoutPanel4
        '
        Me.FlowLayoutPanel4.Controls.Add(Me.btnEDT_CreateElasticWindow)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnEDT_SaveChanges)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnEDT_ShowSQL)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnEDT_Remove)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnEDT_Edit)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnEDT_Refresh)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnEDT_Cancel)
        Me.FlowLayoutPanel4.Controls.Add(Me.btnResetPosition)
        Me.FlowLayoutPanel4.Location = New System.Drawing.Point(463, 0)
        Me.FlowLayoutPanel4.Margin = New System.Windows.Forms.Padding(3, 0, 3, 3)
        Me.FlowLayoutPanel4.Name = "FlowLayoutPanel4"
        Me.FlowLayoutPanel4.Size = New System.Drawing.Size(982, 132)
        Me.FlowLayoutPanel4.TabIndex = 109
        Me.FlowLayoutPanel4.Visible = False
        '
        'picHelp
        '
        Me.picHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picHelp.BackgroundImage = ImageResources.HelpImage
        Me.picHelp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.picHelp.Location = New System.Drawing.Point(1478, 4)
        Me.picHelp.Name = "picHelp"
        Me.picHelp.Size = New System.Drawing.Size(20, 23)
        Me.picHelp.TabIndex = 110
        Me.picHelp.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = ImageResources.AboutBox
        Me.PictureBox1.Location = New System.Drawing.Point(167, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(229, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 100
        Me.PictureBox1.TabStop = False
        '
        'ControlDesignerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(1509, 1031)
        Me.Controls.Add(Me.pnl_ED_Designer)
        Me.Controls.Add(Me.picHelp)
        Me.Controls.Add(Me.FlowLayoutPanel1)
        Me.Controls.Add(Me.FlowLayoutPanel2)
        Me.Controls.Add(Me.pnl_ED_SelectNew)
        Me.Controls.Add(Me.pnl_ED_Start)
        Me.Controls.Add(Me.lblFields)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pnl_ED_Library)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblMenuIndicator)
        Me.Controls.Add(Me.FlowLayoutPanel4)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmElasticDesigner"
        Me.Text = "frmMain"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer4.Panel1.ResumeLayout(False)
        Me.SplitContainer4.Panel2.ResumeLayout(False)
        Me.SplitContainer4.Panel2.PerformLayout()
        CType(Me.SplitContainer4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer4.ResumeLayout(False)
        Me.pnlDrawing.ResumeLayout(False)
        Me.pnlDrawing.PerformLayout()
        Me.tabControlDemo.ResumeLayout(False)
        Me.tabDesigner.ResumeLayout(False)
        Me.tabDesigner.PerformLayout()
        Me.grpGPWindowFields.ResumeLayout(False)
        Me.grpGPWindowFields.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.FlowLayoutPanel2.ResumeLayout(False)
        Me.FlowLayoutPanel1.ResumeLayout(False)
        Me.pnl_ED_SelectNew.ResumeLayout(False)
        Me.pnl_ED_SelectNew.PerformLayout()
        Me.flpGPModules.ResumeLayout(False)
        Me.pnl_ED_Designer.ResumeLayout(False)
        Me.pnl_ED_Library.ResumeLayout(False)
        Me.pnl_ED_Library.PerformLayout()
        Me.FlowLayoutPanel3.ResumeLayout(False)
        Me.pnl_ED_Start.ResumeLayout(False)
        Me.pnl_Sel_EditWindow.ResumeLayout(False)
        CType(Me.pic_Sel_EditWindow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Sel_Blank.ResumeLayout(False)
        CType(Me.pic_Sel_Blank, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_Sel_Library.ResumeLayout(False)
        CType(Me.pic_Sel_Library, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FlowLayoutPanel4.ResumeLayout(False)
        CType(Me.picHelp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
