Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmDebug
    Inherits System.Windows.Forms.Form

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
        Dim CO_resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmDebug))
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.CO_MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.CO_txtDebugResults = New System.Windows.Forms.TextBox
        Me.CO_btnOk = New System.Windows.Forms.Button
        Me.CO_btnSendToTitaniumGP = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'CO_StatusStrip1
        '
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 238)
        Me.CO_StatusStrip1.Name = "CO_StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(292, 22)
        Me.CO_StatusStrip1.TabIndex = 3
        Me.CO_StatusStrip1.Text = "CO_StatusStrip1"
        '
        'CO_MenuStrip1
        '
        Me.CO_MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.CO_MenuStrip1.Name = "CO_MenuStrip1"
        Me.CO_MenuStrip1.Size = New System.Drawing.Size(292, 24)
        Me.CO_MenuStrip1.TabIndex = 2
        Me.CO_MenuStrip1.Text = "CO_MenuStrip1"
        '
        'CO_txtDebugResults
        '
        Me.CO_txtDebugResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_txtDebugResults.Location = New System.Drawing.Point(0, 0)
        Me.CO_txtDebugResults.Multiline = True
        Me.CO_txtDebugResults.Name = "CO_txtDebugResults"
        Me.CO_txtDebugResults.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.CO_txtDebugResults.Size = New System.Drawing.Size(292, 238)
        Me.CO_txtDebugResults.TabIndex = 4
        '
        'CO_btnOk
        '
        Me.CO_btnOk.Location = New System.Drawing.Point(90, 0)
        Me.CO_btnOk.Name = "CO_btnOk"
        Me.CO_btnOk.Size = New System.Drawing.Size(84, 23)
        Me.CO_btnOk.TabIndex = 5
        Me.CO_btnOk.Text = "Close"
        Me.CO_btnOk.UseVisualStyleBackColor = True
        '
        'CO_btnSendToTitaniumGP
        '
        Me.CO_btnSendToTitaniumGP.Location = New System.Drawing.Point(0, 0)
        Me.CO_btnSendToTitaniumGP.Name = "CO_btnSendToTitaniumGP"
        Me.CO_btnSendToTitaniumGP.Size = New System.Drawing.Size(84, 23)
        Me.CO_btnSendToTitaniumGP.TabIndex = 6
        Me.CO_btnSendToTitaniumGP.Text = "Send"
        Me.CO_btnSendToTitaniumGP.UseVisualStyleBackColor = True
        '
        'CO_advTitaniumGP_frmDebug
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(292, 260)
        Me.Controls.Add(Me.CO_btnSendToTitaniumGP)
        Me.Controls.Add(Me.CO_btnOk)
        Me.Controls.Add(Me.CO_txtDebugResults)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_MenuStrip1)
        Me.Icon = CType(CO_resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.CO_MenuStrip1
        Me.Name = "CO_advTitaniumGP_frmDebug"
        Me.Text = "Debug Details"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents CO_MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents CO_txtDebugResults As System.Windows.Forms.TextBox
    Friend WithEvents CO_btnOk As System.Windows.Forms.Button
    Friend WithEvents CO_btnSendToTitaniumGP As System.Windows.Forms.Button
End Class
End Namespace
