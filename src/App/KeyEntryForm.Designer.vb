Imports Microsoft.VisualBasic.CompilerServices

Namespace App
<Microsoft.Dexterity.Shell.WCCompliantWindow(True)> _
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class KeyEntryForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(KeyEntryForm))
        Me.btnTryAgain = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.txtKey = New System.Windows.Forms.TextBox()
        Me.lblKey = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtPasteData = New System.Windows.Forms.TextBox()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnTryAgain
        '
        Me.btnTryAgain.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnTryAgain, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnTryAgain.FlatAppearance.BorderSize = 0
        Me.btnTryAgain.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnTryAgain.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnTryAgain.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTryAgain.Image = ImageResources.tab_action_forward
        Me.btnTryAgain.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTryAgain.Location = New System.Drawing.Point(4, -1)
        Me.btnTryAgain.Name = "btnTryAgain"
        Me.btnTryAgain.Size = New System.Drawing.Size(61, 24)
        Me.btnTryAgain.TabIndex = 1
        Me.btnTryAgain.Text = "Save"
        Me.btnTryAgain.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnTryAgain.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnCancel, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = ImageResources.Field_Delete
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(79, -1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'txtKey
        '
        Me.txtKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtKey.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtKey.Enabled = False
        Me.txtKey.Location = New System.Drawing.Point(55, 39)
        Me.txtKey.Name = "txtKey"
        Me.txtKey.Size = New System.Drawing.Size(124, 13)
        Me.txtKey.TabIndex = 3
        '
        'lblKey
        '
        Me.DexLabelProvider.SetLinkField(Me.lblKey, "txtKey")
        Me.lblKey.Location = New System.Drawing.Point(12, 37)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(37, 15)
        Me.lblKey.TabIndex = 4
        Me.lblKey.Text = "Key:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.txtPasteData)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 68)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(282, 171)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "If you are having problems with your copy, try paste option below."
        '
        'txtPasteData
        '
        Me.txtPasteData.Location = New System.Drawing.Point(16, 19)
        Me.txtPasteData.Multiline = True
        Me.txtPasteData.Name = "txtPasteData"
        Me.txtPasteData.Size = New System.Drawing.Size(251, 138)
        Me.txtPasteData.TabIndex = 0
        '
        'btnPaste
        '
        Me.btnPaste.BackColor = System.Drawing.SystemColors.Control
        Me.btnPaste.Location = New System.Drawing.Point(192, 34)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(75, 23)
        Me.btnPaste.TabIndex = 10
        Me.btnPaste.Text = "Open Web"
        Me.btnPaste.UseVisualStyleBackColor = False
        '
        'ccEnterkey
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(310, 277)
        Me.Controls.Add(Me.btnPaste)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblKey)
        Me.Controls.Add(Me.txtKey)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnTryAgain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ccEnterkey"
        Me.Text = "Get PayGate Encryption Key"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnTryAgain As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtKey As System.Windows.Forms.TextBox
    Friend WithEvents lblKey As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtPasteData As System.Windows.Forms.TextBox
    Friend WithEvents btnPaste As Windows.Forms.Button
End Class
End Namespace
