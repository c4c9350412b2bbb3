Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TemplateOptionsForm
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TemplateOptionsForm))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnNo = New System.Windows.Forms.Button()
        Me.btnYes = New System.Windows.Forms.Button()
        Me.rbCommon = New System.Windows.Forms.RadioButton()
        Me.rbAllFields = New System.Windows.Forms.RadioButton()
        Me.rbUpdate = New System.Windows.Forms.RadioButton()
        Me.chkAATemplate = New System.Windows.Forms.CheckBox()
        Me.chkExchangeRate = New System.Windows.Forms.CheckBox()
        Me.chkMultiDocument = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.rbStandard = New System.Windows.Forms.RadioButton()
        Me.grpTemplateType = New System.Windows.Forms.GroupBox()
        Me.grpTemplateFields = New System.Windows.Forms.GroupBox()
        Me.grpTemplateInclude = New System.Windows.Forms.GroupBox()
        Me.chkUserDef = New System.Windows.Forms.CheckBox()
        Me.picOptions = New System.Windows.Forms.PictureBox()
        Me.btnHelpControlDesk = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTemplateType.SuspendLayout()
        Me.grpTemplateFields.SuspendLayout()
        Me.grpTemplateInclude.SuspendLayout()
        CType(Me.picOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = ImageResources.ExcelTEmplate
        Me.PictureBox1.Location = New System.Drawing.Point(3, 2)
        Me.PictureBox1.Name = StringTable.ReadString(17784)
        Me.PictureBox1.Size = New System.Drawing.Size(191, 195)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label1.Location = New System.Drawing.Point(213, 38)
        Me.Label1.Name = StringTable.ReadString(17853)
        Me.Label1.Size = New System.Drawing.Size(320, 21)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = StringTable.ReadString(4148374)
        '
        'btnNo
        '
        Me.btnNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnNo.BackColor = System.Drawing.SystemColors.Control
        Me.btnNo.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNo.Image = ImageResources.tab_page_cross
        Me.btnNo.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnNo.Location = New System.Drawing.Point(376, 168)
        Me.btnNo.Name = StringTable.ReadString(4021794)
        Me.btnNo.Size = New System.Drawing.Size(88, 37)
        Me.btnNo.TabIndex = 2
        Me.btnNo.Text = StringTable.ReadString(3977647)
        Me.btnNo.UseVisualStyleBackColor = False
        '
        'btnYes
        '
        Me.btnYes.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnYes.BackColor = System.Drawing.SystemColors.Control
        Me.btnYes.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnYes.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnYes.Image = ImageResources.tab_icon_accept
        Me.btnYes.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnYes.Location = New System.Drawing.Point(283, 168)
        Me.btnYes.Name = StringTable.ReadString(4021772)
        Me.btnYes.Size = New System.Drawing.Size(88, 37)
        Me.btnYes.TabIndex = 1
        Me.btnYes.Text = StringTable.ReadString(3977478)
        Me.btnYes.UseVisualStyleBackColor = False
        '
        'rbCommon
        '
        Me.rbCommon.AutoSize = True
        Me.rbCommon.Checked = True
        Me.rbCommon.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCommon.Location = New System.Drawing.Point(9, 29)
        Me.rbCommon.Name = StringTable.ReadString(4148489)
        Me.rbCommon.Size = New System.Drawing.Size(66, 17)
        Me.rbCommon.TabIndex = 4
        Me.rbCommon.TabStop = True
        Me.rbCommon.Text = StringTable.ReadString(4148506)
        Me.rbCommon.UseVisualStyleBackColor = True
        '
        'rbAllFields
        '
        Me.rbAllFields.AutoSize = True
        Me.rbAllFields.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAllFields.Location = New System.Drawing.Point(9, 52)
        Me.rbAllFields.Name = StringTable.ReadString(4148521)
        Me.rbAllFields.Size = New System.Drawing.Size(66, 17)
        Me.rbAllFields.TabIndex = 5
        Me.rbAllFields.Text = StringTable.ReadString(4148544)
        Me.rbAllFields.UseVisualStyleBackColor = True
        '
        'rbUpdate
        '
        Me.rbUpdate.AutoSize = True
        Me.rbUpdate.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbUpdate.Location = New System.Drawing.Point(10, 52)
        Me.rbUpdate.Name = StringTable.ReadString(4148567)
        Me.rbUpdate.Size = New System.Drawing.Size(96, 17)
        Me.rbUpdate.TabIndex = 7
        Me.rbUpdate.Text = StringTable.ReadString(4148584)
        Me.rbUpdate.UseVisualStyleBackColor = True
        '
        'chkAATemplate
        '
        Me.chkAATemplate.AutoSize = True
        Me.chkAATemplate.Enabled = False
        Me.chkAATemplate.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAATemplate.Location = New System.Drawing.Point(6, 42)
        Me.chkAATemplate.Name = StringTable.ReadString(4148613)
        Me.chkAATemplate.Size = New System.Drawing.Size(70, 17)
        Me.chkAATemplate.TabIndex = 8
        Me.chkAATemplate.Text = StringTable.ReadString(4148640)
        Me.chkAATemplate.UseVisualStyleBackColor = True
        '
        'chkExchangeRate
        '
        Me.chkExchangeRate.AutoSize = True
        Me.chkExchangeRate.Enabled = False
        Me.chkExchangeRate.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkExchangeRate.Location = New System.Drawing.Point(6, 62)
        Me.chkExchangeRate.Name = StringTable.ReadString(4148659)
        Me.chkExchangeRate.Size = New System.Drawing.Size(100, 17)
        Me.chkExchangeRate.TabIndex = 9
        Me.chkExchangeRate.Text = StringTable.ReadString(3758511)
        Me.chkExchangeRate.UseVisualStyleBackColor = True
        '
        'chkMultiDocument
        '
        Me.chkMultiDocument.AutoSize = True
        Me.chkMultiDocument.Checked = True
        Me.chkMultiDocument.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMultiDocument.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMultiDocument.Location = New System.Drawing.Point(6, 22)
        Me.chkMultiDocument.Name = StringTable.ReadString(4148690)
        Me.chkMultiDocument.Size = New System.Drawing.Size(97, 17)
        Me.chkMultiDocument.TabIndex = 10
        Me.chkMultiDocument.Text = StringTable.ReadString(3819254)
        Me.chkMultiDocument.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font(StringTable.ReadString(10651), 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(210, 17)
        Me.Label2.Name = StringTable.ReadString(801701)
        Me.Label2.Size = New System.Drawing.Size(323, 20)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = StringTable.ReadString(4148723)
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(213, 121)
        Me.RadioButton1.Name = StringTable.ReadString(4015534)
        Me.RadioButton1.Size = New System.Drawing.Size(44, 17)
        Me.RadioButton1.TabIndex = 12
        Me.RadioButton1.Text = StringTable.ReadString(4148798)
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'rbStandard
        '
        Me.rbStandard.AutoSize = True
        Me.rbStandard.Checked = True
        Me.rbStandard.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStandard.Location = New System.Drawing.Point(10, 29)
        Me.rbStandard.Name = StringTable.ReadString(4148807)
        Me.rbStandard.Size = New System.Drawing.Size(68, 17)
        Me.rbStandard.TabIndex = 12
        Me.rbStandard.TabStop = True
        Me.rbStandard.Text = StringTable.ReadString(4148828)
        Me.rbStandard.UseVisualStyleBackColor = True
        '
        'grpTemplateType
        '
        Me.grpTemplateType.Controls.Add(Me.rbStandard)
        Me.grpTemplateType.Controls.Add(Me.rbUpdate)
        Me.grpTemplateType.Font = New System.Drawing.Font(StringTable.ReadString(10651), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTemplateType.Location = New System.Drawing.Point(204, 58)
        Me.grpTemplateType.Name = StringTable.ReadString(4148847)
        Me.grpTemplateType.Size = New System.Drawing.Size(110, 104)
        Me.grpTemplateType.TabIndex = 13
        Me.grpTemplateType.TabStop = False
        Me.grpTemplateType.Text = StringTable.ReadString(4148878)
        Me.grpTemplateType.Visible = False
        '
        'grpTemplateFields
        '
        Me.grpTemplateFields.Controls.Add(Me.rbCommon)
        Me.grpTemplateFields.Controls.Add(Me.rbAllFields)
        Me.grpTemplateFields.Font = New System.Drawing.Font(StringTable.ReadString(10651), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTemplateFields.Location = New System.Drawing.Point(320, 58)
        Me.grpTemplateFields.Name = StringTable.ReadString(4148905)
        Me.grpTemplateFields.Size = New System.Drawing.Size(110, 104)
        Me.grpTemplateFields.TabIndex = 14
        Me.grpTemplateFields.TabStop = False
        Me.grpTemplateFields.Text = StringTable.ReadString(4148940)
        Me.grpTemplateFields.Visible = False
        '
        'grpTemplateInclude
        '
        Me.grpTemplateInclude.Controls.Add(Me.chkUserDef)
        Me.grpTemplateInclude.Controls.Add(Me.chkExchangeRate)
        Me.grpTemplateInclude.Controls.Add(Me.chkAATemplate)
        Me.grpTemplateInclude.Controls.Add(Me.chkMultiDocument)
        Me.grpTemplateInclude.Font = New System.Drawing.Font(StringTable.ReadString(10651), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpTemplateInclude.Location = New System.Drawing.Point(436, 58)
        Me.grpTemplateInclude.Name = StringTable.ReadString(4148963)
        Me.grpTemplateInclude.Size = New System.Drawing.Size(110, 104)
        Me.grpTemplateInclude.TabIndex = 15
        Me.grpTemplateInclude.TabStop = False
        Me.grpTemplateInclude.Text = StringTable.ReadString(4149000)
        Me.grpTemplateInclude.Visible = False
        '
        'chkUserDef
        '
        Me.chkUserDef.AutoSize = True
        Me.chkUserDef.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkUserDef.Location = New System.Drawing.Point(6, 82)
        Me.chkUserDef.Name = StringTable.ReadString(4149021)
        Me.chkUserDef.Size = New System.Drawing.Size(101, 17)
        Me.chkUserDef.TabIndex = 11
        Me.chkUserDef.Text = StringTable.ReadString(4149042)
        Me.chkUserDef.UseVisualStyleBackColor = True
        '
        'picOptions
        '
        Me.picOptions.Image = ImageResources.ArrowDown
        Me.picOptions.Location = New System.Drawing.Point(531, 32)
        Me.picOptions.Name = StringTable.ReadString(4149075)
        Me.picOptions.Size = New System.Drawing.Size(15, 16)
        Me.picOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picOptions.TabIndex = 16
        Me.picOptions.TabStop = False
        '
        'btnHelpControlDesk
        '
        Me.btnHelpControlDesk.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnHelpControlDesk.Image = ImageResources.HelpImage
        Me.btnHelpControlDesk.Location = New System.Drawing.Point(531, 2)
        Me.btnHelpControlDesk.Name = StringTable.ReadString(3824821)
        Me.btnHelpControlDesk.Size = New System.Drawing.Size(23, 23)
        Me.btnHelpControlDesk.TabIndex = 97
        Me.btnHelpControlDesk.UseVisualStyleBackColor = True
        '
        'TemplateOptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(556, 214)
        Me.Controls.Add(Me.btnHelpControlDesk)
        Me.Controls.Add(Me.btnNo)
        Me.Controls.Add(Me.picOptions)
        Me.Controls.Add(Me.btnYes)
        Me.Controls.Add(Me.grpTemplateInclude)
        Me.Controls.Add(Me.grpTemplateFields)
        Me.Controls.Add(Me.grpTemplateType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Icon = CType(resources.GetObject(StringTable.ReadString(18336)), System.Drawing.Icon)
        Me.Name = StringTable.ReadString(4149096)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = StringTable.ReadString(4149119)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTemplateType.ResumeLayout(False)
        Me.grpTemplateType.PerformLayout()
        Me.grpTemplateFields.ResumeLayout(False)
        Me.grpTemplateFields.PerformLayout()
        Me.grpTemplateInclude.ResumeLayout(False)
        Me.grpTemplateInclude.PerformLayout()
        CType(Me.picOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents rbCommon As System.Windows.Forms.RadioButton
    Friend WithEvents rbAllFields As System.Windows.Forms.RadioButton
    Friend WithEvents rbUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents chkAATemplate As System.Windows.Forms.CheckBox
    Friend WithEvents chkExchangeRate As System.Windows.Forms.CheckBox
    Friend WithEvents chkMultiDocument As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbStandard As System.Windows.Forms.RadioButton
    Friend WithEvents grpTemplateType As System.Windows.Forms.GroupBox
    Friend WithEvents grpTemplateFields As System.Windows.Forms.GroupBox
    Friend WithEvents grpTemplateInclude As System.Windows.Forms.GroupBox
    Friend WithEvents picOptions As System.Windows.Forms.PictureBox
    Friend WithEvents btnHelpControlDesk As System.Windows.Forms.Button
    Friend WithEvents chkUserDef As System.Windows.Forms.CheckBox
End Class
End Namespace
