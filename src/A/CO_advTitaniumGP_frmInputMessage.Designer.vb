Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmInputMessage
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (CO_components Is Nothing) Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmInputMessage))
        Me.CO_lMessage = New System.Windows.Forms.RichTextBox()
        Me.CO_btnYes = New System.Windows.Forms.Button()
        Me.CO_btnNo = New System.Windows.Forms.Button()
        Me.CO_btnCancel = New System.Windows.Forms.Button()
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.CO_tsslVersionNo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.CO_Label1 = New System.Windows.Forms.Label()
        Me.CO_txtPassword = New System.Windows.Forms.TextBox()
        Me.CO_btnCopytoClipboard = New System.Windows.Forms.Button()
        Me.CO_lHeader = New System.Windows.Forms.Label()
        Me.CO_picLine = New System.Windows.Forms.PictureBox()
        Me.CO_pnlColor = New System.Windows.Forms.Panel()
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CO_pnlButtons = New System.Windows.Forms.Panel()
        Me.CO_lblOverMsg = New System.Windows.Forms.Label()
        Me.CO_LinkVelveTia = New System.Windows.Forms.LinkLabel()
        Me.CO_txtInputMessage = New System.Windows.Forms.TextBox()
        Me.CO_StatusStrip1.SuspendLayout()
        CType(Me.CO_picLine, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_pnlButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_lMessage
        '
        Me.CO_lMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_lMessage.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CO_lMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_lMessage.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lMessage.Location = New System.Drawing.Point(11, 90)
        Me.CO_lMessage.Name = "CO_lMessage"
        Me.CO_lMessage.ReadOnly = True
        Me.CO_lMessage.Size = New System.Drawing.Size(414, 260)
        Me.CO_lMessage.TabIndex = 3
        Me.CO_lMessage.Text = ""
        '
        'CO_btnYes
        '
        Me.CO_btnYes.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnYes.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnYes.Location = New System.Drawing.Point(0, 2)
        Me.CO_btnYes.Name = "CO_btnYes"
        Me.CO_btnYes.Size = New System.Drawing.Size(89, 26)
        Me.CO_btnYes.TabIndex = 0
        Me.CO_btnYes.Text = "Yes"
        Me.CO_btnYes.UseVisualStyleBackColor = True
        '
        'CO_btnNo
        '
        Me.CO_btnNo.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnNo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CO_btnNo.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnNo.Location = New System.Drawing.Point(96, 2)
        Me.CO_btnNo.Name = "CO_btnNo"
        Me.CO_btnNo.Size = New System.Drawing.Size(89, 26)
        Me.CO_btnNo.TabIndex = 1
        Me.CO_btnNo.Text = "No"
        Me.CO_btnNo.UseVisualStyleBackColor = True
        '
        'CO_btnCancel
        '
        Me.CO_btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnCancel.Enabled = False
        Me.CO_btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.CO_btnCancel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnCancel.Location = New System.Drawing.Point(192, 2)
        Me.CO_btnCancel.Name = "CO_btnCancel"
        Me.CO_btnCancel.Size = New System.Drawing.Size(89, 26)
        Me.CO_btnCancel.TabIndex = 2
        Me.CO_btnCancel.Text = "Cancel"
        Me.CO_btnCancel.UseVisualStyleBackColor = True
        '
        'CO_StatusStrip1
        '
        Me.CO_StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_tsslVersionNo})
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 355)
        Me.CO_StatusStrip1.Name = "StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(433, 23)
        Me.CO_StatusStrip1.TabIndex = 11
        Me.CO_StatusStrip1.Text = "StatusStrip1"
        '
        'CO_tsslVersionNo
        '
        Me.CO_tsslVersionNo.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.CO_tsslVersionNo.Name = "CO_tsslVersionNo"
        Me.CO_tsslVersionNo.Size = New System.Drawing.Size(0, 18)
        Me.CO_tsslVersionNo.Text = "Version"
        '
        'CO_Label1
        '
        Me.CO_Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_Label1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label1.Location = New System.Drawing.Point(11, 356)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(100, 18)
        Me.CO_Label1.TabIndex = 13
        Me.CO_Label1.Text = "Re-Authentication"
        Me.CO_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CO_txtPassword
        '
        Me.CO_txtPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_txtPassword.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtPassword.Location = New System.Drawing.Point(114, 355)
        Me.CO_txtPassword.Name = "CO_txtPassword"
        Me.CO_txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.CO_txtPassword.Size = New System.Drawing.Size(86, 20)
        Me.CO_txtPassword.TabIndex = 0
        '
        'CO_btnCopytoClipboard
        '
        Me.CO_btnCopytoClipboard.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_btnCopytoClipboard.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnCopytoClipboard.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnCopytoClipboard.Location = New System.Drawing.Point(205, 353)
        Me.CO_btnCopytoClipboard.Name = "CO_btnCopytoClipboard"
        Me.CO_btnCopytoClipboard.Size = New System.Drawing.Size(133, 23)
        Me.CO_btnCopytoClipboard.TabIndex = 4
        Me.CO_btnCopytoClipboard.Text = "Copy To Clipboard"
        Me.CO_btnCopytoClipboard.UseVisualStyleBackColor = True
        '
        'CO_lHeader
        '
        Me.CO_lHeader.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lHeader.Location = New System.Drawing.Point(11, 42)
        Me.CO_lHeader.Name = "CO_lHeader"
        Me.CO_lHeader.Size = New System.Drawing.Size(405, 45)
        Me.CO_lHeader.TabIndex = 17
        Me.CO_lHeader.Text = "Header"
        '
        'CO_picLine
        '
        Me.CO_picLine.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_picLine.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CO_picLine.Location = New System.Drawing.Point(7, 42)
        Me.CO_picLine.Name = "CO_picLine"
        Me.CO_picLine.Size = New System.Drawing.Size(409, 5)
        Me.CO_picLine.TabIndex = 25
        Me.CO_picLine.TabStop = False
        '
        'CO_pnlColor
        '
        Me.CO_pnlColor.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_pnlColor.Location = New System.Drawing.Point(7, 47)
        Me.CO_pnlColor.Name = "CO_pnlColor"
        Me.CO_pnlColor.Size = New System.Drawing.Size(409, 8)
        Me.CO_pnlColor.TabIndex = 35
        Me.CO_pnlColor.Visible = False
        '
        'CO_PictureBox1
        '
        Me.CO_PictureBox1.BackgroundImage = CType(resources.GetObject("CO_PictureBox1.BackgroundImage"), System.Drawing.Image)
        Me.CO_PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.CO_PictureBox1.ErrorImage = Nothing
        Me.CO_PictureBox1.InitialImage = Nothing
        Me.CO_PictureBox1.Location = New System.Drawing.Point(8, 2)
        Me.CO_PictureBox1.Name = "CO_PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(408, 38)
        Me.CO_PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.CO_PictureBox1.TabIndex = 38
        Me.CO_PictureBox1.TabStop = False
        '
        'CO_pnlButtons
        '
        Me.CO_pnlButtons.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_pnlButtons.BackColor = System.Drawing.Color.Transparent
        Me.CO_pnlButtons.Controls.Add(Me.CO_btnYes)
        Me.CO_pnlButtons.Controls.Add(Me.CO_btnNo)
        Me.CO_pnlButtons.Controls.Add(Me.CO_btnCancel)
        Me.CO_pnlButtons.Location = New System.Drawing.Point(167, 325)
        Me.CO_pnlButtons.Name = "CO_pnlButtons"
        Me.CO_pnlButtons.Size = New System.Drawing.Size(281, 26)
        Me.CO_pnlButtons.TabIndex = 39
        '
        'CO_lblOverMsg
        '
        Me.CO_lblOverMsg.Location = New System.Drawing.Point(-200, 0)
        Me.CO_lblOverMsg.Name = "CO_lblOverMsg"
        Me.CO_lblOverMsg.Size = New System.Drawing.Size(110, 18)
        Me.CO_lblOverMsg.TabIndex = 40
        '
        'CO_LinkVelveTia
        '
        Me.CO_LinkVelveTia.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CO_LinkVelveTia.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.CO_LinkVelveTia.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_LinkVelveTia.LinkColor = System.Drawing.Color.Black
        Me.CO_LinkVelveTia.Location = New System.Drawing.Point(147, 397)
        Me.CO_LinkVelveTia.Name = "CO_LinkVelveTia"
        Me.CO_LinkVelveTia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CO_LinkVelveTia.Size = New System.Drawing.Size(147, 18)
        Me.CO_LinkVelveTia.TabIndex = 41
        Me.CO_LinkVelveTia.TabStop = True
        Me.CO_LinkVelveTia.Text = "www.VelveTia.example"
        Me.CO_LinkVelveTia.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(17, Byte), Integer), CType(CType(21, Byte), Integer), CType(CType(250, Byte), Integer))
        '
        'CO_txtInputMessage
        '
        Me.CO_txtInputMessage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_txtInputMessage.Location = New System.Drawing.Point(241, 383)
        Me.CO_txtInputMessage.Multiline = True
        Me.CO_txtInputMessage.Name = "CO_txtInputMessage"
        Me.CO_txtInputMessage.Size = New System.Drawing.Size(141, 34)
        Me.CO_txtInputMessage.TabIndex = 42
        Me.CO_txtInputMessage.Visible = False
        '
        'CO_advTitaniumGP_frmInputMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(433, 378)
        Me.Controls.Add(Me.CO_txtInputMessage)
        Me.Controls.Add(Me.CO_lMessage)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_txtPassword)
        Me.Controls.Add(Me.CO_btnCopytoClipboard)
        Me.Controls.Add(Me.CO_lHeader)
        Me.Controls.Add(Me.CO_picLine)
        Me.Controls.Add(Me.CO_pnlColor)
        Me.Controls.Add(Me.CO_PictureBox1)
        Me.Controls.Add(Me.CO_pnlButtons)
        Me.Controls.Add(Me.CO_lblOverMsg)
        Me.Controls.Add(Me.CO_LinkVelveTia)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CO_advTitaniumGP_frmInputMessage"
        Me.Text = "www.VelveTia.example"
        Me.CO_StatusStrip1.ResumeLayout(False)
        Me.CO_StatusStrip1.PerformLayout()
        CType(Me.CO_picLine, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_pnlButtons.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_lMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents CO_btnYes As System.Windows.Forms.Button
    Friend WithEvents CO_btnNo As System.Windows.Forms.Button
    Friend WithEvents CO_btnCancel As System.Windows.Forms.Button
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_tsslVersionNo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnCopytoClipboard As System.Windows.Forms.Button
    Friend WithEvents CO_lHeader As System.Windows.Forms.Label
    Friend WithEvents CO_picLine As System.Windows.Forms.PictureBox
    Friend WithEvents CO_pnlColor As System.Windows.Forms.Panel
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_pnlButtons As System.Windows.Forms.Panel
    Friend WithEvents CO_lblOverMsg As System.Windows.Forms.Label
    Friend WithEvents CO_LinkVelveTia As LinkLabel
    Friend WithEvents CO_txtInputMessage As TextBox
End Class
End Namespace
