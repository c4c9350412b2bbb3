Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IdGeneratorForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IdGeneratorForm))
        Me.lblLastID = New System.Windows.Forms.Label()
        Me.tLastID = New System.Windows.Forms.TextBox()
        Me.lblNextID = New System.Windows.Forms.Label()
        Me.chkOnName = New System.Windows.Forms.CheckBox()
        Me.nCharCount = New System.Windows.Forms.NumericUpDown()
        Me.tName = New System.Windows.Forms.TextBox()
        Me.tExcludeBefore = New System.Windows.Forms.TextBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.tNextID = New System.Windows.Forms.TextBox()
        Me.chkByClass = New System.Windows.Forms.CheckBox()
        Me.tClass = New System.Windows.Forms.TextBox()
        Me.btnLookup = New System.Windows.Forms.Button()
        Me.chkAgainst = New System.Windows.Forms.CheckBox()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.nDigitCount = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tExcludeAfter = New System.Windows.Forms.TextBox()
        Me.chkLeadingZeros = New System.Windows.Forms.CheckBox()
        Me.btnInsert = New System.Windows.Forms.Button()
        Me.lstSoundex = New System.Windows.Forms.ListView()
        Me.IdColumn = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.sName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lblMatch = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.nCharCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nDigitCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblLastID
        '
        Me.DexLabelProvider.SetLinkField(Me.lblLastID, "LastID")
        Me.lblLastID.Location = New System.Drawing.Point(16, 39)
        Me.lblLastID.Name = "lblLastID"
        Me.lblLastID.Size = New System.Drawing.Size(124, 18)
        Me.lblLastID.TabIndex = 0
        Me.lblLastID.Text = "Last ID Used:"
        '
        'tLastID
        '
        Me.tLastID.BackColor = System.Drawing.SystemColors.Window
        Me.tLastID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tLastID.Enabled = False
        Me.tLastID.Location = New System.Drawing.Point(143, 44)
        Me.tLastID.Name = "LastID"
        Me.tLastID.Size = New System.Drawing.Size(212, 13)
        Me.tLastID.TabIndex = 1
        '
        'lblNextID
        '
        Me.lblNextID.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DexLabelProvider.SetLinkField(Me.lblNextID, "NextID")
        Me.lblNextID.Location = New System.Drawing.Point(16, 61)
        Me.lblNextID.Name = "lblNextID"
        Me.lblNextID.Size = New System.Drawing.Size(124, 15)
        Me.lblNextID.TabIndex = 2
        Me.lblNextID.Text = "Next Available ID:"
        '
        'chkOnName
        '
        Me.chkOnName.AutoSize = True
        Me.chkOnName.Location = New System.Drawing.Point(49, 37)
        Me.chkOnName.Name = "chkOnName"
        Me.chkOnName.Size = New System.Drawing.Size(107, 17)
        Me.chkOnName.TabIndex = 3
        Me.chkOnName.Text = "Has at Least"
        Me.chkOnName.UseVisualStyleBackColor = True
        '
        'nCharCount
        '
        Me.nCharCount.Location = New System.Drawing.Point(215, 35)
        Me.nCharCount.Name = "Prof_Number_0"
        Me.nCharCount.Size = New System.Drawing.Size(35, 20)
        Me.nCharCount.TabIndex = 4
        '
        'tName
        '
        Me.tName.BackColor = System.Drawing.SystemColors.Window
        Me.tName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tName.Location = New System.Drawing.Point(143, 92)
        Me.tName.Name = "Name"
        Me.tName.Size = New System.Drawing.Size(212, 13)
        Me.tName.TabIndex = 5
        '
        'tExcludeBefore
        '
        Me.tExcludeBefore.BackColor = System.Drawing.SystemColors.Window
        Me.tExcludeBefore.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tExcludeBefore.Location = New System.Drawing.Point(187, 58)
        Me.tExcludeBefore.Name = "Prof_Field_1"
        Me.tExcludeBefore.Size = New System.Drawing.Size(81, 20)
        Me.tExcludeBefore.TabIndex = 7
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(401, 87)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Close"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'tNextID
        '
        Me.tNextID.BackColor = System.Drawing.SystemColors.Window
        Me.tNextID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.tNextID.Location = New System.Drawing.Point(143, 63)
        Me.tNextID.Name = "NextID"
        Me.tNextID.Size = New System.Drawing.Size(212, 13)
        Me.tNextID.TabIndex = 11
        '
        'chkByClass
        '
        Me.chkByClass.AutoSize = True
        Me.chkByClass.Location = New System.Drawing.Point(49, 82)
        Me.chkByClass.Name = "chkByClass"
        Me.chkByClass.Size = New System.Drawing.Size(107, 17)
        Me.chkByClass.TabIndex = 13
        Me.chkByClass.Text = "For Class ID"
        Me.chkByClass.UseVisualStyleBackColor = True
        '
        'tClass
        '
        Me.tClass.BackColor = System.Drawing.SystemColors.Window
        Me.tClass.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tClass.Location = New System.Drawing.Point(287, 82)
        Me.tClass.Name = "ClassID"
        Me.tClass.Size = New System.Drawing.Size(127, 20)
        Me.tClass.TabIndex = 14
        '
        'btnLookup
        '
        Me.btnLookup.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnLookup, Microsoft.Dexterity.Shell.DexButtonType.Field)
        Me.btnLookup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnLookup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnLookup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnLookup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnLookup.Image = CType(ImageResources.Field_Lookup, System.Drawing.Image)
        Me.btnLookup.Location = New System.Drawing.Point(414, 82)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Size = New System.Drawing.Size(17, 20)
        Me.btnLookup.TabIndex = 15
        Me.btnLookup.TabStop = False
        Me.btnLookup.UseVisualStyleBackColor = False
        '
        'chkAgainst
        '
        Me.chkAgainst.AutoSize = True
        Me.chkAgainst.Location = New System.Drawing.Point(49, 106)
        Me.chkAgainst.Name = "chkAgainst"
        Me.chkAgainst.Size = New System.Drawing.Size(148, 17)
        Me.chkAgainst.TabIndex = 16
        Me.chkAgainst.Text = "Against Customer ID"
        Me.chkAgainst.UseVisualStyleBackColor = True
        Me.chkAgainst.Visible = False
        '
        'btnGenerate
        '
        Me.btnGenerate.BackColor = System.Drawing.SystemColors.Control
        Me.btnGenerate.Location = New System.Drawing.Point(401, 58)
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.Size = New System.Drawing.Size(75, 23)
        Me.btnGenerate.TabIndex = 17
        Me.btnGenerate.Text = "Gene&rate"
        Me.btnGenerate.UseVisualStyleBackColor = False
        '
        'nDigitCount
        '
        Me.nDigitCount.Location = New System.Drawing.Point(251, 35)
        Me.nDigitCount.Name = "nDigitCount"
        Me.nDigitCount.Size = New System.Drawing.Size(35, 20)
        Me.nDigitCount.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(215, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "of Its"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(251, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(33, 16)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Digits"
        '
        'Label3
        '
        Me.DexLabelProvider.SetLinkField(Me.Label3, "Prof_Field_1")
        Me.Label3.Location = New System.Drawing.Point(47, 58)
        Me.Label3.Name = "Prof_Field_Label_1"
        Me.Label3.Size = New System.Drawing.Size(134, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Exclude Before Numbers"
        '
        'Label4
        '
        Me.DexLabelProvider.SetLinkField(Me.Label4, "Exclude_1")
        Me.Label4.Location = New System.Drawing.Point(274, 59)
        Me.Label4.Name = "User_Defined_Field_Array_0"
        Me.Label4.Size = New System.Drawing.Size(54, 12)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "and After"
        '
        'tExcludeAfter
        '
        Me.tExcludeAfter.BackColor = System.Drawing.SystemColors.Window
        Me.tExcludeAfter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tExcludeAfter.Location = New System.Drawing.Point(335, 58)
        Me.tExcludeAfter.Name = "Exclude_1"
        Me.tExcludeAfter.Size = New System.Drawing.Size(96, 20)
        Me.tExcludeAfter.TabIndex = 23
        '
        'chkLeadingZeros
        '
        Me.chkLeadingZeros.AutoSize = True
        Me.chkLeadingZeros.Location = New System.Drawing.Point(19, 159)
        Me.chkLeadingZeros.Name = "chkLeadingZeros"
        Me.chkLeadingZeros.Size = New System.Drawing.Size(132, 17)
        Me.chkLeadingZeros.TabIndex = 12
        Me.chkLeadingZeros.Text = "Strip Leading Zeros"
        Me.chkLeadingZeros.UseVisualStyleBackColor = True
        '
        'btnInsert
        '
        Me.btnInsert.BackColor = System.Drawing.SystemColors.Control
        Me.btnInsert.Location = New System.Drawing.Point(401, 34)
        Me.btnInsert.Name = "btnInsert"
        Me.btnInsert.Size = New System.Drawing.Size(75, 23)
        Me.btnInsert.TabIndex = 24
        Me.btnInsert.Text = "&Insert"
        Me.btnInsert.UseVisualStyleBackColor = False
        '
        'lstSoundex
        '
        Me.lstSoundex.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstSoundex.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.IdColumn, Me.sName})
        Me.lstSoundex.HideSelection = False
        Me.lstSoundex.Location = New System.Drawing.Point(12, 301)
        Me.lstSoundex.Name = "lstSoundex"
        Me.lstSoundex.Size = New System.Drawing.Size(464, 195)
        Me.lstSoundex.TabIndex = 25
        Me.lstSoundex.UseCompatibleStateImageBehavior = False
        Me.lstSoundex.View = System.Windows.Forms.View.Details
        '
        'IdColumn
        '
        Me.IdColumn.Text = "Customer ID"
        Me.IdColumn.Width = 100
        '
        'sName
        '
        Me.sName.Text = "Name"
        Me.sName.Width = 220
        '
        'lblMatch
        '
        Me.lblMatch.Location = New System.Drawing.Point(246, 112)
        Me.lblMatch.Name = "Prof_Number_1"
        Me.lblMatch.Size = New System.Drawing.Size(185, 35)
        Me.lblMatch.TabIndex = 26
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 285)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(116, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "Matching IDs:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nCharCount)
        Me.GroupBox1.Controls.Add(Me.chkOnName)
        Me.GroupBox1.Controls.Add(Me.lblMatch)
        Me.GroupBox1.Controls.Add(Me.tExcludeBefore)
        Me.GroupBox1.Controls.Add(Me.chkByClass)
        Me.GroupBox1.Controls.Add(Me.tExcludeAfter)
        Me.GroupBox1.Controls.Add(Me.tClass)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.btnLookup)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.chkAgainst)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.nDigitCount)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 116)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(465, 162)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Restrictions"
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(504, 41)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(416, 236)
        Me.DataGridView1.TabIndex = 29
        Me.DataGridView1.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 18)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Sample Name:"
        '
        'IdGeneratorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(490, 529)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lstSoundex)
        Me.Controls.Add(Me.tName)
        Me.Controls.Add(Me.btnInsert)
        Me.Controls.Add(Me.btnGenerate)
        Me.Controls.Add(Me.tNextID)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblNextID)
        Me.Controls.Add(Me.tLastID)
        Me.Controls.Add(Me.lblLastID)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "SoundexSearch"
        Me.Text = "Soundexish Customer Search"
        CType(Me.nCharCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nDigitCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblLastID As System.Windows.Forms.Label
    Friend WithEvents tLastID As System.Windows.Forms.TextBox
    Friend WithEvents lblNextID As System.Windows.Forms.Label
    Friend WithEvents chkOnName As System.Windows.Forms.CheckBox
    Friend WithEvents nCharCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents tName As System.Windows.Forms.TextBox
    Friend WithEvents tExcludeBefore As System.Windows.Forms.TextBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents tNextID As System.Windows.Forms.TextBox
    Friend WithEvents chkByClass As System.Windows.Forms.CheckBox
    Friend WithEvents tClass As System.Windows.Forms.TextBox
    Friend WithEvents btnLookup As System.Windows.Forms.Button
    Friend WithEvents chkAgainst As System.Windows.Forms.CheckBox
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents nDigitCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents tExcludeAfter As System.Windows.Forms.TextBox
    Friend WithEvents chkLeadingZeros As System.Windows.Forms.CheckBox
    Friend WithEvents btnInsert As System.Windows.Forms.Button
    Friend WithEvents lstSoundex As System.Windows.Forms.ListView
    Friend WithEvents IdColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents sName As System.Windows.Forms.ColumnHeader
    Friend WithEvents lblMatch As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
End Namespace
