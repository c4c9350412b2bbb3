Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NoteEditForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(NoteEditForm))
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.dtNoteDate = New System.Windows.Forms.DateTimePicker()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.dtDueAlertOn = New System.Windows.Forms.DateTimePicker()
        Me.chkAlert = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.tStrip = New System.Windows.Forms.ToolStrip()
        Me.tsSave = New System.Windows.Forms.ToolStripButton()
        Me.tsDelete = New System.Windows.Forms.ToolStripButton()
        Me.tsCancel = New System.Windows.Forms.ToolStripButton()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCategory = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.rbeMail = New System.Windows.Forms.RadioButton()
        Me.rbCall = New System.Windows.Forms.RadioButton()
        Me.rbMeeting = New System.Windows.Forms.RadioButton()
        Me.rbEvent = New System.Windows.Forms.RadioButton()
        Me.rbNote = New System.Windows.Forms.RadioButton()
        Me.btnCategory = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkCompleted = New System.Windows.Forms.CheckBox()
        Me.cmbAlertUsers = New System.Windows.Forms.ComboBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.picNote = New System.Windows.Forms.PictureBox()
        Me.picEvent = New System.Windows.Forms.PictureBox()
        Me.picMeeting = New System.Windows.Forms.PictureBox()
        Me.picCall = New System.Windows.Forms.PictureBox()
        Me.piceMail = New System.Windows.Forms.PictureBox()
        Me.tStrip.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.picNote, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEvent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picMeeting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piceMail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtKey
        '
        Me.txtKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtKey.Enabled = False
        Me.txtKey.Location = New System.Drawing.Point(168, 35)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(227, 20)
        Me.txtKey.TabIndex = 1
        '
        'dtNoteDate
        '
        Me.dtNoteDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtNoteDate.CustomFormat = "MM/dd/yyyy"
        Me.dtNoteDate.Enabled = False
        Me.dtNoteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtNoteDate.Location = New System.Drawing.Point(236, 58)
        Me.dtNoteDate.Name = "dtNoteDate"
        Me.dtNoteDate.Size = New System.Drawing.Size(159, 20)
        Me.dtNoteDate.TabIndex = 3
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtNotes.Location = New System.Drawing.Point(168, 104)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtNotes.Size = New System.Drawing.Size(227, 156)
        Me.txtNotes.TabIndex = 5
        '
        'dtDueAlertOn
        '
        Me.dtDueAlertOn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtDueAlertOn.CustomFormat = "MM/dd/yyyy"
        Me.dtDueAlertOn.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtDueAlertOn.Location = New System.Drawing.Point(168, 291)
        Me.dtDueAlertOn.Name = "dtDueAlertOn"
        Me.dtDueAlertOn.Size = New System.Drawing.Size(227, 20)
        Me.dtDueAlertOn.TabIndex = 8
        '
        'chkAlert
        '
        Me.chkAlert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAlert.AutoSize = True
        Me.chkAlert.Location = New System.Drawing.Point(168, 340)
        Me.chkAlert.Name = "chkAlert"
        Me.chkAlert.Size = New System.Drawing.Size(15, 14)
        Me.chkAlert.TabIndex = 10
        Me.chkAlert.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(86, 35)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Key"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(84, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 20)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "User/Date"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(84, 107)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 16)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "Note"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.Location = New System.Drawing.Point(84, 291)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Due/Alert On"
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.Location = New System.Drawing.Point(84, 339)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(111, 14)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Alert"
        '
        'txtUser
        '
        Me.txtUser.BackColor = System.Drawing.SystemColors.Window
        Me.txtUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtUser.Enabled = False
        Me.txtUser.Location = New System.Drawing.Point(168, 58)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.Size = New System.Drawing.Size(65, 20)
        Me.txtUser.TabIndex = 2
        '
        'tStrip
        '
        Me.tStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsSave, Me.tsDelete, Me.tsCancel})
        Me.tStrip.Location = New System.Drawing.Point(0, 0)
        Me.tStrip.Name = "tStrip"
        Me.tStrip.Size = New System.Drawing.Size(411, 25)
        Me.tStrip.TabIndex = 17
        Me.tStrip.Text = "ToolStrip1"
        '
        'tsSave
        '
        Me.tsSave.Image = CType(Global.App.ImageResources.Toolbar_Save, System.Drawing.Image)
        Me.tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsSave.Name = "tsSave"
        Me.tsSave.Size = New System.Drawing.Size(51, 22)
        Me.tsSave.Text = "Save"
        '
        'tsDelete
        '
        Me.tsDelete.Image = CType(Global.App.ImageResources.Toolbar_Delete, System.Drawing.Image)
        Me.tsDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsDelete.Name = "tsDelete"
        Me.tsDelete.Size = New System.Drawing.Size(60, 22)
        Me.tsDelete.Text = "Delete"
        '
        'tsCancel
        '
        Me.tsCancel.Image = CType(Global.App.ImageResources.Toolbar_Cancel, System.Drawing.Image)
        Me.tsCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsCancel.Name = "tsCancel"
        Me.tsCancel.Size = New System.Drawing.Size(63, 22)
        Me.tsCancel.Text = "Cancel"
        '
        'txtSubject
        '
        Me.txtSubject.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSubject.BackColor = System.Drawing.SystemColors.Window
        Me.txtSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSubject.Location = New System.Drawing.Point(168, 80)
        Me.txtSubject.MaxLength = 65
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(227, 20)
        Me.txtSubject.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(84, 80)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(85, 20)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Subject"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.Location = New System.Drawing.Point(84, 314)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Assigned By"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(84, 265)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 20)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Category"
        '
        'txtCategory
        '
        Me.txtCategory.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCategory.BackColor = System.Drawing.SystemColors.Window
        Me.txtCategory.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCategory.Location = New System.Drawing.Point(168, 265)
        Me.txtCategory.MaxLength = 65
        Me.txtCategory.Name = "txtCategory"
        Me.txtCategory.Size = New System.Drawing.Size(204, 20)
        Me.txtCategory.TabIndex = 6
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Panel1.Controls.Add(Me.rbeMail)
        Me.Panel1.Controls.Add(Me.rbCall)
        Me.Panel1.Controls.Add(Me.rbMeeting)
        Me.Panel1.Controls.Add(Me.rbEvent)
        Me.Panel1.Controls.Add(Me.rbNote)
        Me.Panel1.Location = New System.Drawing.Point(1, 47)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(62, 307)
        Me.Panel1.TabIndex = 19
        '
        'rbeMail
        '
        Me.rbeMail.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbeMail.FlatAppearance.BorderSize = 5
        Me.rbeMail.Image = CType(Global.App.ImageResources.NotesEmail, System.Drawing.Image)
        Me.rbeMail.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rbeMail.Location = New System.Drawing.Point(0, 245)
        Me.rbeMail.Name = "rbeMail"
        Me.rbeMail.Size = New System.Drawing.Size(62, 62)
        Me.rbeMail.TabIndex = 16
        Me.rbeMail.Text = "eMail"
        Me.rbeMail.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbeMail.UseVisualStyleBackColor = True
        '
        'rbCall
        '
        Me.rbCall.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbCall.FlatAppearance.BorderSize = 4
        Me.rbCall.Image = CType(Global.App.ImageResources.NotesCall, System.Drawing.Image)
        Me.rbCall.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rbCall.Location = New System.Drawing.Point(0, 184)
        Me.rbCall.Name = "rbCall"
        Me.rbCall.Size = New System.Drawing.Size(62, 62)
        Me.rbCall.TabIndex = 15
        Me.rbCall.Text = "Call"
        Me.rbCall.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbCall.UseVisualStyleBackColor = True
        '
        'rbMeeting
        '
        Me.rbMeeting.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbMeeting.FlatAppearance.BorderSize = 3
        Me.rbMeeting.Image = CType(Global.App.ImageResources.NotesMeeting, System.Drawing.Image)
        Me.rbMeeting.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rbMeeting.Location = New System.Drawing.Point(0, 122)
        Me.rbMeeting.Name = "rbMeeting"
        Me.rbMeeting.Size = New System.Drawing.Size(62, 62)
        Me.rbMeeting.TabIndex = 14
        Me.rbMeeting.Text = "Meeting"
        Me.rbMeeting.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbMeeting.UseVisualStyleBackColor = True
        '
        'rbEvent
        '
        Me.rbEvent.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbEvent.FlatAppearance.BorderSize = 2
        Me.rbEvent.Image = CType(Global.App.ImageResources.NotesEvent, System.Drawing.Image)
        Me.rbEvent.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rbEvent.Location = New System.Drawing.Point(0, 61)
        Me.rbEvent.Name = "rbEvent"
        Me.rbEvent.Size = New System.Drawing.Size(62, 62)
        Me.rbEvent.TabIndex = 13
        Me.rbEvent.Text = "Event"
        Me.rbEvent.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbEvent.UseVisualStyleBackColor = True
        '
        'rbNote
        '
        Me.rbNote.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbNote.Checked = True
        Me.rbNote.Image = CType(Global.App.ImageResources.NotesNote, System.Drawing.Image)
        Me.rbNote.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.rbNote.Location = New System.Drawing.Point(0, 0)
        Me.rbNote.Name = "rbNote"
        Me.rbNote.Size = New System.Drawing.Size(62, 62)
        Me.rbNote.TabIndex = 12
        Me.rbNote.TabStop = True
        Me.rbNote.Text = "Note"
        Me.rbNote.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.rbNote.UseVisualStyleBackColor = True
        '
        'btnCategory
        '
        Me.btnCategory.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCategory.BackColor = System.Drawing.SystemColors.Control
        Me.btnCategory.Location = New System.Drawing.Point(372, 264)
        Me.btnCategory.Name = "btnCategory"
        Me.btnCategory.Size = New System.Drawing.Size(24, 22)
        Me.btnCategory.TabIndex = 7
        Me.btnCategory.Text = "..."
        Me.btnCategory.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label9.Location = New System.Drawing.Point(287, 339)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(95, 20)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Completed"
        '
        'chkCompleted
        '
        Me.chkCompleted.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCompleted.AutoSize = True
        Me.chkCompleted.Location = New System.Drawing.Point(380, 339)
        Me.chkCompleted.Name = "chkCompleted"
        Me.chkCompleted.Size = New System.Drawing.Size(15, 14)
        Me.chkCompleted.TabIndex = 11
        Me.chkCompleted.UseVisualStyleBackColor = True
        '
        'cmbAlertUsers
        '
        Me.cmbAlertUsers.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAlertUsers.FormattingEnabled = True
        Me.cmbAlertUsers.Location = New System.Drawing.Point(168, 314)
        Me.cmbAlertUsers.Name = "cmbAlertUsers"
        Me.cmbAlertUsers.Size = New System.Drawing.Size(227, 21)
        Me.cmbAlertUsers.TabIndex = 9
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 360)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(411, 22)
        Me.StatusStrip1.TabIndex = 24
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'picNote
        '
        Me.picNote.Image = CType(Global.App.ImageResources.Field_Reconnect, System.Drawing.Image)
        Me.picNote.Location = New System.Drawing.Point(64, 70)
        Me.picNote.Name = "picNote"
        Me.picNote.Size = New System.Drawing.Size(23, 26)
        Me.picNote.TabIndex = 25
        Me.picNote.TabStop = False
        '
        'picEvent
        '
        Me.picEvent.Image = CType(Global.App.ImageResources.Field_Reconnect, System.Drawing.Image)
        Me.picEvent.Location = New System.Drawing.Point(64, 126)
        Me.picEvent.Name = "picEvent"
        Me.picEvent.Size = New System.Drawing.Size(20, 20)
        Me.picEvent.TabIndex = 26
        Me.picEvent.TabStop = False
        Me.picEvent.Visible = False
        '
        'picMeeting
        '
        Me.picMeeting.Image = CType(Global.App.ImageResources.Field_Reconnect, System.Drawing.Image)
        Me.picMeeting.Location = New System.Drawing.Point(64, 187)
        Me.picMeeting.Name = "picMeeting"
        Me.picMeeting.Size = New System.Drawing.Size(20, 20)
        Me.picMeeting.TabIndex = 27
        Me.picMeeting.TabStop = False
        Me.picMeeting.Visible = False
        '
        'picCall
        '
        Me.picCall.Image = CType(Global.App.ImageResources.Field_Reconnect, System.Drawing.Image)
        Me.picCall.Location = New System.Drawing.Point(64, 250)
        Me.picCall.Name = "picCall"
        Me.picCall.Size = New System.Drawing.Size(20, 20)
        Me.picCall.TabIndex = 28
        Me.picCall.TabStop = False
        Me.picCall.Visible = False
        '
        'piceMail
        '
        Me.piceMail.Image = CType(Global.App.ImageResources.Field_Reconnect, System.Drawing.Image)
        Me.piceMail.Location = New System.Drawing.Point(64, 314)
        Me.piceMail.Name = "piceMail"
        Me.piceMail.Size = New System.Drawing.Size(20, 20)
        Me.piceMail.TabIndex = 29
        Me.piceMail.TabStop = False
        Me.piceMail.Visible = False
        '
        'frmNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(411, 382)
        Me.Controls.Add(Me.piceMail)
        Me.Controls.Add(Me.picCall)
        Me.Controls.Add(Me.picMeeting)
        Me.Controls.Add(Me.picEvent)
        Me.Controls.Add(Me.picNote)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.cmbAlertUsers)
        Me.Controls.Add(Me.chkCompleted)
        Me.Controls.Add(Me.btnCategory)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.txtCategory)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.tStrip)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.chkAlert)
        Me.Controls.Add(Me.dtDueAlertOn)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.dtNoteDate)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label5)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmNote"
        Me.Text = "Note/Task/Event/Call"
        Me.tStrip.ResumeLayout(False)
        Me.tStrip.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.picNote, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEvent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picMeeting, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piceMail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents dtNoteDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents dtDueAlertOn As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkAlert As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents tStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents tsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents tsCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCategory As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents rbeMail As System.Windows.Forms.RadioButton
    Friend WithEvents rbCall As System.Windows.Forms.RadioButton
    Friend WithEvents rbMeeting As System.Windows.Forms.RadioButton
    Friend WithEvents rbEvent As System.Windows.Forms.RadioButton
    Friend WithEvents rbNote As System.Windows.Forms.RadioButton
    Friend WithEvents btnCategory As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkCompleted As System.Windows.Forms.CheckBox
    Friend WithEvents cmbAlertUsers As System.Windows.Forms.ComboBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents picNote As System.Windows.Forms.PictureBox
    Friend WithEvents picEvent As System.Windows.Forms.PictureBox
    Friend WithEvents picMeeting As System.Windows.Forms.PictureBox
    Friend WithEvents picCall As System.Windows.Forms.PictureBox
    Friend WithEvents piceMail As System.Windows.Forms.PictureBox
End Class
End Namespace
