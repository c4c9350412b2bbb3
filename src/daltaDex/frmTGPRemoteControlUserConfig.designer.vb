Imports TenTec.Windows.iGridLib

Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTGPRemoteControlUserConfig
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTGPRemoteControlUserConfig))
        Me.tabRemoteConfiguration = New System.Windows.Forms.TabControl()
        Me.tabConfig = New System.Windows.Forms.TabPage()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.txtRCommand = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lvwProperties = New System.Windows.Forms.ListView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTGPRStatus = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnTGPRemoteE = New System.Windows.Forms.Button()
        Me.chkTGPRRememberMySelection = New System.Windows.Forms.CheckBox()
        Me.btnTGPRemoteD = New System.Windows.Forms.Button()
        Me.nudTGPRemote_IddleMinutesAftersHours = New System.Windows.Forms.NumericUpDown()
        Me.nudTGPRemote_IddleMinutesBusinessHours = New System.Windows.Forms.NumericUpDown()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkTGPRemote_ActiveAfterHours = New System.Windows.Forms.CheckBox()
        Me.chkTGPRemote_ActiveInBusinessHours = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.dtTGPRemote_BusHrsEnd = New System.Windows.Forms.DateTimePicker()
        Me.dtTGPRemote_BusHrsStart = New System.Windows.Forms.DateTimePicker()
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions = New System.Windows.Forms.CheckBox()
        Me.chkRCSun = New System.Windows.Forms.CheckBox()
        Me.chkRCSat = New System.Windows.Forms.CheckBox()
        Me.chkRCMon = New System.Windows.Forms.CheckBox()
        Me.chkRCFri = New System.Windows.Forms.CheckBox()
        Me.chkRCTue = New System.Windows.Forms.CheckBox()
        Me.chkRCThu = New System.Windows.Forms.CheckBox()
        Me.chkRCWed = New System.Windows.Forms.CheckBox()
        Me.tabWindowStatus = New System.Windows.Forms.TabPage()
        Me.IGridWindowStatus = New TenTec.Windows.iGridLib.iGrid()
        Me.tabHistory = New System.Windows.Forms.TabPage()
        Me.IGridHistory = New TenTec.Windows.iGridLib.iGrid()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslIdleTime = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssOnHold = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.tabRemoteConfiguration.SuspendLayout()
        Me.tabConfig.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nudTGPRemote_IddleMinutesAftersHours, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudTGPRemote_IddleMinutesBusinessHours, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabWindowStatus.SuspendLayout()
        CType(Me.IGridWindowStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabHistory.SuspendLayout()
        CType(Me.IGridHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tabRemoteConfiguration
        '
        Me.tabRemoteConfiguration.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabRemoteConfiguration.Controls.Add(Me.tabConfig)
        Me.tabRemoteConfiguration.Controls.Add(Me.tabWindowStatus)
        Me.tabRemoteConfiguration.Controls.Add(Me.tabHistory)
        Me.tabRemoteConfiguration.ImageList = Me.ImageList1
        Me.tabRemoteConfiguration.Location = New System.Drawing.Point(0, 9)
        Me.tabRemoteConfiguration.Name = "tabRemoteConfiguration"
        Me.tabRemoteConfiguration.SelectedIndex = 0
        Me.tabRemoteConfiguration.Size = New System.Drawing.Size(470, 328)
        Me.tabRemoteConfiguration.TabIndex = 96
        '
        'tabConfig
        '
        Me.tabConfig.BackColor = System.Drawing.SystemColors.Control
        Me.tabConfig.Controls.Add(Me.Button9)
        Me.tabConfig.Controls.Add(Me.Button8)
        Me.tabConfig.Controls.Add(Me.Button7)
        Me.tabConfig.Controls.Add(Me.Button6)
        Me.tabConfig.Controls.Add(Me.Button5)
        Me.tabConfig.Controls.Add(Me.txtRCommand)
        Me.tabConfig.Controls.Add(Me.Button4)
        Me.tabConfig.Controls.Add(Me.Button3)
        Me.tabConfig.Controls.Add(Me.TextBox1)
        Me.tabConfig.Controls.Add(Me.PropertyGrid1)
        Me.tabConfig.Controls.Add(Me.Panel1)
        Me.tabConfig.Controls.Add(Me.Label3)
        Me.tabConfig.Controls.Add(Me.Label2)
        Me.tabConfig.Controls.Add(Me.Label1)
        Me.tabConfig.Controls.Add(Me.Button2)
        Me.tabConfig.Controls.Add(Me.lvwProperties)
        Me.tabConfig.Controls.Add(Me.Button1)
        Me.tabConfig.Controls.Add(Me.lblTGPRStatus)
        Me.tabConfig.Controls.Add(Me.GroupBox1)
        Me.tabConfig.Controls.Add(Me.nudTGPRemote_IddleMinutesAftersHours)
        Me.tabConfig.Controls.Add(Me.nudTGPRemote_IddleMinutesBusinessHours)
        Me.tabConfig.Controls.Add(Me.Label45)
        Me.tabConfig.Controls.Add(Me.Panel3)
        Me.tabConfig.Controls.Add(Me.chkTGPRemote_ActiveAfterHours)
        Me.tabConfig.Controls.Add(Me.chkTGPRemote_ActiveInBusinessHours)
        Me.tabConfig.Controls.Add(Me.Panel2)
        Me.tabConfig.Controls.Add(Me.Label59)
        Me.tabConfig.Controls.Add(Me.Label60)
        Me.tabConfig.Controls.Add(Me.Label61)
        Me.tabConfig.Controls.Add(Me.dtTGPRemote_BusHrsEnd)
        Me.tabConfig.Controls.Add(Me.dtTGPRemote_BusHrsStart)
        Me.tabConfig.Controls.Add(Me.chkTGPRemote_CloseRemoteDisconnectedSessions)
        Me.tabConfig.Controls.Add(Me.chkRCSun)
        Me.tabConfig.Controls.Add(Me.chkRCSat)
        Me.tabConfig.Controls.Add(Me.chkRCMon)
        Me.tabConfig.Controls.Add(Me.chkRCFri)
        Me.tabConfig.Controls.Add(Me.chkRCTue)
        Me.tabConfig.Controls.Add(Me.chkRCThu)
        Me.tabConfig.Controls.Add(Me.chkRCWed)
        Me.tabConfig.Location = New System.Drawing.Point(4, 23)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfig.Size = New System.Drawing.Size(462, 301)
        Me.tabConfig.TabIndex = 0
        Me.tabConfig.Text = "Config"
        Me.tabConfig.ToolTipText = "Config"
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(698, 8)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(68, 23)
        Me.Button9.TabIndex = 144
        Me.Button9.Text = "Button9"
        Me.Button9.UseVisualStyleBackColor = True
        Me.Button9.Visible = False
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(625, 92)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(80, 23)
        Me.Button8.TabIndex = 143
        Me.Button8.Text = "Button8"
        Me.Button8.UseVisualStyleBackColor = True
        Me.Button8.Visible = False
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(625, 63)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(80, 23)
        Me.Button7.TabIndex = 142
        Me.Button7.Text = "Button7"
        Me.Button7.UseVisualStyleBackColor = True
        Me.Button7.Visible = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(625, 34)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(55, 23)
        Me.Button6.TabIndex = 141
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(625, 6)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(55, 23)
        Me.Button5.TabIndex = 140
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'txtRCommand
        '
        Me.txtRCommand.Location = New System.Drawing.Point(625, 111)
        Me.txtRCommand.Name = "txtRCommand"
        Me.txtRCommand.Size = New System.Drawing.Size(100, 20)
        Me.txtRCommand.TabIndex = 139
        Me.txtRCommand.Visible = False
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(526, 92)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(52, 23)
        Me.Button4.TabIndex = 138
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(526, 63)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(52, 23)
        Me.Button3.TabIndex = 137
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        Me.Button3.Visible = False
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(772, 8)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(0, 107)
        Me.TextBox1.TabIndex = 136
        Me.TextBox1.Visible = False
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PropertyGrid1.Location = New System.Drawing.Point(857, 136)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(3, 162)
        Me.PropertyGrid1.TabIndex = 135
        Me.PropertyGrid1.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel1.Location = New System.Drawing.Point(232, 187)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1, 70)
        Me.Panel1.TabIndex = 134
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(241, 163)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(161, 13)
        Me.Label3.TabIndex = 133
        Me.Label3.Text = "Numer of Currently Active Users"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(410, 231)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 13)
        Me.Label2.TabIndex = 132
        Me.Label2.Text = "999"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(410, 209)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(24, 13)
        Me.Label1.TabIndex = 131
        Me.Label1.Text = "999"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(526, 34)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(80, 23)
        Me.Button2.TabIndex = 130
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        Me.Button2.Visible = False
        '
        'lvwProperties
        '
        Me.lvwProperties.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lvwProperties.HideSelection = False
        Me.lvwProperties.Location = New System.Drawing.Point(526, 136)
        Me.lvwProperties.Name = "lvwProperties"
        Me.lvwProperties.Size = New System.Drawing.Size(325, 158)
        Me.lvwProperties.TabIndex = 129
        Me.lvwProperties.UseCompatibleStateImageBehavior = False
        Me.lvwProperties.Visible = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(526, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 23)
        Me.Button1.TabIndex = 128
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'lblTGPRStatus
        '
        Me.lblTGPRStatus.Font = New System.Drawing.Font("Segoe UI", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTGPRStatus.Location = New System.Drawing.Point(14, 111)
        Me.lblTGPRStatus.Name = "lblTGPRStatus"
        Me.lblTGPRStatus.Size = New System.Drawing.Size(436, 52)
        Me.lblTGPRStatus.TabIndex = 127
        Me.lblTGPRStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnTGPRemoteE)
        Me.GroupBox1.Controls.Add(Me.chkTGPRRememberMySelection)
        Me.GroupBox1.Controls.Add(Me.btnTGPRemoteD)
        Me.GroupBox1.Location = New System.Drawing.Point(94, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(278, 89)
        Me.GroupBox1.TabIndex = 121
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Change current TGPRemote status"
        '
        'btnTGPRemoteE
        '
        Me.btnTGPRemoteE.BackColor = System.Drawing.Color.Green
        Me.btnTGPRemoteE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTGPRemoteE.ForeColor = System.Drawing.SystemColors.Control
        Me.btnTGPRemoteE.Location = New System.Drawing.Point(52, 19)
        Me.btnTGPRemoteE.Name = "btnTGPRemoteE"
        Me.btnTGPRemoteE.Size = New System.Drawing.Size(78, 40)
        Me.btnTGPRemoteE.TabIndex = 93
        Me.btnTGPRemoteE.Text = "TRUE"
        Me.btnTGPRemoteE.UseVisualStyleBackColor = False
        '
        'chkTGPRRememberMySelection
        '
        Me.chkTGPRRememberMySelection.AutoSize = True
        Me.chkTGPRRememberMySelection.Location = New System.Drawing.Point(73, 63)
        Me.chkTGPRRememberMySelection.Name = "chkTGPRRememberMySelection"
        Me.chkTGPRRememberMySelection.Size = New System.Drawing.Size(140, 17)
        Me.chkTGPRRememberMySelection.TabIndex = 96
        Me.chkTGPRRememberMySelection.Text = "Remember my selection"
        Me.chkTGPRRememberMySelection.UseVisualStyleBackColor = True
        Me.chkTGPRRememberMySelection.Visible = False
        '
        'btnTGPRemoteD
        '
        Me.btnTGPRemoteD.BackColor = System.Drawing.Color.IndianRed
        Me.btnTGPRemoteD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTGPRemoteD.ForeColor = System.Drawing.SystemColors.Control
        Me.btnTGPRemoteD.Location = New System.Drawing.Point(152, 19)
        Me.btnTGPRemoteD.Name = "btnTGPRemoteD"
        Me.btnTGPRemoteD.Size = New System.Drawing.Size(78, 40)
        Me.btnTGPRemoteD.TabIndex = 95
        Me.btnTGPRemoteD.Text = "FALSE"
        Me.btnTGPRemoteD.UseVisualStyleBackColor = False
        '
        'nudTGPRemote_IddleMinutesAftersHours
        '
        Me.nudTGPRemote_IddleMinutesAftersHours.Enabled = False
        Me.nudTGPRemote_IddleMinutesAftersHours.Location = New System.Drawing.Point(353, 227)
        Me.nudTGPRemote_IddleMinutesAftersHours.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudTGPRemote_IddleMinutesAftersHours.Name = "nudTGPRemote_IddleMinutesAftersHours"
        Me.nudTGPRemote_IddleMinutesAftersHours.Size = New System.Drawing.Size(51, 20)
        Me.nudTGPRemote_IddleMinutesAftersHours.TabIndex = 126
        '
        'nudTGPRemote_IddleMinutesBusinessHours
        '
        Me.nudTGPRemote_IddleMinutesBusinessHours.Enabled = False
        Me.nudTGPRemote_IddleMinutesBusinessHours.Location = New System.Drawing.Point(353, 204)
        Me.nudTGPRemote_IddleMinutesBusinessHours.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.nudTGPRemote_IddleMinutesBusinessHours.Name = "nudTGPRemote_IddleMinutesBusinessHours"
        Me.nudTGPRemote_IddleMinutesBusinessHours.Size = New System.Drawing.Size(51, 20)
        Me.nudTGPRemote_IddleMinutesBusinessHours.TabIndex = 125
        '
        'Label45
        '
        Me.Label45.Location = New System.Drawing.Point(350, 186)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(54, 17)
        Me.Label45.TabIndex = 124
        Me.Label45.Text = "Time Out"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel3.Enabled = False
        Me.Panel3.Location = New System.Drawing.Point(14, 266)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(436, 1)
        Me.Panel3.TabIndex = 119
        '
        'chkTGPRemote_ActiveAfterHours
        '
        Me.chkTGPRemote_ActiveAfterHours.AutoSize = True
        Me.chkTGPRemote_ActiveAfterHours.Enabled = False
        Me.chkTGPRemote_ActiveAfterHours.Location = New System.Drawing.Point(246, 228)
        Me.chkTGPRemote_ActiveAfterHours.Name = "chkTGPRemote_ActiveAfterHours"
        Me.chkTGPRemote_ActiveAfterHours.Size = New System.Drawing.Size(79, 17)
        Me.chkTGPRemote_ActiveAfterHours.TabIndex = 122
        Me.chkTGPRemote_ActiveAfterHours.Text = "Active After"
        Me.chkTGPRemote_ActiveAfterHours.UseVisualStyleBackColor = True
        '
        'chkTGPRemote_ActiveInBusinessHours
        '
        Me.chkTGPRemote_ActiveInBusinessHours.AutoSize = True
        Me.chkTGPRemote_ActiveInBusinessHours.Enabled = False
        Me.chkTGPRemote_ActiveInBusinessHours.Location = New System.Drawing.Point(246, 205)
        Me.chkTGPRemote_ActiveInBusinessHours.Name = "chkTGPRemote_ActiveInBusinessHours"
        Me.chkTGPRemote_ActiveInBusinessHours.Size = New System.Drawing.Size(99, 17)
        Me.chkTGPRemote_ActiveInBusinessHours.TabIndex = 120
        Me.chkTGPRemote_ActiveInBusinessHours.Text = "Active in Busin."
        Me.chkTGPRemote_ActiveInBusinessHours.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Panel2.Enabled = False
        Me.Panel2.Location = New System.Drawing.Point(14, 180)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(436, 1)
        Me.Panel2.TabIndex = 118
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(11, 165)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(83, 13)
        Me.Label59.TabIndex = 117
        Me.Label59.Text = "Remote Control"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(129, 231)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(23, 13)
        Me.Label60.TabIndex = 116
        Me.Label60.Text = "End"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(129, 206)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(33, 13)
        Me.Label61.TabIndex = 115
        Me.Label61.Text = "Start"
        '
        'dtTGPRemote_BusHrsEnd
        '
        Me.dtTGPRemote_BusHrsEnd.CustomFormat = "hh:mm tt"
        Me.dtTGPRemote_BusHrsEnd.Enabled = False
        Me.dtTGPRemote_BusHrsEnd.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTGPRemote_BusHrsEnd.Location = New System.Drawing.Point(168, 227)
        Me.dtTGPRemote_BusHrsEnd.Name = "dtTGPRemote_BusHrsEnd"
        Me.dtTGPRemote_BusHrsEnd.ShowUpDown = True
        Me.dtTGPRemote_BusHrsEnd.Size = New System.Drawing.Size(56, 20)
        Me.dtTGPRemote_BusHrsEnd.TabIndex = 114
        Me.dtTGPRemote_BusHrsEnd.Value = New Date(1900, 1, 1, 18, 0, 0, 0)
        '
        'dtTGPRemote_BusHrsStart
        '
        Me.dtTGPRemote_BusHrsStart.CustomFormat = "hh:mm tt"
        Me.dtTGPRemote_BusHrsStart.Enabled = False
        Me.dtTGPRemote_BusHrsStart.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtTGPRemote_BusHrsStart.Location = New System.Drawing.Point(168, 201)
        Me.dtTGPRemote_BusHrsStart.Name = "dtTGPRemote_BusHrsStart"
        Me.dtTGPRemote_BusHrsStart.ShowUpDown = True
        Me.dtTGPRemote_BusHrsStart.Size = New System.Drawing.Size(56, 20)
        Me.dtTGPRemote_BusHrsStart.TabIndex = 113
        Me.dtTGPRemote_BusHrsStart.Value = New Date(1900, 1, 1, 8, 0, 0, 0)
        '
        'chkTGPRemote_CloseRemoteDisconnectedSessions
        '
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.AutoSize = True
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.Enabled = False
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.Location = New System.Drawing.Point(53, 276)
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.Name = "chkTGPRemote_CloseRemoteDisconnectedSessions"
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.Size = New System.Drawing.Size(326, 17)
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.TabIndex = 112
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.Text = "Close Remote Control when connection is broken."
        Me.chkTGPRemote_CloseRemoteDisconnectedSessions.UseVisualStyleBackColor = True
        '
        'chkRCSun
        '
        Me.chkRCSun.AutoSize = True
        Me.chkRCSun.Enabled = False
        Me.chkRCSun.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRCSun.Location = New System.Drawing.Point(77, 245)
        Me.chkRCSun.Name = "chkRCSun"
        Me.chkRCSun.Size = New System.Drawing.Size(45, 17)
        Me.chkRCSun.TabIndex = 111
        Me.chkRCSun.Text = "Sun"
        Me.chkRCSun.UseVisualStyleBackColor = True
        '
        'chkRCSat
        '
        Me.chkRCSat.AutoSize = True
        Me.chkRCSat.Enabled = False
        Me.chkRCSat.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRCSat.Location = New System.Drawing.Point(24, 245)
        Me.chkRCSat.Name = "chkRCSat"
        Me.chkRCSat.Size = New System.Drawing.Size(42, 17)
        Me.chkRCSat.TabIndex = 110
        Me.chkRCSat.Text = "Sat"
        Me.chkRCSat.UseVisualStyleBackColor = True
        '
        'chkRCMon
        '
        Me.chkRCMon.AutoSize = True
        Me.chkRCMon.Enabled = False
        Me.chkRCMon.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRCMon.Location = New System.Drawing.Point(24, 187)
        Me.chkRCMon.Name = "chkRCMon"
        Me.chkRCMon.Size = New System.Drawing.Size(47, 17)
        Me.chkRCMon.TabIndex = 105
        Me.chkRCMon.Text = "Mon"
        Me.chkRCMon.UseVisualStyleBackColor = True
        '
        'chkRCFri
        '
        Me.chkRCFri.AutoSize = True
        Me.chkRCFri.Enabled = False
        Me.chkRCFri.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRCFri.Location = New System.Drawing.Point(24, 225)
        Me.chkRCFri.Name = "chkRCFri"
        Me.chkRCFri.Size = New System.Drawing.Size(37, 17)
        Me.chkRCFri.TabIndex = 109
        Me.chkRCFri.Text = "Fri"
        Me.chkRCFri.UseVisualStyleBackColor = True
        '
        'chkRCTue
        '
        Me.chkRCTue.AutoSize = True
        Me.chkRCTue.Enabled = False
        Me.chkRCTue.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRCTue.Location = New System.Drawing.Point(77, 187)
        Me.chkRCTue.Name = "chkRCTue"
        Me.chkRCTue.Size = New System.Drawing.Size(45, 17)
        Me.chkRCTue.TabIndex = 106
        Me.chkRCTue.Text = "Tue"
        Me.chkRCTue.UseVisualStyleBackColor = True
        '
        'chkRCThu
        '
        Me.chkRCThu.AutoSize = True
        Me.chkRCThu.Enabled = False
        Me.chkRCThu.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRCThu.Location = New System.Drawing.Point(77, 206)
        Me.chkRCThu.Name = "chkRCThu"
        Me.chkRCThu.Size = New System.Drawing.Size(45, 17)
        Me.chkRCThu.TabIndex = 108
        Me.chkRCThu.Text = "Thu"
        Me.chkRCThu.UseVisualStyleBackColor = True
        '
        'chkRCWed
        '
        Me.chkRCWed.AutoSize = True
        Me.chkRCWed.Enabled = False
        Me.chkRCWed.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkRCWed.Location = New System.Drawing.Point(24, 206)
        Me.chkRCWed.Name = "chkRCWed"
        Me.chkRCWed.Size = New System.Drawing.Size(49, 17)
        Me.chkRCWed.TabIndex = 107
        Me.chkRCWed.Text = "Wed"
        Me.chkRCWed.UseVisualStyleBackColor = True
        '
        'tabWindowStatus
        '
        Me.tabWindowStatus.Controls.Add(Me.IGridWindowStatus)
        Me.tabWindowStatus.Location = New System.Drawing.Point(4, 23)
        Me.tabWindowStatus.Name = "tabWindowStatus"
        Me.tabWindowStatus.Size = New System.Drawing.Size(462, 301)
        Me.tabWindowStatus.TabIndex = 2
        Me.tabWindowStatus.Text = "Window Status"
        Me.tabWindowStatus.UseVisualStyleBackColor = True
        '
        'IGridWindowStatus
        '
        Me.IGridWindowStatus.BackColorEvenRows = System.Drawing.SystemColors.GradientActiveCaption
        Me.IGridWindowStatus.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGridWindowStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGridWindowStatus.Header.BackColor = System.Drawing.Color.Gray
        Me.IGridWindowStatus.Header.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGridWindowStatus.Header.Height = 20
        Me.IGridWindowStatus.Location = New System.Drawing.Point(0, 0)
        Me.IGridWindowStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.IGridWindowStatus.Name = "IGridWindowStatus"
        Me.IGridWindowStatus.Size = New System.Drawing.Size(462, 301)
        Me.IGridWindowStatus.TabIndex = 5
        '
        'tabHistory
        '
        Me.tabHistory.Controls.Add(Me.IGridHistory)
        Me.tabHistory.Location = New System.Drawing.Point(4, 23)
        Me.tabHistory.Name = "tabHistory"
        Me.tabHistory.Padding = New System.Windows.Forms.Padding(3)
        Me.tabHistory.Size = New System.Drawing.Size(462, 301)
        Me.tabHistory.TabIndex = 1
        Me.tabHistory.Text = "History"
        Me.tabHistory.UseVisualStyleBackColor = True
        '
        'IGridHistory
        '
        Me.IGridHistory.BackColorEvenRows = System.Drawing.SystemColors.GradientActiveCaption
        Me.IGridHistory.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGridHistory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.IGridHistory.Header.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGridHistory.Header.Height = 20
        Me.IGridHistory.Location = New System.Drawing.Point(3, 3)
        Me.IGridHistory.Margin = New System.Windows.Forms.Padding(2)
        Me.IGridHistory.Name = "IGridHistory"
        Me.IGridHistory.Size = New System.Drawing.Size(456, 295)
        Me.IGridHistory.TabIndex = 6
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth24Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.tsslIdleTime, Me.tssOnHold})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 340)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(470, 22)
        Me.StatusStrip1.TabIndex = 97
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(57, 17)
        Me.ToolStripStatusLabel1.Text = "Details..."
        '
        'tsslIdleTime
        '
        Me.tsslIdleTime.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.tsslIdleTime.Name = "tsslIdleTime"
        Me.tsslIdleTime.Size = New System.Drawing.Size(54, 17)
        Me.tsslIdleTime.Text = "Idle time"
        '
        'tssOnHold
        '
        Me.tssOnHold.Font = New System.Drawing.Font("Segoe UI", 7.0!)
        Me.tssOnHold.ForeColor = System.Drawing.Color.Red
        Me.tssOnHold.Name = "tssOnHold"
        Me.tssOnHold.Size = New System.Drawing.Size(122, 17)
        Me.tssOnHold.Text = "TGPRemote is On Hold"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer2
        '
        '
        'frmTGPRemoteControlUserConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 362)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.tabRemoteConfiguration)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTGPRemoteControlUserConfig"
        Me.Text = "TGPRemote Control"
        Me.tabRemoteConfiguration.ResumeLayout(False)
        Me.tabConfig.ResumeLayout(False)
        Me.tabConfig.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nudTGPRemote_IddleMinutesAftersHours, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudTGPRemote_IddleMinutesBusinessHours, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabWindowStatus.ResumeLayout(False)
        CType(Me.IGridWindowStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabHistory.ResumeLayout(False)
        CType(Me.IGridHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabRemoteConfiguration As System.Windows.Forms.TabControl
    Friend WithEvents tabConfig As System.Windows.Forms.TabPage
    Friend WithEvents lblTGPRStatus As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnTGPRemoteE As System.Windows.Forms.Button
    Friend WithEvents chkTGPRRememberMySelection As System.Windows.Forms.CheckBox
    Friend WithEvents btnTGPRemoteD As System.Windows.Forms.Button
    Friend WithEvents nudTGPRemote_IddleMinutesAftersHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudTGPRemote_IddleMinutesBusinessHours As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents chkTGPRemote_ActiveAfterHours As System.Windows.Forms.CheckBox
    Friend WithEvents chkTGPRemote_ActiveInBusinessHours As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents dtTGPRemote_BusHrsEnd As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtTGPRemote_BusHrsStart As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkTGPRemote_CloseRemoteDisconnectedSessions As System.Windows.Forms.CheckBox
    Friend WithEvents chkRCSun As System.Windows.Forms.CheckBox
    Friend WithEvents chkRCSat As System.Windows.Forms.CheckBox
    Friend WithEvents chkRCMon As System.Windows.Forms.CheckBox
    Friend WithEvents chkRCFri As System.Windows.Forms.CheckBox
    Friend WithEvents chkRCTue As System.Windows.Forms.CheckBox
    Friend WithEvents chkRCThu As System.Windows.Forms.CheckBox
    Friend WithEvents chkRCWed As System.Windows.Forms.CheckBox
    Friend WithEvents tabHistory As System.Windows.Forms.TabPage
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslIdleTime As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tabWindowStatus As System.Windows.Forms.TabPage
    Private WithEvents IGridWindowStatus As iGrid
    Private WithEvents IGridHistory As iGrid
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lvwProperties As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents tssOnHold As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents txtRCommand As System.Windows.Forms.TextBox
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Timer2 As Timer
End Class
End Namespace
