Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SqlObjectForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Me.components IsNot Nothing Then Me.components.Dispose()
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SqlObjectForm))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.tabSQLProperties = New System.Windows.Forms.TabControl()
        Me.tabProperties = New System.Windows.Forms.TabPage()
        Me.tvScripts = New System.Windows.Forms.TreeView()
        Me.tabAdd = New System.Windows.Forms.TabPage()
        Me.btnActivate = New System.Windows.Forms.Button()
        Me.btnDeactivate = New System.Windows.Forms.Button()
        Me.lbActiveSPs = New System.Windows.Forms.ListBox()
        Me.lblDesccription = New System.Windows.Forms.Label()
        Me.lbStoredProcs = New System.Windows.Forms.ListBox()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.txtSearch = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.tabSecurity = New System.Windows.Forms.TabPage()
        Me.btnUnmark = New System.Windows.Forms.Button()
        Me.btnMark = New System.Windows.Forms.Button()
        Me.dgvExecSecurity = New System.Windows.Forms.DataGridView()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbSecurity = New System.Windows.Forms.ComboBox()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnReload = New System.Windows.Forms.Button()
        Me.txtSPSearch = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnShowScript = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.txtTGPEDescription = New System.Windows.Forms.TextBox()
        Me.txtTGPEScript = New System.Windows.Forms.TextBox()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSQLTitle = New System.Windows.Forms.TextBox()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.tabSQLProperties.SuspendLayout()
        Me.tabProperties.SuspendLayout()
        Me.tabAdd.SuspendLayout()
        Me.tabSecurity.SuspendLayout()
        CType(Me.dgvExecSecurity, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 595)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(929, 22)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(73, 17)
        Me.ToolStripStatusLabel1.Text = "SQL Instance"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(117, 17)
        Me.ToolStripStatusLabel3.Text = "ToolStripStatusLabel2"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Font = New System.Drawing.Font("Tahoma", 6.5!)
        Me.ToolStripStatusLabel2.ForeColor = System.Drawing.Color.DarkGray
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(108, 17)
        Me.ToolStripStatusLabel2.Text = "Database Instance"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer2.Location = New System.Drawing.Point(3, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.tabSQLProperties)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnClear)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.btnReload)
        Me.SplitContainer2.Panel1.Controls.Add(Me.txtSPSearch)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer2.Size = New System.Drawing.Size(926, 594)
        Me.SplitContainer2.SplitterDistance = 300
        Me.SplitContainer2.SplitterWidth = 2
        Me.SplitContainer2.TabIndex = 8
        '
        'tabSQLProperties
        '
        Me.tabSQLProperties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabSQLProperties.Controls.Add(Me.tabProperties)
        Me.tabSQLProperties.Controls.Add(Me.tabAdd)
        Me.tabSQLProperties.Controls.Add(Me.tabSecurity)
        Me.tabSQLProperties.Location = New System.Drawing.Point(3, 117)
        Me.tabSQLProperties.Name = "tabSQLProperties"
        Me.tabSQLProperties.SelectedIndex = 0
        Me.tabSQLProperties.Size = New System.Drawing.Size(296, 474)
        Me.tabSQLProperties.TabIndex = 9
        '
        'tabProperties
        '
        Me.tabProperties.Controls.Add(Me.tvScripts)
        Me.tabProperties.Location = New System.Drawing.Point(4, 22)
        Me.tabProperties.Name = "tabProperties"
        Me.tabProperties.Padding = New System.Windows.Forms.Padding(3)
        Me.tabProperties.Size = New System.Drawing.Size(288, 448)
        Me.tabProperties.TabIndex = 0
        Me.tabProperties.Text = "Properties"
        Me.tabProperties.UseVisualStyleBackColor = True
        '
        'tvScripts
        '
        Me.tvScripts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvScripts.Location = New System.Drawing.Point(3, 3)
        Me.tvScripts.Name = "tvScripts"
        Me.tvScripts.Size = New System.Drawing.Size(282, 442)
        Me.tvScripts.TabIndex = 1
        '
        'tabAdd
        '
        Me.tabAdd.Controls.Add(Me.btnActivate)
        Me.tabAdd.Controls.Add(Me.btnDeactivate)
        Me.tabAdd.Controls.Add(Me.lbActiveSPs)
        Me.tabAdd.Controls.Add(Me.lblDesccription)
        Me.tabAdd.Controls.Add(Me.lbStoredProcs)
        Me.tabAdd.Controls.Add(Me.btnSearch)
        Me.tabAdd.Controls.Add(Me.txtSearch)
        Me.tabAdd.Controls.Add(Me.Label3)
        Me.tabAdd.Location = New System.Drawing.Point(4, 22)
        Me.tabAdd.Name = "tabAdd"
        Me.tabAdd.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAdd.Size = New System.Drawing.Size(288, 448)
        Me.tabAdd.TabIndex = 1
        Me.tabAdd.Text = "Add"
        Me.tabAdd.UseVisualStyleBackColor = True
        '
        'btnActivate
        '
        Me.btnActivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnActivate.Font = New System.Drawing.Font("Tahoma", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.Image = ImageResources.tab_page_down
        Me.btnActivate.Location = New System.Drawing.Point(59, 188)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(27, 23)
        Me.btnActivate.TabIndex = 23
        Me.btnActivate.UseVisualStyleBackColor = True
        '
        'btnDeactivate
        '
        Me.btnDeactivate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDeactivate.Font = New System.Drawing.Font("Tahoma", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeactivate.Image = ImageResources.tab_page_up
        Me.btnDeactivate.Location = New System.Drawing.Point(197, 188)
        Me.btnDeactivate.Name = "btnDeactivate"
        Me.btnDeactivate.Size = New System.Drawing.Size(27, 23)
        Me.btnDeactivate.TabIndex = 22
        Me.btnDeactivate.UseVisualStyleBackColor = True
        '
        'lbActiveSPs
        '
        Me.lbActiveSPs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbActiveSPs.FormattingEnabled = True
        Me.lbActiveSPs.Location = New System.Drawing.Point(3, 217)
        Me.lbActiveSPs.Name = "lbActiveSPs"
        Me.lbActiveSPs.Size = New System.Drawing.Size(282, 147)
        Me.lbActiveSPs.TabIndex = 21
        '
        'lblDesccription
        '
        Me.lblDesccription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDesccription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDesccription.Location = New System.Drawing.Point(3, 367)
        Me.lblDesccription.Name = "lblDesccription"
        Me.lblDesccription.Size = New System.Drawing.Size(282, 78)
        Me.lblDesccription.TabIndex = 20
        Me.lblDesccription.Text = "None"
        '
        'lbStoredProcs
        '
        Me.lbStoredProcs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbStoredProcs.FormattingEnabled = True
        Me.lbStoredProcs.Location = New System.Drawing.Point(3, 35)
        Me.lbStoredProcs.Name = "lbStoredProcs"
        Me.lbStoredProcs.Size = New System.Drawing.Size(282, 147)
        Me.lbStoredProcs.TabIndex = 19
        '
        'btnSearch
        '
        Me.btnSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSearch.Image = ImageResources.zoom
        Me.btnSearch.Location = New System.Drawing.Point(260, 7)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(24, 22)
        Me.btnSearch.TabIndex = 18
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSearch.Location = New System.Drawing.Point(50, 8)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(210, 20)
        Me.txtSearch.TabIndex = 17
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(41, 26)
        Me.Label3.TabIndex = 16
        Me.Label3.Text = "Store Procedure Name"
        '
        'tabSecurity
        '
        Me.tabSecurity.Controls.Add(Me.btnUnmark)
        Me.tabSecurity.Controls.Add(Me.btnMark)
        Me.tabSecurity.Controls.Add(Me.dgvExecSecurity)
        Me.tabSecurity.Controls.Add(Me.Label5)
        Me.tabSecurity.Controls.Add(Me.cmbSecurity)
        Me.tabSecurity.Location = New System.Drawing.Point(4, 22)
        Me.tabSecurity.Name = "tabSecurity"
        Me.tabSecurity.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSecurity.Size = New System.Drawing.Size(288, 448)
        Me.tabSecurity.TabIndex = 2
        Me.tabSecurity.Text = "Security"
        Me.tabSecurity.UseVisualStyleBackColor = True
        '
        'btnUnmark
        '
        Me.btnUnmark.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUnmark.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUnmark.Location = New System.Drawing.Point(212, 29)
        Me.btnUnmark.Name = "btnUnmark"
        Me.btnUnmark.Size = New System.Drawing.Size(70, 23)
        Me.btnUnmark.TabIndex = 9
        Me.btnUnmark.Text = "Unmark All"
        Me.btnUnmark.UseVisualStyleBackColor = True
        '
        'btnMark
        '
        Me.btnMark.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMark.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMark.Location = New System.Drawing.Point(141, 29)
        Me.btnMark.Name = "btnMark"
        Me.btnMark.Size = New System.Drawing.Size(65, 23)
        Me.btnMark.TabIndex = 8
        Me.btnMark.Text = "Mark All"
        Me.btnMark.UseVisualStyleBackColor = True
        '
        'dgvExecSecurity
        '
        Me.dgvExecSecurity.AllowUserToAddRows = False
        Me.dgvExecSecurity.AllowUserToDeleteRows = False
        Me.dgvExecSecurity.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvExecSecurity.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvExecSecurity.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvExecSecurity.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvExecSecurity.Location = New System.Drawing.Point(4, 58)
        Me.dgvExecSecurity.Name = "dgvExecSecurity"
        Me.dgvExecSecurity.Size = New System.Drawing.Size(278, 384)
        Me.dgvExecSecurity.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(5, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 34)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "User/Role"
        '
        'cmbSecurity
        '
        Me.cmbSecurity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbSecurity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSecurity.FormattingEnabled = True
        Me.cmbSecurity.Location = New System.Drawing.Point(54, 6)
        Me.cmbSecurity.Name = "cmbSecurity"
        Me.cmbSecurity.Size = New System.Drawing.Size(228, 21)
        Me.cmbSecurity.TabIndex = 5
        '
        'btnClear
        '
        Me.btnClear.Image = ImageResources.iconClean
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnClear.Location = New System.Drawing.Point(132, 4)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(58, 74)
        Me.btnClear.TabIndex = 4
        Me.btnClear.Text = "Clear"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = ImageResources.lib_Search
        Me.Button2.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.Button2.Location = New System.Drawing.Point(68, 4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(58, 74)
        Me.Button2.TabIndex = 3
        Me.Button2.Text = StringTable.ReadString(91943)
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnReload
        '
        Me.btnReload.Image = ImageResources.lib_Reload
        Me.btnReload.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnReload.Location = New System.Drawing.Point(4, 4)
        Me.btnReload.Name = "btnReload"
        Me.btnReload.Size = New System.Drawing.Size(58, 74)
        Me.btnReload.TabIndex = 0
        Me.btnReload.Text = "Reload"
        Me.btnReload.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnReload.UseVisualStyleBackColor = True
        '
        'txtSPSearch
        '
        Me.txtSPSearch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSPSearch.Location = New System.Drawing.Point(2, 91)
        Me.txtSPSearch.Name = "txtSPSearch"
        Me.txtSPSearch.Size = New System.Drawing.Size(296, 20)
        Me.txtSPSearch.TabIndex = 1
        Me.txtSPSearch.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 6.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.DarkGray
        Me.Label2.Location = New System.Drawing.Point(2, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = StringTable.ReadString(91943)
        Me.Label2.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Panel2)
        Me.Panel1.Controls.Add(Me.btnShowScript)
        Me.Panel1.Controls.Add(Me.btnCancel)
        Me.Panel1.Controls.Add(Me.btnSave)
        Me.Panel1.Controls.Add(Me.SplitContainer1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtSQLTitle)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(624, 594)
        Me.Panel1.TabIndex = 10
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Location = New System.Drawing.Point(7, 35)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(397, 1)
        Me.Panel2.TabIndex = 13
        '
        'btnShowScript
        '
        Me.btnShowScript.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShowScript.Image = ImageResources.lib_Script
        Me.btnShowScript.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnShowScript.Location = New System.Drawing.Point(436, 3)
        Me.btnShowScript.Name = "btnShowScript"
        Me.btnShowScript.Size = New System.Drawing.Size(58, 74)
        Me.btnShowScript.TabIndex = 12
        Me.btnShowScript.Text = "Script"
        Me.btnShowScript.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnShowScript.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = ImageResources.lib_Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnCancel.Location = New System.Drawing.Point(564, 4)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(58, 74)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = ImageResources.lib_Save
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btnSave.Location = New System.Drawing.Point(500, 3)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(58, 74)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 80)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTGPEDescription)
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtTGPEScript)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.PropertyGrid1)
        Me.SplitContainer1.Size = New System.Drawing.Size(618, 511)
        Me.SplitContainer1.SplitterDistance = 350
        Me.SplitContainer1.SplitterWidth = 2
        Me.SplitContainer1.TabIndex = 8
        '
        'txtTGPEDescription
        '
        Me.txtTGPEDescription.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTGPEDescription.ForeColor = System.Drawing.Color.DarkGray
        Me.txtTGPEDescription.Location = New System.Drawing.Point(0, 0)
        Me.txtTGPEDescription.Multiline = True
        Me.txtTGPEDescription.Name = "txtTGPEDescription"
        Me.txtTGPEDescription.Size = New System.Drawing.Size(347, 99)
        Me.txtTGPEDescription.TabIndex = 4
        Me.txtTGPEDescription.Text = "Description"
        '
        'txtTGPEScript
        '
        Me.txtTGPEScript.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTGPEScript.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTGPEScript.ForeColor = System.Drawing.Color.DarkGray
        Me.txtTGPEScript.Location = New System.Drawing.Point(0, 105)
        Me.txtTGPEScript.Multiline = True
        Me.txtTGPEScript.Name = "txtTGPEScript"
        Me.txtTGPEScript.ReadOnly = True
        Me.txtTGPEScript.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTGPEScript.Size = New System.Drawing.Size(348, 406)
        Me.txtTGPEScript.TabIndex = 3
        Me.txtTGPEScript.Text = "Enter SQL Script Here ONLY SELECTs PLEASE!!"
        Me.txtTGPEScript.WordWrap = False
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.CategoryForeColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGrid1.LineColor = System.Drawing.SystemColors.ControlDark
        Me.PropertyGrid1.Location = New System.Drawing.Point(0, 0)
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.Size = New System.Drawing.Size(266, 511)
        Me.PropertyGrid1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.DarkGray
        Me.Label1.Location = New System.Drawing.Point(4, 42)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(191, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Embeded Script Title/Defualt Security Name"
        '
        'txtSQLTitle
        '
        Me.txtSQLTitle.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSQLTitle.Font = New System.Drawing.Font("Tahoma", 20.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSQLTitle.ForeColor = System.Drawing.Color.DarkGray
        Me.txtSQLTitle.Location = New System.Drawing.Point(3, 3)
        Me.txtSQLTitle.Name = "txtSQLTitle"
        Me.txtSQLTitle.Size = New System.Drawing.Size(415, 33)
        Me.txtSQLTitle.TabIndex = 5
        Me.txtSQLTitle.Text = "Defualt Security Name"
        '
        'SqlObjectForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(929, 617)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SqlObjectForm"
        Me.Text = "Dexterity SQL Script Editor"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.tabSQLProperties.ResumeLayout(False)
        Me.tabProperties.ResumeLayout(False)
        Me.tabAdd.ResumeLayout(False)
        Me.tabAdd.PerformLayout()
        Me.tabSecurity.ResumeLayout(False)
        CType(Me.dgvExecSecurity, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents txtTGPEDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtTGPEScript As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSQLTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtSPSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnReload As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnShowScript As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents tabSQLProperties As System.Windows.Forms.TabControl
    Friend WithEvents tabProperties As System.Windows.Forms.TabPage
    Friend WithEvents tvScripts As System.Windows.Forms.TreeView
    Friend WithEvents tabAdd As System.Windows.Forms.TabPage
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents btnDeactivate As System.Windows.Forms.Button
    Friend WithEvents lbActiveSPs As System.Windows.Forms.ListBox
    Friend WithEvents lblDesccription As System.Windows.Forms.Label
    Friend WithEvents lbStoredProcs As System.Windows.Forms.ListBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents tabSecurity As System.Windows.Forms.TabPage
    Friend WithEvents btnUnmark As System.Windows.Forms.Button
    Friend WithEvents btnMark As System.Windows.Forms.Button
    Friend WithEvents dgvExecSecurity As System.Windows.Forms.DataGridView
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbSecurity As System.Windows.Forms.ComboBox
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid

End Class
End Namespace
