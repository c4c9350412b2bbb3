Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmRTFEdit
    Inherits System.Windows.Forms.Form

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmRTFEdit))
        Me.CO_Panel1 = New System.Windows.Forms.Panel()
        Me.CO_btnRedo = New System.Windows.Forms.Button()
        Me.CO_btnUndo = New System.Windows.Forms.Button()
        Me.CO_btnFill = New System.Windows.Forms.Button()
        Me.CO_btnHighlight = New System.Windows.Forms.Button()
        Me.CO_btnColor = New System.Windows.Forms.Button()
        Me.CO_btnDecrease = New System.Windows.Forms.Button()
        Me.CO_btnIncrease = New System.Windows.Forms.Button()
        Me.CO_btnFont = New System.Windows.Forms.Button()
        Me.CO_btnItalic = New System.Windows.Forms.Button()
        Me.CO_btnBold = New System.Windows.Forms.Button()
        Me.CO_btnRight = New System.Windows.Forms.Button()
        Me.CO_btnCenter = New System.Windows.Forms.Button()
        Me.CO_btnLeft = New System.Windows.Forms.Button()
        Me.CO_btnCopy = New System.Windows.Forms.Button()
        Me.CO_btnCut = New System.Windows.Forms.Button()
        Me.CO_btnPaste = New System.Windows.Forms.Button()
        Me.CO_RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.CO_ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CO_MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.CO_FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_CloseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_CopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CO_SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.CO_Panel1.SuspendLayout()
        Me.CO_MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.CO_Panel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_Panel1.Controls.Add(Me.CO_btnRedo)
        Me.CO_Panel1.Controls.Add(Me.CO_btnUndo)
        Me.CO_Panel1.Controls.Add(Me.CO_btnFill)
        Me.CO_Panel1.Controls.Add(Me.CO_btnHighlight)
        Me.CO_Panel1.Controls.Add(Me.CO_btnColor)
        Me.CO_Panel1.Controls.Add(Me.CO_btnDecrease)
        Me.CO_Panel1.Controls.Add(Me.CO_btnIncrease)
        Me.CO_Panel1.Controls.Add(Me.CO_btnFont)
        Me.CO_Panel1.Controls.Add(Me.CO_btnItalic)
        Me.CO_Panel1.Controls.Add(Me.CO_btnBold)
        Me.CO_Panel1.Controls.Add(Me.CO_btnRight)
        Me.CO_Panel1.Controls.Add(Me.CO_btnCenter)
        Me.CO_Panel1.Controls.Add(Me.CO_btnLeft)
        Me.CO_Panel1.Controls.Add(Me.CO_btnCopy)
        Me.CO_Panel1.Controls.Add(Me.CO_btnCut)
        Me.CO_Panel1.Controls.Add(Me.CO_btnPaste)
        Me.CO_Panel1.Location = New System.Drawing.Point(0, 0)
        Me.CO_Panel1.Name = "Panel1"
        Me.CO_Panel1.Size = New System.Drawing.Size(353, 58)
        Me.CO_Panel1.TabIndex = 1
        '
        'btnRedo
        '
        Me.CO_btnRedo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnRedo.Image = Global.My.Resources.Resources.rtf_Redo
        Me.CO_btnRedo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnRedo.Location = New System.Drawing.Point(174, 30)
        Me.CO_btnRedo.Name = "btnRedo"
        Me.CO_btnRedo.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnRedo.TabIndex = 16
        Me.CO_btnRedo.Text = "Redo"
        Me.CO_btnRedo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnRedo.UseVisualStyleBackColor = True
        '
        'btnUndo
        '
        Me.CO_btnUndo.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnUndo.Image = Global.My.Resources.Resources.rtf_Undo
        Me.CO_btnUndo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnUndo.Location = New System.Drawing.Point(174, 3)
        Me.CO_btnUndo.Name = "btnUndo"
        Me.CO_btnUndo.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnUndo.TabIndex = 15
        Me.CO_btnUndo.Text = "Undo"
        Me.CO_btnUndo.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnUndo.UseVisualStyleBackColor = True
        '
        'btnFill
        '
        Me.CO_btnFill.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnFill.Image = Global.My.Resources.Resources.rtf_Fill
        Me.CO_btnFill.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnFill.Location = New System.Drawing.Point(205, 3)
        Me.CO_btnFill.Name = "btnFill"
        Me.CO_btnFill.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnFill.TabIndex = 14
        Me.CO_btnFill.Text = "Fill"
        Me.CO_btnFill.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnFill.UseVisualStyleBackColor = True
        '
        'btnHighlight
        '
        Me.CO_btnHighlight.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnHighlight.Image = Global.My.Resources.Resources.rtf_Highlight
        Me.CO_btnHighlight.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnHighlight.Location = New System.Drawing.Point(205, 30)
        Me.CO_btnHighlight.Name = "btnHighlight"
        Me.CO_btnHighlight.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnHighlight.TabIndex = 13
        Me.CO_btnHighlight.Text = "HLt"
        Me.CO_btnHighlight.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnHighlight.UseVisualStyleBackColor = True
        '
        'btnColor
        '
        Me.CO_btnColor.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnColor.Image = Global.My.Resources.Resources.rtf_Color
        Me.CO_btnColor.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnColor.Location = New System.Drawing.Point(236, 30)
        Me.CO_btnColor.Name = "btnColor"
        Me.CO_btnColor.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnColor.TabIndex = 12
        Me.CO_btnColor.Text = "Clr"
        Me.CO_btnColor.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnColor.UseVisualStyleBackColor = True
        '
        'btnDecrease
        '
        Me.CO_btnDecrease.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnDecrease.Image = Global.My.Resources.Resources.rtf_decrease
        Me.CO_btnDecrease.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnDecrease.Location = New System.Drawing.Point(236, 3)
        Me.CO_btnDecrease.Name = "btnDecrease"
        Me.CO_btnDecrease.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnDecrease.TabIndex = 11
        Me.CO_btnDecrease.Text = "Dec"
        Me.CO_btnDecrease.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnDecrease.UseVisualStyleBackColor = True
        '
        'btnIncrease
        '
        Me.CO_btnIncrease.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnIncrease.Image = Global.My.Resources.Resources.rtf_Increase
        Me.CO_btnIncrease.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnIncrease.Location = New System.Drawing.Point(267, 3)
        Me.CO_btnIncrease.Name = "btnIncrease"
        Me.CO_btnIncrease.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnIncrease.TabIndex = 10
        Me.CO_btnIncrease.Text = "Inc"
        Me.CO_btnIncrease.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnIncrease.UseVisualStyleBackColor = True
        '
        'btnFont
        '
        Me.CO_btnFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnFont.Image = Global.My.Resources.Resources.rtf_Font
        Me.CO_btnFont.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnFont.Location = New System.Drawing.Point(267, 30)
        Me.CO_btnFont.Name = "btnFont"
        Me.CO_btnFont.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnFont.TabIndex = 9
        Me.CO_btnFont.Text = "Fnt"
        Me.CO_btnFont.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnFont.UseVisualStyleBackColor = True
        '
        'btnItalic
        '
        Me.CO_btnItalic.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnItalic.Image = Global.My.Resources.Resources.rtf_Italic
        Me.CO_btnItalic.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnItalic.Location = New System.Drawing.Point(28, 30)
        Me.CO_btnItalic.Name = "btnItalic"
        Me.CO_btnItalic.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnItalic.TabIndex = 7
        Me.CO_btnItalic.Text = "I"
        Me.CO_btnItalic.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnItalic.UseVisualStyleBackColor = True
        '
        'btnBold
        '
        Me.CO_btnBold.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnBold.Image = Global.My.Resources.Resources.rtf_Bold
        Me.CO_btnBold.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnBold.Location = New System.Drawing.Point(28, 3)
        Me.CO_btnBold.Name = "btnBold"
        Me.CO_btnBold.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnBold.TabIndex = 6
        Me.CO_btnBold.Text = "B"
        Me.CO_btnBold.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnBold.UseVisualStyleBackColor = True
        '
        'btnRight
        '
        Me.CO_btnRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnRight.Image = Global.My.Resources.Resources.rtf_Left
        Me.CO_btnRight.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnRight.Location = New System.Drawing.Point(90, 30)
        Me.CO_btnRight.Name = "btnRight"
        Me.CO_btnRight.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnRight.TabIndex = 5
        Me.CO_btnRight.Text = "Right"
        Me.CO_btnRight.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnRight.UseVisualStyleBackColor = True
        '
        'btnCenter
        '
        Me.CO_btnCenter.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnCenter.Image = Global.My.Resources.Resources.rtf_Center
        Me.CO_btnCenter.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnCenter.Location = New System.Drawing.Point(59, 30)
        Me.CO_btnCenter.Name = "btnCenter"
        Me.CO_btnCenter.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnCenter.TabIndex = 4
        Me.CO_btnCenter.Text = "Cntr"
        Me.CO_btnCenter.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnCenter.UseVisualStyleBackColor = True
        '
        'btnLeft
        '
        Me.CO_btnLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnLeft.Image = Global.My.Resources.Resources.rtf_Left
        Me.CO_btnLeft.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnLeft.Location = New System.Drawing.Point(59, 3)
        Me.CO_btnLeft.Name = "btnLeft"
        Me.CO_btnLeft.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnLeft.TabIndex = 3
        Me.CO_btnLeft.Text = "Left"
        Me.CO_btnLeft.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnLeft.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.CO_btnCopy.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnCopy.Image = Global.My.Resources.Resources.rtf_Copy
        Me.CO_btnCopy.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnCopy.Location = New System.Drawing.Point(124, 3)
        Me.CO_btnCopy.Name = "btnCopy"
        Me.CO_btnCopy.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnCopy.TabIndex = 2
        Me.CO_btnCopy.Text = "&Copy"
        Me.CO_btnCopy.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnCopy.UseVisualStyleBackColor = True
        '
        'btnCut
        '
        Me.CO_btnCut.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnCut.Image = Global.My.Resources.Resources.rtf_Cut
        Me.CO_btnCut.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnCut.Location = New System.Drawing.Point(90, 3)
        Me.CO_btnCut.Name = "btnCut"
        Me.CO_btnCut.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnCut.TabIndex = 1
        Me.CO_btnCut.Text = "C&ut"
        Me.CO_btnCut.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnCut.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        Me.CO_btnPaste.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnPaste.Image = Global.My.Resources.Resources.rtf_Paste
        Me.CO_btnPaste.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.CO_btnPaste.Location = New System.Drawing.Point(124, 30)
        Me.CO_btnPaste.Name = "btnPaste"
        Me.CO_btnPaste.Size = New System.Drawing.Size(27, 23)
        Me.CO_btnPaste.TabIndex = 8
        Me.CO_btnPaste.Text = "&Paste"
        Me.CO_btnPaste.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.CO_btnPaste.UseVisualStyleBackColor = True
        '
        'RichTextBox1
        '
        Me.CO_RichTextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_RichTextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_RichTextBox1.EnableAutoDragDrop = True
        Me.CO_RichTextBox1.Location = New System.Drawing.Point(0, 60)
        Me.CO_RichTextBox1.Name = "RichTextBox1"
        Me.CO_RichTextBox1.ShowSelectionMargin = True
        Me.CO_RichTextBox1.Size = New System.Drawing.Size(319, 156)
        Me.CO_RichTextBox1.TabIndex = 5
        Me.CO_RichTextBox1.Text = ""
        '
        'StatusStrip1
        '
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 319)
        Me.CO_StatusStrip1.Name = "StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(353, 22)
        Me.CO_StatusStrip1.TabIndex = 6
        Me.CO_StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.CO_ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.CO_ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        Me.CO_ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'MenuStrip1
        '
        Me.CO_MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_FileToolStripMenuItem, Me.CO_EditToolStripMenuItem, Me.CO_AboutToolStripMenuItem})
        Me.CO_MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.CO_MenuStrip1.Name = "MenuStrip1"
        Me.CO_MenuStrip1.Size = New System.Drawing.Size(353, 24)
        Me.CO_MenuStrip1.TabIndex = 7
        Me.CO_MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.CO_FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_SaveToolStripMenuItem, Me.CO_SaveAsToolStripMenuItem, Me.CO_CloseToolStripMenuItem})
        Me.CO_FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.CO_FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.CO_FileToolStripMenuItem.Text = "&File"
        '
        'SaveToolStripMenuItem
        '
        Me.CO_SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.CO_SaveToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.CO_SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.CO_SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.CO_SaveAsToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.CO_SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'CloseToolStripMenuItem
        '
        Me.CO_CloseToolStripMenuItem.Name = "CloseToolStripMenuItem"
        Me.CO_CloseToolStripMenuItem.Size = New System.Drawing.Size(106, 22)
        Me.CO_CloseToolStripMenuItem.Text = "&Close"
        '
        'EditToolStripMenuItem
        '
        Me.CO_EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_CopyToolStripMenuItem, Me.CO_CopyToolStripMenuItem1, Me.CO_PasteToolStripMenuItem})
        Me.CO_EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.CO_EditToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.CO_EditToolStripMenuItem.Text = "&Edit"
        '
        'CopyToolStripMenuItem
        '
        Me.CO_CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CO_CopyToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CO_CopyToolStripMenuItem.Text = "C&ut"
        '
        'CopyToolStripMenuItem1
        '
        Me.CO_CopyToolStripMenuItem1.Name = "CopyToolStripMenuItem1"
        Me.CO_CopyToolStripMenuItem1.Size = New System.Drawing.Size(103, 22)
        Me.CO_CopyToolStripMenuItem1.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.CO_PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.CO_PasteToolStripMenuItem.Size = New System.Drawing.Size(103, 22)
        Me.CO_PasteToolStripMenuItem.Text = "&Paste"
        '
        'AboutToolStripMenuItem
        '
        Me.CO_AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.CO_AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.CO_AboutToolStripMenuItem.Text = "About"
        '
        'SaveFileDialog1
        '
        '
        'CO_advTitaniumGP_frmRTFEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(353, 341)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_MenuStrip1)
        Me.Controls.Add(Me.CO_RichTextBox1)
        Me.Controls.Add(Me.CO_Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.CO_MenuStrip1
        Me.Name = "CO_advTitaniumGP_frmRTFEdit"
        Me.Text = "Edit"
        Me.CO_Panel1.ResumeLayout(False)
        Me.CO_MenuStrip1.ResumeLayout(False)
        Me.CO_MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CO_btnPaste As System.Windows.Forms.Button
    Friend WithEvents CO_btnRedo As System.Windows.Forms.Button
    Friend WithEvents CO_btnUndo As System.Windows.Forms.Button
    Friend WithEvents CO_btnFill As System.Windows.Forms.Button
    Friend WithEvents CO_btnHighlight As System.Windows.Forms.Button
    Friend WithEvents CO_btnColor As System.Windows.Forms.Button
    Friend WithEvents CO_btnDecrease As System.Windows.Forms.Button
    Friend WithEvents CO_btnIncrease As System.Windows.Forms.Button
    Friend WithEvents CO_btnFont As System.Windows.Forms.Button
    Friend WithEvents CO_btnItalic As System.Windows.Forms.Button
    Friend WithEvents CO_btnBold As System.Windows.Forms.Button
    Friend WithEvents CO_btnRight As System.Windows.Forms.Button
    Friend WithEvents CO_btnCenter As System.Windows.Forms.Button
    Friend WithEvents CO_btnLeft As System.Windows.Forms.Button
    Friend WithEvents CO_btnCopy As System.Windows.Forms.Button
    Friend WithEvents CO_btnCut As System.Windows.Forms.Button
    Friend WithEvents CO_RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CO_FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_CloseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_CopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CO_SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
End Class

End Namespace
