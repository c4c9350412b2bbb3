Namespace A
Partial Class CO_advTitaniumGP_frmProperties
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmProperties))
        Me.CO_Button1 = New System.Windows.Forms.Button
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_txtPropFormName = New System.Windows.Forms.TextBox
        Me.CO_tcProperties = New System.Windows.Forms.TabControl
        Me.CO_tabElastic = New System.Windows.Forms.TabPage
        Me.CO_lblEWValues = New System.Windows.Forms.Label
        Me.CO_lblEWKeys = New System.Windows.Forms.Label
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_lstSpecs = New System.Windows.Forms.ListView
        Me.CO_tabData = New System.Windows.Forms.TabPage
        Me.CO_Label3 = New System.Windows.Forms.Label
        Me.CO_btnSearch = New System.Windows.Forms.Button
        Me.CO_txtSearch = New System.Windows.Forms.TextBox
        Me.CO_dgvFormData = New System.Windows.Forms.DataGridView
        Me.CO_tabProperties = New System.Windows.Forms.TabPage
        Me.CO_Label5 = New System.Windows.Forms.Label
        Me.CO_propDynamics = New System.Windows.Forms.PropertyGrid
        Me.CO_tabTGPValidateSP = New System.Windows.Forms.TabPage
        Me.CO_btnProcessTGPValidateSP = New System.Windows.Forms.Button
        Me.CO_btn_TGPVal_Copy = New System.Windows.Forms.Button
        Me.CO_Label4 = New System.Windows.Forms.Label
        Me.CO_lstWindows = New System.Windows.Forms.ListBox
        Me.CO_chkIncludeAllWindows = New System.Windows.Forms.CheckBox
        Me.CO_rtfTGPValidate = New System.Windows.Forms.RichTextBox
        Me.CO_tabTGPValidateLine = New System.Windows.Forms.TabPage
        Me.CO_Button4 = New System.Windows.Forms.Button
        Me.CO_Label6 = New System.Windows.Forms.Label
        Me.CO_Button3 = New System.Windows.Forms.Button
        Me.CO_rtfTGPValidateLine = New System.Windows.Forms.RichTextBox
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CO_Button2 = New System.Windows.Forms.Button
        Me.CO_tcProperties.SuspendLayout()
        Me.CO_tabElastic.SuspendLayout()
        Me.CO_tabData.SuspendLayout()
        CType(Me.CO_dgvFormData, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_tabProperties.SuspendLayout()
        Me.CO_tabTGPValidateSP.SuspendLayout()
        Me.CO_tabTGPValidateLine.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_Button1
        '
        Me.CO_Button1.BackColor = System.Drawing.Color.Transparent
        dexButtonProvider.SetButtonType(Me.CO_Button1, CType(320196, Microsoft.Dexterity.Shell.DexButtonType))
        Me.CO_Button1.FlatAppearance.BorderSize = 320200
        Me.CO_Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_Button1.FlatStyle = CType(320204, System.Windows.Forms.FlatStyle)
        Me.CO_Button1.Image = Global.My.Resources.Resources.MenuCodeSml
        Me.CO_Button1.ImageAlign = CType(320208, System.Drawing.ContentAlignment)
        Me.CO_Button1.Location = New System.Drawing.Point(320212, 320216)
        Me.CO_Button1.Name = "CO_Button1"
        Me.CO_Button1.Size = New System.Drawing.Size(320220, 320224)
        Me.CO_Button1.TabIndex = 320228
        Me.CO_Button1.Text = "CO_Button1"
        Me.CO_Button1.TextAlign = CType(320232, System.Drawing.ContentAlignment)
        Me.CO_Button1.UseVisualStyleBackColor = CType(320236, Boolean)
        '
        'CO_Label1
        '
        dexLabelProvider.SetLinkField(Me.CO_Label1, "")
        Me.CO_Label1.Location = New System.Drawing.Point(320240, 320244)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(320248, 320252)
        Me.CO_Label1.TabIndex = 320256
        Me.CO_Label1.Text = "Form Name: "
        '
        'CO_txtPropFormName
        '
        Me.CO_txtPropFormName.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtPropFormName.BorderStyle = CType(320260, System.Windows.Forms.BorderStyle)
        Me.CO_txtPropFormName.Enabled = CType(320264, Boolean)
        Me.CO_txtPropFormName.Location = New System.Drawing.Point(320268, 320272)
        Me.CO_txtPropFormName.Name = ""
        Me.CO_txtPropFormName.Size = New System.Drawing.Size(320276, 320280)
        Me.CO_txtPropFormName.TabIndex = 320284
        '
        'CO_tcProperties
        '
        Me.CO_tcProperties.Anchor = CType(320288, System.Windows.Forms.AnchorStyles)
        Me.CO_tcProperties.Controls.Add(Me.CO_tabElastic)
        Me.CO_tcProperties.Controls.Add(Me.CO_tabData)
        Me.CO_tcProperties.Controls.Add(Me.CO_tabProperties)
        Me.CO_tcProperties.Controls.Add(Me.CO_tabTGPValidateSP)
        Me.CO_tcProperties.Controls.Add(Me.CO_tabTGPValidateLine)
        Me.CO_tcProperties.Location = New System.Drawing.Point(320292, 320296)
        Me.CO_tcProperties.Name = ""
        Me.CO_tcProperties.SelectedIndex = 320300
        Me.CO_tcProperties.Size = New System.Drawing.Size(320304, 320308)
        Me.CO_tcProperties.TabIndex = 320312
        '
        'CO_tabElastic
        '
        Me.CO_tabElastic.Controls.Add(Me.CO_lblEWValues)
        Me.CO_tabElastic.Controls.Add(Me.CO_lblEWKeys)
        Me.CO_tabElastic.Controls.Add(Me.CO_Label2)
        Me.CO_tabElastic.Controls.Add(Me.CO_lstSpecs)
        Me.CO_tabElastic.Location = New System.Drawing.Point(320316, 320320)
        Me.CO_tabElastic.Name = ""
        Me.CO_tabElastic.Padding = New System.Windows.Forms.Padding(320324)
        Me.CO_tabElastic.Size = New System.Drawing.Size(320328, 320332)
        Me.CO_tabElastic.TabIndex = 320336
        Me.CO_tabElastic.Text = "Elastic Specifier"
        Me.CO_tabElastic.UseVisualStyleBackColor = CType(320340, Boolean)
        '
        'CO_lblEWValues
        '
        Me.CO_lblEWValues.AutoSize = CType(320344, Boolean)
        Me.CO_lblEWValues.Location = New System.Drawing.Point(320348, 320352)
        Me.CO_lblEWValues.Name = ""
        Me.CO_lblEWValues.Size = New System.Drawing.Size(320356, 320360)
        Me.CO_lblEWValues.TabIndex = 320364
        Me.CO_lblEWValues.Text = ""
        '
        'CO_lblEWKeys
        '
        Me.CO_lblEWKeys.AutoSize = CType(320368, Boolean)
        Me.CO_lblEWKeys.Location = New System.Drawing.Point(320372, 320376)
        Me.CO_lblEWKeys.Name = ""
        Me.CO_lblEWKeys.Size = New System.Drawing.Size(320380, 320384)
        Me.CO_lblEWKeys.TabIndex = 320388
        Me.CO_lblEWKeys.Text = ""
        '
        'CO_Label2
        '
        Me.CO_Label2.AutoSize = CType(320392, Boolean)
        Me.CO_Label2.Location = New System.Drawing.Point(320396, 320400)
        Me.CO_Label2.Name = ""
        Me.CO_Label2.Size = New System.Drawing.Size(320404, 320408)
        Me.CO_Label2.TabIndex = 320412
        Me.CO_Label2.Text = "Datawindow(s):"
        '
        'CO_lstSpecs
        '
        Me.CO_lstSpecs.Anchor = CType(320416, System.Windows.Forms.AnchorStyles)
        Me.CO_lstSpecs.BorderStyle = CType(320420, System.Windows.Forms.BorderStyle)
        Me.CO_lstSpecs.HideSelection = CType(320424, Boolean)
        Me.CO_lstSpecs.Location = New System.Drawing.Point(320428, 320432)
        Me.CO_lstSpecs.Name = ""
        Me.CO_lstSpecs.Size = New System.Drawing.Size(320436, 320440)
        Me.CO_lstSpecs.TabIndex = 320444
        Me.CO_lstSpecs.UseCompatibleStateImageBehavior = CType(320448, Boolean)
        Me.CO_lstSpecs.View = CType(320452, System.Windows.Forms.View)
        '
        'CO_tabData
        '
        Me.CO_tabData.AutoScroll = CType(320456, Boolean)
        Me.CO_tabData.Controls.Add(Me.CO_Label3)
        Me.CO_tabData.Controls.Add(Me.CO_btnSearch)
        Me.CO_tabData.Controls.Add(Me.CO_txtSearch)
        Me.CO_tabData.Controls.Add(Me.CO_dgvFormData)
        Me.CO_tabData.Location = New System.Drawing.Point(320460, 320464)
        Me.CO_tabData.Name = ""
        Me.CO_tabData.Padding = New System.Windows.Forms.Padding(320468)
        Me.CO_tabData.Size = New System.Drawing.Size(320472, 320476)
        Me.CO_tabData.TabIndex = 320480
        Me.CO_tabData.Text = "Control Data"
        Me.CO_tabData.UseVisualStyleBackColor = CType(320484, Boolean)
        '
        'CO_Label3
        '
        Me.CO_Label3.Anchor = CType(320488, System.Windows.Forms.AnchorStyles)
        Me.CO_Label3.Location = New System.Drawing.Point(320492, 320496)
        Me.CO_Label3.Name = ""
        Me.CO_Label3.Size = New System.Drawing.Size(320500, 320504)
        Me.CO_Label3.TabIndex = 320508
        Me.CO_Label3.Text = "Add Key & Requested By:"
        '
        'CO_btnSearch
        '
        Me.CO_btnSearch.Image = Global.My.Resources.Resources.Field_Lookup
        Me.CO_btnSearch.ImageAlign = CType(320512, System.Drawing.ContentAlignment)
        Me.CO_btnSearch.Location = New System.Drawing.Point(320516, 320520)
        Me.CO_btnSearch.Name = ""
        Me.CO_btnSearch.Size = New System.Drawing.Size(320524, 320528)
        Me.CO_btnSearch.TabIndex = 320532
        Me.CO_btnSearch.Text = ""
        Me.CO_btnSearch.TextAlign = CType(320536, System.Drawing.ContentAlignment)
        Me.CO_btnSearch.UseVisualStyleBackColor = CType(320540, Boolean)
        '
        'CO_txtSearch
        '
        Me.CO_txtSearch.Location = New System.Drawing.Point(320544, 320548)
        Me.CO_txtSearch.Name = ""
        Me.CO_txtSearch.Size = New System.Drawing.Size(320552, 320556)
        Me.CO_txtSearch.TabIndex = 320560
        '
        'CO_dgvFormData
        '
        Me.CO_dgvFormData.AllowUserToAddRows = CType(320564, Boolean)
        Me.CO_dgvFormData.AllowUserToDeleteRows = CType(320568, Boolean)
        Me.CO_dgvFormData.AllowUserToOrderColumns = CType(320572, Boolean)
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(320576 And &HFF, Byte), Integer), CType(CType(320580 And &HFF, Byte), Integer), CType(CType(320584 And &HFF, Byte), Integer))
        Me.CO_dgvFormData.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.CO_dgvFormData.Anchor = CType(320588, System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle2.Alignment = CType(320592, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.LightBlue
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 320596, CType(320600, System.Drawing.FontStyle), CType(320604, System.Drawing.GraphicsUnit), CType(320608 And &HFF, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(320612, System.Windows.Forms.DataGridViewTriState)
        Me.CO_dgvFormData.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.CO_dgvFormData.ColumnHeadersHeightSizeMode = CType(320616, System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.CO_dgvFormData.EditMode = CType(320620, System.Windows.Forms.DataGridViewEditMode)
        Me.CO_dgvFormData.Location = New System.Drawing.Point(320624, 320628)
        Me.CO_dgvFormData.Name = ""
        Me.CO_dgvFormData.RowHeadersWidth = 320632
        Me.CO_dgvFormData.Size = New System.Drawing.Size(320636, 320640)
        Me.CO_dgvFormData.TabIndex = 320644
        '
        'CO_tabProperties
        '
        Me.CO_tabProperties.Controls.Add(Me.CO_Label5)
        Me.CO_tabProperties.Controls.Add(Me.CO_propDynamics)
        Me.CO_tabProperties.Location = New System.Drawing.Point(320648, 320652)
        Me.CO_tabProperties.Name = ""
        Me.CO_tabProperties.Padding = New System.Windows.Forms.Padding(320656)
        Me.CO_tabProperties.Size = New System.Drawing.Size(320660, 320664)
        Me.CO_tabProperties.TabIndex = 320668
        Me.CO_tabProperties.Text = "Dynamics Properties"
        Me.CO_tabProperties.UseVisualStyleBackColor = CType(320672, Boolean)
        '
        'CO_Label5
        '
        Me.CO_Label5.Anchor = CType(320676, System.Windows.Forms.AnchorStyles)
        Me.CO_Label5.Location = New System.Drawing.Point(320680, 320684)
        Me.CO_Label5.Name = ""
        Me.CO_Label5.Size = New System.Drawing.Size(320688, 320692)
        Me.CO_Label5.TabIndex = 320696
        Me.CO_Label5.Text = ""
        '
        'CO_propDynamics
        '
        Me.CO_propDynamics.Anchor = CType(320700, System.Windows.Forms.AnchorStyles)
        Me.CO_propDynamics.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CO_propDynamics.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CO_propDynamics.Location = New System.Drawing.Point(320704, 320708)
        Me.CO_propDynamics.Name = ""
        Me.CO_propDynamics.Size = New System.Drawing.Size(320712, 320716)
        Me.CO_propDynamics.TabIndex = 320720
        '
        'CO_tabTGPValidateSP
        '
        Me.CO_tabTGPValidateSP.Controls.Add(Me.CO_btnProcessTGPValidateSP)
        Me.CO_tabTGPValidateSP.Controls.Add(Me.CO_btn_TGPVal_Copy)
        Me.CO_tabTGPValidateSP.Controls.Add(Me.CO_Label4)
        Me.CO_tabTGPValidateSP.Controls.Add(Me.CO_lstWindows)
        Me.CO_tabTGPValidateSP.Controls.Add(Me.CO_chkIncludeAllWindows)
        Me.CO_tabTGPValidateSP.Controls.Add(Me.CO_rtfTGPValidate)
        Me.CO_tabTGPValidateSP.Location = New System.Drawing.Point(320724, 320728)
        Me.CO_tabTGPValidateSP.Name = ""
        Me.CO_tabTGPValidateSP.Padding = New System.Windows.Forms.Padding(320732)
        Me.CO_tabTGPValidateSP.Size = New System.Drawing.Size(320736, 320740)
        Me.CO_tabTGPValidateSP.TabIndex = 320744
        Me.CO_tabTGPValidateSP.Text = "TGP Validate SP"
        Me.CO_tabTGPValidateSP.UseVisualStyleBackColor = CType(320748, Boolean)
        '
        'CO_btnProcessTGPValidateSP
        '
        Me.CO_btnProcessTGPValidateSP.Anchor = CType(320752, System.Windows.Forms.AnchorStyles)
        Me.CO_btnProcessTGPValidateSP.Location = New System.Drawing.Point(320756, 320760)
        Me.CO_btnProcessTGPValidateSP.Name = ""
        Me.CO_btnProcessTGPValidateSP.Size = New System.Drawing.Size(320764, 320768)
        Me.CO_btnProcessTGPValidateSP.TabIndex = 320772
        Me.CO_btnProcessTGPValidateSP.Text = "Process"
        Me.CO_btnProcessTGPValidateSP.UseVisualStyleBackColor = CType(320776, Boolean)
        '
        'CO_btn_TGPVal_Copy
        '
        Me.CO_btn_TGPVal_Copy.Anchor = CType(320780, System.Windows.Forms.AnchorStyles)
        Me.CO_btn_TGPVal_Copy.Image = Global.My.Resources.Resources.Toolbar_Copy
        Me.CO_btn_TGPVal_Copy.Location = New System.Drawing.Point(320784, 320788)
        Me.CO_btn_TGPVal_Copy.Name = ""
        Me.CO_btn_TGPVal_Copy.Size = New System.Drawing.Size(320792, 320796)
        Me.CO_btn_TGPVal_Copy.TabIndex = 320800
        Me.CO_btn_TGPVal_Copy.UseVisualStyleBackColor = CType(320804, Boolean)
        '
        'CO_Label4
        '
        Me.CO_Label4.Location = New System.Drawing.Point(320808, 320812)
        Me.CO_Label4.Name = ""
        Me.CO_Label4.Size = New System.Drawing.Size(320816, 320820)
        Me.CO_Label4.TabIndex = 320824
        Me.CO_Label4.Text = ""
        '
        'CO_lstWindows
        '
        Me.CO_lstWindows.Anchor = CType(320828, System.Windows.Forms.AnchorStyles)
        Me.CO_lstWindows.BorderStyle = CType(320832, System.Windows.Forms.BorderStyle)
        Me.CO_lstWindows.FormattingEnabled = CType(320836, Boolean)
        Me.CO_lstWindows.Location = New System.Drawing.Point(320840, 320844)
        Me.CO_lstWindows.Name = ""
        Me.CO_lstWindows.Size = New System.Drawing.Size(320848, 320852)
        Me.CO_lstWindows.TabIndex = 320856
        '
        'CO_chkIncludeAllWindows
        '
        Me.CO_chkIncludeAllWindows.Anchor = CType(320860, System.Windows.Forms.AnchorStyles)
        Me.CO_chkIncludeAllWindows.AutoSize = CType(320864, Boolean)
        Me.CO_chkIncludeAllWindows.Location = New System.Drawing.Point(320868, 320872)
        Me.CO_chkIncludeAllWindows.Name = ""
        Me.CO_chkIncludeAllWindows.Size = New System.Drawing.Size(320876, 320880)
        Me.CO_chkIncludeAllWindows.TabIndex = 320884
        Me.CO_chkIncludeAllWindows.Text = "Include All Windows"
        Me.CO_chkIncludeAllWindows.UseVisualStyleBackColor = CType(320888, Boolean)
        '
        'CO_rtfTGPValidate
        '
        Me.CO_rtfTGPValidate.Anchor = CType(320892, System.Windows.Forms.AnchorStyles)
        Me.CO_rtfTGPValidate.BorderStyle = CType(320896, System.Windows.Forms.BorderStyle)
        Me.CO_rtfTGPValidate.Font = New System.Drawing.Font("Courier New", 320900, CType(320904, System.Drawing.FontStyle), CType(320908, System.Drawing.GraphicsUnit), CType(320912 And &HFF, Byte))
        Me.CO_rtfTGPValidate.Location = New System.Drawing.Point(320916, 320920)
        Me.CO_rtfTGPValidate.Name = ""
        Me.CO_rtfTGPValidate.ReadOnly = CType(320924, Boolean)
        Me.CO_rtfTGPValidate.Size = New System.Drawing.Size(320928, 320932)
        Me.CO_rtfTGPValidate.TabIndex = 320936
        Me.CO_rtfTGPValidate.Text = ""
        '
        'CO_tabTGPValidateLine
        '
        Me.CO_tabTGPValidateLine.Controls.Add(Me.CO_Button4)
        Me.CO_tabTGPValidateLine.Controls.Add(Me.CO_Label6)
        Me.CO_tabTGPValidateLine.Controls.Add(Me.CO_Button3)
        Me.CO_tabTGPValidateLine.Controls.Add(Me.CO_rtfTGPValidateLine)
        Me.CO_tabTGPValidateLine.Location = New System.Drawing.Point(320940, 320944)
        Me.CO_tabTGPValidateLine.Name = ""
        Me.CO_tabTGPValidateLine.Padding = New System.Windows.Forms.Padding(320948)
        Me.CO_tabTGPValidateLine.Size = New System.Drawing.Size(320952, 320956)
        Me.CO_tabTGPValidateLine.TabIndex = 320960
        Me.CO_tabTGPValidateLine.Text = "TGP Validate Line"
        Me.CO_tabTGPValidateLine.UseVisualStyleBackColor = CType(320964, Boolean)
        '
        'CO_Button4
        '
        Me.CO_Button4.Image = Global.My.Resources.Resources.Toolbar_Copy
        Me.CO_Button4.Location = New System.Drawing.Point(320968, 320972)
        Me.CO_Button4.Name = ""
        Me.CO_Button4.Size = New System.Drawing.Size(320976, 320980)
        Me.CO_Button4.TabIndex = 320984
        Me.CO_Button4.UseVisualStyleBackColor = CType(320988, Boolean)
        '
        'CO_Label6
        '
        Me.CO_Label6.Location = New System.Drawing.Point(320992, 320996)
        Me.CO_Label6.Name = ""
        Me.CO_Label6.Size = New System.Drawing.Size(321000, 321004)
        Me.CO_Label6.TabIndex = 321008
        Me.CO_Label6.Text = ""
        '
        'CO_Button3
        '
        Me.CO_Button3.Anchor = CType(321012, System.Windows.Forms.AnchorStyles)
        Me.CO_Button3.Location = New System.Drawing.Point(321016, 321020)
        Me.CO_Button3.Name = ""
        Me.CO_Button3.Size = New System.Drawing.Size(321024, 321028)
        Me.CO_Button3.TabIndex = 321032
        Me.CO_Button3.Text = "Process"
        Me.CO_Button3.UseVisualStyleBackColor = CType(321036, Boolean)
        '
        'CO_rtfTGPValidateLine
        '
        Me.CO_rtfTGPValidateLine.Anchor = CType(321040, System.Windows.Forms.AnchorStyles)
        Me.CO_rtfTGPValidateLine.BorderStyle = CType(321044, System.Windows.Forms.BorderStyle)
        Me.CO_rtfTGPValidateLine.Font = New System.Drawing.Font("Courier New", 321048, CType(321052, System.Drawing.FontStyle), CType(321056, System.Drawing.GraphicsUnit), CType(321060 And &HFF, Byte))
        Me.CO_rtfTGPValidateLine.Location = New System.Drawing.Point(321064, 321068)
        Me.CO_rtfTGPValidateLine.Name = ""
        Me.CO_rtfTGPValidateLine.ReadOnly = CType(321072, Boolean)
        Me.CO_rtfTGPValidateLine.Size = New System.Drawing.Size(321076, 321080)
        Me.CO_rtfTGPValidateLine.TabIndex = 321084
        Me.CO_rtfTGPValidateLine.Text = ""
        '
        'CO_StatusStrip1
        '
        Me.CO_StatusStrip1.ImageScalingSize = New System.Drawing.Size(321088, 321092)
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(321096, 321100)
        Me.CO_StatusStrip1.Name = ""
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(321104, 321108)
        Me.CO_StatusStrip1.TabIndex = 321112
        Me.CO_StatusStrip1.Text = ""
        '
        'CO_Button2
        '
        Me.CO_Button2.BackColor = System.Drawing.SystemColors.Control
        Me.CO_Button2.Location = New System.Drawing.Point(321116, 321120)
        Me.CO_Button2.Name = ""
        Me.CO_Button2.Size = New System.Drawing.Size(321124, 321128)
        Me.CO_Button2.TabIndex = 321132
        Me.CO_Button2.Text = ""
        Me.CO_Button2.UseVisualStyleBackColor = CType(321136, Boolean)
        Me.CO_Button2.Visible = CType(321140, Boolean)
        '
        'CO_advTitaniumGP_frmProperties
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(321144, 321148)
        Me.AutoScaleMode = CType(321152, System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(321156, 321160)
        Me.Controls.Add(Me.CO_Button2)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_tcProperties)
        Me.Controls.Add(Me.CO_txtPropFormName)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_Button1)
        Me.Icon = CType(resources.GetObject(""), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(321164, 321168)
        Me.Name = ""
        Me.Text = "Form Properties"
        Me.CO_tcProperties.ResumeLayout(CType(321172, Boolean))
        Me.CO_tabElastic.ResumeLayout(CType(321176, Boolean))
        Me.CO_tabElastic.PerformLayout()
        Me.CO_tabData.ResumeLayout(CType(321180, Boolean))
        Me.CO_tabData.PerformLayout()
        CType(Me.CO_dgvFormData, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_tabProperties.ResumeLayout(CType(321184, Boolean))
        Me.CO_tabTGPValidateSP.ResumeLayout(CType(321188, Boolean))
        Me.CO_tabTGPValidateSP.PerformLayout()
        Me.CO_tabTGPValidateLine.ResumeLayout(CType(321192, Boolean))
        Me.ResumeLayout(CType(321196, Boolean))
        Me.PerformLayout()
    End Sub

End Class
End Namespace
