Imports Microsoft.Dexterity.Shell

Namespace A
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CO_advTitaniumGP_frmTGPRemember
    Inherits DexUIForm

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CO_advTitaniumGP_frmTGPRemember))
        Me.CO_dgvRemember = New System.Windows.Forms.DataGridView()
        Me.CO_btnExecute = New System.Windows.Forms.Button()
        Me.CO_cmbTables = New System.Windows.Forms.ComboBox()
        Me.CO_dgvPrimaryKeyFields = New System.Windows.Forms.DataGridView()
        Me.CO_dtStartDate = New System.Windows.Forms.DateTimePicker()
        Me.CO_dtEndDate = New System.Windows.Forms.DateTimePicker()
        Me.CO_Label1 = New System.Windows.Forms.Label()
        Me.CO_Label2 = New System.Windows.Forms.Label()
        Me.CO_Label3 = New System.Windows.Forms.Label()
        Me.CO_Label4 = New System.Windows.Forms.Label()
        Me.CO_StatusStrip1 = New System.Windows.Forms.StatusStrip()
        CType(Me.CO_dgvRemember, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CO_dgvPrimaryKeyFields, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvRemember
        '
        Me.CO_dgvRemember.AllowUserToAddRows = False
        Me.CO_dgvRemember.AllowUserToDeleteRows = False
        Me.CO_dgvRemember.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dgvRemember.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
        Me.CO_dgvRemember.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvRemember.Location = New System.Drawing.Point(12, 250)
        Me.CO_dgvRemember.Name = "dgvRemember"
        Me.CO_dgvRemember.ReadOnly = True
        Me.CO_dgvRemember.Size = New System.Drawing.Size(670, 210)
        Me.CO_dgvRemember.TabIndex = 5
        '
        'btnExecute
        '
        Me.CO_btnExecute.BackColor = System.Drawing.Color.Transparent
        Me.dexButtonProvider.SetButtonType(Me.CO_btnExecute, DexButtonType.ToolbarWithSeparator)
        Me.CO_btnExecute.FlatAppearance.BorderSize = 0
        Me.CO_btnExecute.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.CO_btnExecute.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.CO_btnExecute.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_btnExecute.Image = My.Resources.Resources.tab_icon_accept
        Me.CO_btnExecute.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.CO_btnExecute.Location = New System.Drawing.Point(3, 3)
        Me.CO_btnExecute.Name = "btnExecute"
        Me.CO_btnExecute.Size = New System.Drawing.Size(80, 24)
        Me.CO_btnExecute.TabIndex = 4
        Me.CO_btnExecute.Text = "Execute"
        Me.CO_btnExecute.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CO_btnExecute.UseVisualStyleBackColor = False
        '
        'cmbTables
        '
        Me.CO_cmbTables.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CO_cmbTables.FormattingEnabled = True
        Me.CO_cmbTables.Location = New System.Drawing.Point(110, 37)
        Me.CO_cmbTables.Name = "cmbTables"
        Me.CO_cmbTables.Size = New System.Drawing.Size(260, 21)
        Me.CO_cmbTables.TabIndex = 0
        '
        'dgvPrimaryKeyFields
        '
        Me.CO_dgvPrimaryKeyFields.AllowDrop = True
        Me.CO_dgvPrimaryKeyFields.AllowUserToAddRows = False
        Me.CO_dgvPrimaryKeyFields.AllowUserToDeleteRows = False
        Me.CO_dgvPrimaryKeyFields.AllowUserToOrderColumns = True
        Me.CO_dgvPrimaryKeyFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CO_dgvPrimaryKeyFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.CO_dgvPrimaryKeyFields.Location = New System.Drawing.Point(12, 110)
        Me.CO_dgvPrimaryKeyFields.Name = "dgvPrimaryKeyFields"
        Me.CO_dgvPrimaryKeyFields.RowHeadersVisible = False
        Me.CO_dgvPrimaryKeyFields.Size = New System.Drawing.Size(670, 130)
        Me.CO_dgvPrimaryKeyFields.TabIndex = 3
        '
        'dtStartDate
        '
        Me.CO_dtStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.CO_dtStartDate.Location = New System.Drawing.Point(110, 64)
        Me.CO_dtStartDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.CO_dtStartDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.CO_dtStartDate.Name = "dtStartDate"
        Me.CO_dtStartDate.ShowCheckBox = True
        Me.CO_dtStartDate.Size = New System.Drawing.Size(110, 20)
        Me.CO_dtStartDate.TabIndex = 1
        '
        'dtEndDate
        '
        Me.CO_dtEndDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.CO_dtEndDate.Location = New System.Drawing.Point(260, 64)
        Me.CO_dtEndDate.MaxDate = New Date(2999, 12, 31, 0, 0, 0, 0)
        Me.CO_dtEndDate.MinDate = New Date(1900, 1, 1, 0, 0, 0, 0)
        Me.CO_dtEndDate.Name = "dtEndDate"
        Me.CO_dtEndDate.ShowCheckBox = True
        Me.CO_dtEndDate.Size = New System.Drawing.Size(110, 20)
        Me.CO_dtEndDate.TabIndex = 2
        '
        'Label1
        '
        Me.CO_Label1.Location = New System.Drawing.Point(12, 40)
        Me.CO_Label1.Name = "Label1"
        Me.CO_Label1.Size = New System.Drawing.Size(60, 13)
        Me.CO_Label1.TabIndex = 6
        Me.CO_Label1.Text = "Table:"
        '
        'Label2
        '
        Me.CO_Label2.Location = New System.Drawing.Point(228, 67)
        Me.CO_Label2.Name = "Label2"
        Me.CO_Label2.Size = New System.Drawing.Size(25, 13)
        Me.CO_Label2.TabIndex = 7
        Me.CO_Label2.Text = "To:"
        '
        'Label3
        '
        Me.CO_Label3.Location = New System.Drawing.Point(12, 94)
        Me.CO_Label3.Name = "Label3"
        Me.CO_Label3.Size = New System.Drawing.Size(150, 13)
        Me.CO_Label3.TabIndex = 8
        Me.CO_Label3.Text = "Key Fields and Values:"
        '
        'Label4
        '
        Me.CO_Label4.Location = New System.Drawing.Point(12, 67)
        Me.CO_Label4.Name = "Label4"
        Me.CO_Label4.Size = New System.Drawing.Size(95, 13)
        Me.CO_Label4.TabIndex = 9
        Me.CO_Label4.Text = "Date Range From:"
        '
        'StatusStrip1
        '
        Me.CO_StatusStrip1.Location = New System.Drawing.Point(0, 468)
        Me.CO_StatusStrip1.Name = "StatusStrip1"
        Me.CO_StatusStrip1.Size = New System.Drawing.Size(694, 22)
        Me.CO_StatusStrip1.TabIndex = 10
        Me.CO_StatusStrip1.Text = "StatusStrip1"
        '
        'frmTGPRemember
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(694, 490)
        Me.Controls.Add(Me.CO_StatusStrip1)
        Me.Controls.Add(Me.CO_Label4)
        Me.Controls.Add(Me.CO_Label3)
        Me.Controls.Add(Me.CO_Label2)
        Me.Controls.Add(Me.CO_Label1)
        Me.Controls.Add(Me.CO_dtEndDate)
        Me.Controls.Add(Me.CO_dtStartDate)
        Me.Controls.Add(Me.CO_dgvPrimaryKeyFields)
        Me.Controls.Add(Me.CO_cmbTables)
        Me.Controls.Add(Me.CO_btnExecute)
        Me.Controls.Add(Me.CO_dgvRemember)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(100, 100)
        Me.Name = "frmTGPRemember"
        Me.Text = "Remember Last Value"
        CType(Me.CO_dgvRemember, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CO_dgvPrimaryKeyFields, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents CO_dgvRemember As System.Windows.Forms.DataGridView
    Friend WithEvents CO_btnExecute As System.Windows.Forms.Button
    Friend WithEvents CO_cmbTables As System.Windows.Forms.ComboBox
    Friend WithEvents CO_dgvPrimaryKeyFields As System.Windows.Forms.DataGridView
    Friend WithEvents CO_dtStartDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO_dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents CO_Label1 As System.Windows.Forms.Label
    Friend WithEvents CO_Label2 As System.Windows.Forms.Label
    Friend WithEvents CO_Label3 As System.Windows.Forms.Label
    Friend WithEvents CO_Label4 As System.Windows.Forms.Label
    Friend WithEvents CO_StatusStrip1 As System.Windows.Forms.StatusStrip
End Class
End Namespace
