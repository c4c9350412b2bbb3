Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmTemplate
    Inherits Microsoft.Dexterity.Shell.DexUIForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmTemplate))
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_btnNo = New System.Windows.Forms.Button
        Me.CO_btnYes = New System.Windows.Forms.Button
        Me.CO_rbRegular = New System.Windows.Forms.RadioButton
        Me.CO_rbExtended = New System.Windows.Forms.RadioButton
        Me.CO_chkMultiDocument = New System.Windows.Forms.CheckBox
        Me.CO_rbUpdate = New System.Windows.Forms.RadioButton
        Me.CO_chkAATemplate = New System.Windows.Forms.CheckBox
        Me.CO_chkExchangeRate = New System.Windows.Forms.CheckBox
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.CO_PictureBox1.Image = CO_advTitaniumGP_My_Resources_Resources.ExcelTEmplate
        Me.CO_PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.CO_PictureBox1.Name = "PictureBox1"
        Me.CO_PictureBox1.Size = New System.Drawing.Size(154, 171)
        Me.CO_PictureBox1.TabIndex = 0
        Me.CO_PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.CO_Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_Label1.Location = New System.Drawing.Point(172, 12)
        Me.CO_Label1.Name = "Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(247, 79)
        Me.CO_Label1.TabIndex = 1
        Me.CO_Label1.Text = "Do You Want To Create A Template For  Titanium GP?"
        '
        'btnNo
        '
        Me.CO_btnNo.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnNo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnNo.Location = New System.Drawing.Point(332, 222)
        Me.CO_btnNo.Name = "btnNo"
        Me.CO_btnNo.Size = New System.Drawing.Size(72, 26)
        Me.CO_btnNo.TabIndex = 2
        Me.CO_btnNo.Text = "&No"
        Me.CO_btnNo.UseVisualStyleBackColor = False
        '
        'btnYes
        '
        Me.CO_btnYes.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnYes.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CO_btnYes.Location = New System.Drawing.Point(84, 222)
        Me.CO_btnYes.Name = "btnYes"
        Me.CO_btnYes.Size = New System.Drawing.Size(72, 26)
        Me.CO_btnYes.TabIndex = 3
        Me.CO_btnYes.Text = "&Yes"
        Me.CO_btnYes.UseVisualStyleBackColor = False
        '
        'rbRegular
        '
        Me.CO_rbRegular.AutoSize = True
        Me.CO_rbRegular.Checked = True
        Me.CO_rbRegular.Location = New System.Drawing.Point(174, 96)
        Me.CO_rbRegular.Name = "rbRegular"
        Me.CO_rbRegular.Size = New System.Drawing.Size(160, 21)
        Me.CO_rbRegular.TabIndex = 4
        Me.CO_rbRegular.TabStop = True
        Me.CO_rbRegular.Text = "Regular Template"
        Me.CO_rbRegular.UseVisualStyleBackColor = True
        '
        'rbExtended
        '
        Me.CO_rbExtended.AutoSize = True
        Me.CO_rbExtended.Location = New System.Drawing.Point(174, 121)
        Me.CO_rbExtended.Name = "rbExtended"
        Me.CO_rbExtended.Size = New System.Drawing.Size(180, 21)
        Me.CO_rbExtended.TabIndex = 5
        Me.CO_rbExtended.Text = "Extended Template"
        Me.CO_rbExtended.UseVisualStyleBackColor = True
        '
        'chkMultiDocument
        '
        Me.CO_chkMultiDocument.AutoSize = True
        Me.CO_chkMultiDocument.Location = New System.Drawing.Point(301, 172)
        Me.CO_chkMultiDocument.Name = "chkMultiDocument"
        Me.CO_chkMultiDocument.Size = New System.Drawing.Size(107, 21)
        Me.CO_chkMultiDocument.TabIndex = 7
        Me.CO_chkMultiDocument.Text = "MultiDocument"
        Me.CO_chkMultiDocument.UseVisualStyleBackColor = True
        '
        'rbUpdate
        '
        Me.CO_rbUpdate.AutoSize = True
        Me.CO_rbUpdate.Location = New System.Drawing.Point(301, 120)
        Me.CO_rbUpdate.Name = "rbUpdate"
        Me.CO_rbUpdate.Size = New System.Drawing.Size(170, 21)
        Me.CO_rbUpdate.TabIndex = 6
        Me.CO_rbUpdate.Text = "Update Template"
        Me.CO_rbUpdate.UseVisualStyleBackColor = True
        '
        'chkAATemplate
        '
        Me.CO_chkAATemplate.AutoSize = True
        Me.CO_chkAATemplate.Enabled = False
        Me.CO_chkAATemplate.Location = New System.Drawing.Point(174, 148)
        Me.CO_chkAATemplate.Name = "chkAATemplate"
        Me.CO_chkAATemplate.Size = New System.Drawing.Size(123, 21)
        Me.CO_chkAATemplate.TabIndex = 8
        Me.CO_chkAATemplate.Text = "AA Template"
        Me.CO_chkAATemplate.UseVisualStyleBackColor = True
        '
        'chkExchangeRate
        '
        Me.CO_chkExchangeRate.AutoSize = True
        Me.CO_chkExchangeRate.Enabled = False
        Me.CO_chkExchangeRate.Location = New System.Drawing.Point(301, 148)
        Me.CO_chkExchangeRate.Name = "chkExchangeRate"
        Me.CO_chkExchangeRate.Size = New System.Drawing.Size(132, 21)
        Me.CO_chkExchangeRate.TabIndex = 9
        Me.CO_chkExchangeRate.Text = "Exchange Rate"
        Me.CO_chkExchangeRate.UseVisualStyleBackColor = True
        '
        'CO_advTitaniumGP_frmTemplate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(467, 262)
        Me.Controls.Add(Me.CO_chkExchangeRate)
        Me.Controls.Add(Me.CO_chkAATemplate)
        Me.Controls.Add(Me.CO_rbUpdate)
        Me.Controls.Add(Me.CO_chkMultiDocument)
        Me.Controls.Add(Me.CO_rbExtended)
        Me.Controls.Add(Me.CO_rbRegular)
        Me.Controls.Add(Me.CO_btnYes)
        Me.Controls.Add(Me.CO_btnNo)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(-8640, -8640)
        Me.Name = "CO_advTitaniumGP_frmTemplate"
        Me.Text = "Template Selection"
        CType(Me.CO_PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CO_PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_btnNo As System.Windows.Forms.Button
    Friend WithEvents CO_btnYes As System.Windows.Forms.Button
    Friend WithEvents CO_rbRegular As System.Windows.Forms.RadioButton
    Friend WithEvents CO_rbExtended As System.Windows.Forms.RadioButton
    Friend WithEvents CO_chkMultiDocument As System.Windows.Forms.CheckBox
    Friend WithEvents CO_rbUpdate As System.Windows.Forms.RadioButton
    Friend WithEvents CO_chkAATemplate As System.Windows.Forms.CheckBox
    Friend WithEvents CO_chkExchangeRate As System.Windows.Forms.CheckBox
End Class
End Namespace
