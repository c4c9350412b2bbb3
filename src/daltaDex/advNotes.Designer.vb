Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class advNotes
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvNotes = New System.Windows.Forms.DataGridView()
        Me.TimeS = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ShowNote = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Subject = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Note = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NoteDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Category = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Completed = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.tsbOpen = New System.Windows.Forms.ToolStripButton()
        Me.tsNoteLines = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsmi20Notes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmi100Notes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiAllNotes = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsNotesStrip = New System.Windows.Forms.ToolStrip()
        Me.toolStripNotes = New System.Windows.Forms.ToolStrip()
        Me.tsbNotes_New = New System.Windows.Forms.ToolStripButton()
        Me.tsbNotes_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.tsddNotes_NoteCount = New System.Windows.Forms.ToolStripDropDownButton()
        Me.tsI20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsl100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tslAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        CType(Me.dgvNotes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tsNotesStrip.SuspendLayout()
        Me.toolStripNotes.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgvNotes
        '
        Me.dgvNotes.AllowUserToAddRows = False
        Me.dgvNotes.AllowUserToDeleteRows = False
        Me.dgvNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvNotes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvNotes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.TimeS, Me.ShowNote, Me.Subject, Me.Note, Me.NoteDate, Me.Category, Me.Completed})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font(Global.App.StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvNotes.DefaultCellStyle = DataGridViewCellStyle1
        Me.dgvNotes.Location = New System.Drawing.Point(0, 25)
        Me.dgvNotes.Name = Global.App.StringTable.ReadString(16373)
        Me.dgvNotes.ReadOnly = True
        Me.dgvNotes.RowHeadersVisible = False
        Me.dgvNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgvNotes.Size = New System.Drawing.Size(181, 144)
        Me.dgvNotes.TabIndex = 1
        '
        'TimeS
        '
        Me.TimeS.HeaderText = Global.App.StringTable.ReadString(16390)
        Me.TimeS.Name = Global.App.StringTable.ReadString(16390)
        Me.TimeS.ReadOnly = True
        Me.TimeS.Width = 55
        '
        'ShowNote
        '
        Me.ShowNote.HeaderText = Global.App.StringTable.ReadString(4309)
        Me.ShowNote.Name = Global.App.StringTable.ReadString(16401)
        Me.ShowNote.ReadOnly = True
        Me.ShowNote.Width = 130
        '
        'Subject
        '
        Me.Subject.HeaderText = Global.App.StringTable.ReadString(16418)
        Me.Subject.Name = Global.App.StringTable.ReadString(16418)
        Me.Subject.ReadOnly = True
        Me.Subject.Visible = False
        '
        'Note
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.TopLeft
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Note.DefaultCellStyle = DataGridViewCellStyle2
        Me.Note.HeaderText = Global.App.StringTable.ReadString(16433)
        Me.Note.Name = Global.App.StringTable.ReadString(16433)
        Me.Note.ReadOnly = True
        Me.Note.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Note.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Note.Visible = False
        Me.Note.Width = 200
        '
        'NoteDate
        '
        Me.NoteDate.HeaderText = Global.App.StringTable.ReadString(16442)
        Me.NoteDate.Name = Global.App.StringTable.ReadString(16442)
        Me.NoteDate.ReadOnly = True
        Me.NoteDate.Visible = False
        '
        'Category
        '
        Me.Category.HeaderText = Global.App.StringTable.ReadString(11060)
        Me.Category.Name = Global.App.StringTable.ReadString(11060)
        Me.Category.ReadOnly = True
        Me.Category.Visible = False
        '
        'Completed
        '
        Me.Completed.HeaderText = Global.App.StringTable.ReadString(16459)
        Me.Completed.Name = Global.App.StringTable.ReadString(16459)
        Me.Completed.ReadOnly = True
        Me.Completed.Visible = False
        '
        'tsbOpen
        '
        Me.tsbOpen.Image = Global.App.ImageResources.tab_comment_new
        Me.tsbOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbOpen.Name = Global.App.StringTable.ReadString(16478)
        Me.tsbOpen.Size = New System.Drawing.Size(51, 22)
        Me.tsbOpen.Text = Global.App.StringTable.ReadString(16493)
        '
        'tsNoteLines
        '
        Me.tsNoteLines.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmi20Notes, Me.tsmi100Notes, Me.tsmiAllNotes})
        Me.tsNoteLines.Image = Global.App.ImageResources.tab_icon_download
        Me.tsNoteLines.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsNoteLines.Name = Global.App.StringTable.ReadString(16500)
        Me.tsNoteLines.Size = New System.Drawing.Size(77, 22)
        Me.tsNoteLines.Text = Global.App.StringTable.ReadString(16523)
        '
        'tsmi20Notes
        '
        Me.tsmi20Notes.CheckOnClick = True
        Me.tsmi20Notes.Name = Global.App.StringTable.ReadString(16538)
        Me.tsmi20Notes.Size = New System.Drawing.Size(126, 22)
        Me.tsmi20Notes.Text = Global.App.StringTable.ReadString(16561)
        '
        'tsmi100Notes
        '
        Me.tsmi100Notes.CheckOnClick = True
        Me.tsmi100Notes.Name = Global.App.StringTable.ReadString(16578)
        Me.tsmi100Notes.Size = New System.Drawing.Size(126, 22)
        Me.tsmi100Notes.Text = Global.App.StringTable.ReadString(16603)
        '
        'tsmiAllNotes
        '
        Me.tsmiAllNotes.CheckOnClick = True
        Me.tsmiAllNotes.Name = Global.App.StringTable.ReadString(16622)
        Me.tsmiAllNotes.Size = New System.Drawing.Size(126, 22)
        Me.tsmiAllNotes.Text = Global.App.StringTable.ReadString(16647)
        '
        'tsNotesStrip
        '
        Me.tsNotesStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.tsNotesStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbOpen, Me.tsNoteLines})
        Me.tsNotesStrip.Location = New System.Drawing.Point(165, 0)
        Me.tsNotesStrip.Name = Global.App.StringTable.ReadString(16666)
        Me.tsNotesStrip.Size = New System.Drawing.Size(140, 25)
        Me.tsNotesStrip.TabIndex = 0
        Me.tsNotesStrip.Text = Global.App.StringTable.ReadString(16691)
        Me.tsNotesStrip.Visible = False
        '
        'toolStripNotes
        '
        Me.toolStripNotes.AllowItemReorder = True
        Me.toolStripNotes.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsbNotes_New, Me.tsbNotes_Refresh, Me.tsddNotes_NoteCount, Me.ToolStripLabel1})
        Me.toolStripNotes.Location = New System.Drawing.Point(0, 0)
        Me.toolStripNotes.Name = Global.App.StringTable.ReadString(16712)
        Me.toolStripNotes.Size = New System.Drawing.Size(181, 25)
        Me.toolStripNotes.TabIndex = 4
        Me.toolStripNotes.Text = Global.App.StringTable.ReadString(16691)
        '
        'tsbNotes_New
        '
        Me.tsbNotes_New.Image = Global.App.ImageResources.tab_comment_new
        Me.tsbNotes_New.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNotes_New.Name = Global.App.StringTable.ReadString(16741)
        Me.tsbNotes_New.Size = New System.Drawing.Size(80, 22)
        Me.tsbNotes_New.Text = Global.App.StringTable.ReadString(16766)
        '
        'tsbNotes_Refresh
        '
        Me.tsbNotes_Refresh.Image = Global.App.ImageResources.tab_action_refresh_blue
        Me.tsbNotes_Refresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsbNotes_Refresh.Name = Global.App.StringTable.ReadString(16783)
        Me.tsbNotes_Refresh.Size = New System.Drawing.Size(66, 22)
        Me.tsbNotes_Refresh.Text = Global.App.StringTable.ReadString(16816)
        '
        'tsddNotes_NoteCount
        '
        Me.tsddNotes_NoteCount.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsI20, Me.tsl100, Me.tslAll})
        Me.tsddNotes_NoteCount.Image = Global.App.ImageResources.tab_calendar
        Me.tsddNotes_NoteCount.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsddNotes_NoteCount.Name = Global.App.StringTable.ReadString(16831)
        Me.tsddNotes_NoteCount.Size = New System.Drawing.Size(98, 22)
        Me.tsddNotes_NoteCount.Text = Global.App.StringTable.ReadString(16870)
        '
        'tsI20
        '
        Me.tsI20.Name = Global.App.StringTable.ReadString(16891)
        Me.tsI20.Size = New System.Drawing.Size(92, 22)
        Me.tsI20.Text = Global.App.StringTable.ReadString(16902)
        '
        'tsl100
        '
        Me.tsl100.Name = Global.App.StringTable.ReadString(16907)
        Me.tsl100.Size = New System.Drawing.Size(92, 22)
        Me.tsl100.Text = Global.App.StringTable.ReadString(16920)
        '
        'tslAll
        '
        Me.tslAll.Name = Global.App.StringTable.ReadString(16927)
        Me.tslAll.Size = New System.Drawing.Size(92, 22)
        Me.tslAll.Text = Global.App.StringTable.ReadString(16940)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = Global.App.StringTable.ReadString(16947)
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 22)
        Me.ToolStripLabel1.Text = Global.App.StringTable.ReadString(16947)
        '
        'advNotes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.toolStripNotes)
        Me.Controls.Add(Me.tsNotesStrip)
        Me.Controls.Add(Me.dgvNotes)
        Me.Name = Global.App.StringTable.ReadString(16978)
        Me.Size = New System.Drawing.Size(181, 169)
        CType(Me.dgvNotes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tsNotesStrip.ResumeLayout(False)
        Me.tsNotesStrip.PerformLayout()
        Me.toolStripNotes.ResumeLayout(False)
        Me.toolStripNotes.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dgvNotes As System.Windows.Forms.DataGridView
    Friend WithEvents tsbOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsNoteLines As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsmi20Notes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmi100Notes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmiAllNotes As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsNotesStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents TimeS As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ShowNote As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Subject As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Note As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NoteDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Category As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Completed As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents toolStripNotes As System.Windows.Forms.ToolStrip
    Friend WithEvents tsbNotes_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsbNotes_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsddNotes_NoteCount As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents tsI20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsl100 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tslAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
End Class
End Namespace
