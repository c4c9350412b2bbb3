Namespace A
Partial Class CO_advTitaniumGP_frmGrid
    Inherits Microsoft.Dexterity.Shell.DexUIForm


    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(A.CO_advTitaniumGP_frmGrid))
        Me.CO_dGrid = New System.Windows.Forms.DataGridView
        Me.CO_lblESC = New System.Windows.Forms.Label
        Me.CO_Panel1 = New System.Windows.Forms.Panel
        Me.CO_tghight = New System.Windows.Forms.TextBox
        Me.CO_tgWidth = New System.Windows.Forms.TextBox
        Me.CO_tAero = New System.Windows.Forms.TextBox
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_tOSVersion = New System.Windows.Forms.TextBox
        Me.CO_twWidth = New System.Windows.Forms.TextBox
        Me.CO_tWHeight = New System.Windows.Forms.TextBox
        Me.CO_tWLeft = New System.Windows.Forms.TextBox
        Me.CO_twTop = New System.Windows.Forms.TextBox
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_Button1 = New System.Windows.Forms.Button
        Me.CO_tRight = New System.Windows.Forms.TextBox
        Me.CO_tLeft = New System.Windows.Forms.TextBox
        Me.CO_tBottom = New System.Windows.Forms.TextBox
        Me.CO_tTop = New System.Windows.Forms.TextBox
        Me.CO_tGrid = New System.Windows.Forms.Button
        Me.CO_btnClose = New System.Windows.Forms.Button
        CType(Me.CO_dGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CO_Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CO_dGrid
        '
        Me.CO_dGrid.AllowDrop = True
        Me.CO_dGrid.AllowUserToAddRows = False
        Me.CO_dGrid.AllowUserToDeleteRows = False
        Me.CO_dGrid.AllowUserToResizeRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CInt(resources.GetObject("DataGridViewCellStyle1.BackColor")), CInt(resources.GetObject("DataGridViewCellStyle1.BackColor1")), CInt(resources.GetObject("DataGridViewCellStyle1.BackColor2")))
        Me.CO_dGrid.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.CO_dGrid.Anchor = CType(CInt(resources.GetObject("CO_dGrid.Anchor")), System.Windows.Forms.AnchorStyles)
        Me.CO_dGrid.BorderStyle = CType(CInt(resources.GetObject("CO_dGrid.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_dGrid.CellBorderStyle = CType(CInt(resources.GetObject("CO_dGrid.CellBorderStyle")), System.Windows.Forms.DataGridViewCellBorderStyle)
        Me.CO_dGrid.ColumnHeadersBorderStyle = CType(CInt(resources.GetObject("CO_dGrid.ColumnHeadersBorderStyle")), System.Windows.Forms.DataGridViewHeaderBorderStyle)
        DataGridViewCellStyle2.Alignment = CType(CInt(resources.GetObject("DataGridViewCellStyle2.Alignment")), System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.Color.FromArgb(CInt(resources.GetObject("DataGridViewCellStyle2.BackColor")), CInt(resources.GetObject("DataGridViewCellStyle2.BackColor1")), CInt(resources.GetObject("DataGridViewCellStyle2.BackColor2")))
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(resources.GetObject("DataGridViewCellStyle2.Font"), Single), CType(CInt(resources.GetObject("DataGridViewCellStyle2.Font1")), System.Drawing.FontStyle), CType(CInt(resources.GetObject("DataGridViewCellStyle2.Font2")), System.Drawing.GraphicsUnit), CType(resources.GetObject("DataGridViewCellStyle2.Font3"), Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(CInt(resources.GetObject("DataGridViewCellStyle2.WrapMode")), System.Windows.Forms.DataGridViewTriState)
        Me.CO_dGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.CO_dGrid.ColumnHeadersHeightSizeMode = CType(CInt(resources.GetObject("CO_dGrid.ColumnHeadersHeightSizeMode")), System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.CO_dGrid.EnableHeadersVisualStyles = resources.GetObject("CO_dGrid.EnableHeadersVisualStyles")
        Me.CO_dGrid.Location = CType(resources.GetObject("CO_dGrid.Location"), System.Drawing.Point)
        Me.CO_dGrid.Name = "CO_dGrid"
        Me.CO_dGrid.ReadOnly = True
        Me.CO_dGrid.RowHeadersBorderStyle = CType(CInt(resources.GetObject("CO_dGrid.RowHeadersBorderStyle")), System.Windows.Forms.DataGridViewHeaderBorderStyle)
        Me.CO_dGrid.RowHeadersVisible = resources.GetObject("CO_dGrid.RowHeadersVisible")
        Me.CO_dGrid.RowTemplate.Height = CType(resources.GetObject("CO_dGrid.RowTemplate.Height"), Integer)
        Me.CO_dGrid.Size = CType(resources.GetObject("CO_dGrid.Size"), System.Drawing.Size)
        Me.CO_dGrid.TabIndex = CType(resources.GetObject("CO_dGrid.TabIndex"), Integer)
        '
        'CO_lblESC
        '
        Me.CO_lblESC.BackColor = System.Drawing.SystemColors.Control
        Me.CO_lblESC.BorderStyle = CType(CInt(resources.GetObject("CO_lblESC.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_lblESC.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(resources.GetObject("CO_lblESC.Font"), Single), CType(CInt(resources.GetObject("CO_lblESC.Font1")), System.Drawing.FontStyle), CType(CInt(resources.GetObject("CO_lblESC.Font2")), System.Drawing.GraphicsUnit), CType(resources.GetObject("CO_lblESC.Font3"), Byte))
        Me.CO_lblESC.ForeColor = System.Drawing.Color.DodgerBlue
        Me.CO_lblESC.Location = CType(resources.GetObject("CO_lblESC.Location"), System.Drawing.Point)
        Me.CO_lblESC.Name = "CO_lblESC"
        Me.CO_lblESC.Size = CType(resources.GetObject("CO_lblESC.Size"), System.Drawing.Size)
        Me.CO_lblESC.TabIndex = CType(resources.GetObject("CO_lblESC.TabIndex"), Integer)
        Me.CO_lblESC.Text = resources.GetString("CO_lblESC.Text")
        Me.CO_lblESC.TextAlign = CType(CInt(resources.GetObject("CO_lblESC.TextAlign")), System.Drawing.ContentAlignment)
        '
        'CO_Panel1
        '
        Me.CO_Panel1.Controls.Add(Me.CO_tghight)
        Me.CO_Panel1.Controls.Add(Me.CO_tgWidth)
        Me.CO_Panel1.Controls.Add(Me.CO_tAero)
        Me.CO_Panel1.Controls.Add(Me.CO_Label2)
        Me.CO_Panel1.Controls.Add(Me.CO_tOSVersion)
        Me.CO_Panel1.Controls.Add(Me.CO_twWidth)
        Me.CO_Panel1.Controls.Add(Me.CO_tWHeight)
        Me.CO_Panel1.Controls.Add(Me.CO_tWLeft)
        Me.CO_Panel1.Controls.Add(Me.CO_twTop)
        Me.CO_Panel1.Controls.Add(Me.CO_Label1)
        Me.CO_Panel1.Controls.Add(Me.CO_Button1)
        Me.CO_Panel1.Controls.Add(Me.CO_tRight)
        Me.CO_Panel1.Controls.Add(Me.CO_tLeft)
        Me.CO_Panel1.Controls.Add(Me.CO_tBottom)
        Me.CO_Panel1.Controls.Add(Me.CO_tTop)
        Me.CO_Panel1.Controls.Add(Me.CO_tGrid)
        Me.CO_Panel1.Location = CType(resources.GetObject("CO_Panel1.Location"), System.Drawing.Point)
        Me.CO_Panel1.Name = "CO_Panel1"
        Me.CO_Panel1.Size = CType(resources.GetObject("CO_Panel1.Size"), System.Drawing.Size)
        Me.CO_Panel1.TabIndex = CType(resources.GetObject("CO_Panel1.TabIndex"), Integer)
        Me.CO_Panel1.Visible = resources.GetObject("CO_Panel1.Visible")
        '
        'CO_tghight
        '
        Me.CO_tghight.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tghight.BorderStyle = CType(CInt(resources.GetObject("CO_tghight.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tghight.Location = CType(resources.GetObject("CO_tghight.Location"), System.Drawing.Point)
        Me.CO_tghight.Name = "CO_tghight"
        Me.CO_tghight.Size = CType(resources.GetObject("CO_tghight.Size"), System.Drawing.Size)
        Me.CO_tghight.TabIndex = CType(resources.GetObject("CO_tghight.TabIndex"), Integer)
        '
        'CO_tgWidth
        '
        Me.CO_tgWidth.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tgWidth.BorderStyle = CType(CInt(resources.GetObject("CO_tgWidth.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tgWidth.Location = CType(resources.GetObject("CO_tgWidth.Location"), System.Drawing.Point)
        Me.CO_tgWidth.Name = "CO_tgWidth"
        Me.CO_tgWidth.Size = CType(resources.GetObject("CO_tgWidth.Size"), System.Drawing.Size)
        Me.CO_tgWidth.TabIndex = CType(resources.GetObject("CO_tgWidth.TabIndex"), Integer)
        '
        'CO_tAero
        '
        Me.CO_tAero.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tAero.BorderStyle = CType(CInt(resources.GetObject("CO_tAero.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tAero.Location = CType(resources.GetObject("CO_tAero.Location"), System.Drawing.Point)
        Me.CO_tAero.Name = "CO_tAero"
        Me.CO_tAero.Size = CType(resources.GetObject("CO_tAero.Size"), System.Drawing.Size)
        Me.CO_tAero.TabIndex = CType(resources.GetObject("CO_tAero.TabIndex"), Integer)
        '
        'CO_Label2
        '
        Me.CO_Label2.FlatStyle = CType(CInt(resources.GetObject("CO_Label2.FlatStyle")), System.Windows.Forms.FlatStyle)
        Me.CO_Label2.Location = CType(resources.GetObject("CO_Label2.Location"), System.Drawing.Point)
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Size = CType(resources.GetObject("CO_Label2.Size"), System.Drawing.Size)
        Me.CO_Label2.TabIndex = CType(resources.GetObject("CO_Label2.TabIndex"), Integer)
        Me.CO_Label2.Text = resources.GetString("CO_Label2.Text")
        '
        'CO_tOSVersion
        '
        Me.CO_tOSVersion.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tOSVersion.BorderStyle = CType(CInt(resources.GetObject("CO_tOSVersion.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tOSVersion.Location = CType(resources.GetObject("CO_tOSVersion.Location"), System.Drawing.Point)
        Me.CO_tOSVersion.Name = "CO_tOSVersion"
        Me.CO_tOSVersion.Size = CType(resources.GetObject("CO_tOSVersion.Size"), System.Drawing.Size)
        Me.CO_tOSVersion.TabIndex = CType(resources.GetObject("CO_tOSVersion.TabIndex"), Integer)
        '
        'CO_twWidth
        '
        Me.CO_twWidth.BackColor = System.Drawing.SystemColors.Window
        Me.CO_twWidth.BorderStyle = CType(CInt(resources.GetObject("CO_twWidth.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_twWidth.Location = CType(resources.GetObject("CO_twWidth.Location"), System.Drawing.Point)
        Me.CO_twWidth.Name = "CO_twWidth"
        Me.CO_twWidth.Size = CType(resources.GetObject("CO_twWidth.Size"), System.Drawing.Size)
        Me.CO_twWidth.TabIndex = CType(resources.GetObject("CO_twWidth.TabIndex"), Integer)
        '
        'CO_tWHeight
        '
        Me.CO_tWHeight.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tWHeight.BorderStyle = CType(CInt(resources.GetObject("CO_tWHeight.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tWHeight.Location = CType(resources.GetObject("CO_tWHeight.Location"), System.Drawing.Point)
        Me.CO_tWHeight.Name = "CO_tWHeight"
        Me.CO_tWHeight.Size = CType(resources.GetObject("CO_tWHeight.Size"), System.Drawing.Size)
        Me.CO_tWHeight.TabIndex = CType(resources.GetObject("CO_tWHeight.TabIndex"), Integer)
        '
        'CO_tWLeft
        '
        Me.CO_tWLeft.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tWLeft.BorderStyle = CType(CInt(resources.GetObject("CO_tWLeft.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tWLeft.Location = CType(resources.GetObject("CO_tWLeft.Location"), System.Drawing.Point)
        Me.CO_tWLeft.Name = "CO_tWLeft"
        Me.CO_tWLeft.Size = CType(resources.GetObject("CO_tWLeft.Size"), System.Drawing.Size)
        Me.CO_tWLeft.TabIndex = CType(resources.GetObject("CO_tWLeft.TabIndex"), Integer)
        '
        'CO_twTop
        '
        Me.CO_twTop.BackColor = System.Drawing.SystemColors.Window
        Me.CO_twTop.BorderStyle = CType(CInt(resources.GetObject("CO_twTop.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_twTop.Location = CType(resources.GetObject("CO_twTop.Location"), System.Drawing.Point)
        Me.CO_twTop.Name = "CO_twTop"
        Me.CO_twTop.Size = CType(resources.GetObject("CO_twTop.Size"), System.Drawing.Size)
        Me.CO_twTop.TabIndex = CType(resources.GetObject("CO_twTop.TabIndex"), Integer)
        '
        'CO_Label1
        '
        Me.CO_Label1.FlatStyle = CType(CInt(resources.GetObject("CO_Label1.FlatStyle")), System.Windows.Forms.FlatStyle)
        Me.CO_Label1.Location = CType(resources.GetObject("CO_Label1.Location"), System.Drawing.Point)
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Size = CType(resources.GetObject("CO_Label1.Size"), System.Drawing.Size)
        Me.CO_Label1.TabIndex = CType(resources.GetObject("CO_Label1.TabIndex"), Integer)
        Me.CO_Label1.Text = resources.GetString("CO_Label1.Text")
        '
        'CO_Button1
        '
        Me.CO_Button1.BackColor = System.Drawing.SystemColors.Control
        Me.CO_Button1.FlatStyle = CType(CInt(resources.GetObject("CO_Button1.FlatStyle")), System.Windows.Forms.FlatStyle)
        Me.CO_Button1.Location = CType(resources.GetObject("CO_Button1.Location"), System.Drawing.Point)
        Me.CO_Button1.Name = "CO_Button1"
        Me.CO_Button1.Size = CType(resources.GetObject("CO_Button1.Size"), System.Drawing.Size)
        Me.CO_Button1.TabIndex = CType(resources.GetObject("CO_Button1.TabIndex"), Integer)
        Me.CO_Button1.Text = resources.GetString("CO_Button1.Text")
        Me.CO_Button1.UseVisualStyleBackColor = resources.GetObject("CO_Button1.UseVisualStyleBackColor")
        '
        'CO_tRight
        '
        Me.CO_tRight.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tRight.BorderStyle = CType(CInt(resources.GetObject("CO_tRight.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tRight.Location = CType(resources.GetObject("CO_tRight.Location"), System.Drawing.Point)
        Me.CO_tRight.Name = "CO_tRight"
        Me.CO_tRight.Size = CType(resources.GetObject("CO_tRight.Size"), System.Drawing.Size)
        Me.CO_tRight.TabIndex = CType(resources.GetObject("CO_tRight.TabIndex"), Integer)
        '
        'CO_tLeft
        '
        Me.CO_tLeft.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tLeft.BorderStyle = CType(CInt(resources.GetObject("CO_tLeft.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tLeft.Location = CType(resources.GetObject("CO_tLeft.Location"), System.Drawing.Point)
        Me.CO_tLeft.Name = "CO_tLeft"
        Me.CO_tLeft.Size = CType(resources.GetObject("CO_tLeft.Size"), System.Drawing.Size)
        Me.CO_tLeft.TabIndex = CType(resources.GetObject("CO_tLeft.TabIndex"), Integer)
        '
        'CO_tBottom
        '
        Me.CO_tBottom.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tBottom.BorderStyle = CType(CInt(resources.GetObject("CO_tBottom.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tBottom.Location = CType(resources.GetObject("CO_tBottom.Location"), System.Drawing.Point)
        Me.CO_tBottom.Name = "CO_tBottom"
        Me.CO_tBottom.Size = CType(resources.GetObject("CO_tBottom.Size"), System.Drawing.Size)
        Me.CO_tBottom.TabIndex = CType(resources.GetObject("CO_tBottom.TabIndex"), Integer)
        '
        'CO_tTop
        '
        Me.CO_tTop.BackColor = System.Drawing.SystemColors.Window
        Me.CO_tTop.BorderStyle = CType(CInt(resources.GetObject("CO_tTop.BorderStyle")), System.Windows.Forms.BorderStyle)
        Me.CO_tTop.Location = CType(resources.GetObject("CO_tTop.Location"), System.Drawing.Point)
        Me.CO_tTop.Name = "CO_tTop"
        Me.CO_tTop.Size = CType(resources.GetObject("CO_tTop.Size"), System.Drawing.Size)
        Me.CO_tTop.TabIndex = CType(resources.GetObject("CO_tTop.TabIndex"), Integer)
        '
        'CO_tGrid
        '
        Me.CO_tGrid.BackColor = System.Drawing.SystemColors.Control
        Me.CO_tGrid.FlatStyle = CType(CInt(resources.GetObject("CO_tGrid.FlatStyle")), System.Windows.Forms.FlatStyle)
        Me.CO_tGrid.Location = CType(resources.GetObject("CO_tGrid.Location"), System.Drawing.Point)
        Me.CO_tGrid.Name = "CO_tGrid"
        Me.CO_tGrid.Size = CType(resources.GetObject("CO_tGrid.Size"), System.Drawing.Size)
        Me.CO_tGrid.TabIndex = CType(resources.GetObject("CO_tGrid.TabIndex"), Integer)
        Me.CO_tGrid.Text = resources.GetString("CO_tGrid.Text")
        Me.CO_tGrid.UseVisualStyleBackColor = resources.GetObject("CO_tGrid.UseVisualStyleBackColor")
        '
        'CO_btnClose
        '
        Me.CO_btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.CO_btnClose.Font = New System.Drawing.Font("Microsoft Sans Serif", CType(resources.GetObject("CO_btnClose.Font"), Single), CType(CInt(resources.GetObject("CO_btnClose.Font1")), System.Drawing.FontStyle), CType(CInt(resources.GetObject("CO_btnClose.Font2")), System.Drawing.GraphicsUnit), CType(resources.GetObject("CO_btnClose.Font3"), Byte))
        Me.CO_btnClose.Location = CType(resources.GetObject("CO_btnClose.Location"), System.Drawing.Point)
        Me.CO_btnClose.Name = "CO_btnClose"
        Me.CO_btnClose.Size = CType(resources.GetObject("CO_btnClose.Size"), System.Drawing.Size)
        Me.CO_btnClose.TabIndex = CType(resources.GetObject("CO_btnClose.TabIndex"), Integer)
        Me.CO_btnClose.Text = resources.GetString("CO_btnClose.Text")
        Me.CO_btnClose.UseVisualStyleBackColor = resources.GetObject("CO_btnClose.UseVisualStyleBackColor")
        '
        'CO_advTitaniumGP_frmGrid
        '
        Me.AutoScaleDimensions = CType(resources.GetObject("resource"), System.Drawing.SizeF)
        Me.AutoScaleMode = CType(CInt(resources.GetObject("CO_advTitaniumGP_frmGrid.AutoScaleMode")), System.Windows.Forms.AutoScaleMode)
        Me.dexDefaultColorsProvider.SetAutoSetDexColors(Me, True)
        Me.ClientSize = CType(resources.GetObject("CO_advTitaniumGP_frmGrid.ClientSize"), System.Drawing.Size)
        Me.ControlArea = resources.GetObject("CO_advTitaniumGP_frmGrid.ControlArea")
        Me.Controls.Add(Me.CO_btnClose)
        Me.Controls.Add(Me.CO_Panel1)
        Me.Controls.Add(Me.CO_lblESC)
        Me.Controls.Add(Me.CO_dGrid)
        Me.FormBorderStyle = CType(CInt(resources.GetObject("CO_advTitaniumGP_frmGrid.FormBorderStyle")), System.Windows.Forms.FormBorderStyle)
        Me.Icon = CType(resources.GetObject("CO_advTitaniumGP_frmGrid.Icon"), System.Drawing.Icon)
        Me.Location = CType(resources.GetObject("CO_advTitaniumGP_frmGrid.Location"), System.Drawing.Point)
        Me.Name = "CO_advTitaniumGP_frmGrid"
        Me.StatusArea = resources.GetObject("CO_advTitaniumGP_frmGrid.StatusArea")
        Me.Text = resources.GetString("CO_advTitaniumGP_frmGrid.Text")
        CType(Me.CO_dGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CO_Panel1.ResumeLayout(resources.GetObject("CO_Panel1.ResumeLayout"))
        Me.CO_Panel1.PerformLayout()
        Me.ResumeLayout(resources.GetObject("resource1"))

    End Sub

End Class
End Namespace
