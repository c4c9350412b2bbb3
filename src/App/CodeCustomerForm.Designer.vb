Imports Microsoft.Dexterity.Shell

Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CodeCustomerForm
    Inherits DexUIForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CodeCustomerForm))
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnGrid = New System.Windows.Forms.Button()
        Me.lblCompanyDate = New System.Windows.Forms.Label()
        Me.tsLabel = New System.Windows.Forms.Label()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtCustomer = New System.Windows.Forms.TextBox()
        Me.btnCodeLookup = New System.Windows.Forms.Button()
        Me.btnCustomer = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.lblSQLTableList = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnSave, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnSave.FlatAppearance.BorderSize = 0
        Me.btnSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(0, -2)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(73, 24)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnClear, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnClear.FlatAppearance.BorderSize = 0
        Me.btnClear.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnClear.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.Image = CType(resources.GetObject("btnClear.Image"), System.Drawing.Image)
        Me.btnClear.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnClear.Location = New System.Drawing.Point(74, -1)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(72, 24)
        Me.btnClear.TabIndex = 1
        Me.btnClear.Text = "Clear"
        Me.btnClear.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'btnDelete
        '
        Me.btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnDelete, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnDelete.FlatAppearance.BorderSize = 0
        Me.btnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.Image = CType(resources.GetObject("btnDelete.Image"), System.Drawing.Image)
        Me.btnDelete.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnDelete.Location = New System.Drawing.Point(153, -1)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(72, 24)
        Me.btnDelete.TabIndex = 2
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnGrid
        '
        Me.btnGrid.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnGrid, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnGrid.FlatAppearance.BorderSize = 0
        Me.btnGrid.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnGrid.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnGrid.Image = CType(resources.GetObject("btnGrid.Image"), System.Drawing.Image)
        Me.btnGrid.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnGrid.Location = New System.Drawing.Point(223, 0)
        Me.btnGrid.Name = "btnGrid"
        Me.btnGrid.Size = New System.Drawing.Size(59, 24)
        Me.btnGrid.TabIndex = 3
        Me.btnGrid.Text = "Grid"
        Me.btnGrid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnGrid.UseVisualStyleBackColor = False
        Me.btnGrid.Visible = False
        '
        'lblCompanyDate
        '
        Me.lblCompanyDate.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCompanyDate.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblCompanyDate.Location = New System.Drawing.Point(288, -1)
        Me.lblCompanyDate.Name = "lblCompanyDate"
        Me.lblCompanyDate.Size = New System.Drawing.Size(93, 23)
        Me.lblCompanyDate.TabIndex = 16
        Me.lblCompanyDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tsLabel
        '
        Me.tsLabel.Location = New System.Drawing.Point(5, 177)
        Me.tsLabel.Name = "tsLabel"
        Me.tsLabel.Size = New System.Drawing.Size(247, 21)
        Me.tsLabel.TabIndex = 17
        '
        'txtCode
        '
        Me.txtCode.BackColor = System.Drawing.SystemColors.Window
        Me.txtCode.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCode.Location = New System.Drawing.Point(102, 45)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(100, 13)
        Me.txtCode.TabIndex = 18
        '
        'txtDescription
        '
        Me.txtDescription.BackColor = System.Drawing.SystemColors.Window
        Me.txtDescription.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDescription.Location = New System.Drawing.Point(102, 64)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(256, 13)
        Me.txtDescription.TabIndex = 19
        '
        'txtCustomer
        '
        Me.txtCustomer.BackColor = System.Drawing.SystemColors.Window
        Me.txtCustomer.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCustomer.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtCustomer.Location = New System.Drawing.Point(102, 83)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.Size = New System.Drawing.Size(100, 13)
        Me.txtCustomer.TabIndex = 20
        '
        'btnCodeLookup
        '
        Me.btnCodeLookup.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnCodeLookup, Microsoft.Dexterity.Shell.DexButtonType.Field)
        Me.btnCodeLookup.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnCodeLookup.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCodeLookup.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnCodeLookup.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCodeLookup.Image = CType(ImageResources.Field_Lookup, System.Drawing.Image)
        Me.btnCodeLookup.Location = New System.Drawing.Point(204, 41)
        Me.btnCodeLookup.Name = "btnCodeLookup"
        Me.btnCodeLookup.Size = New System.Drawing.Size(20, 20)
        Me.btnCodeLookup.TabIndex = 21
        Me.btnCodeLookup.TabStop = False
        Me.btnCodeLookup.UseVisualStyleBackColor = False
        '
        'btnCustomer
        '
        Me.btnCustomer.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnCustomer, Microsoft.Dexterity.Shell.DexButtonType.Field)
        Me.btnCustomer.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(173, Byte), Integer), CType(CType(179, Byte), Integer))
        Me.btnCustomer.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCustomer.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnCustomer.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCustomer.Image = CType(ImageResources.Field_Lookup, System.Drawing.Image)
        Me.btnCustomer.Location = New System.Drawing.Point(204, 79)
        Me.btnCustomer.Name = "btnCustomer"
        Me.btnCustomer.Size = New System.Drawing.Size(20, 20)
        Me.btnCustomer.TabIndex = 22
        Me.btnCustomer.TabStop = False
        Me.btnCustomer.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.DexLabelProvider.SetLinkField(Me.Label1, "txtCode")
        Me.Label1.Location = New System.Drawing.Point(16, 45)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "Code:"
        '
        'Label2
        '
        Me.DexLabelProvider.SetLinkField(Me.Label2, "txtDescription")
        Me.Label2.Location = New System.Drawing.Point(16, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Description:"
        '
        'lblCustomer
        '
        Me.DexLabelProvider.SetLinkField(Me.lblCustomer, "txtCustomer")
        Me.lblCustomer.Location = New System.Drawing.Point(16, 83)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(69, 13)
        Me.lblCustomer.TabIndex = 25
        Me.lblCustomer.Text = "Customer:"
        '
        'lblSQLTableList
        '
        Me.lblSQLTableList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSQLTableList.Location = New System.Drawing.Point(6, 127)
        Me.lblSQLTableList.Name = "lblSQLTableList"
        Me.lblSQLTableList.Size = New System.Drawing.Size(363, 13)
        Me.lblSQLTableList.TabIndex = 26
        Me.lblSQLTableList.Text = "Table List:"
        '
        'CodeCustomerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(381, 147)
        Me.Controls.Add(Me.lblSQLTableList)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCustomer)
        Me.Controls.Add(Me.btnCodeLookup)
        Me.Controls.Add(Me.txtCustomer)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.tsLabel)
        Me.Controls.Add(Me.lblCompanyDate)
        Me.Controls.Add(Me.btnGrid)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "HWKA_T_CUSTOMER"
        Me.Text = "Add Customer to SOP generation - HWKA_T_HWKA_T_CUSTOMER"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnGrid As System.Windows.Forms.Button
    Friend WithEvents lblCompanyDate As System.Windows.Forms.Label
    Friend WithEvents tsLabel As System.Windows.Forms.Label
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents btnCodeLookup As System.Windows.Forms.Button
    Friend WithEvents btnCustomer As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents lblSQLTableList As System.Windows.Forms.Label
End Class
End Namespace
