Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ServiceSettingsForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ServiceSettingsForm))
        Me.txtUserID = New System.Windows.Forms.TextBox
        Me.txtAccountKey = New System.Windows.Forms.TextBox
        Me.txtURL = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.lnkService = New System.Windows.Forms.LinkLabel
        Me.Label4 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtUserID
        '
        Me.txtUserID.BackColor = System.Drawing.SystemColors.Window
        Me.txtUserID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtUserID.Location = New System.Drawing.Point(124, 47)
        Me.txtUserID.Name = "txtUserID"
        Me.txtUserID.Size = New System.Drawing.Size(100, 13)
        Me.txtUserID.TabIndex = 0
        Me.txtUserID.Text = "admin"
        '
        'txtAccountKey
        '
        Me.txtAccountKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccountKey.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtAccountKey.Location = New System.Drawing.Point(124, 73)
        Me.txtAccountKey.Name = "txtAccountKey"
        Me.txtAccountKey.Size = New System.Drawing.Size(323, 13)
        Me.txtAccountKey.TabIndex = 1
        '
        'txtURL
        '
        Me.txtURL.BackColor = System.Drawing.SystemColors.Window
        Me.txtURL.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtURL.Location = New System.Drawing.Point(25, 123)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(422, 13)
        Me.txtURL.TabIndex = 2
        Me.txtURL.Text = "http://service.example/WebServices/TitaniumGPService.asmx"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(23, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "User ID"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(23, 76)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(68, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Account Key"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(23, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(188, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Titanium GP Service URL"
        '
        'btnSave
        '
        Me.btnSave.BackColor = System.Drawing.SystemColors.Control
        Me.btnSave.Location = New System.Drawing.Point(372, 44)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Salva"
        Me.btnSave.UseVisualStyleBackColor = False
        '
        'lnkService
        '
        Me.lnkService.Location = New System.Drawing.Point(23, 158)
        Me.lnkService.Name = "lnkService"
        Me.lnkService.Size = New System.Drawing.Size(425, 13)
        Me.lnkService.TabIndex = 7
        Me.lnkService.TabStop = True
        Me.lnkService.Text = "http://service.example/WebServices/TitaniumGPService.asmx"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 7)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(431, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Parametri di Connessione a TitaniuGP Service"
        '
        'frmCustom
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(472, 191)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lnkService)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtURL)
        Me.Controls.Add(Me.txtAccountKey)
        Me.Controls.Add(Me.txtUserID)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "frmCustom"
        Me.Text = "Titanium Global Parameters"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtUserID As System.Windows.Forms.TextBox
    Friend WithEvents txtAccountKey As System.Windows.Forms.TextBox
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lnkService As System.Windows.Forms.LinkLabel
    Friend WithEvents Label4 As System.Windows.Forms.Label
End Class
End Namespace
