Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnnotationForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
                    components.Dispose()
                End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnnotationForm))
        Me.btnSend = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.brnReset = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.nudLineSize = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNotes = New System.Windows.Forms.TextBox()
        Me.rbEllipse = New System.Windows.Forms.RadioButton()
        Me.rbDraw = New System.Windows.Forms.RadioButton()
        Me.rbRectangle = New System.Windows.Forms.RadioButton()
        Me.pictureEdit = New System.Windows.Forms.PictureBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.flpImages = New System.Windows.Forms.FlowLayoutPanel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cmbDocumentType = New System.Windows.Forms.ComboBox()
        Me.btnLoadImages = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.txtImagesTable = New System.Windows.Forms.TextBox()
        Me.MbColorPickerButton1 = New ColorPickerButton()
        CType(Me.nudLineSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSend
        '
        Me.btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSend.ForeColor = System.Drawing.Color.Black
        Me.btnSend.Location = New System.Drawing.Point(708, 6)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 1
        Me.btnSend.Text = "Upload"
        Me.btnSend.UseVisualStyleBackColor = True
        Me.btnSend.Visible = False
        '
        'brnReset
        '
        Me.brnReset.ForeColor = System.Drawing.Color.Black
        Me.brnReset.Location = New System.Drawing.Point(414, 8)
        Me.brnReset.Name = "brnReset"
        Me.brnReset.Size = New System.Drawing.Size(120, 23)
        Me.brnReset.TabIndex = 3
        Me.brnReset.Text = "Undo"
        Me.brnReset.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(540, 8)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(109, 23)
        Me.Button1.TabIndex = 6
        Me.Button1.Text = "Fit To Screen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'nudLineSize
        '
        Me.nudLineSize.Location = New System.Drawing.Point(249, 10)
        Me.nudLineSize.Maximum = New Decimal(New Integer() {25, 0, 0, 0})
        Me.nudLineSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudLineSize.Name = "nudLineSize"
        Me.nudLineSize.Size = New System.Drawing.Size(43, 20)
        Me.nudLineSize.TabIndex = 7
        Me.nudLineSize.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.nudLineSize.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(196, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(50, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Line Size"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Comic Sans MS", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(278, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(49, 17)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtNotes.Location = New System.Drawing.Point(333, 7)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(430, 40)
        Me.txtNotes.TabIndex = 11
        '
        'rbEllipse
        '
        Me.rbEllipse.Checked = True
        Me.rbEllipse.Image = ImageResources.ToolbarEllipse
        Me.rbEllipse.Location = New System.Drawing.Point(147, 7)
        Me.rbEllipse.Name = "rbEllipse"
        Me.rbEllipse.Size = New System.Drawing.Size(51, 25)
        Me.rbEllipse.TabIndex = 19
        Me.rbEllipse.TabStop = True
        Me.rbEllipse.UseVisualStyleBackColor = True
        '
        'rbDraw
        '
        Me.rbDraw.AutoSize = True
        Me.rbDraw.Image = ImageResources.ToolbarLine
        Me.rbDraw.Location = New System.Drawing.Point(100, 7)
        Me.rbDraw.Name = "rbDraw"
        Me.rbDraw.Size = New System.Drawing.Size(40, 24)
        Me.rbDraw.TabIndex = 18
        Me.rbDraw.UseVisualStyleBackColor = True
        '
        'rbRectangle
        '
        Me.rbRectangle.Image = ImageResources.ToolbarRectangle
        Me.rbRectangle.Location = New System.Drawing.Point(55, 7)
        Me.rbRectangle.Name = "rbRectangle"
        Me.rbRectangle.Size = New System.Drawing.Size(46, 25)
        Me.rbRectangle.TabIndex = 17
        Me.rbRectangle.UseVisualStyleBackColor = True
        '
        'pictureEdit
        '
        Me.pictureEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pictureEdit.Location = New System.Drawing.Point(0, 0)
        Me.pictureEdit.Name = "pictureEdit"
        Me.pictureEdit.Size = New System.Drawing.Size(507, 252)
        Me.pictureEdit.TabIndex = 0
        Me.pictureEdit.TabStop = False
        '
        'btnCopy
        '
        Me.btnCopy.ForeColor = System.Drawing.Color.Black
        Me.btnCopy.Location = New System.Drawing.Point(298, 8)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(110, 23)
        Me.btnCopy.TabIndex = 20
        Me.btnCopy.Text = "Copy To Clipboard"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'flpImages
        '
        Me.flpImages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpImages.Location = New System.Drawing.Point(0, 0)
        Me.flpImages.Name = "flpImages"
        Me.flpImages.Size = New System.Drawing.Size(255, 252)
        Me.flpImages.TabIndex = 21
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.SplitContainer1.Location = New System.Drawing.Point(1, 54)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.flpImages)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pictureEdit)
        Me.SplitContainer1.Size = New System.Drawing.Size(766, 252)
        Me.SplitContainer1.SplitterDistance = 255
        Me.SplitContainer1.TabIndex = 22
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 371)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(786, 22)
        Me.StatusStrip1.TabIndex = 23
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Location = New System.Drawing.Point(6, 34)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(774, 1)
        Me.Panel1.TabIndex = 24
        '
        'cmbDocumentType
        '
        Me.cmbDocumentType.FormattingEnabled = True
        Me.cmbDocumentType.Items.AddRange(New Object() {"Incoming"})
        Me.cmbDocumentType.Location = New System.Drawing.Point(3, 26)
        Me.cmbDocumentType.Name = "cmbDocumentType"
        Me.cmbDocumentType.Size = New System.Drawing.Size(174, 21)
        Me.cmbDocumentType.TabIndex = 25
        '
        'btnLoadImages
        '
        Me.btnLoadImages.ForeColor = System.Drawing.Color.Black
        Me.btnLoadImages.Location = New System.Drawing.Point(181, 6)
        Me.btnLoadImages.Name = "btnLoadImages"
        Me.btnLoadImages.Size = New System.Drawing.Size(75, 41)
        Me.btnLoadImages.TabIndex = 26
        Me.btnLoadImages.Text = "Load Images"
        Me.btnLoadImages.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(6, 37)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(777, 331)
        Me.TabControl1.TabIndex = 27
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.SplitContainer1)
        Me.TabPage1.Controls.Add(Me.btnLoadImages)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.cmbDocumentType)
        Me.TabPage1.Controls.Add(Me.txtNotes)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(769, 305)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Image/Document."
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(6, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(83, 13)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Document Type"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.txtImagesTable)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(769, 305)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Images Saving Table"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'txtImagesTable
        '
        Me.txtImagesTable.Location = New System.Drawing.Point(120, 43)
        Me.txtImagesTable.Name = "txtImagesTable"
        Me.txtImagesTable.Size = New System.Drawing.Size(263, 20)
        Me.txtImagesTable.TabIndex = 0
        '
        'MbColorPickerButton1
        '
        Me.MbColorPickerButton1.ButtonStyle = ColorPickerButton.ButtonStyles.Standard
        Me.MbColorPickerButton1.BackColor = System.Drawing.Color.Transparent
        Me.MbColorPickerButton1.BaseColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.MbColorPickerButton1.BaseStrokeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.MbColorPickerButton1.FlatAppearance.BorderSize = 0
        Me.MbColorPickerButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.MbColorPickerButton1.Image = CType(resources.GetObject("MbColorPickerButton1.Image"), System.Drawing.Image)
        Me.MbColorPickerButton1.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.MbColorPickerButton1.imageSize = New System.Drawing.Size(13, 12)
        Me.MbColorPickerButton1.Location = New System.Drawing.Point(9, 6)
        Me.MbColorPickerButton1.ImageOffset = New System.Drawing.Point(0, 0)
        Me.MbColorPickerButton1.Name = "MbColorPickerButton1"
        Me.MbColorPickerButton1.OnColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(78, Byte), Integer))
        Me.MbColorPickerButton1.OnStrokeColor = System.Drawing.Color.FromArgb(CType(CType(196, Byte), Integer), CType(CType(177, Byte), Integer), CType(CType(118, Byte), Integer))
        Me.MbColorPickerButton1.picker_Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MbColorPickerButton1.PressColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MbColorPickerButton1.PressStrokeColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.MbColorPickerButton1.Size = New System.Drawing.Size(40, 25)
        Me.MbColorPickerButton1.ImageLocation = ColorPickerButton.ImageLocations.Top
        Me.MbColorPickerButton1.CornerRadius = 16
        Me.MbColorPickerButton1.TabIndex = 13
        Me.MbColorPickerButton1.Text = "MbColorPickerButton1"
        Me.MbColorPickerButton1.UseVisualStyleBackColor = False
        '
        'AnnotationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(786, 393)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnCopy)
        Me.Controls.Add(Me.rbEllipse)
        Me.Controls.Add(Me.rbDraw)
        Me.Controls.Add(Me.rbRectangle)
        Me.Controls.Add(Me.MbColorPickerButton1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudLineSize)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.brnReset)
        Me.Controls.Add(Me.btnSend)
        Me.ForeColor = System.Drawing.Color.Blue
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Outgoing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Test Form"
        CType(Me.nudLineSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents pictureEdit As PictureBox
    Friend WithEvents btnSend As Button
    Friend WithEvents ColorDialog1 As ColorDialog
    Friend WithEvents brnReset As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents nudLineSize As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents txtNotes As TextBox
    Friend WithEvents MbColorPickerButton1 As ColorPickerButton
    Friend WithEvents rbRectangle As RadioButton
    Friend WithEvents rbDraw As RadioButton
    Friend WithEvents rbEllipse As RadioButton
    Friend WithEvents btnCopy As Button
    Friend WithEvents flpImages As FlowLayoutPanel
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents Panel1 As Panel
    Friend WithEvents cmbDocumentType As ComboBox
    Friend WithEvents btnLoadImages As Button
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label3 As Label
    Friend WithEvents txtImagesTable As TextBox
End Class
End Namespace
