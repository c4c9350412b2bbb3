Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmAddressCheckConfig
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
        Dim CO_resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmAddressCheckConfig))
        Me.CO_txtUserID = New System.Windows.Forms.TextBox()
        Me.CO_txtAccountKey = New System.Windows.Forms.TextBox()
        Me.CO_txtURL = New System.Windows.Forms.TextBox()
        Me.CO_Label1 = New System.Windows.Forms.Label()
        Me.CO_Label2 = New System.Windows.Forms.Label()
        Me.CO_Label3 = New System.Windows.Forms.Label()
        Me.CO_btnSave = New System.Windows.Forms.Button()
        Me.CO_lnkService = New System.Windows.Forms.LinkLabel()
        Me.CO_Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtUserID
        '
        Me.CO_txtUserID.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtUserID.Location = New System.Drawing.Point(74, 147)
        Me.CO_txtUserID.Name = "txtUserID"
        Me.CO_txtUserID.Size = New System.Drawing.Size(337, 20)
        Me.CO_txtUserID.TabIndex = 1008
        Me.CO_txtUserID.Text = "AccountKey"
        '
        'txtAccountKey
        '
        Me.CO_txtAccountKey.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtAccountKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtAccountKey.Location = New System.Drawing.Point(74, 199)
        Me.CO_txtAccountKey.Name = "txtAccountKey"
        Me.CO_txtAccountKey.Size = New System.Drawing.Size(337, 20)
        Me.CO_txtAccountKey.TabIndex = 1009
        '
        'txtURL
        '
        Me.CO_txtURL.BackColor = System.Drawing.SystemColors.Window
        Me.CO_txtURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.CO_txtURL.Location = New System.Drawing.Point(74, 93)
        Me.CO_txtURL.Name = "txtURL"
        Me.CO_txtURL.Size = New System.Drawing.Size(337, 20)
        Me.CO_txtURL.TabIndex = 1010
        Me.CO_txtURL.Text = "URL"
        '
        'Label1
        '
        Me.CO_Label1.Location = New System.Drawing.Point(11, 96)
        Me.CO_Label1.Name = "Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(60, 19)
        Me.CO_Label1.TabIndex = 1011
        Me.CO_Label1.Text = "URL:"
        '
        'Label2
        '
        Me.CO_Label2.Location = New System.Drawing.Point(11, 150)
        Me.CO_Label2.Name = "Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(60, 17)
        Me.CO_Label2.TabIndex = 1012
        Me.CO_Label2.Text = "User ID:"
        '
        'Label3
        '
        Me.CO_Label3.Location = New System.Drawing.Point(11, 202)
        Me.CO_Label3.Name = "Label3"
        Me.CO_Label3.Size = New System.Drawing.Size(60, 18)
        Me.CO_Label3.TabIndex = 1013
        Me.CO_Label3.Text = "SAU:"
        '
        'btnSave
        '
        Me.CO_btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnSave.Location = New System.Drawing.Point(194, 313)
        Me.CO_btnSave.Name = "btnSave"
        Me.CO_btnSave.Size = New System.Drawing.Size(77, 30)
        Me.CO_btnSave.TabIndex = 1014
        Me.CO_btnSave.Text = "Save"
        Me.CO_btnSave.UseVisualStyleBackColor = True
        '
        'lnkService
        '
        Me.CO_lnkService.Location = New System.Drawing.Point(103, 250)
        Me.CO_lnkService.Name = "lnkService"
        Me.CO_lnkService.Size = New System.Drawing.Size(140, 18)
        Me.CO_lnkService.TabIndex = 1016
        Me.CO_lnkService.TabStop = True
        Me.CO_lnkService.Text = "Cloud Service Provider"
        '
        'Label4
        '
        Me.CO_Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 28.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label4.Location = New System.Drawing.Point(11, 9)
        Me.CO_Label4.Name = "Label4"
        Me.CO_Label4.Size = New System.Drawing.Size(400, 75)
        Me.CO_Label4.TabIndex = 1017
        Me.CO_Label4.Text = "Address Verification"
        '
        'CO_advTitaniumGP_frmAddressCheckConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 366)
        Me.Controls.Add(Me.CO_Label4)
        Me.Controls.Add(Me.CO_lnkService)
        Me.Controls.Add(Me.CO_btnSave)
        Me.Controls.Add(Me.CO_Label3)
        Me.Controls.Add(Me.CO_Label2)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_txtURL)
        Me.Controls.Add(Me.CO_txtAccountKey)
        Me.Controls.Add(Me.CO_txtUserID)
        Me.Icon = CType(CO_resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "advTitaniumGP_frmAddressCheckConfig"
        Me.Text = " Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtAccountKey As System.Windows.Forms.TextBox
    Friend WithEvents CO_txtURL As System.Windows.Forms.TextBox
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_btnSave As System.Windows.Forms.Button
    Friend WithEvents CO_lnkService As System.Windows.Forms.LinkLabel
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
End Class
End Namespace
