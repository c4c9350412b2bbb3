Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_ExpandPic
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso CO_components IsNot Nothing Then
                CO_components.Dispose()
            End If
            MyBase.Dispose(disposing)
        Catch ex As Exception

            Throw

        End Try
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_ExpandPic))
        Me.CO_btnSave = New System.Windows.Forms.Button()
        Me.CO_btnPicMode = New System.Windows.Forms.Button()
        Me.CO_btnPicToFile = New System.Windows.Forms.Button()
        Me.CO_Panel1 = New System.Windows.Forms.Panel()
        Me.CO_GPPicture = New System.Windows.Forms.PictureBox()
        Me.CO_nudIncreaseTextBoxes = New System.Windows.Forms.NumericUpDown()
        Me.CO_btnOpenFile = New System.Windows.Forms.Button()
        Me.CO_txtFileName = New System.Windows.Forms.TextBox()
        Me.CO_Label3 = New System.Windows.Forms.Label()
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CO_btnTextColor = New System.Windows.Forms.Button()
        Me.CO_Label1 = New System.Windows.Forms.Label()
        Me.CO_nudFontSize = New System.Windows.Forms.NumericUpDown()
        Me.CO_btnShowText = New System.Windows.Forms.Button()
        Me.CO_btnClearRegion = New System.Windows.Forms.Button()
        Me.CO_btnPasteImage = New System.Windows.Forms.Button()
        Me.CO_btnClearText = New System.Windows.Forms.Button()
        Me.CO_picIsRegion = New System.Windows.Forms.PictureBox()
        Me.CO_btnSelectRegion = New System.Windows.Forms.Button()
        Me.CO_picIsOCR = New System.Windows.Forms.PictureBox()
        Me.CO_btnOCR = New System.Windows.Forms.Button()
        Me.CO_btnRotate = New System.Windows.Forms.Button()
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.CO_ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.CO_ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CO_ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.CO_OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.CO_WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.CO_Panel1.SuspendLayout()
        CType(Me.CO_GPPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_nudIncreaseTextBoxes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_nudFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_picIsRegion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_picIsOCR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.CO_btnSave.BackColor = System.Drawing.Color.Transparent
        dexButtonProvider.SetButtonType(Me.CO_btnSave, Microsoft.Dexterity.Shell.DexButtonType.ToolbarButton)
        Me.CO_btnSave.FlatAppearance.BorderSize = 0
        Me.CO_btnSave.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnSave.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnSave.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnSave.Image = Global.My.Resources.Resources.Toolbar_Post
        Me.CO_btnSave.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnSave.Location = New System.Drawing.Point(8, 7)
        Me.CO_btnSave.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CO_btnSave.Name = "btnSave"
        Me.CO_btnSave.Size = New System.Drawing.Size(89, 54)
        Me.CO_btnSave.TabIndex = 4
        Me.CO_btnSave.Text = "Save"
        Me.CO_btnSave.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnSave.UseVisualStyleBackColor = False
        '
        'btnPicMode
        '
        Me.CO_btnPicMode.BackColor = System.Drawing.Color.Transparent
        dexButtonProvider.SetButtonType(Me.CO_btnPicMode, Microsoft.Dexterity.Shell.DexButtonType.ToolbarButton)
        Me.CO_btnPicMode.FlatAppearance.BorderSize = 0
        Me.CO_btnPicMode.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnPicMode.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnPicMode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnPicMode.Image = Global.My.Resources.Resources.Field_Expansion
        Me.CO_btnPicMode.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnPicMode.Location = New System.Drawing.Point(132, 7)
        Me.CO_btnPicMode.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CO_btnPicMode.Name = "btnPicMode"
        Me.CO_btnPicMode.Size = New System.Drawing.Size(89, 54)
        Me.CO_btnPicMode.TabIndex = 5
        Me.CO_btnPicMode.Text = "FitImage"
        Me.CO_btnPicMode.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnPicMode.UseVisualStyleBackColor = False
        '
        'btnPicToFile
        '
        Me.CO_btnPicToFile.BackColor = System.Drawing.Color.Transparent
        dexButtonProvider.SetButtonType(Me.CO_btnPicToFile, Microsoft.Dexterity.Shell.DexButtonType.ToolbarButton)
        Me.CO_btnPicToFile.FlatAppearance.BorderSize = 0
        Me.CO_btnPicToFile.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnPicToFile.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnPicToFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnPicToFile.Image = Global.My.Resources.Resources.Toolbar_Save
        Me.CO_btnPicToFile.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnPicToFile.Location = New System.Drawing.Point(256, 7)
        Me.CO_btnPicToFile.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CO_btnPicToFile.Name = "btnPicToFile"
        Me.CO_btnPicToFile.Size = New System.Drawing.Size(89, 54)
        Me.CO_btnPicToFile.TabIndex = 6
        Me.CO_btnPicToFile.Text = "SaveAs.."
        Me.CO_btnPicToFile.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnPicToFile.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.CO_Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_Panel1.AutoScroll = True
        Me.CO_Panel1.Controls.Add(Me.CO_WebBrowser1)
        Me.CO_Panel1.Controls.Add(Me.CO_GPPicture)
        Me.CO_Panel1.Controls.Add(Me.CO_nudIncreaseTextBoxes)
        Me.CO_Panel1.Controls.Add(Me.CO_btnOpenFile)
        Me.CO_Panel1.Controls.Add(Me.CO_txtFileName)
        Me.CO_Panel1.Controls.Add(Me.CO_Label3)
        Me.CO_Panel1.Controls.Add(Me.CO_PictureBox1)
        Me.CO_Panel1.Controls.Add(Me.CO_btnTextColor)
        Me.CO_Panel1.Controls.Add(Me.CO_Label1)
        Me.CO_Panel1.Controls.Add(Me.CO_nudFontSize)
        Me.CO_Panel1.Controls.Add(Me.CO_btnShowText)
        Me.CO_Panel1.Controls.Add(Me.CO_btnClearRegion)
        Me.CO_Panel1.Controls.Add(Me.CO_btnPasteImage)
        Me.CO_Panel1.Controls.Add(Me.CO_btnClearText)
        Me.CO_Panel1.Controls.Add(Me.CO_picIsRegion)
        Me.CO_Panel1.Controls.Add(Me.CO_btnSelectRegion)
        Me.CO_Panel1.Controls.Add(Me.CO_picIsOCR)
        Me.CO_Panel1.Controls.Add(Me.CO_btnOCR)
        Me.CO_Panel1.Location = New System.Drawing.Point(4, 68)
        Me.CO_Panel1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CO_Panel1.Name = "Panel1"
        Me.CO_Panel1.Size = New System.Drawing.Size(373, 502)
        Me.CO_Panel1.TabIndex = 7
        '
        'GPPicture
        '
        Me.CO_GPPicture.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.CO_GPPicture.Location = New System.Drawing.Point(62, 183)
        Me.CO_GPPicture.Name = "GPPicture"
        Me.CO_GPPicture.Size = New System.Drawing.Size(250, 250)
        Me.CO_GPPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CO_GPPicture.TabIndex = 121
        Me.CO_GPPicture.TabStop = False
        '
        'nudIncreaseTextBoxes
        '
        Me.CO_nudIncreaseTextBoxes.Enabled = False
        Me.CO_nudIncreaseTextBoxes.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.CO_nudIncreaseTextBoxes.Location = New System.Drawing.Point(245, 88)
        Me.CO_nudIncreaseTextBoxes.Maximum = New Decimal(New Integer() {162, 0, 0, 0})
        Me.CO_nudIncreaseTextBoxes.Name = "nudIncreaseTextBoxes"
        Me.CO_nudIncreaseTextBoxes.Size = New System.Drawing.Size(93, 24)
        Me.CO_nudIncreaseTextBoxes.TabIndex = 45
        '
        'btnOpenFile
        '
        Me.CO_btnOpenFile.Enabled = False
        Me.CO_btnOpenFile.Location = New System.Drawing.Point(0, 3)
        Me.CO_btnOpenFile.Name = "btnOpenFile"
        Me.CO_btnOpenFile.Size = New System.Drawing.Size(157, 25)
        Me.CO_btnOpenFile.TabIndex = 42
        Me.CO_btnOpenFile.Text = "Open File.."
        Me.CO_btnOpenFile.UseVisualStyleBackColor = True
        '
        'txtFileName
        '
        Me.CO_txtFileName.Enabled = False
        Me.CO_txtFileName.Location = New System.Drawing.Point(167, 5)
        Me.CO_txtFileName.Name = "txtFileName"
        Me.CO_txtFileName.Size = New System.Drawing.Size(171, 22)
        Me.CO_txtFileName.TabIndex = 43
        '
        'Label3
        '
        Me.CO_Label3.Enabled = False
        Me.CO_Label3.Location = New System.Drawing.Point(8, 123)
        Me.CO_Label3.Name = "Label3"
        Me.CO_Label3.Size = New System.Drawing.Size(177, 19)
        Me.CO_Label3.TabIndex = 59
        Me.CO_Label3.Text = "GP Picture Box"
        '
        'PictureBox1
        '
        Me.CO_PictureBox1.BackColor = System.Drawing.Color.Blue
        Me.CO_PictureBox1.Enabled = False
        Me.CO_PictureBox1.Location = New System.Drawing.Point(170, 92)
        Me.CO_PictureBox1.Name = "PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(20, 20)
        Me.CO_PictureBox1.TabIndex = 13
        Me.CO_PictureBox1.TabStop = False
        '
        'btnTextColor
        '
        Me.CO_btnTextColor.Enabled = False
        Me.CO_btnTextColor.Location = New System.Drawing.Point(169, 59)
        Me.CO_btnTextColor.Name = "btnTextColor"
        Me.CO_btnTextColor.Size = New System.Drawing.Size(71, 23)
        Me.CO_btnTextColor.TabIndex = 3
        Me.CO_btnTextColor.Text = "Font Color"
        Me.CO_btnTextColor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnTextColor.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.CO_Label1.Enabled = False
        Me.CO_Label1.Location = New System.Drawing.Point(9, 30)
        Me.CO_Label1.Name = "Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(83, 19)
        Me.CO_Label1.TabIndex = 31
        Me.CO_Label1.Text = "Font Size"
        '
        'nudFontSize
        '
        Me.CO_nudFontSize.Enabled = False
        Me.CO_nudFontSize.Location = New System.Drawing.Point(98, 27)
        Me.CO_nudFontSize.Minimum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.CO_nudFontSize.Name = "nudFontSize"
        Me.CO_nudFontSize.Size = New System.Drawing.Size(60, 24)
        Me.CO_nudFontSize.TabIndex = 34
        Me.CO_nudFontSize.Value = New Decimal(New Integer() {14, 0, 0, 0})
        '
        'btnShowText
        '
        Me.CO_btnShowText.Enabled = False
        Me.CO_btnShowText.Location = New System.Drawing.Point(22, 59)
        Me.CO_btnShowText.Name = "btnShowText"
        Me.CO_btnShowText.Size = New System.Drawing.Size(116, 23)
        Me.CO_btnShowText.TabIndex = 2
        Me.CO_btnShowText.Text = "Show Text"
        Me.CO_btnShowText.UseVisualStyleBackColor = True
        '
        'btnClearRegion
        '
        Me.CO_btnClearRegion.Enabled = False
        Me.CO_btnClearRegion.Location = New System.Drawing.Point(145, 88)
        Me.CO_btnClearRegion.Name = "btnClearRegion"
        Me.CO_btnClearRegion.Size = New System.Drawing.Size(94, 62)
        Me.CO_btnClearRegion.TabIndex = 8
        Me.CO_btnClearRegion.Text = "Clear Region"
        Me.CO_btnClearRegion.UseVisualStyleBackColor = True
        '
        'btnPasteImage
        '
        Me.CO_btnPasteImage.Enabled = False
        Me.CO_btnPasteImage.Location = New System.Drawing.Point(9, 88)
        Me.CO_btnPasteImage.Name = "btnPasteImage"
        Me.CO_btnPasteImage.Size = New System.Drawing.Size(129, 23)
        Me.CO_btnPasteImage.TabIndex = 7
        Me.CO_btnPasteImage.Text = "Paste Image"
        Me.CO_btnPasteImage.UseVisualStyleBackColor = True
        '
        'btnClearText
        '
        Me.CO_btnClearText.Enabled = False
        Me.CO_btnClearText.Location = New System.Drawing.Point(9, 117)
        Me.CO_btnClearText.Name = "btnClearText"
        Me.CO_btnClearText.Size = New System.Drawing.Size(129, 63)
        Me.CO_btnClearText.TabIndex = 9
        Me.CO_btnClearText.Text = "Clear Text"
        Me.CO_btnClearText.UseVisualStyleBackColor = True
        '
        'picIsRegion
        '
        Me.CO_picIsRegion.BackColor = System.Drawing.SystemColors.Control
        Me.CO_picIsRegion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CO_picIsRegion.Enabled = False
        Me.CO_picIsRegion.Location = New System.Drawing.Point(145, 146)
        Me.CO_picIsRegion.Name = "picIsRegion"
        Me.CO_picIsRegion.Size = New System.Drawing.Size(110, 28)
        Me.CO_picIsRegion.TabIndex = 11
        Me.CO_picIsRegion.TabStop = False
        '
        'btnSelectRegion
        '
        Me.CO_btnSelectRegion.Enabled = False
        Me.CO_btnSelectRegion.Location = New System.Drawing.Point(9, 146)
        Me.CO_btnSelectRegion.Name = "btnSelectRegion"
        Me.CO_btnSelectRegion.Size = New System.Drawing.Size(107, 28)
        Me.CO_btnSelectRegion.TabIndex = 10
        Me.CO_btnSelectRegion.Text = "Select Region"
        Me.CO_btnSelectRegion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnSelectRegion.UseVisualStyleBackColor = True
        '
        'picIsOCR
        '
        Me.CO_picIsOCR.BackColor = System.Drawing.SystemColors.Control
        Me.CO_picIsOCR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CO_picIsOCR.Enabled = False
        Me.CO_picIsOCR.Location = New System.Drawing.Point(145, 181)
        Me.CO_picIsOCR.Name = "picIsOCR"
        Me.CO_picIsOCR.Size = New System.Drawing.Size(110, 27)
        Me.CO_picIsOCR.TabIndex = 13
        Me.CO_picIsOCR.TabStop = False
        '
        'btnOCR
        '
        Me.CO_btnOCR.Enabled = False
        Me.CO_btnOCR.Location = New System.Drawing.Point(9, 181)
        Me.CO_btnOCR.Name = "btnOCR"
        Me.CO_btnOCR.Size = New System.Drawing.Size(129, 27)
        Me.CO_btnOCR.TabIndex = 12
        Me.CO_btnOCR.Text = "OCR Picture"
        Me.CO_btnOCR.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnOCR.UseVisualStyleBackColor = True
        '
        'btnRotate
        '
        Me.CO_btnRotate.BackColor = System.Drawing.Color.Transparent
        dexButtonProvider.SetButtonType(Me.CO_btnRotate, Microsoft.Dexterity.Shell.DexButtonType.ToolbarButton)
        Me.CO_btnRotate.FlatAppearance.BorderSize = 0
        Me.CO_btnRotate.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnRotate.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnRotate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnRotate.Image = Global.My.Resources.Resources.tab_action_refresh_blue
        Me.CO_btnRotate.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.CO_btnRotate.Location = New System.Drawing.Point(383, 7)
        Me.CO_btnRotate.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.CO_btnRotate.Name = "btnRotate"
        Me.CO_btnRotate.Size = New System.Drawing.Size(81, 54)
        Me.CO_btnRotate.TabIndex = 8
        Me.CO_btnRotate.Text = "Rotate"
        Me.CO_btnRotate.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CO_btnRotate.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.CO_StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_ToolStripProgressBar1, Me.CO_ToolStripStatusLabel1})
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 575)
        Me.CO_StatusStrip1.Name = "StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(474, 25)
        Me.CO_StatusStrip1.TabIndex = 9
        Me.CO_StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.CO_ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.CO_ToolStripProgressBar1.Size = New System.Drawing.Size(80, 19)
        '
        'ToolStripStatusLabel1
        '
        Me.CO_ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.CO_ToolStripStatusLabel1.Size = New System.Drawing.Size(139, 20)
        Me.CO_ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        '
        'OpenFileDialog1
        '
        Me.CO_OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'WebBrowser1
        '
        Me.CO_WebBrowser1.Location = New System.Drawing.Point(5, 0)
        Me.CO_WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.CO_WebBrowser1.Name = "WebBrowser1"
        Me.CO_WebBrowser1.Size = New System.Drawing.Size(25, 25)
        Me.CO_WebBrowser1.TabIndex = 122
        Me.CO_WebBrowser1.Visible = False
        '
        'CO_advTitaniumGP_ExpandPic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(474, 600)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_btnRotate)
        Me.Controls.Add(Me.CO_Panel1)
        Me.Controls.Add(Me.CO_btnPicToFile)
        Me.Controls.Add(Me.CO_btnPicMode)
        Me.Controls.Add(Me.CO_btnSave)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(220, 0)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "CO_advExpandPicBox"
        Me.Text = "Picture View"
        Me.CO_Panel1.ResumeLayout(False)
        Me.CO_Panel1.PerformLayout()
        CType(Me.CO_GPPicture, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_nudIncreaseTextBoxes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_nudFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_picIsRegion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_picIsOCR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_StatusStrip1.ResumeLayout(False)
        Me.CO_StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_btnSave As System.Windows.Forms.Button
    Friend WithEvents CO_btnPicMode As System.Windows.Forms.Button
    Friend WithEvents CO_btnPicToFile As System.Windows.Forms.Button
    Friend WithEvents CO_Panel1 As System.Windows.Forms.Panel
    Friend WithEvents CO_btnRotate As System.Windows.Forms.Button
    Friend WithEvents CO_nudIncreaseTextBoxes As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_btnOpenFile As System.Windows.Forms.Button
    Friend WithEvents CO_txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnTextColor As System.Windows.Forms.Button
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_nudFontSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_btnShowText As System.Windows.Forms.Button
    Friend WithEvents CO_btnClearRegion As System.Windows.Forms.Button
    Friend WithEvents CO_btnPasteImage As System.Windows.Forms.Button
    Friend WithEvents CO_btnClearText As System.Windows.Forms.Button
    Friend WithEvents CO_picIsRegion As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnSelectRegion As System.Windows.Forms.Button
    Friend WithEvents CO_picIsOCR As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnOCR As System.Windows.Forms.Button
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents CO_ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents CO_OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CO_GPPicture As System.Windows.Forms.PictureBox
    Friend WithEvents CO_ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_WebBrowser1 As System.Windows.Forms.WebBrowser

End Class
End Namespace
