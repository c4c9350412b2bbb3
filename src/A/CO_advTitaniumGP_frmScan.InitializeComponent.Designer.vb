Namespace A
Partial Public Class CO_advTitaniumGP_frmScan
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' Builds the scan window: the source panel on the left of the Scan tab, the page and editing
    ''' icons above the image view, the save and return controls below it, and the OCR tab.
    ''' The load icon and the hint labels are added later by CO_InitUI.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub CO_InitializeComponent()
        CO_components = New System.ComponentModel.Container()
        Me.SuspendLayout()

        CO_TabControl1 = New TabControl With {.Name = "CO_TabControl1", .Dock = DockStyle.Fill}
        CO_tabScan = New TabPage With {.Name = "CO_tabScan", .Text = "Scan"}
        CO_tabOCR = New TabPage With {.Name = "CO_tabOCR", .Text = "OCR"}
        CO_TabControl1.TabPages.Add(CO_tabScan)
        CO_TabControl1.TabPages.Add(CO_tabOCR)
        CO_StatusStrip1 = New StatusStrip With {.Name = "CO_StatusStrip1"}
        CO_ToolStripProgressBar1 = New ToolStripProgressBar With {.Name = "CO_ToolStripProgressBar1"}
        CO_StatusStrip1.Items.Add(CO_ToolStripProgressBar1)

        ' Source panel: the bar label, source list, options, pixel type and resolution.
        CO_panelSource = New Panel With {.Name = "CO_panelSource", .Location = New Point(4, 4), .Size = New Size(230, 360), .BorderStyle = BorderStyle.FixedSingle}
        CO_tabScan.Controls.Add(CO_panelSource)
        CO_lbTWAINSourceBar = CO_AddLabel(CO_panelSource, "CO_lbTWAINSourceBar", "TWAIN Source", 4, 40, 220)
        CO_lbTWAINSourceBar.Tag = "Show or hide the source options"
        CO_lbSelectSource = CO_AddLabel(CO_panelSource, "CO_lbSelectSource", "Select source:", 4, 64, 100)
        CO_cbxSource = New ComboBox With {.Name = "CO_cbxSource", .Location = New Point(104, 60), .Size = New Size(120, 21), .DropDownStyle = ComboBoxStyle.DropDownList, .Enabled = False}
        CO_chkShowUI = New CheckBox With {.Name = "CO_chkShowUI", .Text = "Show UI", .Location = New Point(4, 90), .AutoSize = True, .Enabled = False}
        CO_chkADF = New CheckBox With {.Name = "CO_chkADF", .Text = "ADF", .Location = New Point(84, 90), .AutoSize = True, .Enabled = False}
        CO_chkDuplex = New CheckBox With {.Name = "CO_chkDuplex", .Text = "Duplex", .Location = New Point(144, 90), .AutoSize = True, .Enabled = False}
        CO_lbPixelType = CO_AddLabel(CO_panelSource, "CO_lbPixelType", "Pixel type:", 4, 118, 70)
        CO_rdbtnBW = New RadioButton With {.Name = "CO_rdbtnBW", .Text = "B&&W", .Location = New Point(74, 116), .AutoSize = True}
        CO_rdbtnGray = New RadioButton With {.Name = "CO_rdbtnGray", .Text = "Gray", .Location = New Point(124, 116), .AutoSize = True}
        CO_rdbtnColor = New RadioButton With {.Name = "CO_rdbtnColor", .Text = "Color", .Location = New Point(174, 116), .AutoSize = True}
        CO_lbResolution = CO_AddLabel(CO_panelSource, "CO_lbResolution", "Resolution:", 4, 146, 70)
        CO_cbxResolution = New ComboBox With {.Name = "CO_cbxResolution", .Location = New Point(104, 142), .Size = New Size(120, 21), .Enabled = False}
        CO_picBoxScan = CO_AddIcon(CO_panelSource, "CO_picBoxScan", "Scan", 4, 4)
        CO_panelSource.Controls.AddRange(New Control() {CO_cbxSource, CO_chkShowUI, CO_chkADF, CO_chkDuplex, CO_rdbtnBW, CO_rdbtnGray, CO_rdbtnColor, CO_cbxResolution})

        ' Editing icons, then the page icons with the page counter.
        Dim x As Integer = 240
        CO_lbGeneral = CO_AddLabel(CO_tabScan, "CO_lbGeneral", "General", x, 4, 60)
        CO_lbReshape = CO_AddLabel(CO_tabScan, "CO_lbReshape", "Reshape", x + 300, 4, 60)
        CO_lbAnnotate = CO_AddLabel(CO_tabScan, "CO_lbAnnotate", "Annotate", x + 500, 4, 60)
        CO_picboxHand = CO_AddIcon(CO_tabScan, "CO_picboxHand", "Hand", x, 22) : x += 34
        CO_picboxPoint = CO_AddIcon(CO_tabScan, "CO_picboxPoint", "Pointer", x, 22) : x += 34
        CO_picboxZoom = CO_AddIcon(CO_tabScan, "CO_picboxZoom", "Zoom", x, 22) : x += 34
        CO_picboxZoomIn = CO_AddIcon(CO_tabScan, "CO_picboxZoomIn", "Zoom in", x, 22) : x += 34
        CO_picboxZoomOut = CO_AddIcon(CO_tabScan, "CO_picboxZoomOut", "Zoom out", x, 22) : x += 34
        CO_picboxDelete = CO_AddIcon(CO_tabScan, "CO_picboxDelete", "Remove the current image", x, 22) : x += 34
        CO_picboxDeleteAll = CO_AddIcon(CO_tabScan, "CO_picboxDeleteAll", "Remove all images", x, 22) : x += 34
        CO_picboxCrop = CO_AddIcon(CO_tabScan, "CO_picboxCrop", "Crop", x, 22) : x += 34
        CO_picboxResample = CO_AddIcon(CO_tabScan, "CO_picboxResample", "Change image size", x, 22) : x += 34
        CO_picboxRotate = CO_AddIcon(CO_tabScan, "CO_picboxRotate", "Rotate", x, 22) : x += 34
        CO_picboxRotateLeft = CO_AddIcon(CO_tabScan, "CO_picboxRotateLeft", "Rotate left", x, 22) : x += 34
        CO_picboxRotateRight = CO_AddIcon(CO_tabScan, "CO_picboxRotateRight", "Rotate right", x, 22) : x += 34
        CO_picboxMirror = CO_AddIcon(CO_tabScan, "CO_picboxMirror", "Mirror", x, 22) : x += 34
        CO_picboxFlip = CO_AddIcon(CO_tabScan, "CO_picboxFlip", "Flip", x, 22) : x += 34
        CO_picboxLine = CO_AddIcon(CO_tabScan, "CO_picboxLine", "Line", x, 22) : x += 34
        CO_picboxEllipse = CO_AddIcon(CO_tabScan, "CO_picboxEllipse", "Ellipse", x, 22) : x += 34
        CO_picboxRectangle = CO_AddIcon(CO_tabScan, "CO_picboxRectangle", "Rectangle", x, 22) : x += 34
        CO_picboxText = CO_AddIcon(CO_tabScan, "CO_picboxText", "Text", x, 22)
        CO_picboxFirst = CO_AddIcon(CO_tabScan, "CO_picboxFirst", "First image", 240, 470)
        CO_picboxPrevious = CO_AddIcon(CO_tabScan, "CO_picboxPrevious", "Previous image", 274, 470)
        CO_tbxCurrentImageIndex = New TextBox With {.Name = "CO_tbxCurrentImageIndex", .Location = New Point(310, 474), .Size = New Size(36, 20), .ReadOnly = True}
        CO_lbDiv = CO_AddLabel(CO_tabScan, "CO_lbDiv", "/", 350, 477, 10)
        CO_tbxTotalImageNum = New TextBox With {.Name = "CO_tbxTotalImageNum", .Location = New Point(362, 474), .Size = New Size(36, 20), .ReadOnly = True}
        CO_picboxNext = CO_AddIcon(CO_tabScan, "CO_picboxNext", "Next image", 402, 470)
        CO_picboxLast = CO_AddIcon(CO_tabScan, "CO_picboxLast", "Last image", 436, 470)
        CO_cbxViewMode = New ComboBox With {.Name = "CO_cbxViewMode", .Location = New Point(480, 474), .Size = New Size(130, 21), .DropDownStyle = ComboBoxStyle.DropDownList}

        CO_DynamicDotNetTwain1 = New Dynamsoft.DotNet.TWAIN.DynamicDotNetTwain With {.Name = "CO_DynamicDotNetTwain1", .Location = New Point(240, 60), .Size = New Size(560, 404)}
        CO_picScanBknd = New PictureBox With {.Name = "CO_picScanBknd", .Location = New Point(240, 60), .Size = New Size(560, 404), .Visible = False}

        ' Save and return.
        CO_lbFileName = CO_AddLabel(CO_tabScan, "CO_lbFileName", "File name:", 4, 374, 70)
        CO_tbxSaveFileName = New TextBox With {.Name = "CO_tbxSaveFileName", .Location = New Point(78, 370), .Size = New Size(156, 20), .Text = "Scan"}
        CO_lbSaveImageType = CO_AddLabel(CO_tabScan, "CO_lbSaveImageType", "Save as:", 4, 400, 70)
        CO_cmbSaveType = New ComboBox With {.Name = "CO_cmbSaveType", .Location = New Point(78, 396), .Size = New Size(70, 21), .DropDownStyle = ComboBoxStyle.DropDownList}
        CO_cmbSaveType.Items.AddRange(New Object() {"JPG", "BMP", "PNG", "TIFF", "PDF"})
        CO_cmbSaveType.SelectedIndex = 2
        CO_chkMultiPage = New CheckBox With {.Name = "CO_chkMultiPage", .Text = "Multi-page", .Location = New Point(154, 398), .AutoSize = True}
        CO_picBoxSave = CO_AddIcon(CO_tabScan, "CO_picBoxSave", "Save", 4, 424)
        CO_btnReturn = New Button With {.Name = "CO_btnReturn", .Text = "Return", .Location = New Point(78, 428), .Size = New Size(156, 25)}
        CO_Label6 = CO_AddLabel(CO_tabScan, "CO_Label6", "", 4, 460, 10)
        CO_Label7 = CO_AddLabel(CO_tabScan, "CO_Label7", "", 4, 480, 10)
        CO_Label8 = CO_AddLabel(CO_tabScan, "CO_Label8", "", 4, 500, 10)
        CO_label2 = CO_AddLabel(CO_tabScan, "CO_label2", "", 4, 520, 10)
        CO_tabScan.Controls.AddRange(New Control() {CO_tbxCurrentImageIndex, CO_tbxTotalImageNum, CO_cbxViewMode, CO_picScanBknd, CO_DynamicDotNetTwain1, CO_tbxSaveFileName, CO_cmbSaveType, CO_chkMultiPage, CO_btnReturn})

        ' Change-size and rotate options.
        CO_groupBox1 = New GroupBox With {.Name = "CO_groupBox1", .Text = "Options", .Location = New Point(810, 60), .Size = New Size(150, 250)}
        CO_lbR = CO_AddLabel(CO_groupBox1, "CO_lbR", "R", 6, 22, 14)
        CO_tbxR = New TextBox With {.Name = "CO_tbxR", .Location = New Point(22, 18), .Size = New Size(30, 20)}
        CO_lbG = CO_AddLabel(CO_groupBox1, "CO_lbG", "G", 56, 22, 14)
        CO_tbxG = New TextBox With {.Name = "CO_tbxG", .Location = New Point(72, 18), .Size = New Size(30, 20)}
        CO_lbB = CO_AddLabel(CO_groupBox1, "CO_lbB", "B", 104, 22, 14)
        CO_tbxB = New TextBox With {.Name = "CO_tbxB", .Location = New Point(118, 18), .Size = New Size(28, 20)}
        CO_lbInterPolation = CO_AddLabel(CO_groupBox1, "CO_lbInterPolation", "Interpolation:", 6, 50, 80)
        CO_cbxInterPolation = New ComboBox With {.Name = "CO_cbxInterPolation", .Location = New Point(6, 68), .Size = New Size(138, 21)}
        CO_cbxKeepSize = New CheckBox With {.Name = "CO_cbxKeepSize", .Text = "Keep size", .Location = New Point(6, 96), .AutoSize = True}
        CO_lnAngle = CO_AddLabel(CO_groupBox1, "CO_lnAngle", "Angle:", 6, 126, 40)
        CO_tbxAngle = New TextBox With {.Name = "CO_tbxAngle", .Location = New Point(50, 122), .Size = New Size(50, 20)}
        CO_btnCancel = New Button With {.Name = "CO_btnCancel", .Text = "Cancel", .Location = New Point(6, 154), .Size = New Size(80, 23)}
        CO_groupBox1.Controls.AddRange(New Control() {CO_tbxR, CO_tbxG, CO_tbxB, CO_cbxInterPolation, CO_cbxKeepSize, CO_tbxAngle, CO_btnCancel})
        CO_tabScan.Controls.Add(CO_groupBox1)

        ' OCR tab.
        CO_btnOpenFile = New Button With {.Name = "CO_btnOpenFile", .Text = "Open file", .Location = New Point(4, 4), .Size = New Size(90, 23)}
        CO_Label3 = CO_AddLabel(CO_tabOCR, "CO_Label3", "File:", 100, 8, 30)
        CO_txtFileName = New TextBox With {.Name = "CO_txtFileName", .Location = New Point(134, 4), .Size = New Size(300, 20)}
        CO_btnSelectRegion = New Button With {.Name = "CO_btnSelectRegion", .Text = "Select region", .Location = New Point(4, 32), .Size = New Size(90, 23)}
        CO_picIsRegion = New PictureBox With {.Name = "CO_picIsRegion", .Location = New Point(98, 34), .Size = New Size(18, 18)}
        CO_btnClearRegion = New Button With {.Name = "CO_btnClearRegion", .Text = "Clear region", .Location = New Point(120, 32), .Size = New Size(90, 23)}
        CO_btnOCR = New Button With {.Name = "CO_btnOCR", .Text = "OCR", .Location = New Point(214, 32), .Size = New Size(90, 23)}
        CO_picIsOCR = New PictureBox With {.Name = "CO_picIsOCR", .Location = New Point(308, 34), .Size = New Size(18, 18)}
        CO_btnShowText = New Button With {.Name = "CO_btnShowText", .Text = "Show text", .Location = New Point(330, 32), .Size = New Size(90, 23)}
        CO_btnClearText = New Button With {.Name = "CO_btnClearText", .Text = "Clear text", .Location = New Point(424, 32), .Size = New Size(90, 23)}
        CO_btnPasteImage = New Button With {.Name = "CO_btnPasteImage", .Text = "Paste image", .Location = New Point(518, 32), .Size = New Size(90, 23)}
        CO_btnTextColor = New Button With {.Name = "CO_btnTextColor", .Text = "Text color", .Location = New Point(612, 32), .Size = New Size(90, 23)}
        CO_Label1 = CO_AddLabel(CO_tabOCR, "CO_Label1", "Font size:", 706, 36, 60)
        CO_nudFontSize = New NumericUpDown With {.Name = "CO_nudFontSize", .Location = New Point(768, 32), .Size = New Size(50, 20), .Value = 8}
        CO_nudIncreaseTextBoxes = New NumericUpDown With {.Name = "CO_nudIncreaseTextBoxes", .Location = New Point(824, 32), .Size = New Size(50, 20)}
        CO_PictureBox1 = New PictureBox With {.Name = "CO_PictureBox1", .Location = New Point(4, 60), .Size = New Size(470, 420), .SizeMode = PictureBoxSizeMode.Zoom, .BorderStyle = BorderStyle.FixedSingle}
        CO_tabOCR.Controls.AddRange(New Control() {CO_btnOpenFile, CO_txtFileName, CO_btnSelectRegion, CO_picIsRegion, CO_btnClearRegion, CO_btnOCR, CO_picIsOCR, CO_btnShowText, CO_btnClearText, CO_btnPasteImage, CO_btnTextColor, CO_nudFontSize, CO_nudIncreaseTextBoxes, CO_PictureBox1})
        Try
            ' The recognised text is shown as a page; a runtime without a browser engine leaves it out.
            CO_WebBrowser1 = New WebBrowser With {.Name = "CO_WebBrowser1", .Location = New Point(480, 60), .Size = New Size(470, 420)}
            CO_tabOCR.Controls.Add(CO_WebBrowser1)
        Catch ex As Exception
        End Try

        CO_OpenFileDialog1 = New OpenFileDialog
        CO_SaveFileDialog1 = New SaveFileDialog
        CO_ColorDialog1 = New ColorDialog

        Me.ClientSize = New Size(970, 580)
        Me.Controls.Add(CO_TabControl1)
        Me.Controls.Add(CO_StatusStrip1)
        Me.Name = "CO_advTitaniumGP_frmScan"
        Me.Text = "Scan"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Function CO_AddLabel(ByVal parent As Control, ByVal name As String, ByVal text As String, ByVal x As Integer, ByVal y As Integer, ByVal width As Integer) As Label
        Dim lb As New Label With {.Name = name, .Text = text, .Location = New Point(x, y), .Size = New Size(width, 16)}
        parent.Controls.Add(lb)
        Return lb
    End Function

    ''' <summary>A toolbar icon: its Tag holds the hint that CO_picbox_MouseHover shows.</summary>
    Private Function CO_AddIcon(ByVal parent As Control, ByVal name As String, ByVal hint As String, ByVal x As Integer, ByVal y As Integer) As PictureBox
        Dim pb As New PictureBox With {.Name = name, .Tag = hint, .Location = New Point(x, y), .Size = New Size(30, 30), .BorderStyle = BorderStyle.FixedSingle, .SizeMode = PictureBoxSizeMode.CenterImage}
        parent.Controls.Add(pb)
        Return pb
    End Function

End Class
End Namespace
