Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmMessage
    Inherits Microsoft.Dexterity.Shell.DexUIForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmMessage))
        Me.CO_btnOK = New System.Windows.Forms.Button
        Me.CO_btnCancel = New System.Windows.Forms.Button
        Me.CO_lHeader = New System.Windows.Forms.Label
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CO_btnCopytoClipboard = New System.Windows.Forms.Button
        Me.CO_EventLog1 = New System.Diagnostics.EventLog
        Me.CO_lMessage = New System.Windows.Forms.RichTextBox
        Me.CO_pnlColor = New System.Windows.Forms.Panel
        Me.CO_picLine = New System.Windows.Forms.PictureBox
        Me.CO_LinkVelveTia = New System.Windows.Forms.LinkLabel
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CO_tsslVersionNo = New System.Windows.Forms.ToolStripStatusLabel
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.toolTip = New System.Windows.Forms.ToolTip
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_picLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.CO_btnOK.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnOK, Microsoft.Dexterity.Shell.DexButtonType.None)
        Me.CO_btnOK.FlatAppearance.BorderSize = 0
        Me.CO_btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnOK.Image = CO_advTitaniumGP_My_Resources_Resources.tab_action_forward
        Me.CO_btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnOK.Location = New System.Drawing.Point(524, 338)
        Me.CO_btnOK.Name = "CO_btnOK"
        Me.CO_btnOK.Size = New System.Drawing.Size(100, 32)
        Me.CO_btnOK.TabIndex = 1
        Me.CO_btnOK.Text = "Close"
        Me.CO_btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.CO_btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnCancel, Microsoft.Dexterity.Shell.DexButtonType.None)
        Me.CO_btnCancel.FlatAppearance.BorderSize = 0
        Me.CO_btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnCancel.Image = CO_advTitaniumGP_My_Resources_Resources.Toolbar_Delete
        Me.CO_btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnCancel.Location = New System.Drawing.Point(74, 47)
        Me.CO_btnCancel.Name = "CO_btnCancel"
        Me.CO_btnCancel.Size = New System.Drawing.Size(100, 32)
        Me.CO_btnCancel.TabIndex = 2
        Me.CO_btnCancel.Text = "Cancel"
        Me.CO_btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_btnCancel.UseVisualStyleBackColor = False
        Me.CO_btnCancel.Visible = False
        '
        'lHeader
        '
        Me.CO_lHeader.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lHeader.Location = New System.Drawing.Point(89, 12)
        Me.CO_lHeader.Name = "CO_lHeader"
        Me.CO_lHeader.Size = New System.Drawing.Size(527, 19)
        Me.CO_lHeader.TabIndex = 3
        Me.CO_lHeader.Text = "Header Message goes here..."
        '
        'PictureBox1
        '
        Me.CO_PictureBox1.Image = CO_advTitaniumGP_My_Resources_Resources.Green_64
        Me.CO_PictureBox1.Location = New System.Drawing.Point(16, 12)
        Me.CO_PictureBox1.Name = "CO_PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(64, 64)
        Me.CO_PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CO_PictureBox1.TabIndex = 2
        Me.CO_PictureBox1.TabStop = False
        '
        'btnCopytoClipboard
        '
        Me.CO_btnCopytoClipboard.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnCopytoClipboard.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnCopytoClipboard.Image = CType(resources.GetObject("CO_btnCopytoClipboard.Image"), System.Drawing.Image)
        Me.CO_btnCopytoClipboard.Location = New System.Drawing.Point(31, 338)
        Me.CO_btnCopytoClipboard.Name = "CO_btnCopytoClipboard"
        Me.CO_btnCopytoClipboard.Size = New System.Drawing.Size(249, 32)
        Me.CO_btnCopytoClipboard.TabIndex = 2
        Me.CO_btnCopytoClipboard.Text = "Copy to Clipboard"
        Me.CO_btnCopytoClipboard.UseVisualStyleBackColor = True
        '
        'EventLog1
        '
        Me.CO_EventLog1.SynchronizingObject = Me
        '
        'lMessage
        '
        Me.CO_lMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_lMessage.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.CO_lMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_lMessage.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lMessage.Location = New System.Drawing.Point(31, 91)
        Me.CO_lMessage.Name = "CO_lMessage"
        Me.CO_lMessage.ReadOnly = True
        Me.CO_lMessage.Size = New System.Drawing.Size(593, 228)
        Me.CO_lMessage.TabIndex = 4
        Me.CO_lMessage.Text = ""
        '
        'pnlColor
        '
        Me.CO_pnlColor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_pnlColor.Location = New System.Drawing.Point(8, 95)
        Me.CO_pnlColor.Name = "CO_pnlColor"
        Me.CO_pnlColor.Size = New System.Drawing.Size(15, 206)
        Me.CO_pnlColor.TabIndex = 5
        '
        'picLine
        '
        Me.CO_picLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_picLine.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.CO_picLine.Location = New System.Drawing.Point(12, 82)
        Me.CO_picLine.Name = "CO_picLine"
        Me.CO_picLine.Size = New System.Drawing.Size(2, 221)
        Me.CO_picLine.TabIndex = 4
        Me.CO_picLine.TabStop = False
        '
        'LinkVelveTia
        '
        Me.CO_LinkVelveTia.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(125, Byte), Integer), CType(CType(181, Byte), Integer), CType(CType(113, Byte), Integer))
        Me.CO_LinkVelveTia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_LinkVelveTia.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_LinkVelveTia.LinkColor = System.Drawing.Color.Black
        Me.CO_LinkVelveTia.Location = New System.Drawing.Point(31, 319)
        Me.CO_LinkVelveTia.Name = "CO_LinkVelveTia"
        Me.CO_LinkVelveTia.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CO_LinkVelveTia.Size = New System.Drawing.Size(147, 18)
        Me.CO_LinkVelveTia.TabIndex = 3
        Me.CO_LinkVelveTia.TabStop = True
        Me.CO_LinkVelveTia.Text = "®Fabrikam"
        Me.toolTip.SetToolTip(Me.CO_LinkVelveTia, "The trademarked name of Fabrikam Systems.")
        Me.CO_LinkVelveTia.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(111, Byte), Integer), CType(CType(155, Byte), Integer), CType(CType(93, Byte), Integer))
        '
        'StatusStrip1
        '
        Me.CO_StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CO_tsslVersionNo})
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 394)
        Me.CO_StatusStrip1.Name = "CO_StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(636, 22)
        Me.CO_StatusStrip1.TabIndex = 6
        Me.CO_StatusStrip1.Text = "StatusStrip1"
        '
        'tsslVersionNo
        '
        Me.CO_tsslVersionNo.Font = New System.Drawing.Font("Verdana", 6.75!)
        Me.CO_tsslVersionNo.Name = "CO_tsslVersionNo"
        Me.CO_tsslVersionNo.Size = New System.Drawing.Size(54, 17)
        Me.CO_tsslVersionNo.Text = "Version"
        '
        'Label1
        '
        Me.CO_Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CO_Label1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.CO_Label1.Location = New System.Drawing.Point(31, 381)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(128, 12)
        Me.CO_Label1.TabIndex = 7
        Me.CO_Label1.Text = "Solution Architecture:"
        Me.CO_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(5.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.dexDefaultColorsProvider.SetAutoSetDexColors(Me, True)
        Me.ClientSize = New System.Drawing.Size(636, 416)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_LinkVelveTia)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_picLine)
        Me.Controls.Add(Me.CO_pnlColor)
        Me.Controls.Add(Me.CO_lMessage)
        Me.Controls.Add(Me.CO_btnCopytoClipboard)
        Me.Controls.Add(Me.CO_PictureBox1)
        Me.Controls.Add(Me.CO_lHeader)
        Me.Controls.Add(Me.CO_btnCancel)
        Me.Controls.Add(Me.CO_btnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(18, 82)
        Me.Name = "frmMessage"
        Me.Text = "advTitaniumGP Notification Form"
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_picLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_StatusStrip1.ResumeLayout(False)
        Me.CO_StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CO_btnOK As System.Windows.Forms.Button
    Friend WithEvents CO_btnCancel As System.Windows.Forms.Button
    Friend WithEvents CO_lHeader As System.Windows.Forms.Label
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnCopytoClipboard As System.Windows.Forms.Button
    Friend WithEvents CO_EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents CO_lMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents CO_pnlColor As System.Windows.Forms.Panel
    Friend WithEvents CO_picLine As System.Windows.Forms.PictureBox
    Friend WithEvents CO_LinkVelveTia As System.Windows.Forms.LinkLabel
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_tsslVersionNo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents toolTip As System.Windows.Forms.ToolTip
End Class
End Namespace
