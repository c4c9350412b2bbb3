Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmGPUnlock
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmGPUnlock))
        Me.CO_btnRefresh = New System.Windows.Forms.Button
        Me.CO_Label3 = New System.Windows.Forms.Label
        Me.CO_SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_dgvLockedDocs = New System.Windows.Forms.DataGridView
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_dgvLockedBatches = New System.Windows.Forms.DataGridView
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CO_btnCancel = New System.Windows.Forms.Button
        CType(Me.CO_SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_SplitContainer1.Panel1.SuspendLayout()
        Me.CO_SplitContainer1.Panel2.SuspendLayout()
        Me.CO_SplitContainer1.SuspendLayout()
        CType(Me.CO_dgvLockedDocs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_dgvLockedBatches, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_btnRefresh
        '
        Me.CO_btnRefresh.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnRefresh, Microsoft.Dexterity.Shell.DexButtonType.Process)
        Me.CO_btnRefresh.FlatAppearance.BorderSize = 0
        Me.CO_btnRefresh.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnRefresh.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnRefresh.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CO_btnRefresh.Image = Global.My.Resources.Toolbar_Redisplay
        Me.CO_btnRefresh.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnRefresh.Location = New System.Drawing.Point(7, 26)
        Me.CO_btnRefresh.Name = "CO_btnRefresh"
        Me.CO_btnRefresh.Size = New System.Drawing.Size(95, 27)
        Me.CO_btnRefresh.TabIndex = 7
        Me.CO_btnRefresh.Text = "Refresh"
        Me.CO_btnRefresh.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_btnRefresh.UseVisualStyleBackColor = False
        '
        'CO_Label3
        '
        Me.CO_Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label3.Location = New System.Drawing.Point(3, 5)
        Me.CO_Label3.Name = "CO_Label3"
        Me.CO_Label3.Size = New System.Drawing.Size(489, 18)
        Me.CO_Label3.TabIndex = 8
        Me.CO_Label3.Text = "Select the lock you wish to clear. Then either select the line item, or the scant" & _
            "y of the lock to clear."
        '
        'CO_SplitContainer1
        '
        Me.CO_SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_SplitContainer1.Location = New System.Drawing.Point(1, 72)
        Me.CO_SplitContainer1.Name = "CO_SplitContainer1"
        Me.CO_SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'CO_SplitContainer1.Panel1
        '
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_Label2)
        Me.CO_SplitContainer1.Panel1.Controls.Add(Me.CO_dgvLockedDocs)
        '
        'CO_SplitContainer1.Panel2
        '
        Me.CO_SplitContainer1.Panel2.Controls.Add(Me.CO_Label1)
        Me.CO_SplitContainer1.Panel2.Controls.Add(Me.CO_dgvLockedBatches)
        Me.CO_SplitContainer1.Size = New System.Drawing.Size(609, 416)
        Me.CO_SplitContainer1.SplitterDistance = 242
        Me.CO_SplitContainer1.TabIndex = 9
        '
        'CO_Label2
        '
        Me.CO_Label2.Location = New System.Drawing.Point(3, 4)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(188, 17)
        Me.CO_Label2.TabIndex = 9
        Me.CO_Label2.Text = "Locked Documents"
        '
        'CO_dgvLockedDocs
        '
        Me.CO_dgvLockedDocs.AllowUserToAddRows = False
        Me.CO_dgvLockedDocs.AllowUserToDeleteRows = False
        Me.CO_dgvLockedDocs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dgvLockedDocs.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvLockedDocs.Location = New System.Drawing.Point(4, 29)
        Me.CO_dgvLockedDocs.Name = "CO_dgvLockedDocs"
        Me.CO_dgvLockedDocs.Size = New System.Drawing.Size(602, 210)
        Me.CO_dgvLockedDocs.TabIndex = 0
        '
        'CO_Label1
        '
        Me.CO_Label1.Location = New System.Drawing.Point(4, 4)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(188, 17)
        Me.CO_Label1.TabIndex = 10
        Me.CO_Label1.Text = "Locked Batches"
        '
        'CO_dgvLockedBatches
        '
        Me.CO_dgvLockedBatches.AllowUserToAddRows = False
        Me.CO_dgvLockedBatches.AllowUserToDeleteRows = False
        Me.CO_dgvLockedBatches.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dgvLockedBatches.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvLockedBatches.Location = New System.Drawing.Point(4, 29)
        Me.CO_dgvLockedBatches.Name = "CO_dgvLockedBatches"
        Me.CO_dgvLockedBatches.ReadOnly = True
        Me.CO_dgvLockedBatches.Size = New System.Drawing.Size(602, 138)
        Me.CO_dgvLockedBatches.TabIndex = 2
        '
        'CO_PictureBox1
        '
        Me.CO_PictureBox1.Image = Global.My.Resources.iconClean
        Me.CO_PictureBox1.Location = New System.Drawing.Point(506, 5)
        Me.CO_PictureBox1.Name = "CO_PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(103, 58)
        Me.CO_PictureBox1.TabIndex = 10
        Me.CO_PictureBox1.TabStop = False
        '
        'CO_btnCancel
        '
        Me.CO_btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnCancel, Microsoft.Dexterity.Shell.DexButtonType.Cancel)
        Me.CO_btnCancel.FlatAppearance.BorderSize = 0
        Me.CO_btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CO_btnCancel.Image = Global.My.Resources.Toolbar_Cancel
        Me.CO_btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnCancel.Location = New System.Drawing.Point(109, 26)
        Me.CO_btnCancel.Name = "CO_btnCancel"
        Me.CO_btnCancel.Size = New System.Drawing.Size(79, 27)
        Me.CO_btnCancel.TabIndex = 11
        Me.CO_btnCancel.Text = "Close"
        Me.CO_btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_btnCancel.UseVisualStyleBackColor = False
        '
        'CO_advTitaniumGP_frmGPUnlock
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(612, 490)
        Me.Controls.Add(Me.CO_btnCancel)
        Me.Controls.Add(Me.CO_PictureBox1)
        Me.Controls.Add(Me.CO_SplitContainer1)
        Me.Controls.Add(Me.CO_Label3)
        Me.Controls.Add(Me.CO_btnRefresh)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "CO_advTitaniumGP_frmGPUnlock"
        Me.Text = "TG Unlock GP"
        Me.CO_SplitContainer1.Panel1.ResumeLayout(False)
        Me.CO_SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.CO_SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_SplitContainer1.ResumeLayout(False)
        CType(Me.CO_dgvLockedDocs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_dgvLockedBatches, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CO_btnRefresh As System.Windows.Forms.Button
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_dgvLockedDocs As System.Windows.Forms.DataGridView
    Friend WithEvents CO_dgvLockedBatches As System.Windows.Forms.DataGridView
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnCancel As System.Windows.Forms.Button
End Class
End Namespace
