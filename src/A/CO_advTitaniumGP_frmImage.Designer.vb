Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmImage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If CO_components IsNot Nothing Then
                    CO_components.Dispose()
                End If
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmImage))
        Me.CO_btnSend = New System.Windows.Forms.Button
        Me.CO_ColorDialog1 = New System.Windows.Forms.ColorDialog
        Me.CO_brnReset = New System.Windows.Forms.Button
        Me.CO_Button1 = New System.Windows.Forms.Button
        Me.CO_nudLineSize = New System.Windows.Forms.NumericUpDown
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_txtNotes = New System.Windows.Forms.TextBox
        Me.CO_rbEllipse = New System.Windows.Forms.RadioButton
        Me.CO_rbDraw = New System.Windows.Forms.RadioButton
        Me.CO_rbRectangle = New System.Windows.Forms.RadioButton
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CO_btnCopy = New System.Windows.Forms.Button
        Me.CO_MbColorPickerButton1 = New CO_advTitaniumGP_MBColorPickerButton
        CType(Me.CO_nudLineSize, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_btnSend
        '
        Me.CO_btnSend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_btnSend.ForeColor = System.Drawing.Color.Black
        Me.CO_btnSend.Location = New System.Drawing.Point(565, 3)
        Me.CO_btnSend.Name = "CO_btnSend"
        Me.CO_btnSend.Size = New System.Drawing.Size(97, 23)
        Me.CO_btnSend.TabIndex = 7
        Me.CO_btnSend.Text = "Send To"
        Me.CO_btnSend.UseVisualStyleBackColor = True
        Me.CO_btnSend.Visible = False
        '
        'CO_brnReset
        '
        Me.CO_brnReset.ForeColor = System.Drawing.Color.Black
        Me.CO_brnReset.Location = New System.Drawing.Point(717, 28)
        Me.CO_brnReset.Name = "CO_brnReset"
        Me.CO_brnReset.Size = New System.Drawing.Size(97, 23)
        Me.CO_brnReset.TabIndex = 11
        Me.CO_brnReset.Text = "Reset"
        Me.CO_brnReset.UseVisualStyleBackColor = True
        '
        'CO_Button1
        '
        Me.CO_Button1.ForeColor = System.Drawing.Color.Black
        Me.CO_Button1.Location = New System.Drawing.Point(820, 28)
        Me.CO_Button1.Name = "CO_Button1"
        Me.CO_Button1.Size = New System.Drawing.Size(98, 23)
        Me.CO_Button1.TabIndex = 13
        Me.CO_Button1.Text = "Clear Image"
        Me.CO_Button1.UseVisualStyleBackColor = True
        '
        'CO_nudLineSize
        '
        Me.CO_nudLineSize.Location = New System.Drawing.Point(424, 30)
        Me.CO_nudLineSize.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.CO_nudLineSize.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.CO_nudLineSize.Name = "CO_nudLineSize"
        Me.CO_nudLineSize.Size = New System.Drawing.Size(43, 20)
        Me.CO_nudLineSize.TabIndex = 17
        Me.CO_nudLineSize.Value = New Decimal(New Integer() {2, 0, 0, 0})
        '
        'CO_Label1
        '
        Me.CO_Label1.AutoSize = True
        Me.CO_Label1.ForeColor = System.Drawing.Color.Black
        Me.CO_Label1.Location = New System.Drawing.Point(357, 34)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(61, 13)
        Me.CO_Label1.TabIndex = 20
        Me.CO_Label1.Text = "Line Width"
        '
        'CO_Label2
        '
        Me.CO_Label2.AutoSize = True
        Me.CO_Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label2.ForeColor = System.Drawing.Color.Black
        Me.CO_Label2.Location = New System.Drawing.Point(808, 51)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(109, 15)
        Me.CO_Label2.TabIndex = 21
        Me.CO_Label2.Text = "Image Notes below:"
        '
        'CO_txtNotes
        '
        Me.CO_txtNotes.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_txtNotes.Location = New System.Drawing.Point(717, 69)
        Me.CO_txtNotes.Multiline = True
        Me.CO_txtNotes.Name = "CO_txtNotes"
        Me.CO_txtNotes.Size = New System.Drawing.Size(201, 501)
        Me.CO_txtNotes.TabIndex = 26
        '
        'CO_rbEllipse
        '
        Me.CO_rbEllipse.Checked = True
        Me.CO_rbEllipse.Image = Global.My.Resources.Resources.ToolbarEllipse
        Me.CO_rbEllipse.Location = New System.Drawing.Point(221, -2)
        Me.CO_rbEllipse.Name = "CO_rbEllipse"
        Me.CO_rbEllipse.Size = New System.Drawing.Size(30, 25)
        Me.CO_rbEllipse.TabIndex = 30
        Me.CO_rbEllipse.TabStop = True
        Me.CO_rbEllipse.UseVisualStyleBackColor = True
        '
        'CO_rbDraw
        '
        Me.CO_rbDraw.AutoSize = True
        Me.CO_rbDraw.Image = Global.My.Resources.Resources.ToolbarLine
        Me.CO_rbDraw.Location = New System.Drawing.Point(173, -1)
        Me.CO_rbDraw.Name = "CO_rbDraw"
        Me.CO_rbDraw.Size = New System.Drawing.Size(31, 26)
        Me.CO_rbDraw.TabIndex = 31
        Me.CO_rbDraw.UseVisualStyleBackColor = True
        '
        'CO_rbRectangle
        '
        Me.CO_rbRectangle.Image = Global.My.Resources.Resources.ToolbarRectangle
        Me.CO_rbRectangle.Location = New System.Drawing.Point(183, -2)
        Me.CO_rbRectangle.Name = "CO_rbRectangle"
        Me.CO_rbRectangle.Size = New System.Drawing.Size(28, 25)
        Me.CO_rbRectangle.TabIndex = 29
        Me.CO_rbRectangle.UseVisualStyleBackColor = True
        '
        'CO_PictureBox1
        '
        Me.CO_PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_PictureBox1.Location = New System.Drawing.Point(-2, 28)
        Me.CO_PictureBox1.Name = "CO_PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(716, 542)
        Me.CO_PictureBox1.TabIndex = 0
        Me.CO_PictureBox1.TabStop = False
        '
        'CO_btnCopy
        '
        Me.CO_btnCopy.ForeColor = System.Drawing.Color.Black
        Me.CO_btnCopy.Location = New System.Drawing.Point(616, 28)
        Me.CO_btnCopy.Name = "CO_btnCopy"
        Me.CO_btnCopy.Size = New System.Drawing.Size(97, 23)
        Me.CO_btnCopy.TabIndex = 32
        Me.CO_btnCopy.Text = "Copy Image"
        Me.CO_btnCopy.UseVisualStyleBackColor = True
        '
        'CO_MbColorPickerButton1
        '
        Me.CO_MbColorPickerButton1.CO_Arrow = CO_advTitaniumGP_MBColorPickerButton.CO_ArrowOrientation.Down
        Me.CO_MbColorPickerButton1.BackColor = System.Drawing.Color.Transparent
        Me.CO_MbColorPickerButton1.CO_BaseColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CO_MbColorPickerButton1.CO_BaseStrokeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CO_MbColorPickerButton1.FlatAppearance.BorderSize = 0
        Me.CO_MbColorPickerButton1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_MbColorPickerButton1.Image = CType(resources.GetObject("CO_MbColorPickerButton1.Image"), System.Drawing.Image)
        Me.CO_MbColorPickerButton1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_MbColorPickerButton1.CO_ImageSize = New System.Drawing.Size(26, 21)
        Me.CO_MbColorPickerButton1.Location = New System.Drawing.Point(301, 28)
        Me.CO_MbColorPickerButton1.CO_MenuListPosition = New System.Drawing.Point(0, 23)
        Me.CO_MbColorPickerButton1.Name = "CO_MbColorPickerButton1"
        Me.CO_MbColorPickerButton1.CO_OnColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CO_MbColorPickerButton1.CO_OnStrokeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CO_MbColorPickerButton1.CO_PickedColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CO_MbColorPickerButton1.CO_PressColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CO_MbColorPickerButton1.CO_PressStrokeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CO_MbColorPickerButton1.Size = New System.Drawing.Size(54, 21)
        Me.CO_MbColorPickerButton1.CO_SplitButton = CO_advTitaniumGP_MBColorPickerButton.CO_DrawSplitButton.None
        Me.CO_MbColorPickerButton1.CO_SplitDistance = 0
        Me.CO_MbColorPickerButton1.TabIndex = 33
        Me.CO_MbColorPickerButton1.Text = "CO_MbColorPickerButton1"
        Me.CO_MbColorPickerButton1.UseVisualStyleBackColor = True
        '
        'CO_advTitaniumGP_frmImage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(926, 572)
        Me.Controls.Add(Me.CO_btnCopy)
        Me.Controls.Add(Me.CO_rbEllipse)
        Me.Controls.Add(Me.CO_rbDraw)
        Me.Controls.Add(Me.CO_rbRectangle)
        Me.Controls.Add(Me.CO_MbColorPickerButton1)
        Me.Controls.Add(Me.CO_txtNotes)
        Me.Controls.Add(Me.CO_Label2)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_nudLineSize)
        Me.Controls.Add(Me.CO_Button1)
        Me.Controls.Add(Me.CO_brnReset)
        Me.Controls.Add(Me.CO_btnSend)
        Me.Controls.Add(Me.CO_PictureBox1)
        Me.ForeColor = System.Drawing.Color.Blue
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CO_advTitaniumGP_frmImage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Image Annotation"
        CType(Me.CO_nudLineSize, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnSend As System.Windows.Forms.Button
    Friend WithEvents CO_ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents CO_brnReset As System.Windows.Forms.Button
    Friend WithEvents CO_Button1 As System.Windows.Forms.Button
    Friend WithEvents CO_nudLineSize As System.Windows.Forms.NumericUpDown
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents CO_MbColorPickerButton1 As A.CO_advTitaniumGP_MBColorPickerButton
    Friend WithEvents CO_rbRectangle As System.Windows.Forms.RadioButton
    Friend WithEvents CO_rbDraw As System.Windows.Forms.RadioButton
    Friend WithEvents CO_rbEllipse As System.Windows.Forms.RadioButton
    Friend WithEvents CO_btnCopy As System.Windows.Forms.Button
End Class
End Namespace
