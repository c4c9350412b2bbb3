Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmAbout
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso CO_components IsNot Nothing Then
            CO_components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private CO_components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmAbout))
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_Button1 = New System.Windows.Forms.Button
        Me.CO_rtAboutMsg = New System.Windows.Forms.RichTextBox
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CO_btnLoadLog = New System.Windows.Forms.Button
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_Label1
        '
        Me.CO_Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_Label1.BackColor = System.Drawing.SystemColors.Window
        Me.CO_Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label1.Location = New System.Drawing.Point(8, 8)
        Me.CO_Label1.Name = "Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(356, 24)
        Me.CO_Label1.TabIndex = 0
        Me.CO_Label1.Text = "Advanced Titanium GP"
        Me.CO_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_Button1
        '
        Me.CO_Button1.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_Button1, Microsoft.Dexterity.Shell.DexButtonType.ToolbarWithSeparator)
        Me.CO_Button1.FlatAppearance.BorderSize = 0
        Me.CO_Button1.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_Button1.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_Button1.Image = Global.My.Resources.Resources.Toolbar_Save
        Me.CO_Button1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_Button1.Location = New System.Drawing.Point(376, 8)
        Me.CO_Button1.Name = "CO_Button1"
        Me.CO_Button1.Size = New System.Drawing.Size(72, 24)
        Me.CO_Button1.TabIndex = 1
        Me.CO_Button1.Text = "&Close"
        Me.CO_Button1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_Button1.UseVisualStyleBackColor = False
        '
        'rtAboutMsg
        '
        Me.CO_rtAboutMsg.Anchor = CType((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_rtAboutMsg.BackColor = System.Drawing.SystemColors.Window
        Me.CO_rtAboutMsg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CO_rtAboutMsg.Location = New System.Drawing.Point(8, 200)
        Me.CO_rtAboutMsg.Name = "rtAboutMsg"
        Me.CO_rtAboutMsg.ReadOnly = True
        Me.CO_rtAboutMsg.Size = New System.Drawing.Size(440, 232)
        Me.CO_rtAboutMsg.TabIndex = 2
        Me.CO_rtAboutMsg.Text = ""
        '
        'PictureBox1
        '
        Me.CO_PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_PictureBox1.BackColor = System.Drawing.SystemColors.Window
        Me.CO_PictureBox1.BackgroundImage = Global.My.Resources.Resources.AboutBox
        Me.CO_PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CO_PictureBox1.InitialImage = Global.My.Resources.Resources.AboutBox
        Me.CO_PictureBox1.Location = New System.Drawing.Point(8, 40)
        Me.CO_PictureBox1.Name = "PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(440, 152)
        Me.CO_PictureBox1.TabIndex = 3
        Me.CO_PictureBox1.TabStop = False
        '
        'btnLoadLog
        '
        Me.CO_btnLoadLog.BackColor = System.Drawing.Color.Transparent
        Me.CO_btnLoadLog.FlatAppearance.BorderSize = 0
        Me.CO_btnLoadLog.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnLoadLog.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnLoadLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnLoadLog.Image = Global.My.Resources.Resources.Window_NotePresent
        Me.CO_btnLoadLog.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnLoadLog.Location = New System.Drawing.Point(112, 168)
        Me.CO_btnLoadLog.Name = "btnLoadLog"
        Me.CO_btnLoadLog.Size = New System.Drawing.Size(232, 24)
        Me.CO_btnLoadLog.TabIndex = 4
        Me.CO_btnLoadLog.Text = "Load Titanium GP Extensive log File..."
        Me.CO_btnLoadLog.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_btnLoadLog.UseVisualStyleBackColor = False
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.ClientSize = New System.Drawing.Size(456, 440)
        Me.Controls.Add(Me.CO_btnLoadLog)
        Me.Controls.Add(Me.CO_PictureBox1)
        Me.Controls.Add(Me.CO_rtAboutMsg)
        Me.Controls.Add(Me.CO_Button1)
        Me.Controls.Add(Me.CO_Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "CO_advTitaniumGP_frmAbout"
        Me.Text = "About Titanium GP"
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Button1 As System.Windows.Forms.Button
    Friend WithEvents CO_rtAboutMsg As System.Windows.Forms.RichTextBox
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnLoadLog As System.Windows.Forms.Button

End Class
End Namespace
