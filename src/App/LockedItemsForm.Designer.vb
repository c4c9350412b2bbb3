Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LockedItemsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LockedItemsForm))
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dgvLockedDocs = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.dgvLockedBatches = New System.Windows.Forms.DataGridView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvLockedDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvLockedBatches, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnRefresh, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnRefresh.FlatAppearance.BorderSize = 0
        Me.btnRefresh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRefresh.Image = ImageResources.Toolbar_Redisplay
        Me.btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRefresh.Location = New System.Drawing.Point(5, 0)
        Me.btnRefresh.Name = StringTable.ReadString(3983907)
        Me.btnRefresh.Size = New System.Drawing.Size(72, 24)
        Me.btnRefresh.TabIndex = 4
        Me.btnRefresh.Text = StringTable.ReadString(16816)
        Me.btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(57, 28)
        Me.Label3.Name = StringTable.ReadString(17740)
        Me.Label3.Size = New System.Drawing.Size(564, 26)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = StringTable.ReadString(3983928)
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(5, 86)
        Me.SplitContainer1.Name = StringTable.ReadString(3812570)
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvLockedDocs)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvLockedBatches)
        Me.SplitContainer1.Size = New System.Drawing.Size(851, 341)
        Me.SplitContainer1.SplitterDistance = 137
        Me.SplitContainer1.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(7, 5)
        Me.Label2.Name = StringTable.ReadString(801701)
        Me.Label2.Size = New System.Drawing.Size(524, 14)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = StringTable.ReadString(3984104)
        '
        'dgvLockedDocs
        '
        Me.dgvLockedDocs.AllowUserToAddRows = False
        Me.dgvLockedDocs.AllowUserToDeleteRows = False
        Me.dgvLockedDocs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLockedDocs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLockedDocs.Location = New System.Drawing.Point(3, 22)
        Me.dgvLockedDocs.Name = StringTable.ReadString(3809325)
        Me.dgvLockedDocs.Size = New System.Drawing.Size(848, 112)
        Me.dgvLockedDocs.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(7, 10)
        Me.Label1.Name = StringTable.ReadString(17853)
        Me.Label1.Size = New System.Drawing.Size(451, 14)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = StringTable.ReadString(3984246)
        '
        'dgvLockedBatches
        '
        Me.dgvLockedBatches.AllowUserToAddRows = False
        Me.dgvLockedBatches.AllowUserToDeleteRows = False
        Me.dgvLockedBatches.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLockedBatches.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLockedBatches.Location = New System.Drawing.Point(0, 27)
        Me.dgvLockedBatches.Name = StringTable.ReadString(3809711)
        Me.dgvLockedBatches.ReadOnly = True
        Me.dgvLockedBatches.Size = New System.Drawing.Size(851, 173)
        Me.dgvLockedBatches.TabIndex = 4
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = ImageResources.iconClean
        Me.PictureBox1.Location = New System.Drawing.Point(5, 28)
        Me.PictureBox1.Name = StringTable.ReadString(17784)
        Me.PictureBox1.Size = New System.Drawing.Size(55, 52)
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnCancel, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = ImageResources.Toolbar_Cancel
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(83, 0)
        Me.btnCancel.Name = StringTable.ReadString(3977628)
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = StringTable.ReadString(16214)
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'AdvancedLockedDocsandBatchesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(861, 458)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnRefresh)
        Me.Icon = CType(resources.GetObject(StringTable.ReadString(18336)), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = StringTable.ReadString(3984430)
        Me.Text = StringTable.ReadString(3984453)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvLockedDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvLockedBatches, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgvLockedDocs As System.Windows.Forms.DataGridView
    Friend WithEvents dgvLockedBatches As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
