Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileInfoForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileInfoForm))
        Me.btnOK = New System.Windows.Forms.Button
        Me.dgvFileInfo = New System.Windows.Forms.DataGridView
        Me.tabFileInfoControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.dgvCustomInfo = New System.Windows.Forms.DataGridView
        Me.btnCancel = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.dgvFileInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabFileInfoControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.dgvCustomInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(421, 6)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(75, 29)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'dgvFileInfo
        '
        Me.dgvFileInfo.AllowUserToAddRows = False
        Me.dgvFileInfo.AllowUserToDeleteRows = False
        Me.dgvFileInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFileInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvFileInfo.Location = New System.Drawing.Point(3, 3)
        Me.dgvFileInfo.Name = "dgvFileInfo"
        Me.dgvFileInfo.ReadOnly = True
        Me.dgvFileInfo.Size = New System.Drawing.Size(491, 336)
        Me.dgvFileInfo.TabIndex = 1
        '
        'tabFileInfoControl
        '
        Me.tabFileInfoControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabFileInfoControl.Controls.Add(Me.TabPage1)
        Me.tabFileInfoControl.Controls.Add(Me.TabPage2)
        Me.tabFileInfoControl.Location = New System.Drawing.Point(2, 70)
        Me.tabFileInfoControl.Name = "tabFileInfoControl"
        Me.tabFileInfoControl.SelectedIndex = 0
        Me.tabFileInfoControl.Size = New System.Drawing.Size(505, 368)
        Me.tabFileInfoControl.TabIndex = 3
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.dgvFileInfo)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(497, 342)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "File Info"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dgvCustomInfo)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(497, 342)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Custom Info"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'dgvCustomInfo
        '
        Me.dgvCustomInfo.AllowUserToAddRows = False
        Me.dgvCustomInfo.AllowUserToDeleteRows = False
        Me.dgvCustomInfo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCustomInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCustomInfo.Location = New System.Drawing.Point(3, 3)
        Me.dgvCustomInfo.Name = "dgvCustomInfo"
        Me.dgvCustomInfo.Size = New System.Drawing.Size(491, 336)
        Me.dgvCustomInfo.TabIndex = 2
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(421, 41)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 20)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Jordan Point lasmdal;sdm;alsmd;asm"
        '
        'FileAttachments
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(508, 450)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.tabFileInfoControl)
        Me.Controls.Add(Me.btnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FileAttachments"
        Me.Text = "File Attachments"
        CType(Me.dgvFileInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabFileInfoControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.dgvCustomInfo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents dgvFileInfo As System.Windows.Forms.DataGridView
    Friend WithEvents tabFileInfoControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents dgvCustomInfo As System.Windows.Forms.DataGridView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
