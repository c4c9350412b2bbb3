Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmElasticGrid
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso CO_components IsNot Nothing Then
            CO_components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmElasticGrid))
        Me.CO_dgvEWView = New System.Windows.Forms.DataGridView
        Me.CO_chkPasteToSelectedCells = New System.Windows.Forms.CheckBox
        Me.CO_btnUpdateGrid = New System.Windows.Forms.Button
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CO_ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.CO_btnAddRecords = New System.Windows.Forms.Button
        Me.CO_btnCopy = New System.Windows.Forms.Button
        Me.CO_btnPaste = New System.Windows.Forms.Button
        Me.CO_btnDelete = New System.Windows.Forms.Button
        CType(Me.CO_dgvEWView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_dgvEWView
        '
        Me.CO_dgvEWView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CO_dgvEWView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvEWView.Location = New System.Drawing.Point(10, 33)
        Me.CO_dgvEWView.Name = "dgvEWView"
        Me.CO_dgvEWView.Size = New System.Drawing.Size(1175, 611)
        Me.CO_dgvEWView.TabIndex = 0
        '
        'CO_chkPasteToSelectedCells
        '
        Me.CO_chkPasteToSelectedCells.BackColor = System.Drawing.Color.Transparent
        Me.CO_chkPasteToSelectedCells.Location = New System.Drawing.Point(685, 3)
        Me.CO_chkPasteToSelectedCells.Name = "chkPasteToSelectedCells"
        Me.CO_chkPasteToSelectedCells.Size = New System.Drawing.Size(292, 23)
        Me.CO_chkPasteToSelectedCells.TabIndex = 2
        Me.CO_chkPasteToSelectedCells.Text = "Paste to selected cells only"
        Me.CO_chkPasteToSelectedCells.UseVisualStyleBackColor = True
        '
        'CO_btnUpdateGrid
        '
        Me.CO_btnUpdateGrid.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnUpdateGrid, Microsoft.Dexterity.Shell.DexButtonType.Normal)
        Me.CO_btnUpdateGrid.FlatAppearance.BorderSize = 0
        Me.CO_btnUpdateGrid.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnUpdateGrid.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnUpdateGrid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnUpdateGrid.Image = Global.My.Resources.Resources.tab_action_save
        Me.CO_btnUpdateGrid.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnUpdateGrid.Location = New System.Drawing.Point(9, 1)
        Me.CO_btnUpdateGrid.Name = "btnUpdateGrid"
        Me.CO_btnUpdateGrid.Size = New System.Drawing.Size(79, 27)
        Me.CO_btnUpdateGrid.TabIndex = 4
        Me.CO_btnUpdateGrid.Text = "Update"
        Me.CO_btnUpdateGrid.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnUpdateGrid.UseVisualStyleBackColor = True
        '
        'CO_StatusStrip1
        '
        Me.CO_StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_ToolStripStatusLabel1})
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 669)
        Me.CO_StatusStrip1.Name = "StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(1200, 22)
        Me.CO_StatusStrip1.TabIndex = 3
        Me.CO_StatusStrip1.Text = "StatusStrip1"
        '
        'CO_ToolStripStatusLabel1
        '
        Me.CO_ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.CO_ToolStripStatusLabel1.Size = New System.Drawing.Size(1185, 17)
        Me.CO_ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'CO_btnAddRecords
        '
        Me.CO_btnAddRecords.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnAddRecords, Microsoft.Dexterity.Shell.DexButtonType.Normal)
        Me.CO_btnAddRecords.FlatAppearance.BorderSize = 0
        Me.CO_btnAddRecords.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnAddRecords.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnAddRecords.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnAddRecords.Image = Global.My.Resources.Resources.Toolbar_Redisplay
        Me.CO_btnAddRecords.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnAddRecords.Location = New System.Drawing.Point(104, 1)
        Me.CO_btnAddRecords.Name = "btnAddRecords"
        Me.CO_btnAddRecords.Size = New System.Drawing.Size(79, 27)
        Me.CO_btnAddRecords.TabIndex = 5
        Me.CO_btnAddRecords.Text = "Add"
        Me.CO_btnAddRecords.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnAddRecords.UseVisualStyleBackColor = True
        Me.CO_btnAddRecords.Visible = False
        '
        'CO_btnCopy
        '
        Me.CO_btnCopy.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnCopy, Microsoft.Dexterity.Shell.DexButtonType.Normal)
        Me.CO_btnCopy.FlatAppearance.BorderSize = 0
        Me.CO_btnCopy.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCopy.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCopy.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnCopy.Image = Global.My.Resources.Resources.tab_copy
        Me.CO_btnCopy.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnCopy.Location = New System.Drawing.Point(199, 1)
        Me.CO_btnCopy.Name = "btnCopy"
        Me.CO_btnCopy.Size = New System.Drawing.Size(79, 27)
        Me.CO_btnCopy.TabIndex = 6
        Me.CO_btnCopy.Text = "Copy"
        Me.CO_btnCopy.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnCopy.UseVisualStyleBackColor = True
        '
        'CO_btnPaste
        '
        Me.CO_btnPaste.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnPaste, Microsoft.Dexterity.Shell.DexButtonType.Normal)
        Me.CO_btnPaste.FlatAppearance.BorderSize = 0
        Me.CO_btnPaste.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnPaste.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnPaste.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnPaste.Image = Global.My.Resources.Resources.tab_action_paste
        Me.CO_btnPaste.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnPaste.Location = New System.Drawing.Point(294, 1)
        Me.CO_btnPaste.Name = "btnPaste"
        Me.CO_btnPaste.Size = New System.Drawing.Size(79, 27)
        Me.CO_btnPaste.TabIndex = 7
        Me.CO_btnPaste.Text = "Paste"
        Me.CO_btnPaste.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnPaste.UseVisualStyleBackColor = True
        '
        'CO_btnDelete
        '
        Me.CO_btnDelete.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_btnDelete.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnDelete, Microsoft.Dexterity.Shell.DexButtonType.Normal)
        Me.CO_btnDelete.FlatAppearance.BorderSize = 0
        Me.CO_btnDelete.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnDelete.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnDelete.Image = Global.My.Resources.Resources.Toolbar_Delete
        Me.CO_btnDelete.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnDelete.Location = New System.Drawing.Point(389, 1)
        Me.CO_btnDelete.Name = "btnDelete"
        Me.CO_btnDelete.Size = New System.Drawing.Size(79, 27)
        Me.CO_btnDelete.TabIndex = 8
        Me.CO_btnDelete.Text = "Delete"
        Me.CO_btnDelete.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnDelete.UseVisualStyleBackColor = True
        '
        'CO_advTitaniumGP_frmElasticGrid
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1200, 691)
        Me.Controls.Add(Me.CO_btnDelete)
        Me.Controls.Add(Me.CO_btnPaste)
        Me.Controls.Add(Me.CO_btnCopy)
        Me.Controls.Add(Me.CO_btnAddRecords)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_chkPasteToSelectedCells)
        Me.Controls.Add(Me.CO_btnUpdateGrid)
        Me.Controls.Add(Me.CO_dgvEWView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(18, 137)
        Me.Name = "CO_advTitaniumGP_frmElasticGrid"
        Me.Text = "Titamium GP Data Entry"
        CType(Me.CO_dgvEWView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_StatusStrip1.ResumeLayout(False)
        Me.CO_StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_dgvEWView As System.Windows.Forms.DataGridView
    Friend WithEvents CO_chkPasteToSelectedCells As System.Windows.Forms.CheckBox
    Friend WithEvents CO_btnUpdateGrid As System.Windows.Forms.Button
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_btnAddRecords As System.Windows.Forms.Button
    Friend WithEvents CO_btnCopy As System.Windows.Forms.Button
    Friend WithEvents CO_btnPaste As System.Windows.Forms.Button
    Friend WithEvents CO_Button1 As System.Windows.Forms.Button
    Friend WithEvents CO_btnDelete As System.Windows.Forms.Button
End Class
End Namespace
