Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmNextID
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (CO_components Is Nothing) Then
                CO_components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmNextID))
        Me.CO_lblLastID = New System.Windows.Forms.Label
        Me.CO_tLastID = New System.Windows.Forms.TextBox
        Me.CO_lblNextID = New System.Windows.Forms.Label
        Me.CO_chkOnName = New System.Windows.Forms.CheckBox
        Me.CO_nCharCount = New System.Windows.Forms.NumericUpDown
        Me.CO_tName = New System.Windows.Forms.TextBox
        Me.CO_tExcludeBefore = New System.Windows.Forms.TextBox
        Me.CO_btnCancel = New System.Windows.Forms.Button
        Me.CO_tNextID = New System.Windows.Forms.TextBox
        Me.CO_chkByClass = New System.Windows.Forms.CheckBox
        Me.CO_tClass = New System.Windows.Forms.TextBox
        Me.CO_btnLookup = New System.Windows.Forms.Button
        Me.CO_chkAgainst = New System.Windows.Forms.CheckBox
        Me.CO_btnGenerate = New System.Windows.Forms.Button
        Me.CO_nDigitCount = New System.Windows.Forms.NumericUpDown
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_Label3 = New System.Windows.Forms.Label
        Me.CO_Label4 = New System.Windows.Forms.Label
        Me.CO_tExcludeAfter = New System.Windows.Forms.TextBox
        Me.CO_chkLeadingZeros = New System.Windows.Forms.CheckBox
        Me.CO_btnInsert = New System.Windows.Forms.Button
        Me.CO_lstSoundex = New System.Windows.Forms.ListView
        Me.CO_sID = New System.Windows.Forms.ColumnHeader
        Me.CO_sName = New System.Windows.Forms.ColumnHeader
        Me.CO_lblMatch = New System.Windows.Forms.Label
        Me.CO_Label5 = New System.Windows.Forms.Label
        CType(Me.CO_nCharCount, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_nDigitCount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_lblLastID
        '
        Me.dexLabelProvider.SetLinkField(Me.CO_lblLastID, "CO_tLastID")
        Me.CO_lblLastID.Location = New System.Drawing.Point(463, 140)
        Me.CO_lblLastID.Name = "CO_lblLastID"
        Me.CO_lblLastID.Size = New System.Drawing.Size(133, 19)
        Me.CO_lblLastID.TabIndex = 0
        Me.CO_lblLastID.Text = "Last CUSTNMBR:"
        '
        'CO_tLastID
        '
        Me.CO_tLastID.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tLastID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_tLastID.Enabled = False
        Me.CO_tLastID.Location = New System.Drawing.Point(603, 140)
        Me.CO_tLastID.Name = "CO_tLastID"
        Me.CO_tLastID.Size = New System.Drawing.Size(131, 20)
        Me.CO_tLastID.TabIndex = 1
        '
        'CO_lblNextID
        '
        Me.CO_lblNextID.Font = New System.Drawing.Font("Arial", 13.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dexLabelProvider.SetLinkField(Me.CO_lblNextID, "CO_tNextID")
        Me.CO_lblNextID.Location = New System.Drawing.Point(-18, 88)
        Me.CO_lblNextID.Name = "CO_lblNextID"
        Me.CO_lblNextID.Size = New System.Drawing.Size(604, 30)
        Me.CO_lblNextID.TabIndex = 2
        Me.CO_lblNextID.Text = "Next CUSTNMBR:"
        '
        'CO_chkOnName
        '
        Me.CO_chkOnName.AutoSize = True
        Me.CO_chkOnName.Location = New System.Drawing.Point(19, 12)
        Me.CO_chkOnName.Name = "CO_chkOnName"
        Me.CO_chkOnName.Size = New System.Drawing.Size(115, 17)
        Me.CO_chkOnName.TabIndex = 3
        Me.CO_chkOnName.Text = "ID based on name:"
        Me.CO_chkOnName.UseVisualStyleBackColor = True
        '
        'CO_nCharCount
        '
        Me.CO_nCharCount.Location = New System.Drawing.Point(296, 33)
        Me.CO_nCharCount.Name = "CO_nCharCount"
        Me.CO_nCharCount.Size = New System.Drawing.Size(46, 20)
        Me.CO_nCharCount.TabIndex = 4
        '
        'CO_tName
        '
        Me.CO_tName.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_tName.Location = New System.Drawing.Point(192, 9)
        Me.CO_tName.Name = "CO_tName"
        Me.CO_tName.Size = New System.Drawing.Size(150, 20)
        Me.CO_tName.TabIndex = 5
        '
        'CO_tExcludeBefore
        '
        Me.CO_tExcludeBefore.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tExcludeBefore.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_tExcludeBefore.Location = New System.Drawing.Point(410, 9)
        Me.CO_tExcludeBefore.Name = "CO_tExcludeBefore"
        Me.CO_tExcludeBefore.Size = New System.Drawing.Size(41, 20)
        Me.CO_tExcludeBefore.TabIndex = 6
        '
        'CO_btnCancel
        '
        Me.CO_btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CO_btnCancel.Location = New System.Drawing.Point(514, 8)
        Me.CO_btnCancel.Name = "CO_btnCancel"
        Me.CO_btnCancel.Size = New System.Drawing.Size(75, 22)
        Me.CO_btnCancel.TabIndex = 7
        Me.CO_btnCancel.Text = "Cancel"
        Me.CO_btnCancel.UseVisualStyleBackColor = True
        '
        'CO_tNextID
        '
        Me.CO_tNextID.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tNextID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_tNextID.Location = New System.Drawing.Point(603, 90)
        Me.CO_tNextID.Name = "CO_tNextID"
        Me.CO_tNextID.Size = New System.Drawing.Size(131, 20)
        Me.CO_tNextID.TabIndex = 8
        '
        'CO_chkByClass
        '
        Me.CO_chkByClass.AutoSize = True
        Me.CO_chkByClass.Location = New System.Drawing.Point(19, 36)
        Me.CO_chkByClass.Name = "CO_chkByClass"
        Me.CO_chkByClass.Size = New System.Drawing.Size(166, 17)
        Me.CO_chkByClass.TabIndex = 9
        Me.CO_chkByClass.Text = "ID based on customer class:"
        Me.CO_chkByClass.UseVisualStyleBackColor = True
        '
        'CO_tClass
        '
        Me.CO_tClass.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tClass.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_tClass.Location = New System.Drawing.Point(192, 36)
        Me.CO_tClass.Name = "CO_tClass"
        Me.CO_tClass.Size = New System.Drawing.Size(129, 20)
        Me.CO_tClass.TabIndex = 10
        '
        'CO_btnLookup
        '
        Me.CO_btnLookup.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnLookup, Microsoft.Dexterity.Shell.DexButtonType.None)
        Me.CO_btnLookup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(24, Byte), Integer), CType(CType(74, Byte), Integer), CType(CType(81, Byte), Integer))
        Me.CO_btnLookup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnLookup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnLookup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnLookup.Image = Global.My.Resources.Resources.Field_Lookup
        Me.CO_btnLookup.Location = New System.Drawing.Point(327, 36)
        Me.CO_btnLookup.Name = "CO_btnLookup"
        Me.CO_btnLookup.Size = New System.Drawing.Size(20, 20)
        Me.CO_btnLookup.TabIndex = 11
        Me.CO_btnLookup.TabStop = False
        Me.CO_btnLookup.UseVisualStyleBackColor = True
        '
        'CO_chkAgainst
        '
        Me.CO_chkAgainst.AutoSize = True
        Me.CO_chkAgainst.Location = New System.Drawing.Point(414, 37)
        Me.CO_chkAgainst.Name = "CO_chkAgainst"
        Me.CO_chkAgainst.Size = New System.Drawing.Size(181, 17)
        Me.CO_chkAgainst.TabIndex = 12
        Me.CO_chkAgainst.Text = "Match ID digit against design in:"
        Me.CO_chkAgainst.UseVisualStyleBackColor = True
        Me.CO_chkAgainst.Visible = False
        '
        'CO_btnGenerate
        '
        Me.CO_btnGenerate.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnGenerate.Location = New System.Drawing.Point(603, 33)
        Me.CO_btnGenerate.Name = "CO_btnGenerate"
        Me.CO_btnGenerate.Size = New System.Drawing.Size(75, 22)
        Me.CO_btnGenerate.TabIndex = 13
        Me.CO_btnGenerate.Text = "Generate"
        Me.CO_btnGenerate.UseVisualStyleBackColor = True
        '
        'CO_nDigitCount
        '
        Me.CO_nDigitCount.Location = New System.Drawing.Point(420, 58)
        Me.CO_nDigitCount.Name = "CO_nDigitCount"
        Me.CO_nDigitCount.Size = New System.Drawing.Size(46, 20)
        Me.CO_nDigitCount.TabIndex = 17
        '
        'CO_Label1
        '
        Me.CO_Label1.Location = New System.Drawing.Point(339, 12)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(67, 17)
        Me.CO_Label1.TabIndex = 18
        Me.CO_Label1.Text = "characters."
        '
        'CO_Label2
        '
        Me.CO_Label2.Location = New System.Drawing.Point(355, 37)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(51, 16)
        Me.CO_Label2.TabIndex = 19
        Me.CO_Label2.Text = "digits."
        '
        'CO_Label3
        '
        Me.dexLabelProvider.SetLinkField(Me.CO_Label3, "CO_tExcludeBefore")
        Me.CO_Label3.Location = New System.Drawing.Point(333, 13)
        Me.CO_Label3.Name = "CO_Label3"
        Me.CO_Label3.Size = New System.Drawing.Size(77, 16)
        Me.CO_Label3.TabIndex = 20
        Me.CO_Label3.Text = "Exclude:"
        '
        'CO_Label4
        '
        Me.dexLabelProvider.SetLinkField(Me.CO_Label4, "CO_tExcludeAfter")
        Me.CO_Label4.Location = New System.Drawing.Point(332, 60)
        Me.CO_Label4.Name = "CO_Label4"
        Me.CO_Label4.Size = New System.Drawing.Size(76, 16)
        Me.CO_Label4.TabIndex = 21
        Me.CO_Label4.Text = "Name Suffix"
        '
        'CO_tExcludeAfter
        '
        Me.CO_tExcludeAfter.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tExcludeAfter.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_tExcludeAfter.Location = New System.Drawing.Point(415, 56)
        Me.CO_tExcludeAfter.Name = "CO_tExcludeAfter"
        Me.CO_tExcludeAfter.Size = New System.Drawing.Size(41, 20)
        Me.CO_tExcludeAfter.TabIndex = 22
        '
        'CO_chkLeadingZeros
        '
        Me.CO_chkLeadingZeros.AutoSize = True
        Me.CO_chkLeadingZeros.Location = New System.Drawing.Point(519, 59)
        Me.CO_chkLeadingZeros.Name = "CO_chkLeadingZeros"
        Me.CO_chkLeadingZeros.Size = New System.Drawing.Size(152, 17)
        Me.CO_chkLeadingZeros.TabIndex = 23
        Me.CO_chkLeadingZeros.Text = "Use Leading zeros to fill."
        Me.CO_chkLeadingZeros.UseVisualStyleBackColor = True
        '
        'CO_btnInsert
        '
        Me.CO_btnInsert.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnInsert.Location = New System.Drawing.Point(528, 114)
        Me.CO_btnInsert.Name = "CO_btnInsert"
        Me.CO_btnInsert.Size = New System.Drawing.Size(75, 22)
        Me.CO_btnInsert.TabIndex = 24
        Me.CO_btnInsert.Text = "Insert"
        Me.CO_btnInsert.UseVisualStyleBackColor = True
        '
        'CO_lstSoundex
        '
        Me.CO_lstSoundex.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_lstSoundex.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.CO_sID, Me.CO_sName})
        Me.CO_lstSoundex.HideSelection = False
        Me.CO_lstSoundex.Location = New System.Drawing.Point(2, 140)
        Me.CO_lstSoundex.Name = "CO_lstSoundex"
        Me.CO_lstSoundex.Size = New System.Drawing.Size(457, 18)
        Me.CO_lstSoundex.TabIndex = 28
        Me.CO_lstSoundex.UseCompatibleStateImageBehavior = False
        Me.CO_lstSoundex.View = System.Windows.Forms.View.Details
        '
        'CO_sID
        '
        Me.CO_sID.Text = "ID"
        Me.CO_sID.Width = 52
        '
        'CO_sName
        '
        Me.CO_sName.Text = "Name"
        Me.CO_sName.Width = 76
        '
        'CO_lblMatch
        '
        Me.CO_lblMatch.Location = New System.Drawing.Point(-83, 190)
        Me.CO_lblMatch.Name = "CO_lblMatch"
        Me.CO_lblMatch.Size = New System.Drawing.Size(743, 16)
        Me.CO_lblMatch.TabIndex = 29
        '
        'CO_Label5
        '
        Me.CO_Label5.Location = New System.Drawing.Point(-306, 262)
        Me.CO_Label5.Name = "CO_Label5"
        Me.CO_Label5.Size = New System.Drawing.Size(1622, 472)
        Me.CO_Label5.TabIndex = 30
        Me.CO_Label5.Text = "************************************************************************************" & _
            "***************************************************************"
        '
        'CO_advTitaniumGP_frmNextID
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CO_btnCancel
        Me.ClientSize = New System.Drawing.Size(733, 159)
        Me.Controls.Add(Me.CO_Label5)
        Me.Controls.Add(Me.CO_lblMatch)
        Me.Controls.Add(Me.CO_lstSoundex)
        Me.Controls.Add(Me.CO_btnInsert)
        Me.Controls.Add(Me.CO_chkLeadingZeros)
        Me.Controls.Add(Me.CO_tExcludeAfter)
        Me.Controls.Add(Me.CO_Label4)
        Me.Controls.Add(Me.CO_Label3)
        Me.Controls.Add(Me.CO_Label2)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_nDigitCount)
        Me.Controls.Add(Me.CO_btnGenerate)
        Me.Controls.Add(Me.CO_chkAgainst)
        Me.Controls.Add(Me.CO_btnLookup)
        Me.Controls.Add(Me.CO_tClass)
        Me.Controls.Add(Me.CO_chkByClass)
        Me.Controls.Add(Me.CO_tNextID)
        Me.Controls.Add(Me.CO_btnCancel)
        Me.Controls.Add(Me.CO_tExcludeBefore)
        Me.Controls.Add(Me.CO_tName)
        Me.Controls.Add(Me.CO_nCharCount)
        Me.Controls.Add(Me.CO_chkOnName)
        Me.Controls.Add(Me.CO_lblNextID)
        Me.Controls.Add(Me.CO_tLastID)
        Me.Controls.Add(Me.CO_lblLastID)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 115)
        Me.Name = "CO_advTitaniumGP_frmNextID"
        Me.Text = "Generate Next CUSTOMER ID"
        CType(Me.CO_nCharCount, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_nDigitCount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_lblLastID As System.Windows.Forms.Label
    Friend WithEvents CO_tLastID As System.Windows.Forms.TextBox
    Friend WithEvents CO_lblNextID As System.Windows.Forms.Label
    Friend WithEvents CO_chkOnName As System.Windows.Forms.CheckBox
    Friend WithEvents CO_nCharCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_tName As System.Windows.Forms.TextBox
    Friend WithEvents CO_tExcludeBefore As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnCancel As System.Windows.Forms.Button
    Friend WithEvents CO_tNextID As System.Windows.Forms.TextBox
    Friend WithEvents CO_chkByClass As System.Windows.Forms.CheckBox
    Friend WithEvents CO_tClass As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnLookup As System.Windows.Forms.Button
    Friend WithEvents CO_chkAgainst As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnGenerate As System.Windows.Forms.Button
    Friend WithEvents CO_nDigitCount As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
    Friend WithEvents CO_tExcludeAfter As System.Windows.Forms.TextBox
    Friend WithEvents CO_chkLeadingZeros As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnInsert As System.Windows.Forms.Button
    Friend WithEvents CO_lstSoundex As System.Windows.Forms.ListView
    Friend WithEvents CO_sID As System.Windows.Forms.ColumnHeader
    Friend WithEvents CO_sName As System.Windows.Forms.ColumnHeader
    Friend WithEvents CO_lblMatch As System.Windows.Forms.Label
    Friend WithEvents CO_Label5 As System.Windows.Forms.Label
End Class
End Namespace
