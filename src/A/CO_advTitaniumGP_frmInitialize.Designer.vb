Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmInitialize
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private CO_components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Try
        Me.CO_components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmInitialize))
        Me.CO_picTitaniumGPLogo = New System.Windows.Forms.PictureBox()
        Me.CO_linkForgotPassword = New System.Windows.Forms.LinkLabel()
        Me.CO_btnEmailPassword = New System.Windows.Forms.Button()
        Me.CO_txtCode = New System.Windows.Forms.TextBox()
        Me.CO_Label2 = New System.Windows.Forms.Label()
        Me.CO_picCaptcha = New System.Windows.Forms.PictureBox()
        Me.CO_btnReloadCaptcha = New System.Windows.Forms.Button()
        Me.CO_Timer1 = New System.Windows.Forms.Timer(Me.CO_components)
        Me.CO_lblVersion = New System.Windows.Forms.Label()
        CType(Me.CO_picTitaniumGPLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_picCaptcha, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CO_picTitaniumGPLogo
        '
        Me.CO_picTitaniumGPLogo.Image = Global.My.Resources.Resources.AboutBox
        Me.CO_picTitaniumGPLogo.Location = New System.Drawing.Point(8, 16)
        Me.CO_picTitaniumGPLogo.Name = "CO_picTitaniumGPLogo"
        Me.CO_picTitaniumGPLogo.Size = New System.Drawing.Size(352, 120)
        Me.CO_picTitaniumGPLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.CO_picTitaniumGPLogo.TabIndex = 2
        Me.CO_picTitaniumGPLogo.TabStop = False
        '
        'CO_linkForgotPassword
        '
        Me.CO_linkForgotPassword.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_linkForgotPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_linkForgotPassword.Location = New System.Drawing.Point(16, 144)
        Me.CO_linkForgotPassword.Name = "CO_linkForgotPassword"
        Me.CO_linkForgotPassword.Size = New System.Drawing.Size(336, 40)
        Me.CO_linkForgotPassword.TabIndex = 4
        Me.CO_linkForgotPassword.TabStop = True
        Me.CO_linkForgotPassword.Text = "Forgot password?"
        Me.CO_linkForgotPassword.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CO_linkForgotPassword.VisitedLinkColor = System.Drawing.Color.Blue
        '
        'CO_btnEmailPassword
        '
        Me.CO_btnEmailPassword.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_btnEmailPassword.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnEmailPassword.Location = New System.Drawing.Point(120, 392)
        Me.CO_btnEmailPassword.Name = "CO_btnEmailPassword"
        Me.CO_btnEmailPassword.Size = New System.Drawing.Size(88, 32)
        Me.CO_btnEmailPassword.TabIndex = 5
        Me.CO_btnEmailPassword.Text = "Email"
        Me.CO_btnEmailPassword.UseVisualStyleBackColor = True
        '
        'CO_txtCode
        '
        Me.CO_txtCode.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_txtCode.Location = New System.Drawing.Point(120, 224)
        Me.CO_txtCode.Name = "CO_txtCode"
        Me.CO_txtCode.Size = New System.Drawing.Size(88, 20)
        Me.CO_txtCode.TabIndex = 6
        '
        'CO_Label2
        '
        Me.CO_Label2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_Label2.BackColor = System.Drawing.Color.Transparent
        Me.CO_Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label2.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.CO_Label2.Location = New System.Drawing.Point(8, 184)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(352, 32)
        Me.CO_Label2.TabIndex = 7
        Me.CO_Label2.Text = "Validation code"
        Me.CO_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CO_picCaptcha
        '
        Me.CO_picCaptcha.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_picCaptcha.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.CO_picCaptcha.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_picCaptcha.Location = New System.Drawing.Point(80, 256)
        Me.CO_picCaptcha.Name = "CO_picCaptcha"
        Me.CO_picCaptcha.Size = New System.Drawing.Size(168, 72)
        Me.CO_picCaptcha.TabIndex = 8
        Me.CO_picCaptcha.TabStop = False
        '
        'CO_btnReloadCaptcha
        '
        Me.CO_btnReloadCaptcha.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.CO_btnReloadCaptcha.Image = Global.My.Resources.Resources.tab_action_refresh_blue
        Me.CO_btnReloadCaptcha.Location = New System.Drawing.Point(208, 224)
        Me.CO_btnReloadCaptcha.Name = "CO_btnReloadCaptcha"
        Me.CO_btnReloadCaptcha.Size = New System.Drawing.Size(40, 24)
        Me.CO_btnReloadCaptcha.TabIndex = 9
        Me.CO_btnReloadCaptcha.UseVisualStyleBackColor = True
        '
        'CO_Timer1
        '
        '
        'CO_lblVersion
        '
        Me.CO_lblVersion.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_lblVersion.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.CO_lblVersion.Location = New System.Drawing.Point(56, 512)
        Me.CO_lblVersion.Name = "CO_lblVersion"
        Me.CO_lblVersion.Size = New System.Drawing.Size(152, 32)
        Me.CO_lblVersion.TabIndex = 19
        Me.CO_lblVersion.Text = "a.b.c.d"
        '
        'CO_advTitaniumGP_frmInitialize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(368, 539)
        Me.ControlBox = True
        Me.Controls.Add(Me.CO_lblVersion)
        Me.Controls.Add(Me.CO_btnReloadCaptcha)
        Me.Controls.Add(Me.CO_picCaptcha)
        Me.Controls.Add(Me.CO_txtCode)
        Me.Controls.Add(Me.CO_btnEmailPassword)
        Me.Controls.Add(Me.CO_picTitaniumGPLogo)
        Me.Controls.Add(Me.CO_linkForgotPassword)
        Me.Controls.Add(Me.CO_Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "CO_advTitaniumGP_frmInitialize"
        Me.Text = "Titanium GP"
        CType(Me.CO_picTitaniumGPLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_picCaptcha, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
        Catch
            Throw
        End Try
    End Sub
    Friend WithEvents CO_picTitaniumGPLogo As System.Windows.Forms.PictureBox
    Friend WithEvents CO_linkForgotPassword As System.Windows.Forms.LinkLabel
    Friend WithEvents CO_btnEmailPassword As System.Windows.Forms.Button
    Friend WithEvents CO_txtCode As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_picCaptcha As System.Windows.Forms.PictureBox
    Friend WithEvents CO_btnReloadCaptcha As System.Windows.Forms.Button
    Friend WithEvents CO_Timer1 As System.Windows.Forms.Timer
    Friend WithEvents CO_lblVersion As Label
End Class
End Namespace
