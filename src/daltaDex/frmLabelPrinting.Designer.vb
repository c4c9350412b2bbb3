Namespace daltaDex
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabelPrinting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabelPrinting))
        Me.btnSelectPrinter = New System.Windows.Forms.Button()
        Me.txtPrinter = New System.Windows.Forms.TextBox()
        Me.rdScript = New System.Windows.Forms.RadioButton()
        Me.txtCustomScript = New System.Windows.Forms.TextBox()
        Me.cmbInvTransaction = New System.Windows.Forms.ComboBox()
        Me.cmbReceivingTransaction = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtRecNo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtExpirationDate = New System.Windows.Forms.TextBox()
        Me.txtLotNo = New System.Windows.Forms.TextBox()
        Me.txtItemNo = New System.Windows.Forms.TextBox()
        Me.cmbAssembly = New System.Windows.Forms.ComboBox()
        Me.rdAssembly = New System.Windows.Forms.RadioButton()
        Me.txtPONo = New System.Windows.Forms.TextBox()
        Me.rdReceiving = New System.Windows.Forms.RadioButton()
        Me.rdItemTransaction = New System.Windows.Forms.RadioButton()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.btnPrintLabel = New System.Windows.Forms.Button()
        Me.btnSelectFile = New System.Windows.Forms.Button()
        Me.txtLabelFile = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.tabLabelProcess = New System.Windows.Forms.TabControl()
        Me.tabReprint = New System.Windows.Forms.TabPage()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.btnMarkAll = New System.Windows.Forms.Button()
        Me.dgvLabels = New System.Windows.Forms.DataGridView()
        Me.btnUnMarkAll = New System.Windows.Forms.Button()
        Me.tabOneLabel = New System.Windows.Forms.TabPage()
        Me.txtOneLabelQuantity = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.cmbOneLabelDefinition = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.tabConfig = New System.Windows.Forms.TabPage()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtSQLScript = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbQuantityField = New System.Windows.Forms.ComboBox()
        Me.dgvFields = New System.Windows.Forms.DataGridView()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtNumberOFSets = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.chkEnabled = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnLabelConfigAdd = New System.Windows.Forms.Button()
        Me.btnLabelSQL = New System.Windows.Forms.Button()
        Me.chkAutoprintPost = New System.Windows.Forms.CheckBox()
        Me.chkAutoprintSave = New System.Windows.Forms.CheckBox()
        Me.cmbGPForm = New System.Windows.Forms.ComboBox()
        Me.dgvConfig = New System.Windows.Forms.DataGridView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btnSQLExpand = New System.Windows.Forms.Button()
        Me.tabSQLScripts = New System.Windows.Forms.TabPage()
        Me.tabLabelProcess.SuspendLayout()
        Me.tabReprint.SuspendLayout()
        CType(Me.dgvLabels, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabOneLabel.SuspendLayout()
        Me.tabConfig.SuspendLayout()
        CType(Me.dgvFields, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnSelectPrinter
        '
        Me.btnSelectPrinter.Location = New System.Drawing.Point(332, 32)
        Me.btnSelectPrinter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSelectPrinter.Name = "btnSelectPrinter"
        Me.btnSelectPrinter.Size = New System.Drawing.Size(25, 22)
        Me.btnSelectPrinter.TabIndex = 19
        Me.btnSelectPrinter.Text = "..."
        Me.btnSelectPrinter.UseVisualStyleBackColor = True
        '
        'txtPrinter
        '
        Me.txtPrinter.Enabled = False
        Me.txtPrinter.Location = New System.Drawing.Point(85, 33)
        Me.txtPrinter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPrinter.Name = "txtPrinter"
        Me.txtPrinter.ReadOnly = True
        Me.txtPrinter.Size = New System.Drawing.Size(247, 20)
        Me.txtPrinter.TabIndex = 18
        '
        'rdScript
        '
        Me.rdScript.AutoSize = True
        Me.rdScript.Location = New System.Drawing.Point(26, 104)
        Me.rdScript.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdScript.Name = "rdScript"
        Me.rdScript.Size = New System.Drawing.Size(114, 17)
        Me.rdScript.TabIndex = 22
        Me.rdScript.Text = "Custom Script"
        Me.rdScript.UseVisualStyleBackColor = True
        '
        'txtCustomScript
        '
        Me.txtCustomScript.Location = New System.Drawing.Point(20, 131)
        Me.txtCustomScript.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCustomScript.Multiline = True
        Me.txtCustomScript.Name = "txtCustomScript"
        Me.txtCustomScript.Size = New System.Drawing.Size(483, 104)
        Me.txtCustomScript.TabIndex = 21
        '
        'cmbInvTransaction
        '
        Me.cmbInvTransaction.FormattingEnabled = True
        Me.cmbInvTransaction.Location = New System.Drawing.Point(269, 42)
        Me.cmbInvTransaction.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbInvTransaction.Name = "cmbInvTransaction"
        Me.cmbInvTransaction.Size = New System.Drawing.Size(234, 21)
        Me.cmbInvTransaction.TabIndex = 20
        '
        'cmbReceivingTransaction
        '
        Me.cmbReceivingTransaction.FormattingEnabled = True
        Me.cmbReceivingTransaction.Location = New System.Drawing.Point(269, 11)
        Me.cmbReceivingTransaction.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbReceivingTransaction.Name = "cmbReceivingTransaction"
        Me.cmbReceivingTransaction.Size = New System.Drawing.Size(234, 21)
        Me.cmbReceivingTransaction.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(30, 168)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(43, 13)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "DName"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(98, 165)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(234, 20)
        Me.txtDescription.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(30, 108)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(44, 13)
        Me.Label5.TabIndex = 16
        Me.Label5.Text = "DRecNo"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(30, 78)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(39, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "DPoNo"
        '
        'txtRecNo
        '
        Me.txtRecNo.Location = New System.Drawing.Point(98, 105)
        Me.txtRecNo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtRecNo.Name = "txtRecNo"
        Me.txtRecNo.Size = New System.Drawing.Size(234, 20)
        Me.txtRecNo.TabIndex = 14
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(30, 228)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(36, 13)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "DExp"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(30, 198)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "DLoNo"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(30, 138)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "ItemNo"
        '
        'txtExpirationDate
        '
        Me.txtExpirationDate.Location = New System.Drawing.Point(98, 225)
        Me.txtExpirationDate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExpirationDate.Name = "txtExpirationDate"
        Me.txtExpirationDate.Size = New System.Drawing.Size(234, 20)
        Me.txtExpirationDate.TabIndex = 18
        '
        'txtLotNo
        '
        Me.txtLotNo.Location = New System.Drawing.Point(98, 195)
        Me.txtLotNo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLotNo.Name = "txtLotNo"
        Me.txtLotNo.Size = New System.Drawing.Size(234, 20)
        Me.txtLotNo.TabIndex = 17
        '
        'txtItemNo
        '
        Me.txtItemNo.Location = New System.Drawing.Point(98, 135)
        Me.txtItemNo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtItemNo.Name = "txtItemNo"
        Me.txtItemNo.Size = New System.Drawing.Size(234, 20)
        Me.txtItemNo.TabIndex = 15
        '
        'cmbAssembly
        '
        Me.cmbAssembly.FormattingEnabled = True
        Me.cmbAssembly.Location = New System.Drawing.Point(269, 74)
        Me.cmbAssembly.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmbAssembly.Name = "cmbAssembly"
        Me.cmbAssembly.Size = New System.Drawing.Size(234, 21)
        Me.cmbAssembly.TabIndex = 22
        '
        'rdAssembly
        '
        Me.rdAssembly.AutoSize = True
        Me.rdAssembly.Location = New System.Drawing.Point(26, 75)
        Me.rdAssembly.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdAssembly.Name = "rdAssembly"
        Me.rdAssembly.Size = New System.Drawing.Size(69, 17)
        Me.rdAssembly.TabIndex = 21
        Me.rdAssembly.Text = "Assembly"
        Me.rdAssembly.UseVisualStyleBackColor = True
        '
        'txtPONo
        '
        Me.txtPONo.Location = New System.Drawing.Point(98, 75)
        Me.txtPONo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPONo.Name = "txtPONo"
        Me.txtPONo.Size = New System.Drawing.Size(234, 20)
        Me.txtPONo.TabIndex = 13
        '
        'rdReceiving
        '
        Me.rdReceiving.AutoSize = True
        Me.rdReceiving.Checked = True
        Me.rdReceiving.Location = New System.Drawing.Point(26, 15)
        Me.rdReceiving.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdReceiving.Name = "rdReceiving"
        Me.rdReceiving.Size = New System.Drawing.Size(132, 17)
        Me.rdReceiving.TabIndex = 2
        Me.rdReceiving.TabStop = True
        Me.rdReceiving.Text = "Receiving Transaction"
        Me.rdReceiving.UseVisualStyleBackColor = True
        '
        'rdItemTransaction
        '
        Me.rdItemTransaction.AutoSize = True
        Me.rdItemTransaction.Location = New System.Drawing.Point(26, 43)
        Me.rdItemTransaction.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rdItemTransaction.Name = "rdItemTransaction"
        Me.rdItemTransaction.Size = New System.Drawing.Size(128, 17)
        Me.rdItemTransaction.TabIndex = 3
        Me.rdItemTransaction.Text = "Inventory Document"
        Me.rdItemTransaction.UseVisualStyleBackColor = True
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'btnPrintLabel
        '
        Me.btnPrintLabel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrintLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrintLabel.Location = New System.Drawing.Point(547, 15)
        Me.btnPrintLabel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnPrintLabel.Name = "btnPrintLabel"
        Me.btnPrintLabel.Size = New System.Drawing.Size(166, 63)
        Me.btnPrintLabel.TabIndex = 11
        Me.btnPrintLabel.Text = "Print Label"
        Me.btnPrintLabel.UseVisualStyleBackColor = True
        '
        'btnSelectFile
        '
        Me.btnSelectFile.Location = New System.Drawing.Point(332, 58)
        Me.btnSelectFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnSelectFile.Name = "btnSelectFile"
        Me.btnSelectFile.Size = New System.Drawing.Size(25, 22)
        Me.btnSelectFile.TabIndex = 21
        Me.btnSelectFile.Text = "..."
        Me.btnSelectFile.UseVisualStyleBackColor = True
        '
        'txtLabelFile
        '
        Me.txtLabelFile.Enabled = False
        Me.txtLabelFile.Location = New System.Drawing.Point(85, 59)
        Me.txtLabelFile.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLabelFile.Name = "txtLabelFile"
        Me.txtLabelFile.ReadOnly = True
        Me.txtLabelFile.Size = New System.Drawing.Size(247, 20)
        Me.txtLabelFile.TabIndex = 20
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'tabLabelProcess
        '
        Me.tabLabelProcess.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabLabelProcess.Controls.Add(Me.tabReprint)
        Me.tabLabelProcess.Controls.Add(Me.tabOneLabel)
        Me.tabLabelProcess.Controls.Add(Me.tabConfig)
        Me.tabLabelProcess.Controls.Add(Me.tabSQLScripts)
        Me.tabLabelProcess.Location = New System.Drawing.Point(7, 24)
        Me.tabLabelProcess.Name = "tabLabelProcess"
        Me.tabLabelProcess.SelectedIndex = 0
        Me.tabLabelProcess.Size = New System.Drawing.Size(1110, 547)
        Me.tabLabelProcess.TabIndex = 18
        '
        'tabReprint
        '
        Me.tabReprint.Controls.Add(Me.btnRefresh)
        Me.tabReprint.Controls.Add(Me.btnMarkAll)
        Me.tabReprint.Controls.Add(Me.dgvLabels)
        Me.tabReprint.Controls.Add(Me.btnUnMarkAll)
        Me.tabReprint.Controls.Add(Me.rdScript)
        Me.tabReprint.Controls.Add(Me.rdReceiving)
        Me.tabReprint.Controls.Add(Me.txtCustomScript)
        Me.tabReprint.Controls.Add(Me.rdItemTransaction)
        Me.tabReprint.Controls.Add(Me.cmbAssembly)
        Me.tabReprint.Controls.Add(Me.btnPrintLabel)
        Me.tabReprint.Controls.Add(Me.cmbReceivingTransaction)
        Me.tabReprint.Controls.Add(Me.rdAssembly)
        Me.tabReprint.Controls.Add(Me.cmbInvTransaction)
        Me.tabReprint.Location = New System.Drawing.Point(4, 22)
        Me.tabReprint.Name = "tabReprint"
        Me.tabReprint.Padding = New System.Windows.Forms.Padding(3)
        Me.tabReprint.Size = New System.Drawing.Size(1102, 521)
        Me.tabReprint.TabIndex = 0
        Me.tabReprint.Text = " "
        Me.tabReprint.UseVisualStyleBackColor = True
        '
        'btnRefresh
        '
        Me.btnRefresh.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.Location = New System.Drawing.Point(20, 262)
        Me.btnRefresh.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.Size = New System.Drawing.Size(122, 35)
        Me.btnRefresh.TabIndex = 26
        Me.btnRefresh.Text = "Refresh Labels"
        Me.btnRefresh.UseVisualStyleBackColor = True
        '
        'btnMarkAll
        '
        Me.btnMarkAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMarkAll.Location = New System.Drawing.Point(496, 262)
        Me.btnMarkAll.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnMarkAll.Name = "btnMarkAll"
        Me.btnMarkAll.Size = New System.Drawing.Size(85, 35)
        Me.btnMarkAll.TabIndex = 24
        Me.btnMarkAll.Text = "Mark All"
        Me.btnMarkAll.UseVisualStyleBackColor = True
        '
        'dgvLabels
        '
        Me.dgvLabels.AllowUserToAddRows = False
        Me.dgvLabels.AllowUserToDeleteRows = False
        Me.dgvLabels.AllowUserToOrderColumns = True
        Me.dgvLabels.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLabels.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvLabels.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvLabels.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvLabels.Location = New System.Drawing.Point(20, 307)
        Me.dgvLabels.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.dgvLabels.Name = "dgvLabels"
        Me.dgvLabels.RowHeadersWidth = 62
        Me.dgvLabels.Size = New System.Drawing.Size(693, 149)
        Me.dgvLabels.TabIndex = 23
        '
        'btnUnMarkAll
        '
        Me.btnUnMarkAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnUnMarkAll.Location = New System.Drawing.Point(612, 262)
        Me.btnUnMarkAll.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btnUnMarkAll.Name = "btnUnMarkAll"
        Me.btnUnMarkAll.Size = New System.Drawing.Size(84, 35)
        Me.btnUnMarkAll.TabIndex = 25
        Me.btnUnMarkAll.Text = "Unmark All"
        Me.btnUnMarkAll.UseVisualStyleBackColor = True
        '
        'tabOneLabel
        '
        Me.tabOneLabel.Controls.Add(Me.txtOneLabelQuantity)
        Me.tabOneLabel.Controls.Add(Me.Label12)
        Me.tabOneLabel.Controls.Add(Me.Label11)
        Me.tabOneLabel.Controls.Add(Me.cmbOneLabelDefinition)
        Me.tabOneLabel.Controls.Add(Me.Button2)
        Me.tabOneLabel.Controls.Add(Me.Label7)
        Me.tabOneLabel.Controls.Add(Me.txtPONo)
        Me.tabOneLabel.Controls.Add(Me.txtDescription)
        Me.tabOneLabel.Controls.Add(Me.Label5)
        Me.tabOneLabel.Controls.Add(Me.txtItemNo)
        Me.tabOneLabel.Controls.Add(Me.Label6)
        Me.tabOneLabel.Controls.Add(Me.txtLotNo)
        Me.tabOneLabel.Controls.Add(Me.txtRecNo)
        Me.tabOneLabel.Controls.Add(Me.txtExpirationDate)
        Me.tabOneLabel.Controls.Add(Me.Label2)
        Me.tabOneLabel.Controls.Add(Me.Label4)
        Me.tabOneLabel.Controls.Add(Me.Label3)
        Me.tabOneLabel.Location = New System.Drawing.Point(4, 22)
        Me.tabOneLabel.Name = "tabOneLabel"
        Me.tabOneLabel.Padding = New System.Windows.Forms.Padding(3)
        Me.tabOneLabel.Size = New System.Drawing.Size(1102, 521)
        Me.tabOneLabel.TabIndex = 1
        Me.tabOneLabel.Text = "One Label"
        Me.tabOneLabel.UseVisualStyleBackColor = True
        '
        'txtOneLabelQuantity
        '
        Me.txtOneLabelQuantity.Location = New System.Drawing.Point(577, 105)
        Me.txtOneLabelQuantity.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtOneLabelQuantity.Name = "txtOneLabelQuantity"
        Me.txtOneLabelQuantity.Size = New System.Drawing.Size(122, 20)
        Me.txtOneLabelQuantity.TabIndex = 22
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(530, 108)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(39, 13)
        Me.Label12.TabIndex = 23
        Me.Label12.Text = "DPoNo"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(30, 22)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 21
        Me.Label11.Text = "DRecNo"
        '
        'cmbOneLabelDefinition
        '
        Me.cmbOneLabelDefinition.FormattingEnabled = True
        Me.cmbOneLabelDefinition.Location = New System.Drawing.Point(98, 19)
        Me.cmbOneLabelDefinition.Name = "cmbOneLabelDefinition"
        Me.cmbOneLabelDefinition.Size = New System.Drawing.Size(313, 21)
        Me.cmbOneLabelDefinition.TabIndex = 20
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(533, 32)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(166, 63)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Print Label"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'tabConfig
        '
        Me.tabConfig.Controls.Add(Me.Label13)
        Me.tabConfig.Controls.Add(Me.CheckBox1)
        Me.tabConfig.Controls.Add(Me.txtSQLScript)
        Me.tabConfig.Controls.Add(Me.Label9)
        Me.tabConfig.Controls.Add(Me.Label8)
        Me.tabConfig.Controls.Add(Me.btnSelectFile)
        Me.tabConfig.Controls.Add(Me.btnSelectPrinter)
        Me.tabConfig.Controls.Add(Me.txtLabelFile)
        Me.tabConfig.Controls.Add(Me.cmbQuantityField)
        Me.tabConfig.Controls.Add(Me.txtPrinter)
        Me.tabConfig.Controls.Add(Me.dgvFields)
        Me.tabConfig.Controls.Add(Me.Label15)
        Me.tabConfig.Controls.Add(Me.txtNumberOFSets)
        Me.tabConfig.Controls.Add(Me.Label14)
        Me.tabConfig.Controls.Add(Me.chkEnabled)
        Me.tabConfig.Controls.Add(Me.Label1)
        Me.tabConfig.Controls.Add(Me.btnLabelConfigAdd)
        Me.tabConfig.Controls.Add(Me.btnLabelSQL)
        Me.tabConfig.Controls.Add(Me.chkAutoprintPost)
        Me.tabConfig.Controls.Add(Me.chkAutoprintSave)
        Me.tabConfig.Controls.Add(Me.cmbGPForm)
        Me.tabConfig.Controls.Add(Me.dgvConfig)
        Me.tabConfig.Controls.Add(Me.Label10)
        Me.tabConfig.Controls.Add(Me.btnSQLExpand)
        Me.tabConfig.Location = New System.Drawing.Point(4, 22)
        Me.tabConfig.Name = "tabConfig"
        Me.tabConfig.Padding = New System.Windows.Forms.Padding(3)
        Me.tabConfig.Size = New System.Drawing.Size(1102, 521)
        Me.tabConfig.TabIndex = 2
        Me.tabConfig.Text = "Config"
        Me.tabConfig.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(497, 9)
        Me.Label13.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(58, 13)
        Me.Label13.TabIndex = 46
        Me.Label13.Text = "SQL Script"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(210, 94)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(142, 17)
        Me.CheckBox1.TabIndex = 45
        Me.CheckBox1.Text = "Autoprint after post"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txtSQLScript
        '
        Me.txtSQLScript.Location = New System.Drawing.Point(500, 24)
        Me.txtSQLScript.Margin = New System.Windows.Forms.Padding(2)
        Me.txtSQLScript.Multiline = True
        Me.txtSQLScript.Name = "txtSQLScript"
        Me.txtSQLScript.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.txtSQLScript.Size = New System.Drawing.Size(577, 224)
        Me.txtSQLScript.TabIndex = 27
        Me.txtSQLScript.WordWrap = False
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 63)
        Me.Label9.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 13)
        Me.Label9.TabIndex = 42
        Me.Label9.Text = "Label File"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(5, 35)
        Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(68, 13)
        Me.Label8.TabIndex = 41
        Me.Label8.Text = "Label Printer"
        '
        'cmbQuantityField
        '
        Me.cmbQuantityField.FormattingEnabled = True
        Me.cmbQuantityField.Location = New System.Drawing.Point(85, 110)
        Me.cmbQuantityField.Name = "cmbQuantityField"
        Me.cmbQuantityField.Size = New System.Drawing.Size(100, 21)
        Me.cmbQuantityField.TabIndex = 24
        '
        'dgvFields
        '
        Me.dgvFields.AllowUserToAddRows = False
        Me.dgvFields.AllowUserToDeleteRows = False
        Me.dgvFields.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvFields.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFields.Location = New System.Drawing.Point(-4, 178)
        Me.dgvFields.Name = "dgvFields"
        Me.dgvFields.Size = New System.Drawing.Size(484, 150)
        Me.dgvFields.TabIndex = 29
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(5, 115)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(71, 13)
        Me.Label15.TabIndex = 37
        Me.Label15.Text = "Quantity Field"
        '
        'txtNumberOFSets
        '
        Me.txtNumberOFSets.Location = New System.Drawing.Point(85, 91)
        Me.txtNumberOFSets.Name = "txtNumberOFSets"
        Me.txtNumberOFSets.Size = New System.Drawing.Size(100, 20)
        Me.txtNumberOFSets.TabIndex = 22
        Me.txtNumberOFSets.Text = "1"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(5, 94)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 13)
        Me.Label14.TabIndex = 35
        Me.Label14.Text = "Number of sets"
        '
        'chkEnabled
        '
        Me.chkEnabled.AutoSize = True
        Me.chkEnabled.Location = New System.Drawing.Point(334, 12)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEnabled.TabIndex = 17
        Me.chkEnabled.Text = "Enabled"
        Me.chkEnabled.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "GP Form"
        '
        'btnLabelConfigAdd
        '
        Me.btnLabelConfigAdd.Location = New System.Drawing.Point(887, 253)
        Me.btnLabelConfigAdd.Name = "btnLabelConfigAdd"
        Me.btnLabelConfigAdd.Size = New System.Drawing.Size(104, 26)
        Me.btnLabelConfigAdd.TabIndex = 30
        Me.btnLabelConfigAdd.Text = "Save"
        Me.btnLabelConfigAdd.UseVisualStyleBackColor = True
        '
        'btnLabelSQL
        '
        Me.btnLabelSQL.Location = New System.Drawing.Point(8, 137)
        Me.btnLabelSQL.Name = "btnLabelSQL"
        Me.btnLabelSQL.Size = New System.Drawing.Size(175, 23)
        Me.btnLabelSQL.TabIndex = 26
        Me.btnLabelSQL.Text = "Get Fields"
        Me.btnLabelSQL.UseVisualStyleBackColor = True
        '
        'chkAutoprintPost
        '
        Me.chkAutoprintPost.AutoSize = True
        Me.chkAutoprintPost.Location = New System.Drawing.Point(210, 132)
        Me.chkAutoprintPost.Name = "chkAutoprintPost"
        Me.chkAutoprintPost.Size = New System.Drawing.Size(136, 17)
        Me.chkAutoprintPost.TabIndex = 25
        Me.chkAutoprintPost.Text = "Autoprint after posting"
        Me.chkAutoprintPost.UseVisualStyleBackColor = True
        '
        'chkAutoprintSave
        '
        Me.chkAutoprintSave.AutoSize = True
        Me.chkAutoprintSave.Location = New System.Drawing.Point(210, 114)
        Me.chkAutoprintSave.Name = "chkAutoprintSave"
        Me.chkAutoprintSave.Size = New System.Drawing.Size(133, 17)
        Me.chkAutoprintSave.TabIndex = 23
        Me.chkAutoprintSave.Text = "Autoprint after saving"
        Me.chkAutoprintSave.UseVisualStyleBackColor = True
        '
        'cmbGPForm
        '
        Me.cmbGPForm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbGPForm.FormattingEnabled = True
        Me.cmbGPForm.Items.AddRange(New Object() {"Receivings Transaction Entry", "Invoice Entry", "Transaction Entry", "Sales Transaction Entry", "Assembly Maintenance Entry", "Inventory Document", "Purchase Return Entry (Inventory)", "BUILD", "Purchase Invoice Entry", "Invoice Entry (Inventory)", "Purchase Receipt (Inventory)"})
        Me.cmbGPForm.Location = New System.Drawing.Point(85, 9)
        Me.cmbGPForm.Name = "cmbGPForm"
        Me.cmbGPForm.Size = New System.Drawing.Size(246, 21)
        Me.cmbGPForm.TabIndex = 16
        '
        'dgvConfig
        '
        Me.dgvConfig.AllowUserToAddRows = False
        Me.dgvConfig.AllowUserToDeleteRows = False
        Me.dgvConfig.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvConfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvConfig.Location = New System.Drawing.Point(0, 365)
        Me.dgvConfig.Name = "dgvConfig"
        Me.dgvConfig.ReadOnly = True
        Me.dgvConfig.Size = New System.Drawing.Size(1101, 155)
        Me.dgvConfig.TabIndex = 31
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(2, 163)
        Me.Label10.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(157, 13)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "Existing configurations"
        '
        'btnSQLExpand
        '
        Me.btnSQLExpand.Location = New System.Drawing.Point(1081, 24)
        Me.btnSQLExpand.Margin = New System.Windows.Forms.Padding(2)
        Me.btnSQLExpand.Name = "btnSQLExpand"
        Me.btnSQLExpand.Size = New System.Drawing.Size(16, 24)
        Me.btnSQLExpand.TabIndex = 28
        Me.btnSQLExpand.Text = "+"
        Me.btnSQLExpand.UseVisualStyleBackColor = True
        '
        'tabSQLScripts
        '
        Me.tabSQLScripts.Location = New System.Drawing.Point(4, 22)
        Me.tabSQLScripts.Name = "tabSQLScripts"
        Me.tabSQLScripts.Padding = New System.Windows.Forms.Padding(3)
        Me.tabSQLScripts.Size = New System.Drawing.Size(1102, 521)
        Me.tabSQLScripts.TabIndex = 3
        Me.tabSQLScripts.Text = "SQL Scripts"
        Me.tabSQLScripts.UseVisualStyleBackColor = True
        '
        'frmLabelPrinting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1121, 582)
        Me.Controls.Add(Me.tabLabelProcess)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLabelPrinting"
        Me.Text = "Label Printsetup"
        Me.tabLabelProcess.ResumeLayout(False)
        Me.tabReprint.ResumeLayout(False)
        Me.tabReprint.PerformLayout()
        CType(Me.dgvLabels, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabOneLabel.ResumeLayout(False)
        Me.tabOneLabel.PerformLayout()
        Me.tabConfig.ResumeLayout(False)
        Me.tabConfig.PerformLayout()
        CType(Me.dgvFields, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvConfig, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btnSelectPrinter As System.Windows.Forms.Button
    Friend WithEvents txtPrinter As System.Windows.Forms.TextBox
    Friend WithEvents rdScript As System.Windows.Forms.RadioButton
    Friend WithEvents txtCustomScript As System.Windows.Forms.TextBox
    Friend WithEvents cmbInvTransaction As System.Windows.Forms.ComboBox
    Friend WithEvents cmbReceivingTransaction As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtRecNo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtExpirationDate As System.Windows.Forms.TextBox
    Friend WithEvents txtLotNo As System.Windows.Forms.TextBox
    Friend WithEvents txtItemNo As System.Windows.Forms.TextBox
    Friend WithEvents txtPONo As System.Windows.Forms.TextBox
    Friend WithEvents rdReceiving As System.Windows.Forms.RadioButton
    Friend WithEvents rdItemTransaction As System.Windows.Forms.RadioButton
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents btnPrintLabel As System.Windows.Forms.Button
    Friend WithEvents cmbAssembly As System.Windows.Forms.ComboBox
    Friend WithEvents rdAssembly As System.Windows.Forms.RadioButton
    Friend WithEvents btnSelectFile As System.Windows.Forms.Button
    Friend WithEvents txtLabelFile As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents tabLabelProcess As System.Windows.Forms.TabControl
    Friend WithEvents tabReprint As System.Windows.Forms.TabPage
    Friend WithEvents btnRefresh As System.Windows.Forms.Button
    Friend WithEvents btnMarkAll As System.Windows.Forms.Button
    Friend WithEvents dgvLabels As System.Windows.Forms.DataGridView
    Friend WithEvents btnUnMarkAll As System.Windows.Forms.Button
    Friend WithEvents tabOneLabel As System.Windows.Forms.TabPage
    Friend WithEvents tabConfig As System.Windows.Forms.TabPage
    Friend WithEvents dgvFields As System.Windows.Forms.DataGridView
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtNumberOFSets As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents chkEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLabelConfigAdd As System.Windows.Forms.Button
    Friend WithEvents btnLabelSQL As System.Windows.Forms.Button
    Friend WithEvents chkAutoprintPost As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoprintSave As System.Windows.Forms.CheckBox
    Friend WithEvents cmbGPForm As System.Windows.Forms.ComboBox
    Friend WithEvents dgvConfig As System.Windows.Forms.DataGridView
    Friend WithEvents cmbQuantityField As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtSQLScript As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnSQLExpand As System.Windows.Forms.Button
    Friend WithEvents txtOneLabelQuantity As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents cmbOneLabelDefinition As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents tabSQLScripts As System.Windows.Forms.TabPage
End Class
End Namespace
