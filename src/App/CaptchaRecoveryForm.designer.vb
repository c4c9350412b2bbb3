Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CaptchaRecoveryForm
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CaptchaRecoveryForm))
        Me.picTitaniumGPLogo = New System.Windows.Forms.PictureBox
        Me.linkForgotPassword = New System.Windows.Forms.LinkLabel
        Me.btnEmailPassword = New System.Windows.Forms.Button
        Me.txtCode = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.picCaptcha = New System.Windows.Forms.PictureBox
        Me.btnReloadCaptcha = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblVersion = New System.Windows.Forms.Label
        CType(Me.picTitaniumGPLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCaptcha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picTitaniumGPLogo
        '
        Me.picTitaniumGPLogo.Image = Global.App.ImageResources.AboutBox
        Me.picTitaniumGPLogo.Location = New System.Drawing.Point(0, -1)
        Me.picTitaniumGPLogo.Name = "picTitaniumGPLogo"
        Me.picTitaniumGPLogo.Size = New System.Drawing.Size(68, 17)
        Me.picTitaniumGPLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picTitaniumGPLogo.TabIndex = 2
        Me.picTitaniumGPLogo.TabStop = False
        '
        'linkForgotPassword
        '
        Me.linkForgotPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.linkForgotPassword.Font = New System.Drawing.Font("Arial", 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.linkForgotPassword.Location = New System.Drawing.Point(38, -1)
        Me.linkForgotPassword.Name = "linkForgotPassword"
        Me.linkForgotPassword.Size = New System.Drawing.Size(358, 19)
        Me.linkForgotPassword.TabIndex = 3
        Me.linkForgotPassword.TabStop = True
        Me.linkForgotPassword.Text = ">>Forgot your Password? click here!<<"
        Me.linkForgotPassword.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.linkForgotPassword.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'btnEmailPassword
        '
        Me.btnEmailPassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnEmailPassword.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmailPassword.Location = New System.Drawing.Point(298, 45)
        Me.btnEmailPassword.Name = "btnEmailPassword"
        Me.btnEmailPassword.Size = New System.Drawing.Size(86, 52)
        Me.btnEmailPassword.TabIndex = 6
        Me.btnEmailPassword.Text = "Email Password"
        Me.btnEmailPassword.UseVisualStyleBackColor = True
        '
        'txtCode
        '
        Me.txtCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCode.Location = New System.Drawing.Point(298, 23)
        Me.txtCode.Name = "txtCode"
        Me.txtCode.Size = New System.Drawing.Size(86, 20)
        Me.txtCode.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label2.Location = New System.Drawing.Point(181, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(121, 21)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Security Code"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'picCaptcha
        '
        Me.picCaptcha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.picCaptcha.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.picCaptcha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCaptcha.Location = New System.Drawing.Point(175, 44)
        Me.picCaptcha.Name = "picCaptcha"
        Me.picCaptcha.Size = New System.Drawing.Size(117, 53)
        Me.picCaptcha.TabIndex = 9
        Me.picCaptcha.TabStop = False
        '
        'btnReloadCaptcha
        '
        Me.btnReloadCaptcha.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnReloadCaptcha.Image = Global.App.ImageResources.tab_action_refresh_blue
        Me.btnReloadCaptcha.Location = New System.Drawing.Point(151, 44)
        Me.btnReloadCaptcha.Name = "btnReloadCaptcha"
        Me.btnReloadCaptcha.Size = New System.Drawing.Size(24, 25)
        Me.btnReloadCaptcha.TabIndex = 10
        Me.btnReloadCaptcha.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Arial", 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblVersion.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.lblVersion.Location = New System.Drawing.Point(72, 1)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(100, 17)
        Me.lblVersion.TabIndex = 11
        Me.lblVersion.Text = "0.0.00.0"
        '
        'CaptchaRecoveryForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(396, 111)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnReloadCaptcha)
        Me.Controls.Add(Me.picCaptcha)
        Me.Controls.Add(Me.txtCode)
        Me.Controls.Add(Me.btnEmailPassword)
        Me.Controls.Add(Me.picTitaniumGPLogo)
        Me.Controls.Add(Me.linkForgotPassword)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CaptchaRecoveryForm"
        Me.Text = "Titanium GP Password"
        CType(Me.picTitaniumGPLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCaptcha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picTitaniumGPLogo As System.Windows.Forms.PictureBox
    Friend WithEvents linkForgotPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents btnEmailPassword As System.Windows.Forms.Button
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picCaptcha As System.Windows.Forms.PictureBox
    Friend WithEvents btnReloadCaptcha As System.Windows.Forms.Button
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents lblVersion As System.Windows.Forms.Label
End Class
End Namespace
