Imports Microsoft.VisualBasic.CompilerServices
Namespace A
Partial Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

    <DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        CO_components = New System.ComponentModel.Container
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("\")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmLog))
        Me.CO_SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.CO_Label12 = New System.Windows.Forms.Label
        Me.CO_Label10 = New System.Windows.Forms.Label
        Me.CO_txtTextFilter = New System.Windows.Forms.TextBox
        Me.CO_rbDate = New System.Windows.Forms.RadioButton
        Me.CO_rbGroup = New System.Windows.Forms.RadioButton
        Me.CO_tvLog = New System.Windows.Forms.TreeView
        Me.CO_ImageList1 = New System.Windows.Forms.ImageList(Me.CO_components)
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_dStart = New System.Windows.Forms.DateTimePicker
        Me.CO_dEnd = New System.Windows.Forms.DateTimePicker
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_tabEventInfo = New System.Windows.Forms.TabControl
        Me.CO_tabEvent = New System.Windows.Forms.TabPage
        Me.CO_SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.CO_rtbMessage = New daltaDex.advRichTextBox
        Me.CO_Label9 = New System.Windows.Forms.Label
        Me.CO_lblProgram = New System.Windows.Forms.Label
        Me.CO_Label11 = New System.Windows.Forms.Label
        Me.CO_lblProcess = New System.Windows.Forms.Label
        Me.CO_lblTool = New System.Windows.Forms.Label
        Me.CO_Label8 = New System.Windows.Forms.Label
        Me.CO_lblEventID = New System.Windows.Forms.Label
        Me.CO_lblTime = New System.Windows.Forms.Label
        Me.CO_lblDate = New System.Windows.Forms.Label
        Me.CO_lblUserID = New System.Windows.Forms.Label
        Me.CO_Label6 = New System.Windows.Forms.Label
        Me.CO_Label5 = New System.Windows.Forms.Label
        Me.CO_Label4 = New System.Windows.Forms.Label
        Me.CO_Label3 = New System.Windows.Forms.Label
        Me.CO_tabC_Results = New System.Windows.Forms.TabControl
        Me.CO_tabInput = New System.Windows.Forms.TabPage
        Me.CO_dgvInputLog = New System.Windows.Forms.DataGridView
        Me.CO_cLabel_I = New System.Windows.Forms.Label
        Me.CO_btnExcel_I = New System.Windows.Forms.Button
        Me.CO_tabUndo = New System.Windows.Forms.TabPage
        Me.CO_dgvUndoLog = New System.Windows.Forms.DataGridView
        Me.CO_cLabel_U = New System.Windows.Forms.Label
        Me.CO_btnExcel_U = New System.Windows.Forms.Button
        Me.CO_tabAdditionalInfo = New System.Windows.Forms.TabPage
        Me.CO_lblAdditionalInfo = New System.Windows.Forms.Label
        Me.CO_rtbAdditionalInfo = New System.Windows.Forms.RichTextBox
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CO_ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.CO_btnRefresh = New System.Windows.Forms.Button
        Me.CO_btnUp = New System.Windows.Forms.Button
        Me.CO_btnDown = New System.Windows.Forms.Button
        Me.CO_btnClearLog = New System.Windows.Forms.Button
        Me.CO_Label7 = New System.Windows.Forms.Label
        Me.CO_dtClearLog = New System.Windows.Forms.DateTimePicker
        Me.CO_btnCollapse = New System.Windows.Forms.Button
        Me.CO_btnExpand = New System.Windows.Forms.Button
        Me.CO_btnCleanSQLJob = New System.Windows.Forms.Button
        Me.CO_SplitContainer3 = New System.Windows.Forms.SplitContainer
        Me.CO_propertyLog = New System.Windows.Forms.PropertyGrid
        Me.CO_btnSendMessage = New System.Windows.Forms.Button
        Me.CO_SplitContainer1.Panel1.SuspendLayout()
        Me.CO_SplitContainer1.Panel2.SuspendLayout()
        Me.CO_SplitContainer1.SuspendLayout()
        Me.CO_tabEventInfo.SuspendLayout()
        Me.CO_tabEvent.SuspendLayout()
        Me.CO_SplitContainer2.Panel1.SuspendLayout()
        Me.CO_SplitContainer2.Panel2.SuspendLayout()
        Me.CO_SplitContainer2.SuspendLayout()
        Me.CO_tabC_Results.SuspendLayout()
        Me.CO_tabInput.SuspendLayout()
        CType(Me.CO_dgvInputLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_tabUndo.SuspendLayout()
        CType(Me.CO_dgvUndoLog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_tabAdditionalInfo.SuspendLayout()
        Me.CO_StatusStrip1.SuspendLayout()
        Me.CO_SplitContainer3.Panel1.SuspendLayout()
        Me.CO_SplitContainer3.Panel2.SuspendLayout()
        Me.CO_SplitContainer3.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_SplitContainer1
        '
        Me.CO_SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.CO_SplitContainer1.Name = "CO_SplitContainer1"
        '
        'CO_SplitContainer1.Panel1
        '
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_Label12)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_Label10)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_txtTextFilter)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_rbDate)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_rbGroup)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_tvLog)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_Label2)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_dStart)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_dEnd)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_Label1)
        '
        'CO_SplitContainer1.Panel2
        '
        Me.CO_SplitContainer1.Panel2.Controls.Add(Me.CO_tabEventInfo)
        Me.CO_SplitContainer1.Size = New System.Drawing.Size(802, 557)
        Me.CO_SplitContainer1.SplitterDistance = 206
        Me.CO_SplitContainer1.TabIndex = 0
        '
        'CO_Label12
        '
        Me.CO_Label12.AutoSize = True
        Me.CO_Label12.Location = New System.Drawing.Point(106, 91)
        Me.CO_Label12.Name = "CO_Label12"
        Me.CO_Label12.Size = New System.Drawing.Size(17, 15)
        Me.CO_Label12.TabIndex = 18
        Me.CO_Label12.Text = "To"
        '
        'CO_Label10
        '
        Me.CO_Label10.AutoSize = True
        Me.CO_Label10.Location = New System.Drawing.Point(8, 16)
        Me.CO_Label10.Name = "CO_Label10"
        Me.CO_Label10.Size = New System.Drawing.Size(122, 15)
        Me.CO_Label10.TabIndex = 16
        Me.CO_Label10.Text = "Filter By Description"
        '
        'CO_txtTextFilter
        '
        Me.CO_txtTextFilter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_txtTextFilter.Location = New System.Drawing.Point(8, 34)
        Me.CO_txtTextFilter.Name = "CO_txtTextFilter"
        Me.CO_txtTextFilter.Size = New System.Drawing.Size(186, 23)
        Me.CO_txtTextFilter.TabIndex = 17
        '
        'CO_rbDate
        '
        Me.CO_rbDate.AutoSize = True
        Me.CO_rbDate.Checked = True
        Me.CO_rbDate.Location = New System.Drawing.Point(20, 520)
        Me.CO_rbDate.Name = "CO_rbDate"
        Me.CO_rbDate.Size = New System.Drawing.Size(52, 19)
        Me.CO_rbDate.TabIndex = 15
        Me.CO_rbDate.TabStop = True
        Me.CO_rbDate.Text = "Date"
        Me.CO_rbDate.UseVisualStyleBackColor = True
        '
        'CO_rbGroup
        '
        Me.CO_rbGroup.AutoSize = True
        Me.CO_rbGroup.Location = New System.Drawing.Point(100, 520)
        Me.CO_rbGroup.Name = "CO_rbGroup"
        Me.CO_rbGroup.Size = New System.Drawing.Size(56, 19)
        Me.CO_rbGroup.TabIndex = 14
        Me.CO_rbGroup.Text = "Group"
        Me.CO_rbGroup.UseVisualStyleBackColor = True
        '
        'CO_tvLog
        '
        Me.CO_tvLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_tvLog.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.CO_tvLog.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_tvLog.ImageIndex = 0
        Me.CO_tvLog.ImageList = Me.CO_ImageList1
        Me.CO_tvLog.Location = New System.Drawing.Point(8, 137)
        Me.CO_tvLog.Name = "CO_tvLog"
        TreeNode1.Name = "node"
        TreeNode1.Text = "\"
        Me.CO_tvLog.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.CO_tvLog.SelectedImageIndex = 0
        Me.CO_tvLog.Size = New System.Drawing.Size(186, 382)
        Me.CO_tvLog.TabIndex = 13
        '
        'CO_ImageList1
        '
        Me.CO_ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.CO_ImageList1.ImageSize = New System.Drawing.Size(16, 16)
        Me.CO_ImageList1.TransparentColor = System.Drawing.Color.Transparent
        '
        'CO_Label2
        '
        Me.CO_Label2.AutoSize = True
        Me.CO_Label2.Location = New System.Drawing.Point(7, 67)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(31, 15)
        Me.CO_Label2.TabIndex = 6
        Me.CO_Label2.Text = "From"
        '
        'CO_dStart
        '
        Me.CO_dStart.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dStart.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.CO_dStart.Location = New System.Drawing.Point(8, 85)
        Me.CO_dStart.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.CO_dStart.Name = "CO_dStart"
        Me.CO_dStart.Size = New System.Drawing.Size(92, 23)
        Me.CO_dStart.TabIndex = 0
        Me.CO_dStart.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'CO_dEnd
        '
        Me.CO_dEnd.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dEnd.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.CO_dEnd.Location = New System.Drawing.Point(106, 111)
        Me.CO_dEnd.Name = "CO_dEnd"
        Me.CO_dEnd.Size = New System.Drawing.Size(88, 23)
        Me.CO_dEnd.TabIndex = 1
        '
        'CO_Label1
        '
        Me.CO_Label1.AutoSize = True
        Me.CO_Label1.Location = New System.Drawing.Point(6, 92)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(95, 15)
        Me.CO_Label1.TabIndex = 3
        Me.CO_Label1.Text = "Event Start Date"
        '
        'CO_tabEventInfo
        '
        Me.CO_tabEventInfo.Controls.Add(Me.CO_tabEvent)
        Me.CO_tabEventInfo.Controls.Add(Me.CO_tabAdditionalInfo)
        Me.CO_tabEventInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_tabEventInfo.Location = New System.Drawing.Point(0, 0)
        Me.CO_tabEventInfo.Name = "CO_tabEventInfo"
        Me.CO_tabEventInfo.SelectedIndex = 0
        Me.CO_tabEventInfo.Size = New System.Drawing.Size(592, 557)
        Me.CO_tabEventInfo.TabIndex = 0
        '
        'CO_tabEvent
        '
        Me.CO_tabEvent.Controls.Add(Me.CO_SplitContainer2)
        Me.CO_tabEvent.Location = New System.Drawing.Point(4, 24)
        Me.CO_tabEvent.Name = "CO_tabEvent"
        Me.CO_tabEvent.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_tabEvent.Size = New System.Drawing.Size(584, 529)
        Me.CO_tabEvent.TabIndex = 0
        Me.CO_tabEvent.Text = "Event"
        Me.CO_tabEvent.UseVisualStyleBackColor = True
        '
        'CO_SplitContainer2
        '
        Me.CO_SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_SplitContainer2.Location = New System.Drawing.Point(3, 3)
        Me.CO_SplitContainer2.Name = "CO_SplitContainer2"
        Me.CO_SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'CO_SplitContainer2.Panel1
        '
        Me.CO_SplitContainer2.Panel1.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_rtbMessage)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Label9)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_lblProgram)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Label11)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_lblProcess)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_lblTool)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Label8)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_lblEventID)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_lblTime)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_lblDate)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_lblUserID)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Label6)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Label5)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Label4)
        Me.CO_SplitContainer2.Panel1.Controls.Add(Me.CO_Label3)
        '
        'CO_SplitContainer2.Panel2
        '
        Me.CO_SplitContainer2.Panel2.Controls.Add(Me.CO_tabC_Results)
        Me.CO_SplitContainer2.Size = New System.Drawing.Size(578, 523)
        Me.CO_SplitContainer2.SplitterDistance = 166
        Me.CO_SplitContainer2.TabIndex = 0
        '
        'CO_rtbMessage
        '
        Me.CO_rtbMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_rtbMessage.Location = New System.Drawing.Point(7, 111)
        Me.CO_rtbMessage.Name = "CO_rtbMessage"
        Me.CO_rtbMessage.Size = New System.Drawing.Size(568, 54)
        Me.CO_rtbMessage.TabIndex = 9
        Me.CO_rtbMessage.Text = ""
        '
        'CO_Label9
        '
        Me.CO_Label9.AutoSize = True
        Me.CO_Label9.Location = New System.Drawing.Point(7, 93)
        Me.CO_Label9.Name = "CO_Label9"
        Me.CO_Label9.Size = New System.Drawing.Size(57, 15)
        Me.CO_Label9.TabIndex = 8
        Me.CO_Label9.Text = "Message"
        '
        'CO_lblProgram
        '
        Me.CO_lblProgram.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_lblProgram.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CO_lblProgram.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_lblProgram.Location = New System.Drawing.Point(81, 2)
        Me.CO_lblProgram.Name = "CO_lblProgram"
        Me.CO_lblProgram.Size = New System.Drawing.Size(494, 23)
        Me.CO_lblProgram.TabIndex = 7
        Me.CO_lblProgram.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_Label11
        '
        Me.CO_Label11.AutoSize = True
        Me.CO_Label11.Location = New System.Drawing.Point(23, 7)
        Me.CO_Label11.Name = "CO_Label11"
        Me.CO_Label11.Size = New System.Drawing.Size(53, 15)
        Me.CO_Label11.TabIndex = 18
        Me.CO_Label11.Text = "Program"
        '
        'CO_lblProcess
        '
        Me.CO_lblProcess.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_lblProcess.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CO_lblProcess.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_lblProcess.Location = New System.Drawing.Point(81, 29)
        Me.CO_lblProcess.Name = "CO_lblProcess"
        Me.CO_lblProcess.Size = New System.Drawing.Size(494, 23)
        Me.CO_lblProcess.TabIndex = 3
        Me.CO_lblProcess.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_lblTool
        '
        Me.CO_lblTool.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CO_lblTool.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_lblTool.Location = New System.Drawing.Point(265, 57)
        Me.CO_lblTool.Name = "CO_lblTool"
        Me.CO_lblTool.Size = New System.Drawing.Size(310, 23)
        Me.CO_lblTool.TabIndex = 4
        Me.CO_lblTool.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_Label8
        '
        Me.CO_Label8.AutoSize = True
        Me.CO_Label8.Location = New System.Drawing.Point(8, 61)
        Me.CO_Label8.Name = "CO_Label8"
        Me.CO_Label8.Size = New System.Drawing.Size(68, 15)
        Me.CO_Label8.TabIndex = 13
        Me.CO_Label8.Text = "Event Type"
        '
        'CO_lblEventID
        '
        Me.CO_lblEventID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CO_lblEventID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_lblEventID.Location = New System.Drawing.Point(81, 57)
        Me.CO_lblEventID.Name = "CO_lblEventID"
        Me.CO_lblEventID.Size = New System.Drawing.Size(51, 23)
        Me.CO_lblEventID.TabIndex = 14
        Me.CO_lblEventID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_lblTime
        '
        Me.CO_lblTime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CO_lblTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_lblTime.Location = New System.Drawing.Point(265, 84)
        Me.CO_lblTime.Name = "CO_lblTime"
        Me.CO_lblTime.Size = New System.Drawing.Size(310, 23)
        Me.CO_lblTime.TabIndex = 19
        Me.CO_lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_lblDate
        '
        Me.CO_lblDate.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CO_lblDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_lblDate.Location = New System.Drawing.Point(81, 84)
        Me.CO_lblDate.Name = "CO_lblDate"
        Me.CO_lblDate.Size = New System.Drawing.Size(178, 23)
        Me.CO_lblDate.TabIndex = 20
        Me.CO_lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_lblUserID
        '
        Me.CO_lblUserID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.CO_lblUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_lblUserID.Location = New System.Drawing.Point(81, 31)
        Me.CO_lblUserID.Name = "CO_lblUserID"
        Me.CO_lblUserID.Size = New System.Drawing.Size(178, 23)
        Me.CO_lblUserID.TabIndex = 21
        Me.CO_lblUserID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_Label6
        '
        Me.CO_Label6.AutoSize = True
        Me.CO_Label6.Location = New System.Drawing.Point(208, 88)
        Me.CO_Label6.Name = "CO_Label6"
        Me.CO_Label6.Size = New System.Drawing.Size(31, 15)
        Me.CO_Label6.TabIndex = 11
        Me.CO_Label6.Text = "Time"
        '
        'CO_Label5
        '
        Me.CO_Label5.AutoSize = True
        Me.CO_Label5.Location = New System.Drawing.Point(22, 89)
        Me.CO_Label5.Name = "CO_Label5"
        Me.CO_Label5.Size = New System.Drawing.Size(54, 15)
        Me.CO_Label5.TabIndex = 10
        Me.CO_Label5.Text = "Event Id"
        '
        'CO_Label4
        '
        Me.CO_Label4.AutoSize = True
        Me.CO_Label4.Location = New System.Drawing.Point(56, 34)
        Me.CO_Label4.Name = "CO_Label4"
        Me.CO_Label4.Size = New System.Drawing.Size(20, 15)
        Me.CO_Label4.TabIndex = 9
        Me.CO_Label4.Text = "ID"
        '
        'CO_Label3
        '
        Me.CO_Label3.AutoSize = True
        Me.CO_Label3.Location = New System.Drawing.Point(36, 7)
        Me.CO_Label3.Name = "CO_Label3"
        Me.CO_Label3.Size = New System.Drawing.Size(40, 15)
        Me.CO_Label3.TabIndex = 8
        Me.CO_Label3.Text = "Name"
        '
        'CO_tabC_Results
        '
        Me.CO_tabC_Results.Controls.Add(Me.CO_tabInput)
        Me.CO_tabC_Results.Controls.Add(Me.CO_tabUndo)
        Me.CO_tabC_Results.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_tabC_Results.Location = New System.Drawing.Point(0, 0)
        Me.CO_tabC_Results.Name = "CO_tabC_Results"
        Me.CO_tabC_Results.SelectedIndex = 0
        Me.CO_tabC_Results.Size = New System.Drawing.Size(578, 353)
        Me.CO_tabC_Results.TabIndex = 0
        '
        'CO_tabInput
        '
        Me.CO_tabInput.Controls.Add(Me.CO_dgvInputLog)
        Me.CO_tabInput.Controls.Add(Me.CO_cLabel_I)
        Me.CO_tabInput.Controls.Add(Me.CO_btnExcel_I)
        Me.CO_tabInput.Location = New System.Drawing.Point(4, 24)
        Me.CO_tabInput.Name = "CO_tabInput"
        Me.CO_tabInput.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_tabInput.Size = New System.Drawing.Size(570, 325)
        Me.CO_tabInput.TabIndex = 0
        Me.CO_tabInput.Text = "Input Values"
        Me.CO_tabInput.UseVisualStyleBackColor = True
        '
        'CO_dgvInputLog
        '
        Me.CO_dgvInputLog.AllowUserToAddRows = False
        Me.CO_dgvInputLog.AllowUserToDeleteRows = False
        Me.CO_dgvInputLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dgvInputLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.CO_dgvInputLog.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Me.CO_dgvInputLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvInputLog.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.CO_dgvInputLog.Location = New System.Drawing.Point(7, 2)
        Me.CO_dgvInputLog.Name = "CO_dgvInputLog"
        Me.CO_dgvInputLog.Size = New System.Drawing.Size(562, 297)
        Me.CO_dgvInputLog.TabIndex = 4
        '
        'CO_cLabel_I
        '
        Me.CO_cLabel_I.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_cLabel_I.Location = New System.Drawing.Point(7, 303)
        Me.CO_cLabel_I.Name = "CO_cLabel_I"
        Me.CO_cLabel_I.Size = New System.Drawing.Size(262, 18)
        Me.CO_cLabel_I.TabIndex = 2
        Me.CO_cLabel_I.Text = "N/A"
        Me.CO_cLabel_I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_btnExcel_I
        '
        Me.CO_btnExcel_I.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnExcel_I.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnExcel_I.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnExcel_I.Location = New System.Drawing.Point(272, 303)
        Me.CO_btnExcel_I.Name = "CO_btnExcel_I"
        Me.CO_btnExcel_I.Size = New System.Drawing.Size(288, 18)
        Me.CO_btnExcel_I.TabIndex = 4
        Me.CO_btnExcel_I.Text = "Show in Excel"
        Me.CO_btnExcel_I.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_btnExcel_I.UseVisualStyleBackColor = True
        '
        'CO_tabUndo
        '
        Me.CO_tabUndo.Controls.Add(Me.CO_dgvUndoLog)
        Me.CO_tabUndo.Controls.Add(Me.CO_cLabel_U)
        Me.CO_tabUndo.Controls.Add(Me.CO_btnExcel_U)
        Me.CO_tabUndo.Location = New System.Drawing.Point(4, 24)
        Me.CO_tabUndo.Name = "CO_tabUndo"
        Me.CO_tabUndo.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_tabUndo.Size = New System.Drawing.Size(570, 325)
        Me.CO_tabUndo.TabIndex = 1
        Me.CO_tabUndo.Text = "Undo Values"
        '
        'CO_dgvUndoLog
        '
        Me.CO_dgvUndoLog.AllowUserToAddRows = False
        Me.CO_dgvUndoLog.AllowUserToDeleteRows = False
        Me.CO_dgvUndoLog.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dgvUndoLog.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.CO_dgvUndoLog.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
        Me.CO_dgvUndoLog.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvUndoLog.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.CO_dgvUndoLog.Location = New System.Drawing.Point(6, 3)
        Me.CO_dgvUndoLog.Name = "CO_dgvUndoLog"
        Me.CO_dgvUndoLog.Size = New System.Drawing.Size(561, 296)
        Me.CO_dgvUndoLog.TabIndex = 6
        '
        'CO_cLabel_U
        '
        Me.CO_cLabel_U.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_cLabel_U.Location = New System.Drawing.Point(6, 303)
        Me.CO_cLabel_U.Name = "CO_cLabel_U"
        Me.CO_cLabel_U.Size = New System.Drawing.Size(262, 18)
        Me.CO_cLabel_U.TabIndex = 3
        Me.CO_cLabel_U.Text = "N/A"
        Me.CO_cLabel_U.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_btnExcel_U
        '
        Me.CO_btnExcel_U.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnExcel_U.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnExcel_U.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnExcel_U.Location = New System.Drawing.Point(273, 302)
        Me.CO_btnExcel_U.Name = "CO_btnExcel_U"
        Me.CO_btnExcel_U.Size = New System.Drawing.Size(287, 18)
        Me.CO_btnExcel_U.TabIndex = 4
        Me.CO_btnExcel_U.Text = "Show in Excel"
        Me.CO_btnExcel_U.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_btnExcel_U.UseVisualStyleBackColor = True
        '
        'CO_tabAdditionalInfo
        '
        Me.CO_tabAdditionalInfo.Controls.Add(Me.CO_lblAdditionalInfo)
        Me.CO_tabAdditionalInfo.Controls.Add(Me.CO_rtbAdditionalInfo)
        Me.CO_tabAdditionalInfo.Location = New System.Drawing.Point(4, 24)
        Me.CO_tabAdditionalInfo.Name = "CO_tabAdditionalInfo"
        Me.CO_tabAdditionalInfo.Padding = New System.Windows.Forms.Padding(3)
        Me.CO_tabAdditionalInfo.Size = New System.Drawing.Size(584, 529)
        Me.CO_tabAdditionalInfo.TabIndex = 1
        Me.CO_tabAdditionalInfo.Text = "Additional Info"
        Me.CO_tabAdditionalInfo.UseVisualStyleBackColor = True
        '
        'CO_lblAdditionalInfo
        '
        Me.CO_lblAdditionalInfo.BackColor = System.Drawing.SystemColors.ControlLight
        Me.CO_lblAdditionalInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_lblAdditionalInfo.Location = New System.Drawing.Point(3, 3)
        Me.CO_lblAdditionalInfo.Name = "CO_lblAdditionalInfo"
        Me.CO_lblAdditionalInfo.Size = New System.Drawing.Size(578, 23)
        Me.CO_lblAdditionalInfo.TabIndex = 3
        Me.CO_lblAdditionalInfo.Text = "Additional Info"
        Me.CO_lblAdditionalInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_rtbAdditionalInfo
        '
        Me.CO_rtbAdditionalInfo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_rtbAdditionalInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_rtbAdditionalInfo.Location = New System.Drawing.Point(3, 3)
        Me.CO_rtbAdditionalInfo.Name = "CO_rtbAdditionalInfo"
        Me.CO_rtbAdditionalInfo.Size = New System.Drawing.Size(578, 523)
        Me.CO_rtbAdditionalInfo.TabIndex = 0
        Me.CO_rtbAdditionalInfo.Text = ""
        '
        'CO_StatusStrip1
        '
        Me.CO_StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_ToolStripStatusLabel1})
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 610)
        Me.CO_StatusStrip1.Name = "CO_StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(1015, 22)
        Me.CO_StatusStrip1.TabIndex = 3
        Me.CO_StatusStrip1.Text = "CO_StatusStrip1"
        '
        'CO_ToolStripStatusLabel1
        '
        Me.CO_ToolStripStatusLabel1.Name = "CO_ToolStripStatusLabel1"
        Me.CO_ToolStripStatusLabel1.Size = New System.Drawing.Size(149, 17)
        Me.CO_ToolStripStatusLabel1.Text = "N/A"
        '
        'CO_btnRefresh
        '
        Me.CO_btnRefresh.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnRefresh.Image = My.Resources.Resources.tab_action_refresh
        Me.CO_btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnRefresh.Location = New System.Drawing.Point(3, 576)
        Me.CO_btnRefresh.Name = "CO_btnRefresh"
        Me.CO_btnRefresh.Size = New System.Drawing.Size(115, 31)
        Me.CO_btnRefresh.TabIndex = 2
        Me.CO_btnRefresh.Text = "Refresh"
        Me.CO_btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_btnRefresh.UseVisualStyleBackColor = True
        '
        'CO_btnUp
        '
        Me.CO_btnUp.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnUp.Image = My.Resources.Resources.tab_arrow_up
        Me.CO_btnUp.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnUp.Location = New System.Drawing.Point(271, 576)
        Me.CO_btnUp.Name = "CO_btnUp"
        Me.CO_btnUp.Size = New System.Drawing.Size(115, 31)
        Me.CO_btnUp.TabIndex = 4
        Me.CO_btnUp.Text = "Date Up"
        Me.CO_btnUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_btnUp.UseVisualStyleBackColor = True
        '
        'CO_btnDown
        '
        Me.CO_btnDown.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnDown.Image = My.Resources.Resources.tab_arrow_down
        Me.CO_btnDown.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnDown.Location = New System.Drawing.Point(392, 576)
        Me.CO_btnDown.Name = "CO_btnDown"
        Me.CO_btnDown.Size = New System.Drawing.Size(115, 31)
        Me.CO_btnDown.TabIndex = 5
        Me.CO_btnDown.Text = "Date Down"
        Me.CO_btnDown.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_btnDown.UseVisualStyleBackColor = True
        '
        'CO_btnClearLog
        '
        Me.CO_btnClearLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnClearLog.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnClearLog.Image = My.Resources.Resources.tab_comment_delete
        Me.CO_btnClearLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnClearLog.Location = New System.Drawing.Point(152, 576)
        Me.CO_btnClearLog.Name = "CO_btnClearLog"
        Me.CO_btnClearLog.Size = New System.Drawing.Size(115, 31)
        Me.CO_btnClearLog.TabIndex = 3
        Me.CO_btnClearLog.Text = "Clear Log"
        Me.CO_btnClearLog.UseVisualStyleBackColor = True
        '
        'CO_Label7
        '
        Me.CO_Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_Label7.Location = New System.Drawing.Point(159, 549)
        Me.CO_Label7.Name = "CO_Label7"
        Me.CO_Label7.Size = New System.Drawing.Size(101, 24)
        Me.CO_Label7.TabIndex = 16
        Me.CO_Label7.Text = "Remove Older Than:"
        Me.CO_Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_dtClearLog
        '
        Me.CO_dtClearLog.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dtClearLog.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.CO_dtClearLog.Location = New System.Drawing.Point(159, 547)
        Me.CO_dtClearLog.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.CO_dtClearLog.Name = "CO_dtClearLog"
        Me.CO_dtClearLog.Size = New System.Drawing.Size(101, 23)
        Me.CO_dtClearLog.TabIndex = 15
        Me.CO_dtClearLog.Value = New Date(1900, 1, 1, 0, 0, 0, 0)
        '
        'CO_btnCollapse
        '
        Me.CO_btnCollapse.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnCollapse.Image = My.Resources.Resources.zoom_out
        Me.CO_btnCollapse.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnCollapse.Location = New System.Drawing.Point(7, 2)
        Me.CO_btnCollapse.Name = "CO_btnCollapse"
        Me.CO_btnCollapse.Size = New System.Drawing.Size(150, 25)
        Me.CO_btnCollapse.TabIndex = 7
        Me.CO_btnCollapse.Text = "Collapse"
        Me.CO_btnCollapse.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_btnCollapse.UseVisualStyleBackColor = True
        '
        'CO_btnExpand
        '
        Me.CO_btnExpand.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnExpand.Image = My.Resources.Resources.zoom_in
        Me.CO_btnExpand.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnExpand.Location = New System.Drawing.Point(159, 2)
        Me.CO_btnExpand.Name = "CO_btnExpand"
        Me.CO_btnExpand.Size = New System.Drawing.Size(150, 25)
        Me.CO_btnExpand.TabIndex = 8
        Me.CO_btnExpand.Text = "Expand"
        Me.CO_btnExpand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_btnExpand.UseVisualStyleBackColor = True
        '
        'CO_btnCleanSQLJob
        '
        Me.CO_btnCleanSQLJob.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnCleanSQLJob.Location = New System.Drawing.Point(2, 549)
        Me.CO_btnCleanSQLJob.Name = "CO_btnCleanSQLJob"
        Me.CO_btnCleanSQLJob.Size = New System.Drawing.Size(150, 24)
        Me.CO_btnCleanSQLJob.TabIndex = 1
        Me.CO_btnCleanSQLJob.Text = "Update SQLJob"
        Me.CO_btnCleanSQLJob.UseVisualStyleBackColor = True
        '
        'CO_SplitContainer3
        '
        Me.CO_SplitContainer3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_SplitContainer3.Location = New System.Drawing.Point(3, 2)
        Me.CO_SplitContainer3.Name = "CO_SplitContainer3"
        '
        'CO_SplitContainer3.Panel1
        '
        Me.CO_SplitContainer3.Panel1.Controls.Add(Me.CO_SplitContainer1)
        '
        'CO_SplitContainer3.Panel2
        '
        Me.CO_SplitContainer3.Panel2.Controls.Add(Me.CO_btnCleanSQLJob)
        Me.CO_SplitContainer3.Panel2.Controls.Add(Me.CO_propertyLog)
        Me.CO_SplitContainer3.Size = New System.Drawing.Size(807, 600)
        Me.CO_SplitContainer3.SplitterDistance = 563
        Me.CO_SplitContainer3.TabIndex = 1
        '
        'CO_propertyLog
        '
        Me.CO_propertyLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_propertyLog.LineColor = System.Drawing.SystemColors.ControlDark
        Me.CO_propertyLog.Location = New System.Drawing.Point(0, 0)
        Me.CO_propertyLog.Name = "CO_propertyLog"
        Me.CO_propertyLog.Size = New System.Drawing.Size(807, 33)
        Me.CO_propertyLog.TabIndex = 0
        '
        'CO_btnSendMessage
        '
        Me.CO_btnSendMessage.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnSendMessage.Image = My.Resources.Resources.tab_icon_airmail
        Me.CO_btnSendMessage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnSendMessage.Location = New System.Drawing.Point(839, 17)
        Me.CO_btnSendMessage.Name = "CO_btnSendMessage"
        Me.CO_btnSendMessage.Size = New System.Drawing.Size(161, 44)
        Me.CO_btnSendMessage.TabIndex = 0
        Me.CO_btnSendMessage.Text = "Send To TGP"
        Me.CO_btnSendMessage.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_btnSendMessage.UseVisualStyleBackColor = True
        '
        'CO_advTitaniumGP_frmLog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1015, 632)
        Me.Controls.Add(Me.CO_btnSendMessage)
        Me.Controls.Add(Me.CO_SplitContainer3)
        Me.Controls.Add(Me.CO_btnCollapse)
        Me.Controls.Add(Me.CO_btnExpand)
        Me.Controls.Add(Me.CO_Label7)
        Me.Controls.Add(Me.CO_dtClearLog)
        Me.Controls.Add(Me.CO_btnClearLog)
        Me.Controls.Add(Me.CO_btnDown)
        Me.Controls.Add(Me.CO_btnUp)
        Me.Controls.Add(Me.CO_btnRefresh)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CO_advTitaniumGP_frmLog"
        Me.Text = "TGP Log"
        Me.CO_SplitContainer1.Panel1.ResumeLayout(False)
        Me.CO_SplitContainer1.Panel1.PerformLayout()
        Me.CO_SplitContainer1.Panel2.ResumeLayout(False)
        Me.CO_SplitContainer1.ResumeLayout(False)
        Me.CO_tabEventInfo.ResumeLayout(False)
        Me.CO_tabEvent.ResumeLayout(False)
        Me.CO_SplitContainer2.Panel1.ResumeLayout(False)
        Me.CO_SplitContainer2.Panel1.PerformLayout()
        Me.CO_SplitContainer2.Panel2.ResumeLayout(False)
        Me.CO_SplitContainer2.ResumeLayout(False)
        Me.CO_tabC_Results.ResumeLayout(False)
        Me.CO_tabInput.ResumeLayout(False)
        CType(Me.CO_dgvInputLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_tabUndo.ResumeLayout(False)
        CType(Me.CO_dgvUndoLog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_tabAdditionalInfo.ResumeLayout(False)
        Me.CO_StatusStrip1.ResumeLayout(False)
        Me.CO_StatusStrip1.PerformLayout()
        Me.CO_SplitContainer3.Panel1.ResumeLayout(False)
        Me.CO_SplitContainer3.Panel2.ResumeLayout(False)
        Me.CO_SplitContainer3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
