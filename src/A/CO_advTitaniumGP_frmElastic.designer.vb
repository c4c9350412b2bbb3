Namespace A
Partial Class CO_advTitaniumGP_frmElastic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.

#Region " CO_InitializeComponent "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub CO_InitializeComponent()
        Dim CO_resources As System.ComponentModel.ComponentResourceManager = Nothing
        Dim CO_gerencGroup As System.Windows.Forms.ListViewGroup = Nothing
        Dim CO_SQLQueryItem As System.Windows.Forms.ListViewItem = Nothing
        Dim CO_execStatementItem As System.Windows.Forms.ListViewItem = Nothing
        Dim CO_giPeriodItem As System.Windows.Forms.ListViewItem = Nothing
        Try
            Me.CO_components = New System.ComponentModel.Container
            CO_resources = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmElastic))
            CO_gerencGroup = New System.Windows.Forms.ListViewGroup(Global.My.Resources.CO_advTitaniumGP_frmElastic.CO_adv_rm00099, System.Windows.Forms.HorizontalAlignment.Left)
            CO_SQLQueryItem = New System.Windows.Forms.ListViewItem(Global.My.Resources.CO_advTitaniumGP_frmElastic.CO_adv_rm00435)
            CO_execStatementItem = New System.Windows.Forms.ListViewItem(Global.My.Resources.CO_advTitaniumGP_frmElastic.CO_adv_rm00450)
            CO_giPeriodItem = New System.Windows.Forms.ListViewItem(Global.My.Resources.CO_advTitaniumGP_frmElastic.CO_adv_rm00459)
            Me.CO_advTabControl = New System.Windows.Forms.TabControl
            Me.CO_TabPage1 = New System.Windows.Forms.TabPage
            Me.CO_TabPage2 = New System.Windows.Forms.TabPage
            Me.CO_tmrWindows = New System.Windows.Forms.Timer(CO_components)
            Me.CO_LinkVelveTia = New System.Windows.Forms.LinkLabel
            Me.CO_pSettings = New System.Windows.Forms.PictureBox
            Me.CO_pDisconnect = New System.Windows.Forms.PictureBox
            Me.CO_CheckBox1 = New System.Windows.Forms.CheckBox
            Me.CO_lElasticStatus = New System.Windows.Forms.Label
            Me.CO_tmrBlink = New System.Windows.Forms.Timer(CO_components)
            Me.CO_elasticMessage = New System.Windows.Forms.Label
            Me.CO_lblChanged = New System.Windows.Forms.Label
            Me.CO_btnDetails = New System.Windows.Forms.Button
            Me.CO_btnGrid = New System.Windows.Forms.Button
            Me.CO_btnConfig = New System.Windows.Forms.Button
            Me.CO_lstSpecs = New System.Windows.Forms.ListView
            Me.CO_colDescription = New System.Windows.Forms.ColumnHeader
            Me.CO_colValue = New System.Windows.Forms.ColumnHeader
            Me.CO_btnEdit = New System.Windows.Forms.Button
            Me.CO_btnDelete = New System.Windows.Forms.Button
            Me.CO_pValidate = New System.Windows.Forms.PictureBox
            Me.CO_advTabControl.SuspendLayout()
            CType(Me.CO_pSettings, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CO_pDisconnect, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.CO_pValidate, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            ' toolTip
            '
            Me.toolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
            Me.toolTip.ToolTipTitle = ""
            '
            ' CO_advTabControl
            '
            Me.CO_advTabControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.CO_advTabControl.Controls.Add(Me.CO_TabPage1)
            Me.CO_advTabControl.Controls.Add(Me.CO_TabPage2)
            Me.CO_advTabControl.Location = New System.Drawing.Point(6, 468)
            Me.CO_advTabControl.Name = "CO_advTabControl"
            Me.CO_advTabControl.SelectedIndex = 0
            Me.CO_advTabControl.Size = New System.Drawing.Size(672, 196)
            Me.CO_advTabControl.TabIndex = 0
            '
            ' CO_TabPage1
            '
            Me.CO_TabPage1.Location = New System.Drawing.Point(4, 22)
            Me.CO_TabPage1.Name = "CO_TabPage1"
            Me.CO_TabPage1.Padding = New System.Windows.Forms.Padding(3)
            Me.CO_TabPage1.Size = New System.Drawing.Size(664, 170)
            Me.CO_TabPage1.TabIndex = 0
            Me.CO_TabPage1.Text = "CO_TabPage1"
            Me.CO_TabPage1.UseVisualStyleBackColor = True
            '
            ' CO_TabPage2
            '
            Me.CO_TabPage2.Location = New System.Drawing.Point(4, 22)
            Me.CO_TabPage2.Name = "CO_TabPage2"
            Me.CO_TabPage2.Padding = New System.Windows.Forms.Padding(3)
            Me.CO_TabPage2.Size = New System.Drawing.Size(664, 170)
            Me.CO_TabPage2.TabIndex = 1
            Me.CO_TabPage2.Text = "CO_TabPage2"
            Me.CO_TabPage2.UseVisualStyleBackColor = True
            '
            ' CO_tmrWindows
            '
            Me.CO_tmrWindows.Enabled = True
            '
            ' CO_LinkVelveTia
            '
            Me.CO_LinkVelveTia.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer), CType(CType(96, Byte), Integer))
            Me.CO_LinkVelveTia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.CO_LinkVelveTia.BackColor = System.Drawing.Color.Transparent
            Me.CO_LinkVelveTia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_LinkVelveTia.ForeColor = System.Drawing.Color.Black
            Me.CO_LinkVelveTia.LinkColor = System.Drawing.SystemColors.ActiveCaptionText
            Me.CO_LinkVelveTia.Location = New System.Drawing.Point(484, 668)
            Me.CO_LinkVelveTia.Name = "CO_LinkVelveTia"
            Me.CO_LinkVelveTia.RightToLeft = System.Windows.Forms.RightToLeft.No
            Me.CO_LinkVelveTia.Size = New System.Drawing.Size(190, 18)
            Me.CO_LinkVelveTia.TabIndex = 6
            Me.CO_LinkVelveTia.TabStop = True
            Me.CO_LinkVelveTia.Text = ""
            Me.toolTip.SetToolTip(Me.CO_LinkVelveTia, "www.vendor.example")
            Me.CO_LinkVelveTia.VisitedLinkColor = System.Drawing.Color.Black
            '
            ' CO_pSettings
            '
            Me.CO_pSettings.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_pSettings.BackColor = System.Drawing.Color.Transparent
            Me.CO_pSettings.Image = CType(CO_resources.GetObject("CO_pSettings.Image"), System.Drawing.Image)
            Me.CO_pSettings.Location = New System.Drawing.Point(612, 17)
            Me.CO_pSettings.Name = "CO_pSettings"
            Me.CO_pSettings.Size = New System.Drawing.Size(57, 52)
            Me.CO_pSettings.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Me.CO_pSettings.TabIndex = 4
            Me.CO_pSettings.TabStop = False
            Me.toolTip.SetToolTip(Me.CO_pSettings, "Settings")
            '
            ' CO_pDisconnect
            '
            Me.CO_pDisconnect.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_pDisconnect.BackColor = System.Drawing.Color.Transparent
            Me.CO_pDisconnect.Image = Global.My.Resources.Resources.Field_Expansion
            Me.CO_pDisconnect.InitialImage = Nothing
            Me.CO_pDisconnect.Location = New System.Drawing.Point(612, 78)
            Me.CO_pDisconnect.Name = "CO_pDisconnect"
            Me.CO_pDisconnect.Size = New System.Drawing.Size(57, 48)
            Me.CO_pDisconnect.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Me.CO_pDisconnect.TabIndex = 8
            Me.CO_pDisconnect.TabStop = False
            Me.toolTip.SetToolTip(Me.CO_pDisconnect, "Disconnect Elastic")
            '
            ' CO_CheckBox1
            '
            Me.CO_CheckBox1.AutoSize = True
            Me.CO_CheckBox1.Location = New System.Drawing.Point(11, 501)
            Me.CO_CheckBox1.Name = "CO_CheckBox1"
            Me.CO_CheckBox1.Size = New System.Drawing.Size(15, 14)
            Me.CO_CheckBox1.TabIndex = 30
            Me.CO_CheckBox1.Text = "fghfjkgj"
            Me.CO_CheckBox1.UseVisualStyleBackColor = True
            '
            ' CO_lElasticStatus
            '
            Me.CO_lElasticStatus.Anchor = System.Windows.Forms.AnchorStyles.Bottom
            Me.CO_lElasticStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_lElasticStatus.Location = New System.Drawing.Point(8, 425)
            Me.CO_lElasticStatus.Name = "CO_lElasticStatus"
            Me.CO_lElasticStatus.Size = New System.Drawing.Size(137, 37)
            Me.CO_lElasticStatus.TabIndex = 33
            Me.CO_lElasticStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            ' CO_tmrBlink
            '
            Me.CO_tmrBlink.Interval = 800
            '
            ' CO_elasticMessage
            '
            Me.CO_elasticMessage.BackColor = System.Drawing.Color.White
            Me.CO_elasticMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_elasticMessage.ForeColor = System.Drawing.SystemColors.AppWorkspace
            Me.CO_elasticMessage.Location = New System.Drawing.Point(7, 426)
            Me.CO_elasticMessage.Name = "CO_elasticMessage"
            Me.CO_elasticMessage.Size = New System.Drawing.Size(659, 36)
            Me.CO_elasticMessage.TabIndex = 36
            Me.CO_elasticMessage.Text = "Elastic is disconnected. For open it again, please close and open this window"
            Me.CO_elasticMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            Me.CO_elasticMessage.Visible = False
            '
            ' CO_lblChanged
            '
            Me.CO_lblChanged.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.CO_lblChanged.BackColor = System.Drawing.Color.Transparent
            Me.CO_lblChanged.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_lblChanged.ForeColor = System.Drawing.Color.Firebrick
            Me.CO_lblChanged.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
            Me.CO_lblChanged.Location = New System.Drawing.Point(4, 668)
            Me.CO_lblChanged.Margin = New System.Windows.Forms.Padding(0)
            Me.CO_lblChanged.Name = "CO_lblChanged"
            Me.CO_lblChanged.Size = New System.Drawing.Size(93, 18)
            Me.CO_lblChanged.TabIndex = 57
            Me.CO_lblChanged.Text = "(changed)"
            Me.CO_lblChanged.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
            '
            ' CO_btnDetails
            '
            Me.CO_btnDetails.BackColor = System.Drawing.SystemColors.Control
            Me.CO_btnDetails.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnDetails.Image = Global.My.Resources.Resources.iconConfig
            Me.CO_btnDetails.Location = New System.Drawing.Point(13, 281)
            Me.CO_btnDetails.Name = "CO_btnDetails"
            Me.CO_btnDetails.Size = New System.Drawing.Size(47, 134)
            Me.CO_btnDetails.TabIndex = 58
            Me.CO_btnDetails.Text = "Details"
            Me.CO_btnDetails.UseVisualStyleBackColor = True
            '
            ' CO_btnGrid
            '
            Me.CO_btnGrid.BackColor = System.Drawing.SystemColors.Control
            Me.CO_btnGrid.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnGrid.Image = Global.My.Resources.Resources.excel_file
            Me.CO_btnGrid.Location = New System.Drawing.Point(618, 281)
            Me.CO_btnGrid.Name = "CO_btnGrid"
            Me.CO_btnGrid.Size = New System.Drawing.Size(47, 134)
            Me.CO_btnGrid.TabIndex = 59
            Me.CO_btnGrid.Text = "Grid"
            Me.CO_btnGrid.UseVisualStyleBackColor = True
            '
            ' CO_btnConfig
            '
            Me.CO_btnConfig.BackColor = System.Drawing.SystemColors.Control
            Me.CO_btnConfig.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnConfig.Image = Global.My.Resources.Resources.iconForm
            Me.CO_btnConfig.Location = New System.Drawing.Point(559, 281)
            Me.CO_btnConfig.Name = "CO_btnConfig"
            Me.CO_btnConfig.Size = New System.Drawing.Size(47, 134)
            Me.CO_btnConfig.TabIndex = 60
            Me.CO_btnConfig.Text = "Config"
            Me.CO_btnConfig.UseVisualStyleBackColor = True
            '
            ' CO_lstSpecs
            '
            Me.CO_lstSpecs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
            Me.CO_lstSpecs.BackColor = System.Drawing.SystemColors.Menu
            Me.CO_lstSpecs.BorderStyle = System.Windows.Forms.BorderStyle.None
            Me.CO_lstSpecs.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CO_colDescription, Me.CO_colValue})
            Me.CO_lstSpecs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            CO_gerencGroup.Header = Global.My.Resources.CO_advTitaniumGP_frmElastic.CO_adv_rm00099
            CO_gerencGroup.Name = "CO_gerencGroup"
            Me.CO_lstSpecs.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {CO_gerencGroup})
            Me.CO_lstSpecs.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
            Me.CO_lstSpecs.HideSelection = False
            CO_SQLQueryItem.Group = CO_gerencGroup
            CO_execStatementItem.Group = CO_gerencGroup
            CO_giPeriodItem.Group = CO_gerencGroup
            Me.CO_lstSpecs.Items.AddRange(New System.Windows.Forms.ListViewItem() {CO_SQLQueryItem, CO_execStatementItem, CO_giPeriodItem})
            Me.CO_lstSpecs.Location = New System.Drawing.Point(8, 118)
            Me.CO_lstSpecs.Name = "CO_lstSpecs"
            Me.CO_lstSpecs.Size = New System.Drawing.Size(656, 137)
            Me.CO_lstSpecs.TabIndex = 61
            Me.CO_lstSpecs.UseCompatibleStateImageBehavior = False
            Me.CO_lstSpecs.View = System.Windows.Forms.View.Details
            Me.CO_lstSpecs.Visible = False
            '
            ' CO_colDescription
            '
            Me.CO_colDescription.Text = Global.My.Resources.CO_advTitaniumGP_frmElastic.CO_adv_rm00070
            Me.CO_colDescription.Width = 577
            '
            ' CO_colValue
            '
            Me.CO_colValue.Width = 75
            '
            ' CO_btnEdit
            '
            Me.CO_btnEdit.BackColor = System.Drawing.SystemColors.Control
            Me.CO_btnEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnEdit.Image = Global.My.Resources.Resources.iconNotebook
            Me.CO_btnEdit.Location = New System.Drawing.Point(234, 281)
            Me.CO_btnEdit.Name = "CO_btnEdit"
            Me.CO_btnEdit.Size = New System.Drawing.Size(114, 134)
            Me.CO_btnEdit.TabIndex = 62
            Me.CO_btnEdit.Text = "Edit Source"
            Me.CO_btnEdit.UseVisualStyleBackColor = True
            '
            ' CO_btnDelete
            '
            Me.CO_btnDelete.BackColor = System.Drawing.SystemColors.Control
            Me.CO_btnDelete.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            Me.CO_btnDelete.Image = Global.My.Resources.Resources.iconArrow
            Me.CO_btnDelete.Location = New System.Drawing.Point(358, 281)
            Me.CO_btnDelete.Name = "CO_btnDelete"
            Me.CO_btnDelete.Size = New System.Drawing.Size(202, 134)
            Me.CO_btnDelete.TabIndex = 63
            Me.CO_btnDelete.Text = "Delete from Elastic"
            Me.CO_btnDelete.UseVisualStyleBackColor = True
            '
            ' CO_pValidate
            '
            Me.CO_pValidate.Anchor = System.Windows.Forms.AnchorStyles.Top
            Me.CO_pValidate.BackColor = System.Drawing.Color.Transparent
            Me.CO_pValidate.Image = Global.My.Resources.Resources.tab_icon_accept
            Me.CO_pValidate.InitialImage = Nothing
            Me.CO_pValidate.Location = New System.Drawing.Point(613, 143)
            Me.CO_pValidate.Name = "CO_pValidate"
            Me.CO_pValidate.Size = New System.Drawing.Size(57, 50)
            Me.CO_pValidate.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
            Me.CO_pValidate.TabIndex = 64
            Me.CO_pValidate.TabStop = False
            Me.CO_pValidate.Visible = False
            '
            ' CO_advTitaniumGP_frmElastic
            '
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(686, 689)
            Me.ControlArea = False
            Me.Controls.Add(Me.CO_pValidate)
            Me.Controls.Add(Me.CO_btnDelete)
            Me.Controls.Add(Me.CO_btnEdit)
            Me.Controls.Add(Me.CO_LinkVelveTia)
            Me.Controls.Add(Me.CO_lblChanged)
            Me.Controls.Add(Me.CO_lstSpecs)
            Me.Controls.Add(Me.CO_btnConfig)
            Me.Controls.Add(Me.CO_btnGrid)
            Me.Controls.Add(Me.CO_btnDetails)
            Me.Controls.Add(Me.CO_elasticMessage)
            Me.Controls.Add(Me.CO_pDisconnect)
            Me.Controls.Add(Me.CO_pSettings)
            Me.Controls.Add(Me.CO_advTabControl)
            Me.Controls.Add(Me.CO_lElasticStatus)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
            Me.Icon = CType(CO_resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.Location = New System.Drawing.Point(304, 170)
            Me.Name = "CO_advTitaniumGP_frmElastic"
            Me.ShowInTaskbar = False
            Me.StatusArea = False
            Me.Text = "CO_advTitaniumGP_frmElastic"
            Me.CO_advTabControl.ResumeLayout(False)
            CType(Me.CO_pSettings, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CO_pDisconnect, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.CO_pValidate, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)

        Catch CO_ex As System.Exception
            CO_ExceptionHandler(CO_ex, Me, CO_gerencGroup, CO_SQLQueryItem, CO_execStatementItem, CO_giPeriodItem, CO_resources)
            Throw
        End Try

    End Sub

#End Region
End Class
End Namespace
