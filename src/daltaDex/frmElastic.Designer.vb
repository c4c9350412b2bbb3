Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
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
        Me.components = New System.ComponentModel.Container()
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("1", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("Table")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("BALANCE")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("CUSTNMBR")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmElastic))
        Me.toolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.advTabControl = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ilTabImages = New System.Windows.Forms.ImageList(Me.components)
        Me.tmrWindows = New System.Windows.Forms.Timer(Me.components)
        Me.LinkVelveTia = New System.Windows.Forms.LinkLabel()
        Me.pSettings = New System.Windows.Forms.PictureBox()
        Me.pDisconnect = New System.Windows.Forms.PictureBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lElasticStatus = New System.Windows.Forms.Label()
        Me.tmrBlink = New System.Windows.Forms.Timer(Me.components)
        Me.elasticMessage = New System.Windows.Forms.Label()
        Me.lblChanged = New System.Windows.Forms.Label()
        Me.btnDetails = New System.Windows.Forms.Button()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.btnConfig = New System.Windows.Forms.Button()
        Me.lstSpecs = New System.Windows.Forms.ListView()
        Me.colDescription = New System.Windows.Forms.ColumnHeader()
        Me.colValue = New System.Windows.Forms.ColumnHeader()
        Me.btnEdit = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.pValidate = New System.Windows.Forms.PictureBox()
        Me.picHelp_Elastic = New System.Windows.Forms.PictureBox()
        Me.pChanged = New System.Windows.Forms.PictureBox()
        Me.advTabControl.SuspendLayout()
        CType(Me.pSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pDisconnect, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pValidate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHelp_Elastic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pChanged, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'toolTip
        '
        Me.toolTip.ShowAlways = True
        Me.toolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.toolTip.ToolTipTitle = "VelveTia"
        '
        'advTabControl
        '
        Me.advTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.advTabControl.Controls.Add(Me.TabPage1)
        Me.advTabControl.Controls.Add(Me.TabPage2)
        Me.advTabControl.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.advTabControl.ImageList = Me.ilTabImages
        Me.advTabControl.Location = New System.Drawing.Point(2, 84)
        Me.advTabControl.Name = "advTabControl"
        Me.advTabControl.SelectedIndex = 0
        Me.advTabControl.Size = New System.Drawing.Size(212, 348)
        Me.advTabControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(204, 318)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 29)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(204, 315)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'ilTabImages
        '
        Me.ilTabImages.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ilTabImages.ImageSize = New System.Drawing.Size(16, 16)
        Me.ilTabImages.TransparentColor = System.Drawing.Color.Transparent
        '
        'tmrWindows
        '
        Me.tmrWindows.Enabled = True
        '
        'LinkVelveTia
        '
        Me.LinkVelveTia.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LinkVelveTia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkVelveTia.BackColor = System.Drawing.Color.Transparent
        Me.LinkVelveTia.Font = New System.Drawing.Font("Verdana", 6.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkVelveTia.ForeColor = System.Drawing.Color.Black
        Me.LinkVelveTia.LinkColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.LinkVelveTia.Location = New System.Drawing.Point(126, 441)
        Me.LinkVelveTia.Name = "LinkVelveTia"
        Me.LinkVelveTia.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LinkVelveTia.Size = New System.Drawing.Size(70, 14)
        Me.LinkVelveTia.TabIndex = 2
        Me.LinkVelveTia.TabStop = True
        Me.LinkVelveTia.Text = "VelveTia"
        Me.toolTip.SetToolTip(Me.LinkVelveTia, "Click to Visit VelveTia Website")
        Me.LinkVelveTia.VisitedLinkColor = System.Drawing.Color.Black
        '
        'pSettings
        '
        Me.pSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pSettings.BackColor = System.Drawing.Color.Transparent
        Me.pSettings.Image = Global.App.ImageResources.Settings
        Me.pSettings.Location = New System.Drawing.Point(2, 439)
        Me.pSettings.Name = "pSettings"
        Me.pSettings.Size = New System.Drawing.Size(18, 18)
        Me.pSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pSettings.TabIndex = 3
        Me.pSettings.TabStop = False
        Me.toolTip.SetToolTip(Me.pSettings, "ContextMenu")
        '
        'pDisconnect
        '
        Me.pDisconnect.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pDisconnect.BackColor = System.Drawing.Color.Transparent
        Me.pDisconnect.Image = Global.App.ImageResources.tab_icon_link
        Me.pDisconnect.InitialImage = Nothing
        Me.pDisconnect.Location = New System.Drawing.Point(22, 439)
        Me.pDisconnect.Name = "pDisconnect"
        Me.pDisconnect.Size = New System.Drawing.Size(18, 18)
        Me.pDisconnect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pDisconnect.TabIndex = 4
        Me.pDisconnect.TabStop = False
        Me.toolTip.SetToolTip(Me.pDisconnect, "Dock/Undock the Screen")
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(147, 84)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(81, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Auto Search"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lElasticStatus
        '
        Me.lElasticStatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lElasticStatus.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lElasticStatus.Location = New System.Drawing.Point(63, 440)
        Me.lElasticStatus.Name = "lElasticStatus"
        Me.lElasticStatus.Size = New System.Drawing.Size(70, 16)
        Me.lElasticStatus.TabIndex = 6
        Me.lElasticStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrBlink
        '
        Me.tmrBlink.Interval = 500000
        '
        'elasticMessage
        '
        Me.elasticMessage.BackColor = System.Drawing.Color.White
        Me.elasticMessage.Font = New System.Drawing.Font("Verdana", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.elasticMessage.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.elasticMessage.Location = New System.Drawing.Point(36, 227)
        Me.elasticMessage.Name = "elasticMessage"
        Me.elasticMessage.Size = New System.Drawing.Size(167, 81)
        Me.elasticMessage.TabIndex = 7
        Me.elasticMessage.Text = "Connect..."
        Me.elasticMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.elasticMessage.Visible = False
        '
        'lblChanged
        '
        Me.lblChanged.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblChanged.BackColor = System.Drawing.Color.Transparent
        Me.lblChanged.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblChanged.ForeColor = System.Drawing.Color.Firebrick
        Me.lblChanged.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblChanged.Location = New System.Drawing.Point(63, 435)
        Me.lblChanged.Margin = New System.Windows.Forms.Padding(0)
        Me.lblChanged.Name = "lblChanged"
        Me.lblChanged.Size = New System.Drawing.Size(15, 17)
        Me.lblChanged.TabIndex = 8
        Me.lblChanged.Text = "*"
        Me.lblChanged.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnDetails
        '
        Me.btnDetails.BackColor = System.Drawing.SystemColors.Control
        Me.btnDetails.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDetails.Image = Global.App.ImageResources.iconConfig
        Me.btnDetails.Location = New System.Drawing.Point(0, 0)
        Me.btnDetails.Name = "btnDetails"
        Me.btnDetails.Size = New System.Drawing.Size(75, 23)
        Me.btnDetails.TabIndex = 9
        Me.btnDetails.Text = "&Form"
        Me.btnDetails.UseVisualStyleBackColor = False
        '
        'btnGrid
        '
        Me.btnGrid.BackColor = System.Drawing.SystemColors.Control
        Me.btnGrid.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnGrid.Image = Global.App.ImageResources.excel_file
        Me.btnGrid.Location = New System.Drawing.Point(64, 0)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(75, 23)
        Me.btnGrid.TabIndex = 10
        Me.btnGrid.Text = "&Grid"
        Me.btnGrid.UseVisualStyleBackColor = False
        '
        'btnConfig
        '
        Me.btnConfig.BackColor = System.Drawing.SystemColors.Control
        Me.btnConfig.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnConfig.Image = Global.App.ImageResources.iconForm
        Me.btnConfig.Location = New System.Drawing.Point(128, 0)
        Me.btnConfig.Name = "btnConfig"
        Me.btnConfig.Size = New System.Drawing.Size(75, 23)
        Me.btnConfig.TabIndex = 11
        Me.btnConfig.Text = "&Config"
        Me.btnConfig.UseVisualStyleBackColor = False
        '
        'lstSpecs
        '
        Me.lstSpecs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSpecs.BackColor = System.Drawing.SystemColors.Menu
        Me.lstSpecs.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lstSpecs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDescription, Me.colValue})
        Me.lstSpecs.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ListViewGroup3.Header = "1"
        ListViewGroup3.Name = "ListViewGroup1"
        Me.lstSpecs.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup3})
        Me.lstSpecs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstSpecs.HideSelection = False
        ListViewItem1.Group = ListViewGroup3
        ListViewItem2.Group = ListViewGroup3
        ListViewItem3.Group = ListViewGroup3
        Me.lstSpecs.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem2, ListViewItem3})
        Me.lstSpecs.Location = New System.Drawing.Point(22, 29)
        Me.lstSpecs.Name = "lstSpecs"
        Me.lstSpecs.Size = New System.Drawing.Size(192, 49)
        Me.lstSpecs.TabIndex = 12
        Me.lstSpecs.UseCompatibleStateImageBehavior = False
        Me.lstSpecs.View = System.Windows.Forms.View.Details
        Me.lstSpecs.Visible = False
        '
        'colDescription
        '
        Me.colDescription.Text = "Table"
        Me.colDescription.Width = 80
        '
        'colValue
        '
        Me.colValue.Width = 220
        '
        'btnEdit
        '
        Me.btnEdit.BackColor = System.Drawing.SystemColors.Control
        Me.btnEdit.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEdit.Image = Global.App.ImageResources.iconNotebook
        Me.btnEdit.Location = New System.Drawing.Point(192, 0)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(75, 23)
        Me.btnEdit.TabIndex = 13
        Me.btnEdit.Text = "&Edit"
        Me.btnEdit.UseVisualStyleBackColor = False
        Me.btnEdit.Visible = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.SystemColors.Control
        Me.btnDelete.Font = New System.Drawing.Font("Verdana", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.Image = Global.App.ImageResources.iconArrow
        Me.btnDelete.Location = New System.Drawing.Point(256, 0)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 14
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.UseVisualStyleBackColor = False
        Me.btnDelete.Visible = False
        '
        'pValidate
        '
        Me.pValidate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pValidate.BackColor = System.Drawing.Color.Transparent
        Me.pValidate.Image = Global.App.ImageResources.tab_page_tick
        Me.pValidate.InitialImage = Nothing
        Me.pValidate.Location = New System.Drawing.Point(42, 439)
        Me.pValidate.Name = "pValidate"
        Me.pValidate.Size = New System.Drawing.Size(18, 18)
        Me.pValidate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pValidate.TabIndex = 15
        Me.pValidate.TabStop = False
        Me.toolTip.SetToolTip(Me.pValidate, "Validate Notes")
        Me.pValidate.Visible = False
        '
        'picHelp_Elastic
        '
        Me.picHelp_Elastic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picHelp_Elastic.Image = Global.App.ImageResources.HelpImage
        Me.picHelp_Elastic.Location = New System.Drawing.Point(116, 440)
        Me.picHelp_Elastic.Name = "picHelp_Elastic"
        Me.picHelp_Elastic.Size = New System.Drawing.Size(18, 18)
        Me.picHelp_Elastic.TabIndex = 99
        Me.picHelp_Elastic.TabStop = False
        '
        'pChanged
        '
        Me.pChanged.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pChanged.BackColor = System.Drawing.Color.Transparent
        Me.pChanged.Image = Global.App.ImageResources.tab_action_save
        Me.pChanged.InitialImage = Nothing
        Me.pChanged.Location = New System.Drawing.Point(196, 439)
        Me.pChanged.Name = "pChanged"
        Me.pChanged.Size = New System.Drawing.Size(18, 18)
        Me.pChanged.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pChanged.TabIndex = 100
        Me.pChanged.TabStop = False
        Me.toolTip.SetToolTip(Me.pChanged, "Element Saved")
        Me.pChanged.Visible = False
        '
        'frmElastic
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.DexDefaultColorsProvider.SetAutoSetDexColors(Me, False)
        Me.ClientSize = New System.Drawing.Size(214, 458)
        Me.Controls.Add(Me.pChanged)
        Me.Controls.Add(Me.picHelp_Elastic)
        Me.Controls.Add(Me.pValidate)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.LinkVelveTia)
        Me.Controls.Add(Me.lblChanged)
        Me.Controls.Add(Me.lstSpecs)
        Me.Controls.Add(Me.btnConfig)
        Me.Controls.Add(Me.btnGrid)
        Me.Controls.Add(Me.btnDetails)
        Me.Controls.Add(Me.elasticMessage)
        Me.Controls.Add(Me.pDisconnect)
        Me.Controls.Add(Me.pSettings)
        Me.Controls.Add(Me.advTabControl)
        Me.Controls.Add(Me.lElasticStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmElastic"
        Me.ShowInTaskbar = False
        Me.StatusArea = False
        Me.Text = "frmElastic"
        Me.advTabControl.ResumeLayout(False)
        CType(Me.pSettings, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pDisconnect, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pValidate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHelp_Elastic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pChanged, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents tmrWindows As System.Windows.Forms.Timer
    Friend WithEvents advTabControl As System.Windows.Forms.TabControl
    Friend WithEvents LinkVelveTia As System.Windows.Forms.LinkLabel
    Friend WithEvents pSettings As System.Windows.Forms.PictureBox
    Friend WithEvents pDisconnect As System.Windows.Forms.PictureBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents lElasticStatus As System.Windows.Forms.Label
    Friend WithEvents tmrBlink As System.Windows.Forms.Timer
    Friend WithEvents elasticMessage As System.Windows.Forms.Label
    Friend WithEvents lblChanged As System.Windows.Forms.Label
    Friend WithEvents btnDetails As System.Windows.Forms.Button
    Friend WithEvents btnGrid As System.Windows.Forms.Button
    Friend WithEvents btnConfig As System.Windows.Forms.Button
    Friend WithEvents lstSpecs As System.Windows.Forms.ListView
    Friend WithEvents colDescription As System.Windows.Forms.ColumnHeader
    Friend WithEvents colValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents btnEdit As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents pValidate As System.Windows.Forms.PictureBox
    Friend WithEvents picHelp_Elastic As System.Windows.Forms.PictureBox
    Friend WithEvents ilTabImages As System.Windows.Forms.ImageList
    Friend WithEvents pChanged As System.Windows.Forms.PictureBox
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
End Class
End Namespace
