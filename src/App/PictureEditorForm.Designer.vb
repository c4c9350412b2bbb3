Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PictureEditorForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PictureEditorForm))
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnPicMode = New System.Windows.Forms.Button()
        Me.btnPicToFile = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.GPPicture = New System.Windows.Forms.PictureBox()
        Me.nudIncreaseTextBoxes = New System.Windows.Forms.NumericUpDown()
        Me.btnOpenFile = New System.Windows.Forms.Button()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnTextColor = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.btnShowText = New System.Windows.Forms.Button()
        Me.btnClearRegion = New System.Windows.Forms.Button()
        Me.btnPasteImage = New System.Windows.Forms.Button()
        Me.btnClearText = New System.Windows.Forms.Button()
        Me.picIsRegion = New System.Windows.Forms.PictureBox()
        Me.btnSelectRegion = New System.Windows.Forms.Button()
        Me.OcrModePictureBox = New System.Windows.Forms.PictureBox()
        Me.btnOCR = New System.Windows.Forms.Button()
        Me.btnRotate = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel1.SuspendLayout()
        CType(Me.GPPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudIncreaseTextBoxes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picIsRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.OcrModePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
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
        Me.btnSave.Image = ImageResources.Toolbar_Post
        Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSave.Location = New System.Drawing.Point(4, 0)
        Me.btnSave.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(90, 22)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'btnPicMode
        '
        Me.btnPicMode.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnPicMode, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnPicMode.FlatAppearance.BorderSize = 0
        Me.btnPicMode.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnPicMode.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnPicMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPicMode.Image = ImageResources.Field_Expansion
        Me.btnPicMode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPicMode.Location = New System.Drawing.Point(102, 0)
        Me.btnPicMode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPicMode.Name = "btnPicMode"
        Me.btnPicMode.Size = New System.Drawing.Size(80, 22)
        Me.btnPicMode.TabIndex = 1
        Me.btnPicMode.Text = "Zoom"
        Me.btnPicMode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPicMode.UseVisualStyleBackColor = False
        '
        'btnPicToFile
        '
        Me.btnPicToFile.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnPicToFile, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnPicToFile.FlatAppearance.BorderSize = 0
        Me.btnPicToFile.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnPicToFile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnPicToFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPicToFile.Image = ImageResources.Toolbar_Save
        Me.btnPicToFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPicToFile.Location = New System.Drawing.Point(190, 0)
        Me.btnPicToFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPicToFile.Name = "btnPicToFile"
        Me.btnPicToFile.Size = New System.Drawing.Size(87, 22)
        Me.btnPicToFile.TabIndex = 2
        Me.btnPicToFile.Text = "Save Image"
        Me.btnPicToFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnPicToFile.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.Controls.Add(Me.WebBrowser1)
        Me.Panel1.Controls.Add(Me.GPPicture)
        Me.Panel1.Controls.Add(Me.nudIncreaseTextBoxes)
        Me.Panel1.Controls.Add(Me.btnOpenFile)
        Me.Panel1.Controls.Add(Me.txtFileName)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Controls.Add(Me.btnTextColor)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.nudFontSize)
        Me.Panel1.Controls.Add(Me.btnShowText)
        Me.Panel1.Controls.Add(Me.btnClearRegion)
        Me.Panel1.Controls.Add(Me.btnPasteImage)
        Me.Panel1.Controls.Add(Me.btnClearText)
        Me.Panel1.Controls.Add(Me.picIsRegion)
        Me.Panel1.Controls.Add(Me.btnSelectRegion)
        Me.Panel1.Controls.Add(Me.OcrModePictureBox)
        Me.Panel1.Controls.Add(Me.btnOCR)
        Me.Panel1.Location = New System.Drawing.Point(4, 32)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(565, 781)
        Me.Panel1.TabIndex = 4
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Location = New System.Drawing.Point(526, 18)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(27, 52)
        Me.WebBrowser1.TabIndex = 51
        Me.WebBrowser1.Visible = False
        '
        'GPPicture
        '
        Me.GPPicture.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GPPicture.Location = New System.Drawing.Point(6, 120)
        Me.GPPicture.Name = "GPPicture"
        Me.GPPicture.Size = New System.Drawing.Size(545, 651)
        Me.GPPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.GPPicture.TabIndex = 50
        Me.GPPicture.TabStop = False
        '
        'nudIncreaseTextBoxes
        '
        Me.nudIncreaseTextBoxes.Enabled = False
        Me.nudIncreaseTextBoxes.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nudIncreaseTextBoxes.Location = New System.Drawing.Point(470, 13)
        Me.nudIncreaseTextBoxes.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.nudIncreaseTextBoxes.Name = "nudIncreaseTextBoxes"
        Me.nudIncreaseTextBoxes.Size = New System.Drawing.Size(40, 20)
        Me.nudIncreaseTextBoxes.TabIndex = 46
        Me.nudIncreaseTextBoxes.Visible = False
        '
        'btnOpenFile
        '
        Me.btnOpenFile.Enabled = False
        Me.btnOpenFile.Location = New System.Drawing.Point(423, 75)
        Me.btnOpenFile.Name = "btnOpenFile"
        Me.btnOpenFile.Size = New System.Drawing.Size(87, 22)
        Me.btnOpenFile.TabIndex = 49
        Me.btnOpenFile.Text = "Browse"
        Me.btnOpenFile.UseVisualStyleBackColor = True
        Me.btnOpenFile.Visible = False
        '
        'txtFileName
        '
        Me.txtFileName.Enabled = False
        Me.txtFileName.Location = New System.Drawing.Point(6, 76)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(414, 20)
        Me.txtFileName.TabIndex = 48
        Me.txtFileName.Visible = False
        '
        'Label3
        '
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(423, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(50, 29)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Increase Textboxes"
        Me.Label3.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Blue
        Me.PictureBox1.Enabled = False
        Me.PictureBox1.Location = New System.Drawing.Point(410, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(10, 64)
        Me.PictureBox1.TabIndex = 44
        Me.PictureBox1.TabStop = False
        '
        'btnTextColor
        '
        Me.btnTextColor.Enabled = False
        Me.btnTextColor.Location = New System.Drawing.Point(368, 3)
        Me.btnTextColor.Name = "btnTextColor"
        Me.btnTextColor.Size = New System.Drawing.Size(54, 67)
        Me.btnTextColor.TabIndex = 45
        Me.btnTextColor.Text = "Text Color"
        Me.btnTextColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnTextColor.UseVisualStyleBackColor = True
        Me.btnTextColor.Visible = False
        '
        'Label1
        '
        Me.Label1.Enabled = False
        Me.Label1.Location = New System.Drawing.Point(423, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 28)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "FontSize:"
        Me.Label1.Visible = False
        '
        'nudFontSize
        '
        Me.nudFontSize.Enabled = False
        Me.nudFontSize.Location = New System.Drawing.Point(470, 43)
        Me.nudFontSize.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.nudFontSize.Name = "nudFontSize"
        Me.nudFontSize.Size = New System.Drawing.Size(40, 20)
        Me.nudFontSize.TabIndex = 42
        Me.nudFontSize.Value = New Decimal(New Integer() {11, 0, 0, 0})
        Me.nudFontSize.Visible = False
        '
        'btnShowText
        '
        Me.btnShowText.Enabled = False
        Me.btnShowText.Location = New System.Drawing.Point(186, 3)
        Me.btnShowText.Name = "btnShowText"
        Me.btnShowText.Size = New System.Drawing.Size(54, 67)
        Me.btnShowText.TabIndex = 41
        Me.btnShowText.Text = "place text"
        Me.btnShowText.UseVisualStyleBackColor = True
        Me.btnShowText.Visible = False
        '
        'btnClearRegion
        '
        Me.btnClearRegion.Enabled = False
        Me.btnClearRegion.Location = New System.Drawing.Point(308, 3)
        Me.btnClearRegion.Name = "btnClearRegion"
        Me.btnClearRegion.Size = New System.Drawing.Size(54, 67)
        Me.btnClearRegion.TabIndex = 40
        Me.btnClearRegion.Text = "Reset"
        Me.btnClearRegion.UseVisualStyleBackColor = True
        Me.btnClearRegion.Visible = False
        '
        'btnPasteImage
        '
        Me.btnPasteImage.Enabled = False
        Me.btnPasteImage.Location = New System.Drawing.Point(247, 3)
        Me.btnPasteImage.Name = "btnPasteImage"
        Me.btnPasteImage.Size = New System.Drawing.Size(54, 67)
        Me.btnPasteImage.TabIndex = 39
        Me.btnPasteImage.Text = "replace image with selected region"
        Me.btnPasteImage.UseVisualStyleBackColor = True
        Me.btnPasteImage.Visible = False
        '
        'btnClearText
        '
        Me.btnClearText.Enabled = False
        Me.btnClearText.Location = New System.Drawing.Point(125, 3)
        Me.btnClearText.Name = "btnClearText"
        Me.btnClearText.Size = New System.Drawing.Size(54, 67)
        Me.btnClearText.TabIndex = 38
        Me.btnClearText.Text = "Clear text"
        Me.btnClearText.UseVisualStyleBackColor = True
        Me.btnClearText.Visible = False
        '
        'picIsRegion
        '
        Me.picIsRegion.BackColor = System.Drawing.SystemColors.Control
        Me.picIsRegion.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picIsRegion.Enabled = False
        Me.picIsRegion.Location = New System.Drawing.Point(107, 4)
        Me.picIsRegion.Name = "picIsRegion"
        Me.picIsRegion.Size = New System.Drawing.Size(10, 65)
        Me.picIsRegion.TabIndex = 37
        Me.picIsRegion.TabStop = False
        '
        'btnSelectRegion
        '
        Me.btnSelectRegion.Enabled = False
        Me.btnSelectRegion.Location = New System.Drawing.Point(64, 3)
        Me.btnSelectRegion.Name = "btnSelectRegion"
        Me.btnSelectRegion.Size = New System.Drawing.Size(54, 67)
        Me.btnSelectRegion.TabIndex = 36
        Me.btnSelectRegion.Text = "Region"
        Me.btnSelectRegion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnSelectRegion.UseVisualStyleBackColor = True
        Me.btnSelectRegion.Visible = False
        '
        'OcrModePictureBox
        '
        Me.OcrModePictureBox.BackColor = System.Drawing.SystemColors.Control
        Me.OcrModePictureBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.OcrModePictureBox.Enabled = False
        Me.OcrModePictureBox.Location = New System.Drawing.Point(46, 4)
        Me.OcrModePictureBox.Name = "OcrModePictureBox"
        Me.OcrModePictureBox.Size = New System.Drawing.Size(10, 65)
        Me.OcrModePictureBox.TabIndex = 35
        Me.OcrModePictureBox.TabStop = False
        '
        'btnOCR
        '
        Me.btnOCR.Enabled = False
        Me.btnOCR.Location = New System.Drawing.Point(3, 3)
        Me.btnOCR.Name = "btnOCR"
        Me.btnOCR.Size = New System.Drawing.Size(54, 67)
        Me.btnOCR.TabIndex = 34
        Me.btnOCR.Text = "OCR"
        Me.btnOCR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOCR.UseVisualStyleBackColor = True
        Me.btnOCR.Visible = False
        '
        'btnRotate
        '
        Me.btnRotate.BackColor = System.Drawing.Color.Transparent
        Me.DexButtonProvider.SetButtonType(Me.btnRotate, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.btnRotate.FlatAppearance.BorderSize = 0
        Me.btnRotate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnRotate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnRotate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnRotate.Image = ImageResources.tab_action_refresh_blue
        Me.btnRotate.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnRotate.Location = New System.Drawing.Point(296, 0)
        Me.btnRotate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRotate.Name = "btnRotate"
        Me.btnRotate.Size = New System.Drawing.Size(86, 22)
        Me.btnRotate.TabIndex = 5
        Me.btnRotate.Text = "Rotate 90°"
        Me.btnRotate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnRotate.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 818)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(569, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(119, 17)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PictureEditorForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(569, 840)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnRotate)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnPicToFile)
        Me.Controls.Add(Me.btnPicMode)
        Me.Controls.Add(Me.btnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Margin = New System.Windows.Forms.Padding(6, 8, 6, 8)
        Me.Name = "PictureEditorForm"
        Me.Text = "Image Crop Editor"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.GPPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudIncreaseTextBoxes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picIsRegion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.OcrModePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnPicMode As System.Windows.Forms.Button
    Friend WithEvents btnPicToFile As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRotate As System.Windows.Forms.Button
    Friend WithEvents nudIncreaseTextBoxes As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnTextColor As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnShowText As System.Windows.Forms.Button
    Friend WithEvents btnClearRegion As System.Windows.Forms.Button
    Friend WithEvents btnPasteImage As System.Windows.Forms.Button
    Friend WithEvents btnClearText As System.Windows.Forms.Button
    Friend WithEvents picIsRegion As System.Windows.Forms.PictureBox
    Friend WithEvents btnSelectRegion As System.Windows.Forms.Button
    Friend WithEvents OcrModePictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents btnOCR As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents GPPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
End Class
End Namespace
