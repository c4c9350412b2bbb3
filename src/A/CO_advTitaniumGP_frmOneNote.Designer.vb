Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmOneNote
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso CO_components IsNot Nothing Then
                CO_components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmOneNote))
        Me.CO_txtKey = New System.Windows.Forms.TextBox
        Me.CO_dtNoteDate = New System.Windows.Forms.DateTimePicker
        Me.CO_txtNotes = New System.Windows.Forms.TextBox
        Me.CO_dtReminder = New System.Windows.Forms.DateTimePicker
        Me.CO_chkAlert = New System.Windows.Forms.CheckBox
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_Label3 = New System.Windows.Forms.Label
        Me.CO_Label4 = New System.Windows.Forms.Label
        Me.CO_Label5 = New System.Windows.Forms.Label
        Me.CO_txtUser = New System.Windows.Forms.TextBox
        Me.CO_tStrip = New System.Windows.Forms.ToolStrip
        Me.CO_tsSave = New System.Windows.Forms.ToolStripButton
        Me.CO_tsCancel = New System.Windows.Forms.ToolStripButton
        Me.CO_txtTitle = New System.Windows.Forms.TextBox
        Me.CO_Label6 = New System.Windows.Forms.Label
        Me.CO_Label7 = New System.Windows.Forms.Label
        Me.CO_ComboBox1 = New System.Windows.Forms.ComboBox
        Me.CO_tStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_txtKey
        '
        Me.CO_txtKey.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_txtKey.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtKey.Enabled = False
        Me.CO_txtKey.Location = New System.Drawing.Point(114, 6)
        Me.CO_txtKey.Name = "CO_txtKey"
        Me.CO_txtKey.Size = New System.Drawing.Size(214, 20)
        Me.CO_txtKey.TabIndex = 0
        '
        'CO_dtNoteDate
        '
        Me.CO_dtNoteDate.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_dtNoteDate.CustomFormat = "MM/dd/yyyy"
        Me.CO_dtNoteDate.Enabled = False
        Me.CO_dtNoteDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO_dtNoteDate.Location = New System.Drawing.Point(114, 33)
        Me.CO_dtNoteDate.Name = "CO_dtNoteDate"
        Me.CO_dtNoteDate.Size = New System.Drawing.Size(86, 20)
        Me.CO_dtNoteDate.TabIndex = 1
        '
        'CO_txtNotes
        '
        Me.CO_txtNotes.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_txtNotes.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtNotes.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtNotes.Location = New System.Drawing.Point(114, 82)
        Me.CO_txtNotes.Multiline = True
        Me.CO_txtNotes.Name = "CO_txtNotes"
        Me.CO_txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CO_txtNotes.Size = New System.Drawing.Size(301, 88)
        Me.CO_txtNotes.TabIndex = 2
        '
        'CO_dtReminder
        '
        Me.CO_dtReminder.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_dtReminder.CustomFormat = "MM/dd/yyyy"
        Me.CO_dtReminder.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.CO_dtReminder.Location = New System.Drawing.Point(114, 176)
        Me.CO_dtReminder.Name = "CO_dtReminder"
        Me.CO_dtReminder.Size = New System.Drawing.Size(86, 20)
        Me.CO_dtReminder.TabIndex = 3
        '
        'CO_chkAlert
        '
        Me.CO_chkAlert.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_chkAlert.AutoSize = True
        Me.CO_chkAlert.Location = New System.Drawing.Point(206, 178)
        Me.CO_chkAlert.Name = "CO_chkAlert"
        Me.CO_chkAlert.Size = New System.Drawing.Size(76, 17)
        Me.CO_chkAlert.TabIndex = 4
        Me.CO_chkAlert.UseVisualStyleBackColor = True
        '
        'CO_Label1
        '
        Me.dexLabelProvider.SetLinkField(Me.CO_Label1, "CO_txtKey")
        Me.CO_Label1.Location = New System.Drawing.Point(12, 9)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(100, 18)
        Me.CO_Label1.TabIndex = 5
        Me.CO_Label1.Text = "Notes ID*"
        '
        'CO_Label2
        '
        Me.dexLabelProvider.SetLinkField(Me.CO_Label2, "CO_dtNoteDate")
        Me.CO_Label2.Location = New System.Drawing.Point(12, 37)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(100, 18)
        Me.CO_Label2.TabIndex = 6
        Me.CO_Label2.Text = "Note Date"
        '
        'CO_Label3
        '
        Me.CO_Label3.Location = New System.Drawing.Point(12, 82)
        Me.CO_Label3.Name = "CO_Label3"
        Me.CO_Label3.Size = New System.Drawing.Size(100, 18)
        Me.CO_Label3.TabIndex = 7
        Me.CO_Label3.Text = "Note"
        '
        'CO_Label4
        '
        Me.CO_Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_Label4.Location = New System.Drawing.Point(12, 174)
        Me.CO_Label4.Name = "CO_Label4"
        Me.CO_Label4.Size = New System.Drawing.Size(100, 18)
        Me.CO_Label4.TabIndex = 8
        Me.CO_Label4.Text = "Reminder Date"
        '
        'CO_Label5
        '
        Me.CO_Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_Label5.Location = New System.Drawing.Point(12, 201)
        Me.CO_Label5.Name = "CO_Label5"
        Me.CO_Label5.Size = New System.Drawing.Size(100, 18)
        Me.CO_Label5.TabIndex = 9
        Me.CO_Label5.Text = "User Name"
        '
        'CO_txtUser
        '
        Me.CO_txtUser.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtUser.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtUser.Enabled = False
        Me.CO_txtUser.Location = New System.Drawing.Point(114, 201)
        Me.CO_txtUser.Name = "CO_txtUser"
        Me.CO_txtUser.Size = New System.Drawing.Size(86, 20)
        Me.CO_txtUser.TabIndex = 10
        '
        'CO_tStrip
        '
        Me.CO_tStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_tsSave, Me.CO_tsCancel})
        Me.CO_tStrip.Location = New System.Drawing.Point(0, 0)
        Me.CO_tStrip.Name = "CO_tStrip"
        Me.CO_tStrip.Size = New System.Drawing.Size(427, 25)
        Me.CO_tStrip.TabIndex = 11
        Me.CO_tStrip.Text = "ToolStrip1"
        '
        'CO_tsSave
        '
        Me.CO_tsSave.Image = Global.My.Resources.Resources.Toolbar_Save
        Me.CO_tsSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsSave.Name = "CO_tsSave"
        Me.CO_tsSave.Size = New System.Drawing.Size(58, 22)
        Me.CO_tsSave.Text = "Save"
        '
        'CO_tsCancel
        '
        Me.CO_tsCancel.Image = Global.My.Resources.Resources.Toolbar_Cancel
        Me.CO_tsCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CO_tsCancel.Name = "CO_tsCancel"
        Me.CO_tsCancel.Size = New System.Drawing.Size(69, 22)
        Me.CO_tsCancel.Text = "Cancel"
        '
        'CO_txtTitle
        '
        Me.CO_txtTitle.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_txtTitle.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtTitle.Location = New System.Drawing.Point(114, 223)
        Me.CO_txtTitle.MaxLength = 50
        Me.CO_txtTitle.Name = "CO_txtTitle"
        Me.CO_txtTitle.Size = New System.Drawing.Size(301, 20)
        Me.CO_txtTitle.TabIndex = 14
        '
        'CO_Label6
        '
        Me.CO_Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dexLabelProvider.SetLinkField(Me.CO_Label6, "CO_txtTitle")
        Me.CO_Label6.Location = New System.Drawing.Point(12, 228)
        Me.CO_Label6.Name = "CO_Label6"
        Me.CO_Label6.Size = New System.Drawing.Size(100, 18)
        Me.CO_Label6.TabIndex = 15
        Me.CO_Label6.Text = "Title"
        '
        'CO_Label7
        '
        Me.CO_Label7.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_Label7.Location = New System.Drawing.Point(12, 252)
        Me.CO_Label7.Name = "CO_Label7"
        Me.CO_Label7.Size = New System.Drawing.Size(100, 18)
        Me.CO_Label7.TabIndex = 16
        Me.CO_Label7.Text = "Notes Table"
        '
        'CO_ComboBox1
        '
        Me.CO_ComboBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_ComboBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_ComboBox1.FormattingEnabled = True
        Me.CO_ComboBox1.Location = New System.Drawing.Point(114, 250)
        Me.CO_ComboBox1.Name = "CO_ComboBox1"
        Me.CO_ComboBox1.Size = New System.Drawing.Size(121, 21)
        Me.CO_ComboBox1.TabIndex = 17
        '
        'CO_advTitaniumGP_frmOneNote
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(427, 284)
        Me.Controls.Add(Me.CO_ComboBox1)
        Me.Controls.Add(Me.CO_Label7)
        Me.Controls.Add(Me.CO_Label6)
        Me.Controls.Add(Me.CO_txtTitle)
        Me.Controls.Add(Me.CO_tStrip)
        Me.Controls.Add(Me.CO_txtUser)
        Me.Controls.Add(Me.CO_Label5)
        Me.Controls.Add(Me.CO_Label4)
        Me.Controls.Add(Me.CO_Label3)
        Me.Controls.Add(Me.CO_Label2)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_chkAlert)
        Me.Controls.Add(Me.CO_dtReminder)
        Me.Controls.Add(Me.CO_txtNotes)
        Me.Controls.Add(Me.CO_dtNoteDate)
        Me.Controls.Add(Me.CO_txtKey)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "CO_frmOneNote"
        Me.Text = "Notes Window"
        Me.CO_tStrip.ResumeLayout(False)
        Me.CO_tStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_txtKey As System.Windows.Forms.TextBox
    Friend WithEvents CO_dtNoteDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO_txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents CO_dtReminder As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO_chkAlert As System.Windows.Forms.CheckBox
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
    Friend WithEvents CO_Label5 As System.Windows.Forms.Label
    Friend WithEvents CO_txtUser As System.Windows.Forms.TextBox
    Friend WithEvents CO_tStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents CO_tsSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_tsCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents CO_txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label6 As System.Windows.Forms.Label
    Friend WithEvents CO_Label7 As System.Windows.Forms.Label
    Friend WithEvents CO_ComboBox1 As System.Windows.Forms.ComboBox
End Class
End Namespace
