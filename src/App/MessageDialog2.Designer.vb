Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MessageDialog2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MessageDialog2))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lHeader = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnCopytoClipboard = New System.Windows.Forms.Button()
        Me.EventLog1 = New System.Diagnostics.EventLog()
        Me.lMessage = New System.Windows.Forms.RichTextBox()
        Me.pnlColor = New System.Windows.Forms.Panel()
        Me.picLine = New System.Windows.Forms.PictureBox()
        Me.LinkVelveTia = New System.Windows.Forms.LinkLabel()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslVersionNo = New System.Windows.Forms.ToolStripStatusLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLine, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.FlatAppearance.BorderSize = 0
        Me.btnOK.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnOK.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOK.Image = ImageResources.tab_action_forward
        Me.btnOK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOK.Location = New System.Drawing.Point(12, -1)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(60, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "&OK"
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Image = ImageResources.Toolbar_Delete
        Me.btnCancel.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCancel.Location = New System.Drawing.Point(78, -1)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(71, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "&Close"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.UseVisualStyleBackColor = False
        Me.btnCancel.Visible = False
        '
        'lHeader
        '
        Me.lHeader.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lHeader.Location = New System.Drawing.Point(69, 31)
        Me.lHeader.Name = "lHeader"
        Me.lHeader.Size = New System.Drawing.Size(471, 55)
        Me.lHeader.TabIndex = 4
        Me.lHeader.Text = "Processing Journal Entries . . ."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = ImageResources.Green_64
        Me.PictureBox1.Location = New System.Drawing.Point(12, 31)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(51, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 5
        Me.PictureBox1.TabStop = False
        '
        'btnCopytoClipboard
        '
        Me.btnCopytoClipboard.BackColor = System.Drawing.SystemColors.Control
        Me.btnCopytoClipboard.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCopytoClipboard.Image = CType(resources.GetObject("btnCopytoClipboard.Image"), System.Drawing.Image)
        Me.btnCopytoClipboard.Location = New System.Drawing.Point(32, 257)
        Me.btnCopytoClipboard.Name = "btnCopytoClipboard"
        Me.btnCopytoClipboard.Size = New System.Drawing.Size(75, 23)
        Me.btnCopytoClipboard.TabIndex = 6
        Me.btnCopytoClipboard.Text = "Copy"
        Me.btnCopytoClipboard.UseVisualStyleBackColor = False
        '
        'EventLog1
        '
        Me.EventLog1.SynchronizingObject = Me
        '
        'lMessage
        '
        Me.lMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lMessage.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.lMessage.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.lMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lMessage.Location = New System.Drawing.Point(78, 89)
        Me.lMessage.Name = "lMessage"
        Me.lMessage.ReadOnly = True
        Me.lMessage.Size = New System.Drawing.Size(462, 226)
        Me.lMessage.TabIndex = 7
        Me.lMessage.Text = ""
        '
        'pnlColor
        '
        Me.pnlColor.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlColor.Location = New System.Drawing.Point(12, 85)
        Me.pnlColor.Name = "pnlColor"
        Me.pnlColor.Size = New System.Drawing.Size(14, 230)
        Me.pnlColor.TabIndex = 8
        '
        'picLine
        '
        Me.picLine.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.picLine.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.picLine.Location = New System.Drawing.Point(65, 86)
        Me.picLine.Name = "picLine"
        Me.picLine.Size = New System.Drawing.Size(1, 218)
        Me.picLine.TabIndex = 10
        Me.picLine.TabStop = False
        '
        'LinkVelveTia
        '
        Me.LinkVelveTia.ActiveLinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LinkVelveTia.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkVelveTia.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkVelveTia.LinkColor = System.Drawing.Color.Black
        Me.LinkVelveTia.Location = New System.Drawing.Point(433, 325)
        Me.LinkVelveTia.Name = "LinkVelveTia"
        Me.LinkVelveTia.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.LinkVelveTia.Size = New System.Drawing.Size(98, 14)
        Me.LinkVelveTia.TabIndex = 11
        Me.LinkVelveTia.TabStop = True
        Me.LinkVelveTia.Text = "VelveTia"
        Me.LinkVelveTia.VisitedLinkColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslVersionNo})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 322)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(550, 22)
        Me.StatusStrip1.TabIndex = 12
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslVersionNo
        '
        Me.tsslVersionNo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.tsslVersionNo.Name = "tsslVersionNo"
        Me.tsslVersionNo.Size = New System.Drawing.Size(212, 17)
        Me.tsslVersionNo.Text = "Please use PgDn and PgUp to browse"
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label1.Location = New System.Drawing.Point(166, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(379, 13)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "Please use PgDn and PgUp  to browse"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ShowMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(550, 344)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkVelveTia)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.picLine)
        Me.Controls.Add(Me.pnlColor)
        Me.Controls.Add(Me.lMessage)
        Me.Controls.Add(Me.btnCopytoClipboard)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lHeader)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "ShowMessage"
        Me.Text = "Message"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.EventLog1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLine, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lHeader As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnCopytoClipboard As System.Windows.Forms.Button
    Friend WithEvents EventLog1 As System.Diagnostics.EventLog
    Friend WithEvents lMessage As System.Windows.Forms.RichTextBox
    Friend WithEvents pnlColor As System.Windows.Forms.Panel
    Friend WithEvents picLine As System.Windows.Forms.PictureBox
    Friend WithEvents LinkVelveTia As System.Windows.Forms.LinkLabel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents tsslVersionNo As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
End Namespace
