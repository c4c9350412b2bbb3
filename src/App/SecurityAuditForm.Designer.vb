Namespace App
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SecurityAuditForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If components IsNot Nothing Then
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SecurityAuditForm))
        Me.cmbProcess = New System.Windows.Forms.ComboBox
        Me.IGAutoFilterManager1 = New TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
        Me.IGrid1 = New TenTec.Windows.iGridLib.iGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.txtValue1 = New System.Windows.Forms.TextBox
        Me.txtValue2 = New System.Windows.Forms.TextBox
        Me.cmbPossibleValues = New System.Windows.Forms.ComboBox
        Me.dtFrom = New System.Windows.Forms.DateTimePicker
        Me.dtTo = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btn_Process = New System.Windows.Forms.ToolStripButton
        Me.tsb_ExportToExcel = New System.Windows.Forms.ToolStripButton
        Me.tsb_Resize = New System.Windows.Forms.ToolStripButton
        Me.tdb_Print = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.lblProcessDescription = New System.Windows.Forms.ToolStripLabel
        Me.lblInstructions = New System.Windows.Forms.Label
        Me.btnSafe1 = New System.Windows.Forms.Button
        Me.btnSafe2 = New System.Windows.Forms.Button
        Me.btnSafe3 = New System.Windows.Forms.Button
        Me.IGridDet = New TenTec.Windows.iGridLib.iGrid
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StatusStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.IGridDet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbProcess
        '
        Me.cmbProcess.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbProcess.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbProcess.FormattingEnabled = True
        Me.cmbProcess.IntegralHeight = False
        Me.cmbProcess.ItemHeight = 15
        Me.cmbProcess.Location = New System.Drawing.Point(101, 97)
        Me.cmbProcess.MaxDropDownItems = 15
        Me.cmbProcess.Name = "cmbProcess"
        Me.cmbProcess.Size = New System.Drawing.Size(523, 23)
        Me.cmbProcess.TabIndex = 0
        '
        'IGAutoFilterManager1
        '
        Me.IGAutoFilterManager1.Grid = Me.IGrid1
        '
        'IGrid1
        '
        Me.IGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrid1.BackColorEvenRows = System.Drawing.SystemColors.InactiveBorder
        Me.IGrid1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.IGrid1.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGrid1.GroupBox.Visible = True
        Me.IGrid1.Location = New System.Drawing.Point(3, 203)
        Me.IGrid1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.IGrid1.Name = "IGrid1"
        Me.IGrid1.ReadOnly = True
        Me.IGrid1.Size = New System.Drawing.Size(907, 279)
        Me.IGrid1.TabIndex = 4
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label1.Location = New System.Drawing.Point(101, 77)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 17)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Process"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 487)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(916, 22)
        Me.StatusStrip1.TabIndex = 10
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(25, 17)
        Me.ToolStripStatusLabel1.Text = "****"
        '
        'txtValue1
        '
        Me.txtValue1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.txtValue1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue1.Location = New System.Drawing.Point(101, 156)
        Me.txtValue1.Name = "txtValue1"
        Me.txtValue1.Size = New System.Drawing.Size(267, 21)
        Me.txtValue1.TabIndex = 11
        '
        'txtValue2
        '
        Me.txtValue2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValue2.Location = New System.Drawing.Point(374, 156)
        Me.txtValue2.Name = "txtValue2"
        Me.txtValue2.Size = New System.Drawing.Size(250, 21)
        Me.txtValue2.TabIndex = 12
        '
        'cmbPossibleValues
        '
        Me.cmbPossibleValues.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbPossibleValues.FormattingEnabled = True
        Me.cmbPossibleValues.ItemHeight = 15
        Me.cmbPossibleValues.Location = New System.Drawing.Point(102, 156)
        Me.cmbPossibleValues.Name = "cmbPossibleValues"
        Me.cmbPossibleValues.Size = New System.Drawing.Size(266, 23)
        Me.cmbPossibleValues.TabIndex = 13
        '
        'dtFrom
        '
        Me.dtFrom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtFrom.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFrom.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtFrom.Location = New System.Drawing.Point(779, 85)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Size = New System.Drawing.Size(125, 21)
        Me.dtFrom.TabIndex = 14
        Me.dtFrom.Visible = False
        '
        'dtTo
        '
        Me.dtTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dtTo.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTo.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtTo.Location = New System.Drawing.Point(779, 109)
        Me.dtTo.Name = "dtTo"
        Me.dtTo.Size = New System.Drawing.Size(125, 21)
        Me.dtTo.TabIndex = 15
        Me.dtTo.Visible = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label2.Location = New System.Drawing.Point(717, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(53, 13)
        Me.Label2.TabIndex = 16
        Me.Label2.Text = "Date From"
        Me.Label2.Visible = False
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.Label3.Location = New System.Drawing.Point(717, 113)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 13)
        Me.Label3.TabIndex = 17
        Me.Label3.Text = "Date To"
        Me.Label3.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Process, Me.tsb_ExportToExcel, Me.tsb_Resize, Me.tdb_Print, Me.ToolStripSeparator1, Me.ToolStripProgressBar1, Me.ToolStripSeparator2, Me.lblProcessDescription})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        Me.ToolStrip1.Size = New System.Drawing.Size(916, 75)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btn_Process
        '
        Me.btn_Process.AutoSize = False
        Me.btn_Process.Image = ImageResources.iconLab
        Me.btn_Process.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.btn_Process.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btn_Process.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Process.Name = "btn_Process"
        Me.btn_Process.Size = New System.Drawing.Size(55, 73)
        Me.btn_Process.Text = "Process"
        Me.btn_Process.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.btn_Process.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.btn_Process.ToolTipText = "Display a list with the latest measures for all items."
        '
        'tsb_ExportToExcel
        '
        Me.tsb_ExportToExcel.AutoSize = False
        Me.tsb_ExportToExcel.Image = ImageResources.excel_file
        Me.tsb_ExportToExcel.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsb_ExportToExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsb_ExportToExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_ExportToExcel.Name = "tsb_ExportToExcel"
        Me.tsb_ExportToExcel.Size = New System.Drawing.Size(52, 73)
        Me.tsb_ExportToExcel.Text = "Excel"
        Me.tsb_ExportToExcel.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tsb_ExportToExcel.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tsb_ExportToExcel.ToolTipText = "Create an Excel file with this table."
        '
        'tsb_Resize
        '
        Me.tsb_Resize.Image = ImageResources.RForm
        Me.tsb_Resize.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tsb_Resize.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tsb_Resize.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsb_Resize.Name = "tsb_Resize"
        Me.tsb_Resize.Size = New System.Drawing.Size(52, 72)
        Me.tsb_Resize.Text = "Resize"
        Me.tsb_Resize.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.tsb_Resize.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'tdb_Print
        '
        Me.tdb_Print.AutoSize = False
        Me.tdb_Print.Image = ImageResources.ROtherTables
        Me.tdb_Print.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.tdb_Print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tdb_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tdb_Print.Name = "tdb_Print"
        Me.tdb_Print.Size = New System.Drawing.Size(55, 73)
        Me.tdb_Print.Text = "Print"
        Me.tdb_Print.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.tdb_Print.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.tdb_Print.ToolTipText = "Print a hard copy of this table."
        Me.tdb_Print.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 75)
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.AutoSize = False
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(200, 35)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ToolStripProgressBar1.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 75)
        '
        'lblProcessDescription
        '
        Me.lblProcessDescription.AutoSize = False
        Me.lblProcessDescription.Name = "lblProcessDescription"
        Me.lblProcessDescription.Size = New System.Drawing.Size(350, 72)
        '
        'lblInstructions
        '
        Me.lblInstructions.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstructions.ForeColor = System.Drawing.SystemColors.ButtonHighlight
        Me.lblInstructions.Location = New System.Drawing.Point(101, 134)
        Me.lblInstructions.Name = "lblInstructions"
        Me.lblInstructions.Size = New System.Drawing.Size(523, 19)
        Me.lblInstructions.TabIndex = 21
        '
        'btnSafe1
        '
        Me.btnSafe1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSafe1.Location = New System.Drawing.Point(678, 139)
        Me.btnSafe1.Name = "btnSafe1"
        Me.btnSafe1.Size = New System.Drawing.Size(65, 43)
        Me.btnSafe1.TabIndex = 22
        Me.btnSafe1.Text = "Button1"
        Me.btnSafe1.UseVisualStyleBackColor = True
        Me.btnSafe1.Visible = False
        '
        'btnSafe2
        '
        Me.btnSafe2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSafe2.Location = New System.Drawing.Point(761, 139)
        Me.btnSafe2.Name = "btnSafe2"
        Me.btnSafe2.Size = New System.Drawing.Size(65, 43)
        Me.btnSafe2.TabIndex = 23
        Me.btnSafe2.Text = "Button2"
        Me.btnSafe2.UseVisualStyleBackColor = True
        Me.btnSafe2.Visible = False
        '
        'btnSafe3
        '
        Me.btnSafe3.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSafe3.Location = New System.Drawing.Point(845, 139)
        Me.btnSafe3.Name = "btnSafe3"
        Me.btnSafe3.Size = New System.Drawing.Size(65, 43)
        Me.btnSafe3.TabIndex = 24
        Me.btnSafe3.Text = "Button3"
        Me.btnSafe3.UseVisualStyleBackColor = True
        Me.btnSafe3.Visible = False
        '
        'IGridDet
        '
        Me.IGridDet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGridDet.BackColorEvenRows = System.Drawing.SystemColors.InactiveBorder
        Me.IGridDet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.IGridDet.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGridDet.Header.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.IGridDet.Location = New System.Drawing.Point(479, 115)
        Me.IGridDet.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.IGridDet.Name = "IGridDet"
        Me.IGridDet.Size = New System.Drawing.Size(433, 279)
        Me.IGridDet.TabIndex = 25
        Me.IGridDet.Visible = False
        '
        'SecurityAuditForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(916, 509)
        Me.Controls.Add(Me.IGridDet)
        Me.Controls.Add(Me.btnSafe3)
        Me.Controls.Add(Me.btnSafe2)
        Me.Controls.Add(Me.btnSafe1)
        Me.Controls.Add(Me.lblInstructions)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtTo)
        Me.Controls.Add(Me.dtFrom)
        Me.Controls.Add(Me.cmbPossibleValues)
        Me.Controls.Add(Me.txtValue2)
        Me.Controls.Add(Me.txtValue1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbProcess)
        Me.Controls.Add(Me.IGrid1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Window_Analysis"
        Me.Text = "Window_Analysis"
        CType(Me.IGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.IGridDet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmbProcess As System.Windows.Forms.ComboBox
    Friend WithEvents IGAutoFilterManager1 As TenTec.Windows.iGridLib.Filtering.iGAutoFilterManager
    Private WithEvents IGrid1 As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents txtValue1 As System.Windows.Forms.TextBox
    Friend WithEvents txtValue2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbPossibleValues As System.Windows.Forms.ComboBox
    Friend WithEvents dtFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtTo As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents tsb_ExportToExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents tdb_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_Process As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lblInstructions As System.Windows.Forms.Label
    Friend WithEvents btnSafe1 As System.Windows.Forms.Button
    Friend WithEvents btnSafe2 As System.Windows.Forms.Button
    Friend WithEvents btnSafe3 As System.Windows.Forms.Button
    Friend WithEvents tsb_Resize As System.Windows.Forms.ToolStripButton
    Private WithEvents IGridDet As TenTec.Windows.iGridLib.iGrid
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblProcessDescription As System.Windows.Forms.ToolStripLabel
End Class
End Namespace
