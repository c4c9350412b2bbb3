Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmListMaintGP
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <Global.System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso CO_components IsNot Nothing Then
            CO_components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmListMaintGP))
        Me.CO_btnSave = New System.Windows.Forms.Button
        Me.CO_btnClear = New System.Windows.Forms.Button
        Me.CO_btnDelete = New System.Windows.Forms.Button
        Me.CO_btnGrid = New System.Windows.Forms.Button
        Me.CO_lblCompanyDate = New System.Windows.Forms.Label
        Me.CO_tsLabel = New System.Windows.Forms.Label
        Me.CO_txtCode = New System.Windows.Forms.TextBox
        Me.CO_txtDescription = New System.Windows.Forms.TextBox
        Me.CO_txtCustomer = New System.Windows.Forms.TextBox
        Me.CO_btnCodeLookup = New System.Windows.Forms.Button
        Me.CO_btnCustomer = New System.Windows.Forms.Button
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_lblCustomer = New System.Windows.Forms.Label
        Me.CO_lblSQLTableList = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CO_btnSave
        '
        Me.CO_btnSave.BackColor = System.Drawing.Color.Transparent
        Global.Microsoft.Dexterity.Shell.dexButtonProvider.SetButtonType(Me.CO_btnSave, Microsoft.Dexterity.Shell.DexButtonType.Image)
        Me.CO_btnSave.FlatAppearance.BorderSize = 0
        Me.CO_btnSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnSave.Image = CType(resources.GetObject("CO_btnSave.Image"), System.Drawing.Image)
        Me.CO_btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnSave.Location = New System.Drawing.Point(9, 109)
        Me.CO_btnSave.Name = "btnSave"
        Me.CO_btnSave.Size = New System.Drawing.Size(152, 24)
        Me.CO_btnSave.TabIndex = 135
        Me.CO_btnSave.Text = "Update"
        Me.CO_btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnSave.UseVisualStyleBackColor = False
        '
        'CO_btnClear
        '
        Me.CO_btnClear.BackColor = System.Drawing.Color.Transparent
        Global.Microsoft.Dexterity.Shell.dexButtonProvider.SetButtonType(Me.CO_btnClear, Microsoft.Dexterity.Shell.DexButtonType.Image)
        Me.CO_btnClear.FlatAppearance.BorderSize = 0
        Me.CO_btnClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnClear.Image = CType(resources.GetObject("CO_btnClear.Image"), System.Drawing.Image)
        Me.CO_btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnClear.Location = New System.Drawing.Point(8, 141)
        Me.CO_btnClear.Name = "btnClear"
        Me.CO_btnClear.Size = New System.Drawing.Size(152, 24)
        Me.CO_btnClear.TabIndex = 136
        Me.CO_btnClear.Text = "Clear"
        Me.CO_btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnClear.UseVisualStyleBackColor = False
        '
        'CO_btnDelete
        '
        Me.CO_btnDelete.BackColor = System.Drawing.Color.Transparent
        Global.Microsoft.Dexterity.Shell.dexButtonProvider.SetButtonType(Me.CO_btnDelete, Microsoft.Dexterity.Shell.DexButtonType.Image)
        Me.CO_btnDelete.FlatAppearance.BorderSize = 0
        Me.CO_btnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnDelete.Image = CType(resources.GetObject("CO_btnDelete.Image"), System.Drawing.Image)
        Me.CO_btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnDelete.Location = New System.Drawing.Point(8, 75)
        Me.CO_btnDelete.Name = "btnDelete"
        Me.CO_btnDelete.Size = New System.Drawing.Size(152, 24)
        Me.CO_btnDelete.TabIndex = 132
        Me.CO_btnDelete.Text = "Delete"
        Me.CO_btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnDelete.UseVisualStyleBackColor = False
        '
        'CO_btnGrid
        '
        Me.CO_btnGrid.BackColor = System.Drawing.Color.Transparent
        Global.Microsoft.Dexterity.Shell.dexButtonProvider.SetButtonType(Me.CO_btnGrid, Microsoft.Dexterity.Shell.DexButtonType.Image)
        Me.CO_btnGrid.FlatAppearance.BorderSize = 0
        Me.CO_btnGrid.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnGrid.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnGrid.Image = CType(resources.GetObject("CO_btnGrid.Image"), System.Drawing.Image)
        Me.CO_btnGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnGrid.Location = New System.Drawing.Point(9, 43)
        Me.CO_btnGrid.Name = "btnGrid"
        Me.CO_btnGrid.Size = New System.Drawing.Size(152, 24)
        Me.CO_btnGrid.TabIndex = 131
        Me.CO_btnGrid.Text = "Grid"
        Me.CO_btnGrid.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnGrid.UseVisualStyleBackColor = False
        Me.CO_btnGrid.Visible = False
        '
        'CO_lblCompanyDate
        '
        Me.CO_lblCompanyDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_lblCompanyDate.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.CO_lblCompanyDate.Location = New System.Drawing.Point(0, 0)
        Me.CO_lblCompanyDate.Name = "lblCompanyDate"
        Me.CO_lblCompanyDate.Size = New System.Drawing.Size(664, 20)
        Me.CO_lblCompanyDate.TabIndex = 138
        Me.CO_lblCompanyDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_tsLabel
        '
        Me.CO_tsLabel.Location = New System.Drawing.Point(160, 43)
        Me.CO_tsLabel.Name = "tsLabel"
        Me.CO_tsLabel.Size = New System.Drawing.Size(488, 20)
        Me.CO_tsLabel.TabIndex = 141
        '
        'CO_txtCode
        '
        Me.CO_txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CO_txtCode.Location = New System.Drawing.Point(168, 75)
        Me.CO_txtCode.Name = "txtCode"
        Me.CO_txtCode.Size = New System.Drawing.Size(88, 20)
        Me.CO_txtCode.TabIndex = 142
        '
        'CO_txtDescription
        '
        Me.CO_txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtDescription.Location = New System.Drawing.Point(168, 109)
        Me.CO_txtDescription.Name = "txtDescription"
        Me.CO_txtDescription.Size = New System.Drawing.Size(216, 20)
        Me.CO_txtDescription.TabIndex = 144
        '
        'CO_txtCustomer
        '
        Me.CO_txtCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtCustomer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtCustomer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.CO_txtCustomer.Location = New System.Drawing.Point(168, 141)
        Me.CO_txtCustomer.Name = "txtCustomer"
        Me.CO_txtCustomer.Size = New System.Drawing.Size(88, 20)
        Me.CO_txtCustomer.TabIndex = 146
        '
        'CO_btnCodeLookup
        '
        Me.CO_btnCodeLookup.BackColor = System.Drawing.Color.Transparent
        Global.Microsoft.Dexterity.Shell.dexButtonProvider.SetButtonType(Me.CO_btnCodeLookup, Microsoft.Dexterity.Shell.DexButtonType.Image)
        Me.CO_btnCodeLookup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.CO_btnCodeLookup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCodeLookup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCodeLookup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnCodeLookup.Image = My.Resources.Resources.Field_Lookup
        Me.CO_btnCodeLookup.Location = New System.Drawing.Point(256, 75)
        Me.CO_btnCodeLookup.Name = "btnCodeLookup"
        Me.CO_btnCodeLookup.Size = New System.Drawing.Size(19, 21)
        Me.CO_btnCodeLookup.TabIndex = 147
        Me.CO_btnCodeLookup.TabStop = False
        Me.CO_btnCodeLookup.UseVisualStyleBackColor = False
        '
        'CO_btnCustomer
        '
        Me.CO_btnCustomer.BackColor = System.Drawing.Color.Transparent
        Global.Microsoft.Dexterity.Shell.dexButtonProvider.SetButtonType(Me.CO_btnCustomer, Microsoft.Dexterity.Shell.DexButtonType.Image)
        Me.CO_btnCustomer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer), CType(CType(154, Byte), Integer))
        Me.CO_btnCustomer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCustomer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCustomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnCustomer.Image = My.Resources.Resources.Field_Lookup
        Me.CO_btnCustomer.Location = New System.Drawing.Point(256, 141)
        Me.CO_btnCustomer.Name = "btnCustomer"
        Me.CO_btnCustomer.Size = New System.Drawing.Size(19, 21)
        Me.CO_btnCustomer.TabIndex = 148
        Me.CO_btnCustomer.TabStop = False
        Me.CO_btnCustomer.UseVisualStyleBackColor = False
        '
        'CO_Label1
        '
        Global.Microsoft.Dexterity.Shell.dexLabelProvider.SetLinkField(Me.CO_Label1, "txtCode")
        Me.CO_Label1.Location = New System.Drawing.Point(168, 59)
        Me.CO_Label1.Name = "Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(54, 14)
        Me.CO_Label1.TabIndex = 149
        Me.CO_Label1.Text = "Code"
        '
        'CO_Label2
        '
        Global.Microsoft.Dexterity.Shell.dexLabelProvider.SetLinkField(Me.CO_Label2, "txtDescription")
        Me.CO_Label2.Location = New System.Drawing.Point(168, 94)
        Me.CO_Label2.Name = "Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(108, 14)
        Me.CO_Label2.TabIndex = 150
        Me.CO_Label2.Text = "Description"
        '
        'CO_lblCustomer
        '
        Global.Microsoft.Dexterity.Shell.dexLabelProvider.SetLinkField(Me.CO_lblCustomer, "txtCustomer")
        Me.CO_lblCustomer.Location = New System.Drawing.Point(168, 125)
        Me.CO_lblCustomer.Name = "lblCustomer"
        Me.CO_lblCustomer.Size = New System.Drawing.Size(108, 14)
        Me.CO_lblCustomer.TabIndex = 151
        Me.CO_lblCustomer.Text = "Customer"
        '
        'CO_lblSQLTableList
        '
        Me.CO_lblSQLTableList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_lblSQLTableList.Location = New System.Drawing.Point(0, 22)
        Me.CO_lblSQLTableList.Name = "lblSQLTableList"
        Me.CO_lblSQLTableList.Size = New System.Drawing.Size(664, 20)
        Me.CO_lblSQLTableList.TabIndex = 152
        Me.CO_lblSQLTableList.Text = "SQLTableList"
        '
        'CO_advTitaniumGP_frmListMaintGP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 249)
        Me.Controls.Add(Me.CO_lblSQLTableList)
        Me.Controls.Add(Me.CO_lblCustomer)
        Me.Controls.Add(Me.CO_Label2)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_btnCustomer)
        Me.Controls.Add(Me.CO_btnCodeLookup)
        Me.Controls.Add(Me.CO_txtCustomer)
        Me.Controls.Add(Me.CO_txtDescription)
        Me.Controls.Add(Me.CO_txtCode)
        Me.Controls.Add(Me.CO_tsLabel)
        Me.Controls.Add(Me.CO_lblCompanyDate)
        Me.Controls.Add(Me.CO_btnGrid)
        Me.Controls.Add(Me.CO_btnDelete)
        Me.Controls.Add(Me.CO_btnClear)
        Me.Controls.Add(Me.CO_btnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(50, 50)
        Me.Name = "advTitaniumGP_frmListMaintGP"
        Me.Text = "Titanium GP List Maint"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_btnSave As System.Windows.Forms.Button
    Friend WithEvents CO_btnClear As System.Windows.Forms.Button
    Friend WithEvents CO_btnDelete As System.Windows.Forms.Button
    Friend WithEvents CO_btnGrid As System.Windows.Forms.Button
    Friend WithEvents CO_lblCompanyDate As System.Windows.Forms.Label
    Friend WithEvents CO_tsLabel As System.Windows.Forms.Label
    Friend WithEvents CO_txtCode As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnCodeLookup As System.Windows.Forms.Button
    Friend WithEvents CO_btnCustomer As System.Windows.Forms.Button
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_lblCustomer As System.Windows.Forms.Label
    Friend WithEvents CO_lblSQLTableList As System.Windows.Forms.Label
End Class
End Namespace
