Namespace App
Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenseForm))
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.IGCellStyleDesign1 = New TenTec.Windows.iGridLib.iGCellStyleDesign()
        Me.IGrdProductsCol4CellStyle = New TenTec.Windows.iGridLib.iGCellStyle()
        Me.IGrdProductsCol4ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle()
        Me.IGrdProductsCol8CellStyle = New TenTec.Windows.iGridLib.iGCellStyle()
        Me.IGrdProductsCol8ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle()
        Me.IGrdProductsCol5CellStyle = New TenTec.Windows.iGridLib.iGCellStyle()
        Me.IGrdProductsCol5ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle()
        Me.IGrdProductsCol6CellStyle = New TenTec.Windows.iGridLib.iGCellStyle()
        Me.IGrdProductsCol6ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle()
        Me.IGrdProductsCol7CellStyle = New TenTec.Windows.iGridLib.iGCellStyle()
        Me.IGrdProductsCol7ColHdrStyle = New TenTec.Windows.iGridLib.iGColHdrStyle()
        Me.btn_t_Info = New System.Windows.Forms.Button()
        Me.Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.cInterId = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.chkAgree = New System.Windows.Forms.CheckBox()
        Me.btn_t_Registration = New System.Windows.Forms.Button()
        Me.btn_t_Install = New System.Windows.Forms.Button()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.btn_t_License = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.btn_t_Purchase = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me._components)
        Me.pnlGroup = New daltaDex.advPanel()
        Me.pnlInstall = New daltaDex.advPanel()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.lblSQLServerVersion = New System.Windows.Forms.Label()
        Me.picSQLObjects = New System.Windows.Forms.PictureBox()
        Me.chkSelectAll = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkSampleCompany = New System.Windows.Forms.CheckBox()
        Me.dgvCompanies = New System.Windows.Forms.DataGridView()
        Me.Check1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.InterID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Company = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Status = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btn_p_CreateSQL = New System.Windows.Forms.Button()
        Me.pnlPurchase = New daltaDex.advPanel()
        Me.tabPurchase = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txt_Bill_FirstName = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txt_Bill_GPPartner = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_Bill_Company = New System.Windows.Forms.TextBox()
        Me.IGrdProducts = New TenTec.Windows.iGridLib.iGrid()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txt_Bill_Email = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txt_Bill_Phone = New System.Windows.Forms.TextBox()
        Me.txt_Bill_Country = New System.Windows.Forms.TextBox()
        Me.txt_Bill_Address1 = New System.Windows.Forms.TextBox()
        Me.txt_Bill_Postal = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txt_Bill_State = New System.Windows.Forms.TextBox()
        Me.txt_Bill_City = New System.Windows.Forms.TextBox()
        Me.txt_Bill_LastName = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lbl_PurchaseMessage = New System.Windows.Forms.Label()
        Me.lblPurchaseOption = New System.Windows.Forms.Label()
        Me.btnPaySubscription = New System.Windows.Forms.Button()
        Me.btn_p_SubscriptionPortal = New System.Windows.Forms.Button()
        Me.pnlLicense = New daltaDex.advPanel()
        Me.btn_p_DownloadLicenses = New System.Windows.Forms.Button()
        Me.lblCouponCode = New System.Windows.Forms.Label()
        Me.txt_p_CouponCode = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.chk_IL_Execute = New System.Windows.Forms.CheckBox()
        Me.chk_IL_RemoteControl = New System.Windows.Forms.CheckBox()
        Me.chk_IL_Validate = New System.Windows.Forms.CheckBox()
        Me.chk_IL_FreeLicense = New System.Windows.Forms.CheckBox()
        Me.chk_IL_Remember = New System.Windows.Forms.CheckBox()
        Me.chk_IL_NextID = New System.Windows.Forms.CheckBox()
        Me.chk_IL_SaveToExcel = New System.Windows.Forms.CheckBox()
        Me.chk_IL_Search = New System.Windows.Forms.CheckBox()
        Me.chk_IL_CopyPaste = New System.Windows.Forms.CheckBox()
        Me.chk_IL_Elastic = New System.Windows.Forms.CheckBox()
        Me.dgvLicenses = New System.Windows.Forms.DataGridView()
        Me.btnCouponCode = New System.Windows.Forms.Button()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.picLicense = New System.Windows.Forms.PictureBox()
        Me.picFreeLicense = New System.Windows.Forms.PictureBox()
        Me.chkTGPExecute = New System.Windows.Forms.CheckBox()
        Me.btn_p_SaveLicense = New System.Windows.Forms.Button()
        Me.chkTGPRemote = New System.Windows.Forms.CheckBox()
        Me.chkTGPValidate = New System.Windows.Forms.CheckBox()
        Me.chkFreeVersion = New System.Windows.Forms.CheckBox()
        Me.chkTGPRemember = New System.Windows.Forms.CheckBox()
        Me.chkNextID = New System.Windows.Forms.CheckBox()
        Me.chkSaveToExcel = New System.Windows.Forms.CheckBox()
        Me.chkMenuCodeSearch = New System.Windows.Forms.CheckBox()
        Me.chkCopyPaste = New System.Windows.Forms.CheckBox()
        Me.chkElastic = New System.Windows.Forms.CheckBox()
        Me.lblLicenseStatus = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtProductKey = New System.Windows.Forms.TextBox()
        Me.pnlRegistration = New daltaDex.advPanel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.picSSLSeal1 = New System.Windows.Forms.PictureBox()
        Me.btn_p_SaveRegistration = New System.Windows.Forms.Button()
        Me.lblPicInstructions = New System.Windows.Forms.Label()
        Me.picRegistrationStatus = New System.Windows.Forms.PictureBox()
        Me.txtAccountNumber = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtAddress2 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtGPPartner = New System.Windows.Forms.TextBox()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.txtLastName = New System.Windows.Forms.TextBox()
        Me.txtFirstName = New System.Windows.Forms.TextBox()
        Me.txtPhone = New System.Windows.Forms.TextBox()
        Me.txtCountry = New System.Windows.Forms.TextBox()
        Me.txtPostalCode = New System.Windows.Forms.TextBox()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.txtCity = New System.Windows.Forms.TextBox()
        Me.txtAddress1 = New System.Windows.Forms.TextBox()
        Me.txtCompany = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSiteName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New daltaDex.advPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlGroup.SuspendLayout()
        Me.pnlInstall.SuspendLayout()
        CType(Me.picSQLObjects, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCompanies, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlPurchase.SuspendLayout()
        Me.tabPurchase.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.IGrdProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLicense.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.dgvLicenses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picFreeLicense, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlRegistration.SuspendLayout()
        CType(Me.picSSLSeal1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRegistrationStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'IGCellStyleDesign1
        '
        Me.IGCellStyleDesign1.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGCellStyleDesign1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.IGCellStyleDesign1.TextAlign = TenTec.Windows.iGridLib.iGContentAlignment.MiddleRight
        '
        'btn_t_Info
        '
        Me.btn_t_Info.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_t_Info.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btn_t_Info.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_t_Info.Font = New System.Drawing.Font(StringTable.ReadString(10651), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_t_Info.Image = ImageResources.tab_icon_info
        Me.btn_t_Info.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_t_Info.Location = New System.Drawing.Point(12, 625)
        Me.btn_t_Info.Name = "btn_t_Info"
        Me.btn_t_Info.Size = New System.Drawing.Size(156, 38)
        Me.btn_t_Info.TabIndex = 13
        Me.btn_t_Info.Text = "Key Information"
        Me.btn_t_Info.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_t_Info.UseVisualStyleBackColor = False
        '
        'Check
        '
        Me.Check.HeaderText = "Check"
        Me.Check.MinimumWidth = 8
        Me.Check.Name = "Check"
        Me.Check.Width = 50
        '
        'cInterId
        '
        Me.cInterId.HeaderText = "InterID"
        Me.cInterId.MinimumWidth = 8
        Me.cInterId.Name = "cInterId"
        Me.cInterId.ReadOnly = True
        Me.cInterId.Width = 75
        '
        'cCompany
        '
        Me.cCompany.HeaderText = "Company"
        Me.cCompany.MinimumWidth = 8
        Me.cCompany.Name = "cCompany"
        Me.cCompany.ReadOnly = True
        Me.cCompany.Width = 350
        '
        'chkAgree
        '
        Me.chkAgree.AutoSize = True
        Me.chkAgree.BackColor = System.Drawing.Color.Transparent
        Me.chkAgree.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAgree.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.chkAgree.Location = New System.Drawing.Point(9, 61)
        Me.chkAgree.Name = "chkAgree"
        Me.chkAgree.Size = New System.Drawing.Size(592, 21)
        Me.chkAgree.TabIndex = 57
        Me.chkAgree.Text = "I agree to the terms of the License Agreement by ticking this box."
        Me.chkAgree.UseVisualStyleBackColor = False
        '
        'btn_t_Registration
        '
        Me.btn_t_Registration.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btn_t_Registration.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_t_Registration.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_t_Registration.Image = ImageResources.tab_icon_security
        Me.btn_t_Registration.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_t_Registration.Location = New System.Drawing.Point(12, 106)
        Me.btn_t_Registration.Name = "btn_t_Registration"
        Me.btn_t_Registration.Size = New System.Drawing.Size(156, 45)
        Me.btn_t_Registration.TabIndex = 58
        Me.btn_t_Registration.Text = "Registration Center"
        Me.btn_t_Registration.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_t_Registration.UseVisualStyleBackColor = False
        '
        'btn_t_Install
        '
        Me.btn_t_Install.BackColor = System.Drawing.SystemColors.Control
        Me.btn_t_Install.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_t_Install.Image = ImageResources.tab_icon_package_open
        Me.btn_t_Install.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_t_Install.Location = New System.Drawing.Point(12, 154)
        Me.btn_t_Install.Name = "btn_t_Install"
        Me.btn_t_Install.Size = New System.Drawing.Size(156, 45)
        Me.btn_t_Install.TabIndex = 59
        Me.btn_t_Install.Text = "Installation"
        Me.btn_t_Install.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_t_Install.UseVisualStyleBackColor = False
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Check"
        Me.DataGridViewCheckBoxColumn1.MinimumWidth = 8
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "InterID"
        Me.DataGridViewTextBoxColumn1.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Width = 55
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Company"
        Me.DataGridViewTextBoxColumn2.MinimumWidth = 8
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Width = 300
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(-16, 31)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(70, 17)
        Me.CheckBox1.TabIndex = 46
        Me.CheckBox1.Text = "Select All"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(-17, 56)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowHeadersWidth = 62
        Me.DataGridView1.Size = New System.Drawing.Size(489, 112)
        Me.DataGridView1.TabIndex = 45
        '
        'btn_t_License
        '
        Me.btn_t_License.BackColor = System.Drawing.SystemColors.Control
        Me.btn_t_License.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_t_License.Image = ImageResources.tab_icon_wand
        Me.btn_t_License.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_t_License.Location = New System.Drawing.Point(12, 251)
        Me.btn_t_License.Name = "btn_t_License"
        Me.btn_t_License.Size = New System.Drawing.Size(156, 45)
        Me.btn_t_License.TabIndex = 60
        Me.btn_t_License.Text = "Product Activation"
        Me.btn_t_License.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_t_License.UseVisualStyleBackColor = False
        '
        'lblMessage
        '
        Me.lblMessage.BackColor = System.Drawing.Color.Transparent
        Me.lblMessage.Font = New System.Drawing.Font(StringTable.ReadString(10651), 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.SystemColors.InfoText
        Me.lblMessage.Location = New System.Drawing.Point(369, 38)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(241, 25)
        Me.lblMessage.TabIndex = 135
        Me.lblMessage.Text = "Empty"
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.Location = New System.Drawing.Point(1, -18)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(0, 3)
        Me.lblVersion.TabIndex = 136
        Me.lblVersion.Text = "Version"
        '
        'btn_t_Purchase
        '
        Me.btn_t_Purchase.BackColor = System.Drawing.SystemColors.Control
        Me.btn_t_Purchase.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_t_Purchase.Image = ImageResources.tab_action_go
        Me.btn_t_Purchase.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_t_Purchase.Location = New System.Drawing.Point(12, 203)
        Me.btn_t_Purchase.Name = "btn_t_Purchase"
        Me.btn_t_Purchase.Size = New System.Drawing.Size(156, 45)
        Me.btn_t_Purchase.TabIndex = 137
        Me.btn_t_Purchase.Text = "Purchase Center"
        Me.btn_t_Purchase.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_t_Purchase.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "sort_ascending.png")
        Me.ImageList1.Images.SetKeyName(1, "sort_descending.png")
        Me.ImageList1.Images.SetKeyName(2, "link.gif")
        Me.ImageList1.Images.SetKeyName(3, "sort_ascending.gif")
        Me.ImageList1.Images.SetKeyName(4, "sort_descending.gif")
        Me.ImageList1.Images.SetKeyName(5, "add.png")
        Me.ImageList1.Images.SetKeyName(6, "search.png")
        Me.ImageList1.Images.SetKeyName(7, "browse.png")
        Me.ImageList1.Images.SetKeyName(8, "stock_chart_16.png")
        Me.ImageList1.Images.SetKeyName(9, "first1.png")
        Me.ImageList1.Images.SetKeyName(10, "previous1.png")
        Me.ImageList1.Images.SetKeyName(11, "next1.png")
        Me.ImageList1.Images.SetKeyName(12, "last1.png")
        Me.ImageList1.Images.SetKeyName(13, "json.png")
        Me.ImageList1.Images.SetKeyName(14, "rtf.png")
        Me.ImageList1.Images.SetKeyName(15, "application_option.png")
        Me.ImageList1.Images.SetKeyName(16, "dexterity_fin.gif")
        Me.ImageList1.Images.SetKeyName(17, "FolderShipping.gif")
        Me.ImageList1.Images.SetKeyName(18, "sync_time.png")
        Me.ImageList1.Images.SetKeyName(19, "pencil.png")
        Me.ImageList1.Images.SetKeyName(20, "delete1.png")
        Me.ImageList1.Images.SetKeyName(21, "deliver.png")
        Me.ImageList1.Images.SetKeyName(22, "arrowrefresh.png")
        Me.ImageList1.Images.SetKeyName(23, "rightarrow.png")
        Me.ImageList1.Images.SetKeyName(24, "process_running.png")
        Me.ImageList1.Images.SetKeyName(25, "process_completed.png")
        Me.ImageList1.Images.SetKeyName(26, "process_error.png")
        '
        'pnlGroup
        '
        Me.pnlGroup.advName = Nothing
        Me.pnlGroup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pnlGroup.BackColor = System.Drawing.Color.Transparent
        Me.pnlGroup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlGroup.Casing = Nothing
        Me.pnlGroup.ComboValues = Nothing
        Me.pnlGroup.Controls.Add(Me.pnlInstall)
        Me.pnlGroup.Controls.Add(Me.pnlPurchase)
        Me.pnlGroup.Controls.Add(Me.pnlLicense)
        Me.pnlGroup.Controls.Add(Me.pnlRegistration)
        Me.pnlGroup.ControlType = Nothing
        Me.pnlGroup.DataSize = 0
        Me.pnlGroup.DataType = Nothing
        Me.pnlGroup.Decimals = 0
        Me.pnlGroup.DefaultValue = Nothing
        Me.pnlGroup.Description = Nothing
        Me.pnlGroup.DisplayOnly = False
        Me.pnlGroup.Extend = False
        Me.pnlGroup.FieldName = Nothing
        Me.pnlGroup.Format = Nothing
        Me.pnlGroup.GPLink = Nothing
        Me.pnlGroup.Location = New System.Drawing.Point(183, 85)
        Me.pnlGroup.LocationForce = False
        Me.pnlGroup.LocationReset = False
        Me.pnlGroup.MaxLength = 0
        Me.pnlGroup.MiddlePoint = 0
        Me.pnlGroup.Name = "pnlGroup"
        Me.pnlGroup.Opacity = 1.0R
        Me.pnlGroup.PreviousExtend = False
        Me.pnlGroup.PreviousFormat = Nothing
        Me.pnlGroup.RegEx = Nothing
        Me.pnlGroup.Required = False
        Me.pnlGroup.Scanner = False
        Me.pnlGroup.Size = New System.Drawing.Size(1313, 589)
        Me.pnlGroup.SQLScript = Nothing
        Me.pnlGroup.SQLTable = Nothing
        Me.pnlGroup.TabIndex = 134
        Me.pnlGroup.ToolTip = Nothing
        Me.pnlGroup.Values = Nothing
        '
        'pnlInstall
        '
        Me.pnlInstall.advName = Nothing
        Me.pnlInstall.BackColor = System.Drawing.Color.LightGray
        Me.pnlInstall.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlInstall.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlInstall.Casing = Nothing
        Me.pnlInstall.ComboValues = Nothing
        Me.pnlInstall.Controls.Add(Me.Label24)
        Me.pnlInstall.Controls.Add(Me.lblSQLServerVersion)
        Me.pnlInstall.Controls.Add(Me.picSQLObjects)
        Me.pnlInstall.Controls.Add(Me.chkSelectAll)
        Me.pnlInstall.Controls.Add(Me.Label10)
        Me.pnlInstall.Controls.Add(Me.chkSampleCompany)
        Me.pnlInstall.Controls.Add(Me.dgvCompanies)
        Me.pnlInstall.Controls.Add(Me.btn_p_CreateSQL)
        Me.pnlInstall.ControlType = Nothing
        Me.pnlInstall.DataSize = 0
        Me.pnlInstall.DataType = Nothing
        Me.pnlInstall.Decimals = 0
        Me.pnlInstall.DefaultValue = Nothing
        Me.pnlInstall.Description = Nothing
        Me.pnlInstall.DisplayOnly = False
        Me.pnlInstall.Enabled = False
        Me.pnlInstall.Extend = False
        Me.pnlInstall.FieldName = Nothing
        Me.pnlInstall.Format = Nothing
        Me.pnlInstall.GPLink = Nothing
        Me.pnlInstall.Location = New System.Drawing.Point(1410, 1)
        Me.pnlInstall.LocationForce = False
        Me.pnlInstall.LocationReset = False
        Me.pnlInstall.MaxLength = 0
        Me.pnlInstall.MiddlePoint = 0
        Me.pnlInstall.Name = "pnlInstall"
        Me.pnlInstall.Opacity = 100.0R
        Me.pnlInstall.PreviousExtend = False
        Me.pnlInstall.PreviousFormat = Nothing
        Me.pnlInstall.RegEx = Nothing
        Me.pnlInstall.Required = False
        Me.pnlInstall.Scanner = False
        Me.pnlInstall.Size = New System.Drawing.Size(455, 518)
        Me.pnlInstall.SQLScript = Nothing
        Me.pnlInstall.SQLTable = Nothing
        Me.pnlInstall.TabIndex = 132
        Me.pnlInstall.ToolTip = Nothing
        Me.pnlInstall.Values = Nothing
        Me.pnlInstall.Visible = False
        '
        'Label24
        '
        Me.Label24.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(14, 48)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(428, 58)
        Me.Label24.TabIndex = 138
        Me.Label24.Text = "It is necessary to create SQL Mirroring Database Objects ('Security Tables' the S" &
    "QL Server database)"
        '
        'lblSQLServerVersion
        '
        Me.lblSQLServerVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSQLServerVersion.Font = New System.Drawing.Font(StringTable.ReadString(10651), 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSQLServerVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblSQLServerVersion.Location = New System.Drawing.Point(95, 491)
        Me.lblSQLServerVersion.Name = "lblSQLServerVersion"
        Me.lblSQLServerVersion.Size = New System.Drawing.Size(354, 25)
        Me.lblSQLServerVersion.TabIndex = 136
        Me.lblSQLServerVersion.Text = "Version"
        Me.lblSQLServerVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'picSQLObjects
        '
        Me.picSQLObjects.Location = New System.Drawing.Point(3, 3)
        Me.picSQLObjects.Name = "picSQLObjects"
        Me.picSQLObjects.Size = New System.Drawing.Size(31, 31)
        Me.picSQLObjects.TabIndex = 135
        Me.picSQLObjects.TabStop = False
        '
        'chkSelectAll
        '
        Me.chkSelectAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSelectAll.Location = New System.Drawing.Point(22, 126)
        Me.chkSelectAll.Name = "chkSelectAll"
        Me.chkSelectAll.Size = New System.Drawing.Size(356, 23)
        Me.chkSelectAll.TabIndex = 134
        Me.chkSelectAll.Text = "Select All Companies"
        Me.chkSelectAll.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label10.Font = New System.Drawing.Font(StringTable.ReadString(10651), 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(19, 489)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(91, 25)
        Me.Label10.TabIndex = 133
        Me.Label10.Text = "SQL Server:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkSampleCompany
        '
        Me.chkSampleCompany.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSampleCompany.Location = New System.Drawing.Point(19, 156)
        Me.chkSampleCompany.Name = "chkSampleCompany"
        Me.chkSampleCompany.Size = New System.Drawing.Size(359, 27)
        Me.chkSampleCompany.TabIndex = 60
        Me.chkSampleCompany.Text = "Select All GP Sample Company"
        Me.chkSampleCompany.UseVisualStyleBackColor = True
        '
        'dgvCompanies
        '
        Me.dgvCompanies.AllowUserToAddRows = False
        Me.dgvCompanies.AllowUserToDeleteRows = False
        Me.dgvCompanies.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvCompanies.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvCompanies.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCompanies.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Check1, Me.InterID, Me.Company, Me.Status})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvCompanies.DefaultCellStyle = DataGridViewCellStyle4
        Me.dgvCompanies.Location = New System.Drawing.Point(17, 185)
        Me.dgvCompanies.Name = "dgvCompanies"
        Me.dgvCompanies.RowHeadersVisible = False
        Me.dgvCompanies.RowHeadersWidth = 62
        Me.dgvCompanies.Size = New System.Drawing.Size(417, 298)
        Me.dgvCompanies.TabIndex = 43
        '
        'Check1
        '
        Me.Check1.HeaderText = "Check"
        Me.Check1.MinimumWidth = 8
        Me.Check1.Name = "Check1"
        Me.Check1.Width = 60
        '
        'InterID
        '
        Me.InterID.HeaderText = "InterID"
        Me.InterID.MinimumWidth = 8
        Me.InterID.Name = "InterID"
        Me.InterID.ReadOnly = True
        Me.InterID.Width = 65
        '
        'Company
        '
        Me.Company.HeaderText = "Company"
        Me.Company.MinimumWidth = 8
        Me.Company.Name = "Company"
        Me.Company.ReadOnly = True
        Me.Company.Width = 250
        '
        'Status
        '
        Me.Status.HeaderText = "Status"
        Me.Status.MinimumWidth = 8
        Me.Status.Name = "Status"
        Me.Status.ReadOnly = True
        Me.Status.Width = 70
        '
        'btn_p_CreateSQL
        '
        Me.btn_p_CreateSQL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_p_CreateSQL.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btn_p_CreateSQL.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_p_CreateSQL.Font = New System.Drawing.Font(StringTable.ReadString(10651), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_p_CreateSQL.Image = ImageResources.rtf_Copy
        Me.btn_p_CreateSQL.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_p_CreateSQL.Location = New System.Drawing.Point(257, 3)
        Me.btn_p_CreateSQL.Name = "btn_p_CreateSQL"
        Me.btn_p_CreateSQL.Size = New System.Drawing.Size(193, 35)
        Me.btn_p_CreateSQL.TabIndex = 15
        Me.btn_p_CreateSQL.Text = "Create Database Objects"
        Me.btn_p_CreateSQL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_p_CreateSQL.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_p_CreateSQL.UseVisualStyleBackColor = False
        '
        'pnlPurchase
        '
        Me.pnlPurchase.advName = Nothing
        Me.pnlPurchase.BackColor = System.Drawing.Color.LightGray
        Me.pnlPurchase.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlPurchase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPurchase.Casing = Nothing
        Me.pnlPurchase.ComboValues = Nothing
        Me.pnlPurchase.Controls.Add(Me.tabPurchase)
        Me.pnlPurchase.Controls.Add(Me.lbl_PurchaseMessage)
        Me.pnlPurchase.Controls.Add(Me.lblPurchaseOption)
        Me.pnlPurchase.Controls.Add(Me.btnPaySubscription)
        Me.pnlPurchase.Controls.Add(Me.btn_p_SubscriptionPortal)
        Me.pnlPurchase.ControlType = Nothing
        Me.pnlPurchase.DataSize = 0
        Me.pnlPurchase.DataType = Nothing
        Me.pnlPurchase.Decimals = 0
        Me.pnlPurchase.DefaultValue = Nothing
        Me.pnlPurchase.Description = Nothing
        Me.pnlPurchase.DisplayOnly = False
        Me.pnlPurchase.Enabled = False
        Me.pnlPurchase.Extend = False
        Me.pnlPurchase.FieldName = Nothing
        Me.pnlPurchase.Format = Nothing
        Me.pnlPurchase.GPLink = Nothing
        Me.pnlPurchase.Location = New System.Drawing.Point(944, 1)
        Me.pnlPurchase.LocationForce = False
        Me.pnlPurchase.LocationReset = False
        Me.pnlPurchase.MaxLength = 0
        Me.pnlPurchase.MiddlePoint = 0
        Me.pnlPurchase.Name = "pnlPurchase"
        Me.pnlPurchase.Opacity = 100.0R
        Me.pnlPurchase.PreviousExtend = False
        Me.pnlPurchase.PreviousFormat = Nothing
        Me.pnlPurchase.RegEx = Nothing
        Me.pnlPurchase.Required = False
        Me.pnlPurchase.Scanner = False
        Me.pnlPurchase.Size = New System.Drawing.Size(440, 518)
        Me.pnlPurchase.SQLScript = Nothing
        Me.pnlPurchase.SQLTable = Nothing
        Me.pnlPurchase.TabIndex = 134
        Me.pnlPurchase.ToolTip = Nothing
        Me.pnlPurchase.Values = Nothing
        Me.pnlPurchase.Visible = False
        '
        'tabPurchase
        '
        Me.tabPurchase.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tabPurchase.Controls.Add(Me.TabPage4)
        Me.tabPurchase.Font = New System.Drawing.Font(StringTable.ReadString(10651), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabPurchase.HotTrack = True
        Me.tabPurchase.Location = New System.Drawing.Point(10, 31)
        Me.tabPurchase.Name = "tabPurchase"
        Me.tabPurchase.SelectedIndex = 0
        Me.tabPurchase.Size = New System.Drawing.Size(419, 416)
        Me.tabPurchase.TabIndex = 146
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.txt_Bill_FirstName)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.txt_Bill_GPPartner)
        Me.TabPage4.Controls.Add(Me.Label19)
        Me.TabPage4.Controls.Add(Me.txt_Bill_Company)
        Me.TabPage4.Controls.Add(Me.IGrdProducts)
        Me.TabPage4.Controls.Add(Me.Label18)
        Me.TabPage4.Controls.Add(Me.txt_Bill_Email)
        Me.TabPage4.Controls.Add(Me.Label35)
        Me.TabPage4.Controls.Add(Me.txt_Bill_Phone)
        Me.TabPage4.Controls.Add(Me.txt_Bill_Country)
        Me.TabPage4.Controls.Add(Me.txt_Bill_Address1)
        Me.TabPage4.Controls.Add(Me.txt_Bill_Postal)
        Me.TabPage4.Controls.Add(Me.Label29)
        Me.TabPage4.Controls.Add(Me.txt_Bill_State)
        Me.TabPage4.Controls.Add(Me.txt_Bill_City)
        Me.TabPage4.Controls.Add(Me.txt_Bill_LastName)
        Me.TabPage4.Controls.Add(Me.Label30)
        Me.TabPage4.Controls.Add(Me.Label34)
        Me.TabPage4.Controls.Add(Me.Label31)
        Me.TabPage4.Controls.Add(Me.Label33)
        Me.TabPage4.Controls.Add(Me.Label32)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.Label26)
        Me.TabPage4.Controls.Add(Me.Label27)
        Me.TabPage4.Location = New System.Drawing.Point(4, 24)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(411, 388)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Contact Information"
        '
        'txt_Bill_FirstName
        '
        Me.txt_Bill_FirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_FirstName.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_FirstName.Location = New System.Drawing.Point(77, 50)
        Me.txt_Bill_FirstName.Name = "txt_Bill_FirstName"
        Me.txt_Bill_FirstName.Size = New System.Drawing.Size(105, 18)
        Me.txt_Bill_FirstName.TabIndex = 130
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(4, 155)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(166, 15)
        Me.Label22.TabIndex = 153
        Me.Label22.Text = "Install GP Partner Certificate?"
        '
        'txt_Bill_GPPartner
        '
        Me.txt_Bill_GPPartner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Bill_GPPartner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_GPPartner.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_GPPartner.Location = New System.Drawing.Point(77, 135)
        Me.txt_Bill_GPPartner.Name = "txt_Bill_GPPartner"
        Me.txt_Bill_GPPartner.Size = New System.Drawing.Size(327, 18)
        Me.txt_Bill_GPPartner.TabIndex = 151
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label19.Location = New System.Drawing.Point(5, 138)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(83, 19)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "Referred By:"
        '
        'txt_Bill_Company
        '
        Me.txt_Bill_Company.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Bill_Company.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_Company.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_Company.Location = New System.Drawing.Point(77, 33)
        Me.txt_Bill_Company.Name = "txt_Bill_Company"
        Me.txt_Bill_Company.Size = New System.Drawing.Size(327, 18)
        Me.txt_Bill_Company.TabIndex = 129
        '
        'IGrdProducts
        '
        Me.IGrdProducts.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.IGrdProducts.AutoWidthColMode = CType(2, TenTec.Windows.iGridLib.iGAutoWidthColMode)
        Me.IGrdProducts.BorderStyle = CType(3, TenTec.Windows.iGridLib.iGBorderStyle)
        Me.IGrdProducts.CellCtrlBackColor = System.Drawing.SystemColors.ActiveCaption
        Me.IGrdProducts.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.IGrdProducts.GridLines.Mode = CType(0, TenTec.Windows.iGridLib.iGGridLinesMode)
        Me.IGrdProducts.Header.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.IGrdProducts.ImageList = Me.ImageList1
        Me.IGrdProducts.Location = New System.Drawing.Point(-46, 175)
        Me.IGrdProducts.Margin = New System.Windows.Forms.Padding(2)
        Me.IGrdProducts.Name = "IGrdProducts"
        Me.IGrdProducts.ReadOnly = True
        Me.IGrdProducts.RowMode = True
        Me.IGrdProducts.RowSelectionInCellMode = CType(2, TenTec.Windows.iGridLib.iGRowSelectionInCellModeTypes)
        Me.IGrdProducts.SelectionMode = CType(2, TenTec.Windows.iGridLib.iGSelectionMode)
        Me.IGrdProducts.Size = New System.Drawing.Size(550, 208)
        Me.IGrdProducts.TabIndex = 150
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label18.Location = New System.Drawing.Point(2, 2)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(403, 24)
        Me.Label18.TabIndex = 147
        Me.Label18.Text = "Billing Address"
        '
        'txt_Bill_Email
        '
        Me.txt_Bill_Email.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Bill_Email.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_Email.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_Email.Location = New System.Drawing.Point(77, 118)
        Me.txt_Bill_Email.Name = "txt_Bill_Email"
        Me.txt_Bill_Email.Size = New System.Drawing.Size(327, 18)
        Me.txt_Bill_Email.TabIndex = 143
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label35.Location = New System.Drawing.Point(5, 120)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(83, 19)
        Me.Label35.TabIndex = 145
        Me.Label35.Text = "Email:"
        '
        'txt_Bill_Phone
        '
        Me.txt_Bill_Phone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Bill_Phone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_Phone.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_Phone.Location = New System.Drawing.Point(241, 101)
        Me.txt_Bill_Phone.Name = "txt_Bill_Phone"
        Me.txt_Bill_Phone.Size = New System.Drawing.Size(163, 18)
        Me.txt_Bill_Phone.TabIndex = 142
        '
        'txt_Bill_Country
        '
        Me.txt_Bill_Country.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_Country.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_Country.Location = New System.Drawing.Point(77, 101)
        Me.txt_Bill_Country.Name = "txt_Bill_Country"
        Me.txt_Bill_Country.Size = New System.Drawing.Size(105, 18)
        Me.txt_Bill_Country.TabIndex = 141
        '
        'txt_Bill_Address1
        '
        Me.txt_Bill_Address1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Bill_Address1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_Address1.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_Address1.Location = New System.Drawing.Point(77, 67)
        Me.txt_Bill_Address1.Name = "txt_Bill_Address1"
        Me.txt_Bill_Address1.Size = New System.Drawing.Size(327, 18)
        Me.txt_Bill_Address1.TabIndex = 134
        '
        'txt_Bill_Postal
        '
        Me.txt_Bill_Postal.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Bill_Postal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_Postal.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_Postal.Location = New System.Drawing.Point(336, 84)
        Me.txt_Bill_Postal.Name = "txt_Bill_Postal"
        Me.txt_Bill_Postal.Size = New System.Drawing.Size(68, 18)
        Me.txt_Bill_Postal.TabIndex = 140
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label29.Location = New System.Drawing.Point(7, 51)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(86, 19)
        Me.Label29.TabIndex = 127
        Me.Label29.Text = "First Name:"
        '
        'txt_Bill_State
        '
        Me.txt_Bill_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_State.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_State.Location = New System.Drawing.Point(241, 84)
        Me.txt_Bill_State.Name = "txt_Bill_State"
        Me.txt_Bill_State.Size = New System.Drawing.Size(40, 18)
        Me.txt_Bill_State.TabIndex = 138
        '
        'txt_Bill_City
        '
        Me.txt_Bill_City.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_City.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_City.Location = New System.Drawing.Point(77, 84)
        Me.txt_Bill_City.Name = "txt_Bill_City"
        Me.txt_Bill_City.Size = New System.Drawing.Size(105, 18)
        Me.txt_Bill_City.TabIndex = 136
        '
        'txt_Bill_LastName
        '
        Me.txt_Bill_LastName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Bill_LastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_Bill_LastName.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Bill_LastName.Location = New System.Drawing.Point(262, 50)
        Me.txt_Bill_LastName.Name = "txt_Bill_LastName"
        Me.txt_Bill_LastName.Size = New System.Drawing.Size(142, 18)
        Me.txt_Bill_LastName.TabIndex = 132
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label30.Location = New System.Drawing.Point(6, 104)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(83, 19)
        Me.Label30.TabIndex = 139
        Me.Label30.Text = "Phone:"
        '
        'Label34
        '
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label34.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(181, 101)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(66, 23)
        Me.Label34.TabIndex = 131
        Me.Label34.Text = "  Phone:"
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label31.Location = New System.Drawing.Point(284, 86)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(66, 23)
        Me.Label31.TabIndex = 137
        Me.Label31.Text = "Zip Code:"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label33.Location = New System.Drawing.Point(6, 86)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(83, 19)
        Me.Label33.TabIndex = 133
        Me.Label33.Text = "City:"
        '
        'Label32
        '
        Me.Label32.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label32.Location = New System.Drawing.Point(183, 86)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(66, 23)
        Me.Label32.TabIndex = 135
        Me.Label32.Text = "State:"
        '
        'Label28
        '
        Me.Label28.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label28.Location = New System.Drawing.Point(184, 52)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(81, 23)
        Me.Label28.TabIndex = 128
        Me.Label28.Text = "Last Name:"
        '
        'Label26
        '
        Me.Label26.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label26.Location = New System.Drawing.Point(7, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(82, 19)
        Me.Label26.TabIndex = 126
        Me.Label26.Text = "Address:"
        '
        'Label27
        '
        Me.Label27.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label27.Location = New System.Drawing.Point(6, 32)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(83, 19)
        Me.Label27.TabIndex = 125
        Me.Label27.Text = "Company"
        '
        'lbl_PurchaseMessage
        '
        Me.lbl_PurchaseMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbl_PurchaseMessage.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lbl_PurchaseMessage.Location = New System.Drawing.Point(3, 496)
        Me.lbl_PurchaseMessage.Name = "lbl_PurchaseMessage"
        Me.lbl_PurchaseMessage.Size = New System.Drawing.Size(431, 16)
        Me.lbl_PurchaseMessage.TabIndex = 82
        Me.lbl_PurchaseMessage.Text = "Version"
        '
        'lblPurchaseOption
        '
        Me.lblPurchaseOption.BackColor = System.Drawing.Color.Transparent
        Me.lblPurchaseOption.Font = New System.Drawing.Font("Monotype Corsiva", 16.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPurchaseOption.Location = New System.Drawing.Point(8, -1)
        Me.lblPurchaseOption.Name = "lblPurchaseOption"
        Me.lblPurchaseOption.Size = New System.Drawing.Size(77, 42)
        Me.lblPurchaseOption.TabIndex = 74
        Me.lblPurchaseOption.Text = "Get It !"
        '
        'btnPaySubscription
        '
        Me.btnPaySubscription.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPaySubscription.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnPaySubscription.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPaySubscription.Font = New System.Drawing.Font("Century", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPaySubscription.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnPaySubscription.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnPaySubscription.Location = New System.Drawing.Point(301, 454)
        Me.btnPaySubscription.Name = "btnPaySubscription"
        Me.btnPaySubscription.Size = New System.Drawing.Size(130, 33)
        Me.btnPaySubscription.TabIndex = 146
        Me.btnPaySubscription.Text = "Add To Cart"
        Me.btnPaySubscription.UseVisualStyleBackColor = False
        '
        'btn_p_SubscriptionPortal
        '
        Me.btn_p_SubscriptionPortal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_p_SubscriptionPortal.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btn_p_SubscriptionPortal.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn_p_SubscriptionPortal.Font = New System.Drawing.Font("Century", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_p_SubscriptionPortal.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_p_SubscriptionPortal.Location = New System.Drawing.Point(165, 454)
        Me.btn_p_SubscriptionPortal.Name = "btn_p_SubscriptionPortal"
        Me.btn_p_SubscriptionPortal.Size = New System.Drawing.Size(130, 33)
        Me.btn_p_SubscriptionPortal.TabIndex = 86
        Me.btn_p_SubscriptionPortal.Text = "Portal"
        Me.btn_p_SubscriptionPortal.UseVisualStyleBackColor = False
        Me.btn_p_SubscriptionPortal.Visible = False
        '
        'pnlLicense
        '
        Me.pnlLicense.advName = Nothing
        Me.pnlLicense.BackColor = System.Drawing.Color.LightGray
        Me.pnlLicense.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlLicense.Casing = Nothing
        Me.pnlLicense.ComboValues = Nothing
        Me.pnlLicense.Controls.Add(Me.btn_p_DownloadLicenses)
        Me.pnlLicense.Controls.Add(Me.lblCouponCode)
        Me.pnlLicense.Controls.Add(Me.txt_p_CouponCode)
        Me.pnlLicense.Controls.Add(Me.GroupBox1)
        Me.pnlLicense.Controls.Add(Me.btnCouponCode)
        Me.pnlLicense.Controls.Add(Me.Label17)
        Me.pnlLicense.Controls.Add(Me.picLicense)
        Me.pnlLicense.Controls.Add(Me.picFreeLicense)
        Me.pnlLicense.Controls.Add(Me.chkTGPExecute)
        Me.pnlLicense.Controls.Add(Me.btn_p_SaveLicense)
        Me.pnlLicense.Controls.Add(Me.chkTGPRemote)
        Me.pnlLicense.Controls.Add(Me.chkTGPValidate)
        Me.pnlLicense.Controls.Add(Me.chkFreeVersion)
        Me.pnlLicense.Controls.Add(Me.chkTGPRemember)
        Me.pnlLicense.Controls.Add(Me.chkNextID)
        Me.pnlLicense.Controls.Add(Me.chkSaveToExcel)
        Me.pnlLicense.Controls.Add(Me.chkMenuCodeSearch)
        Me.pnlLicense.Controls.Add(Me.chkCopyPaste)
        Me.pnlLicense.Controls.Add(Me.chkElastic)
        Me.pnlLicense.Controls.Add(Me.lblLicenseStatus)
        Me.pnlLicense.Controls.Add(Me.Label2)
        Me.pnlLicense.Controls.Add(Me.txtProductKey)
        Me.pnlLicense.ControlType = Nothing
        Me.pnlLicense.DataSize = 0
        Me.pnlLicense.DataType = Nothing
        Me.pnlLicense.Decimals = 0
        Me.pnlLicense.DefaultValue = Nothing
        Me.pnlLicense.Description = Nothing
        Me.pnlLicense.DisplayOnly = False
        Me.pnlLicense.Enabled = False
        Me.pnlLicense.Extend = False
        Me.pnlLicense.FieldName = Nothing
        Me.pnlLicense.Format = Nothing
        Me.pnlLicense.GPLink = Nothing
        Me.pnlLicense.Location = New System.Drawing.Point(463, 1)
        Me.pnlLicense.LocationForce = False
        Me.pnlLicense.LocationReset = False
        Me.pnlLicense.MaxLength = 0
        Me.pnlLicense.MiddlePoint = 0
        Me.pnlLicense.Name = "pnlLicense"
        Me.pnlLicense.Opacity = 100.0R
        Me.pnlLicense.PreviousExtend = False
        Me.pnlLicense.PreviousFormat = Nothing
        Me.pnlLicense.RegEx = Nothing
        Me.pnlLicense.Required = False
        Me.pnlLicense.Scanner = False
        Me.pnlLicense.Size = New System.Drawing.Size(440, 518)
        Me.pnlLicense.SQLScript = Nothing
        Me.pnlLicense.SQLTable = Nothing
        Me.pnlLicense.TabIndex = 133
        Me.pnlLicense.ToolTip = Nothing
        Me.pnlLicense.Values = Nothing
        '
        'btn_p_DownloadLicenses
        '
        Me.btn_p_DownloadLicenses.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_p_DownloadLicenses.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btn_p_DownloadLicenses.FlatAppearance.BorderSize = 0
        Me.btn_p_DownloadLicenses.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btn_p_DownloadLicenses.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_p_DownloadLicenses.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_p_DownloadLicenses.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_p_DownloadLicenses.Image = ImageResources.tab_icon_download
        Me.btn_p_DownloadLicenses.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_p_DownloadLicenses.Location = New System.Drawing.Point(245, 14)
        Me.btn_p_DownloadLicenses.Name = "btn_p_DownloadLicenses"
        Me.btn_p_DownloadLicenses.Size = New System.Drawing.Size(184, 42)
        Me.btn_p_DownloadLicenses.TabIndex = 62
        Me.btn_p_DownloadLicenses.Text = "Reload Licenses"
        Me.btn_p_DownloadLicenses.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_p_DownloadLicenses.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_p_DownloadLicenses.UseVisualStyleBackColor = False
        '
        'lblCouponCode
        '
        Me.lblCouponCode.AutoSize = True
        Me.lblCouponCode.Location = New System.Drawing.Point(245, 113)
        Me.lblCouponCode.Name = "lblCouponCode"
        Me.lblCouponCode.Size = New System.Drawing.Size(44, 13)
        Me.lblCouponCode.TabIndex = 150
        Me.lblCouponCode.Text = "Empty"
        '
        'txt_p_CouponCode
        '
        Me.txt_p_CouponCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_p_CouponCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txt_p_CouponCode.Font = New System.Drawing.Font(StringTable.ReadString(10651), 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_p_CouponCode.Location = New System.Drawing.Point(318, 110)
        Me.txt_p_CouponCode.Name = "txt_p_CouponCode"
        Me.txt_p_CouponCode.Size = New System.Drawing.Size(111, 21)
        Me.txt_p_CouponCode.TabIndex = 149
        Me.txt_p_CouponCode.Text = "Default"
        Me.txt_p_CouponCode.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Label45)
        Me.GroupBox1.Controls.Add(Me.chk_IL_Execute)
        Me.GroupBox1.Controls.Add(Me.chk_IL_RemoteControl)
        Me.GroupBox1.Controls.Add(Me.chk_IL_Validate)
        Me.GroupBox1.Controls.Add(Me.chk_IL_FreeLicense)
        Me.GroupBox1.Controls.Add(Me.chk_IL_Remember)
        Me.GroupBox1.Controls.Add(Me.chk_IL_NextID)
        Me.GroupBox1.Controls.Add(Me.chk_IL_SaveToExcel)
        Me.GroupBox1.Controls.Add(Me.chk_IL_Search)
        Me.GroupBox1.Controls.Add(Me.chk_IL_CopyPaste)
        Me.GroupBox1.Controls.Add(Me.chk_IL_Elastic)
        Me.GroupBox1.Controls.Add(Me.dgvLicenses)
        Me.GroupBox1.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(11, 273)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(424, 241)
        Me.GroupBox1.TabIndex = 145
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " License Status "
        '
        'Label45
        '
        Me.Label45.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label45.AutoSize = True
        Me.Label45.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.Location = New System.Drawing.Point(2, 140)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(230, 13)
        Me.Label45.TabIndex = 156
        Me.Label45.Text = "Advanced Lorvilio Webservice Security Settings:"
        '
        'chk_IL_Execute
        '
        Me.chk_IL_Execute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_Execute.AutoSize = True
        Me.chk_IL_Execute.Enabled = False
        Me.chk_IL_Execute.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_Execute.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_Execute.Location = New System.Drawing.Point(314, 183)
        Me.chk_IL_Execute.Name = "chk_IL_Execute"
        Me.chk_IL_Execute.Size = New System.Drawing.Size(64, 17)
        Me.chk_IL_Execute.TabIndex = 155
        Me.chk_IL_Execute.Text = "Execute"
        Me.chk_IL_Execute.UseVisualStyleBackColor = True
        '
        'chk_IL_RemoteControl
        '
        Me.chk_IL_RemoteControl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_RemoteControl.AutoSize = True
        Me.chk_IL_RemoteControl.Enabled = False
        Me.chk_IL_RemoteControl.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_RemoteControl.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_RemoteControl.Location = New System.Drawing.Point(7, 216)
        Me.chk_IL_RemoteControl.Name = "chk_IL_RemoteControl"
        Me.chk_IL_RemoteControl.Size = New System.Drawing.Size(98, 17)
        Me.chk_IL_RemoteControl.TabIndex = 154
        Me.chk_IL_RemoteControl.Text = "Remote Control"
        Me.chk_IL_RemoteControl.UseVisualStyleBackColor = True
        Me.chk_IL_RemoteControl.Visible = False
        '
        'chk_IL_Validate
        '
        Me.chk_IL_Validate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_Validate.AutoSize = True
        Me.chk_IL_Validate.Enabled = False
        Me.chk_IL_Validate.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_Validate.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_Validate.Location = New System.Drawing.Point(314, 200)
        Me.chk_IL_Validate.Name = "chk_IL_Validate"
        Me.chk_IL_Validate.Size = New System.Drawing.Size(64, 17)
        Me.chk_IL_Validate.TabIndex = 153
        Me.chk_IL_Validate.Text = "Validate"
        Me.chk_IL_Validate.UseVisualStyleBackColor = True
        '
        'chk_IL_FreeLicense
        '
        Me.chk_IL_FreeLicense.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_FreeLicense.AutoSize = True
        Me.chk_IL_FreeLicense.Enabled = False
        Me.chk_IL_FreeLicense.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_FreeLicense.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_FreeLicense.Location = New System.Drawing.Point(150, 183)
        Me.chk_IL_FreeLicense.Name = "chk_IL_FreeLicense"
        Me.chk_IL_FreeLicense.Size = New System.Drawing.Size(85, 17)
        Me.chk_IL_FreeLicense.TabIndex = 152
        Me.chk_IL_FreeLicense.Text = "Free License"
        Me.chk_IL_FreeLicense.UseVisualStyleBackColor = True
        '
        'chk_IL_Remember
        '
        Me.chk_IL_Remember.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_Remember.AutoSize = True
        Me.chk_IL_Remember.Enabled = False
        Me.chk_IL_Remember.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_Remember.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_Remember.Location = New System.Drawing.Point(150, 200)
        Me.chk_IL_Remember.Name = "chk_IL_Remember"
        Me.chk_IL_Remember.Size = New System.Drawing.Size(99, 17)
        Me.chk_IL_Remember.TabIndex = 151
        Me.chk_IL_Remember.Text = "Stay Logged In"
        Me.chk_IL_Remember.UseVisualStyleBackColor = True
        '
        'chk_IL_NextID
        '
        Me.chk_IL_NextID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_NextID.AutoSize = True
        Me.chk_IL_NextID.Enabled = False
        Me.chk_IL_NextID.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_NextID.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_NextID.Location = New System.Drawing.Point(7, 200)
        Me.chk_IL_NextID.Name = "chk_IL_NextID"
        Me.chk_IL_NextID.Size = New System.Drawing.Size(61, 17)
        Me.chk_IL_NextID.TabIndex = 150
        Me.chk_IL_NextID.Text = "Next ID"
        Me.chk_IL_NextID.UseVisualStyleBackColor = True
        '
        'chk_IL_SaveToExcel
        '
        Me.chk_IL_SaveToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_SaveToExcel.AutoSize = True
        Me.chk_IL_SaveToExcel.Enabled = False
        Me.chk_IL_SaveToExcel.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_SaveToExcel.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_SaveToExcel.Location = New System.Drawing.Point(314, 167)
        Me.chk_IL_SaveToExcel.Name = "chk_IL_SaveToExcel"
        Me.chk_IL_SaveToExcel.Size = New System.Drawing.Size(91, 17)
        Me.chk_IL_SaveToExcel.TabIndex = 149
        Me.chk_IL_SaveToExcel.Text = "Save To Excel"
        Me.chk_IL_SaveToExcel.UseVisualStyleBackColor = True
        '
        'chk_IL_Search
        '
        Me.chk_IL_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_Search.AutoSize = True
        Me.chk_IL_Search.Enabled = False
        Me.chk_IL_Search.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_Search.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_Search.Location = New System.Drawing.Point(7, 183)
        Me.chk_IL_Search.Name = "chk_IL_Search"
        Me.chk_IL_Search.Size = New System.Drawing.Size(59, 17)
        Me.chk_IL_Search.TabIndex = 148
        Me.chk_IL_Search.Text = "Search"
        Me.chk_IL_Search.UseVisualStyleBackColor = True
        Me.chk_IL_Search.Visible = False
        '
        'chk_IL_CopyPaste
        '
        Me.chk_IL_CopyPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_CopyPaste.AutoSize = True
        Me.chk_IL_CopyPaste.Enabled = False
        Me.chk_IL_CopyPaste.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_CopyPaste.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_CopyPaste.Location = New System.Drawing.Point(7, 167)
        Me.chk_IL_CopyPaste.Name = "chk_IL_CopyPaste"
        Me.chk_IL_CopyPaste.Size = New System.Drawing.Size(80, 17)
        Me.chk_IL_CopyPaste.TabIndex = 147
        Me.chk_IL_CopyPaste.Text = "Copy/Paste"
        Me.chk_IL_CopyPaste.UseVisualStyleBackColor = True
        '
        'chk_IL_Elastic
        '
        Me.chk_IL_Elastic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_IL_Elastic.AutoSize = True
        Me.chk_IL_Elastic.Enabled = False
        Me.chk_IL_Elastic.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_IL_Elastic.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chk_IL_Elastic.Location = New System.Drawing.Point(150, 165)
        Me.chk_IL_Elastic.Name = "chk_IL_Elastic"
        Me.chk_IL_Elastic.Size = New System.Drawing.Size(101, 17)
        Me.chk_IL_Elastic.TabIndex = 146
        Me.chk_IL_Elastic.Text = "Auto Resizing"
        Me.chk_IL_Elastic.UseVisualStyleBackColor = True
        '
        'dgvLicenses
        '
        Me.dgvLicenses.AllowUserToDeleteRows = False
        Me.dgvLicenses.AllowUserToResizeRows = False
        Me.dgvLicenses.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvLicenses.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvLicenses.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.dgvLicenses.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvLicenses.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvLicenses.Location = New System.Drawing.Point(5, 19)
        Me.dgvLicenses.Name = "dgvLicenses"
        Me.dgvLicenses.RowHeadersVisible = False
        Me.dgvLicenses.RowHeadersWidth = 62
        Me.dgvLicenses.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgvLicenses.Size = New System.Drawing.Size(413, 112)
        Me.dgvLicenses.TabIndex = 145
        '
        'btnCouponCode
        '
        Me.btnCouponCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCouponCode.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btnCouponCode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCouponCode.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCouponCode.Image = ImageResources.tab_box
        Me.btnCouponCode.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnCouponCode.Location = New System.Drawing.Point(245, 63)
        Me.btnCouponCode.Name = "btnCouponCode"
        Me.btnCouponCode.Size = New System.Drawing.Size(184, 42)
        Me.btnCouponCode.TabIndex = 148
        Me.btnCouponCode.Text = "I have a coupon"
        Me.btnCouponCode.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCouponCode.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label17.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(14, 463)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(396, 19)
        Me.Label17.TabIndex = 140
        Me.Label17.Text = "License Type"
        Me.Label17.Visible = False
        '
        'picLicense
        '
        Me.picLicense.Location = New System.Drawing.Point(3, 3)
        Me.picLicense.Name = "picLicense"
        Me.picLicense.Size = New System.Drawing.Size(31, 31)
        Me.picLicense.TabIndex = 51
        Me.picLicense.TabStop = False
        '
        'picFreeLicense
        '
        Me.picFreeLicense.Location = New System.Drawing.Point(40, 3)
        Me.picFreeLicense.Name = "picFreeLicense"
        Me.picFreeLicense.Size = New System.Drawing.Size(31, 31)
        Me.picFreeLicense.TabIndex = 49
        Me.picFreeLicense.TabStop = False
        Me.picFreeLicense.Visible = False
        '
        'chkTGPExecute
        '
        Me.chkTGPExecute.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTGPExecute.AutoSize = True
        Me.chkTGPExecute.Enabled = False
        Me.chkTGPExecute.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTGPExecute.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTGPExecute.Location = New System.Drawing.Point(100, 499)
        Me.chkTGPExecute.Name = "chkTGPExecute"
        Me.chkTGPExecute.Size = New System.Drawing.Size(64, 17)
        Me.chkTGPExecute.TabIndex = 139
        Me.chkTGPExecute.Text = "Execute"
        Me.chkTGPExecute.UseVisualStyleBackColor = True
        Me.chkTGPExecute.Visible = False
        '
        'btn_p_SaveLicense
        '
        Me.btn_p_SaveLicense.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_p_SaveLicense.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btn_p_SaveLicense.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_p_SaveLicense.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_p_SaveLicense.Image = ImageResources.tab_application_dreamweaver
        Me.btn_p_SaveLicense.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_p_SaveLicense.Location = New System.Drawing.Point(345, 163)
        Me.btn_p_SaveLicense.Name = "btn_p_SaveLicense"
        Me.btn_p_SaveLicense.Size = New System.Drawing.Size(84, 99)
        Me.btn_p_SaveLicense.TabIndex = 50
        Me.btn_p_SaveLicense.Text = "Save"
        Me.btn_p_SaveLicense.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_p_SaveLicense.UseVisualStyleBackColor = False
        '
        'chkTGPRemote
        '
        Me.chkTGPRemote.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTGPRemote.AutoSize = True
        Me.chkTGPRemote.Enabled = False
        Me.chkTGPRemote.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTGPRemote.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTGPRemote.Location = New System.Drawing.Point(331, 499)
        Me.chkTGPRemote.Name = "chkTGPRemote"
        Me.chkTGPRemote.Size = New System.Drawing.Size(98, 17)
        Me.chkTGPRemote.TabIndex = 138
        Me.chkTGPRemote.Text = "Remote Control"
        Me.chkTGPRemote.UseVisualStyleBackColor = True
        Me.chkTGPRemote.Visible = False
        '
        'chkTGPValidate
        '
        Me.chkTGPValidate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTGPValidate.AutoSize = True
        Me.chkTGPValidate.Enabled = False
        Me.chkTGPValidate.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTGPValidate.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTGPValidate.Location = New System.Drawing.Point(261, 499)
        Me.chkTGPValidate.Name = "chkTGPValidate"
        Me.chkTGPValidate.Size = New System.Drawing.Size(64, 17)
        Me.chkTGPValidate.TabIndex = 137
        Me.chkTGPValidate.Text = "Validate"
        Me.chkTGPValidate.UseVisualStyleBackColor = True
        Me.chkTGPValidate.Visible = False
        '
        'chkFreeVersion
        '
        Me.chkFreeVersion.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkFreeVersion.AutoSize = True
        Me.chkFreeVersion.Enabled = False
        Me.chkFreeVersion.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkFreeVersion.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkFreeVersion.Location = New System.Drawing.Point(13, 499)
        Me.chkFreeVersion.Name = "chkFreeVersion"
        Me.chkFreeVersion.Size = New System.Drawing.Size(85, 17)
        Me.chkFreeVersion.TabIndex = 136
        Me.chkFreeVersion.Text = "Free License"
        Me.chkFreeVersion.UseVisualStyleBackColor = True
        Me.chkFreeVersion.Visible = False
        '
        'chkTGPRemember
        '
        Me.chkTGPRemember.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkTGPRemember.AutoSize = True
        Me.chkTGPRemember.Enabled = False
        Me.chkTGPRemember.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTGPRemember.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTGPRemember.Location = New System.Drawing.Point(165, 499)
        Me.chkTGPRemember.Name = "chkTGPRemember"
        Me.chkTGPRemember.Size = New System.Drawing.Size(76, 17)
        Me.chkTGPRemember.TabIndex = 135
        Me.chkTGPRemember.Text = "Remember"
        Me.chkTGPRemember.UseVisualStyleBackColor = True
        Me.chkTGPRemember.Visible = False
        '
        'chkNextID
        '
        Me.chkNextID.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkNextID.AutoSize = True
        Me.chkNextID.Enabled = False
        Me.chkNextID.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkNextID.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkNextID.Location = New System.Drawing.Point(331, 483)
        Me.chkNextID.Name = "chkNextID"
        Me.chkNextID.Size = New System.Drawing.Size(61, 17)
        Me.chkNextID.TabIndex = 134
        Me.chkNextID.Text = "Next ID"
        Me.chkNextID.UseVisualStyleBackColor = True
        Me.chkNextID.Visible = False
        '
        'chkSaveToExcel
        '
        Me.chkSaveToExcel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkSaveToExcel.AutoSize = True
        Me.chkSaveToExcel.Enabled = False
        Me.chkSaveToExcel.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkSaveToExcel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkSaveToExcel.Location = New System.Drawing.Point(165, 483)
        Me.chkSaveToExcel.Name = "chkSaveToExcel"
        Me.chkSaveToExcel.Size = New System.Drawing.Size(91, 17)
        Me.chkSaveToExcel.TabIndex = 133
        Me.chkSaveToExcel.Text = "Save To Excel"
        Me.chkSaveToExcel.UseVisualStyleBackColor = True
        Me.chkSaveToExcel.Visible = False
        '
        'chkMenuCodeSearch
        '
        Me.chkMenuCodeSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkMenuCodeSearch.AutoSize = True
        Me.chkMenuCodeSearch.Enabled = False
        Me.chkMenuCodeSearch.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkMenuCodeSearch.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkMenuCodeSearch.Location = New System.Drawing.Point(261, 483)
        Me.chkMenuCodeSearch.Name = "chkMenuCodeSearch"
        Me.chkMenuCodeSearch.Size = New System.Drawing.Size(59, 17)
        Me.chkMenuCodeSearch.TabIndex = 132
        Me.chkMenuCodeSearch.Text = "Search"
        Me.chkMenuCodeSearch.UseVisualStyleBackColor = True
        Me.chkMenuCodeSearch.Visible = False
        '
        'chkCopyPaste
        '
        Me.chkCopyPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkCopyPaste.AutoSize = True
        Me.chkCopyPaste.Enabled = False
        Me.chkCopyPaste.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkCopyPaste.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkCopyPaste.Location = New System.Drawing.Point(13, 483)
        Me.chkCopyPaste.Name = "chkCopyPaste"
        Me.chkCopyPaste.Size = New System.Drawing.Size(80, 17)
        Me.chkCopyPaste.TabIndex = 131
        Me.chkCopyPaste.Text = "Copy/Paste"
        Me.chkCopyPaste.UseVisualStyleBackColor = True
        Me.chkCopyPaste.Visible = False
        '
        'chkElastic
        '
        Me.chkElastic.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkElastic.AutoSize = True
        Me.chkElastic.Enabled = False
        Me.chkElastic.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkElastic.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkElastic.Location = New System.Drawing.Point(100, 483)
        Me.chkElastic.Name = "chkElastic"
        Me.chkElastic.Size = New System.Drawing.Size(56, 17)
        Me.chkElastic.TabIndex = 130
        Me.chkElastic.Text = "Elastic"
        Me.chkElastic.UseVisualStyleBackColor = True
        Me.chkElastic.Visible = False
        '
        'lblLicenseStatus
        '
        Me.lblLicenseStatus.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblLicenseStatus.Location = New System.Drawing.Point(13, 54)
        Me.lblLicenseStatus.Name = "lblLicenseStatus"
        Me.lblLicenseStatus.Size = New System.Drawing.Size(226, 58)
        Me.lblLicenseStatus.TabIndex = 68
        Me.lblLicenseStatus.Text = "To Add a License to your Subscription, Enter the number you have received and clic" &
    "k Save."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(13, 138)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(259, 21)
        Me.Label2.TabIndex = 66
        Me.Label2.Text = "Member Number"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'txtProductKey
        '
        Me.txtProductKey.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtProductKey.BackColor = System.Drawing.SystemColors.Window
        Me.txtProductKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtProductKey.Location = New System.Drawing.Point(16, 162)
        Me.txtProductKey.Multiline = True
        Me.txtProductKey.Name = "txtProductKey"
        Me.txtProductKey.Size = New System.Drawing.Size(317, 100)
        Me.txtProductKey.TabIndex = 65
        '
        'pnlRegistration
        '
        Me.pnlRegistration.advName = Nothing
        Me.pnlRegistration.BackColor = System.Drawing.Color.LightGray
        Me.pnlRegistration.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.pnlRegistration.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlRegistration.Casing = Nothing
        Me.pnlRegistration.ComboValues = Nothing
        Me.pnlRegistration.Controls.Add(Me.Label46)
        Me.pnlRegistration.Controls.Add(Me.TextBox1)
        Me.pnlRegistration.Controls.Add(Me.Label36)
        Me.pnlRegistration.Controls.Add(Me.picSSLSeal1)
        Me.pnlRegistration.Controls.Add(Me.btn_p_SaveRegistration)
        Me.pnlRegistration.Controls.Add(Me.lblPicInstructions)
        Me.pnlRegistration.Controls.Add(Me.picRegistrationStatus)
        Me.pnlRegistration.Controls.Add(Me.txtAccountNumber)
        Me.pnlRegistration.Controls.Add(Me.Label20)
        Me.pnlRegistration.Controls.Add(Me.Label3)
        Me.pnlRegistration.Controls.Add(Me.Label16)
        Me.pnlRegistration.Controls.Add(Me.txtAddress2)
        Me.pnlRegistration.Controls.Add(Me.Label15)
        Me.pnlRegistration.Controls.Add(Me.txtGPPartner)
        Me.pnlRegistration.Controls.Add(Me.txtEmail)
        Me.pnlRegistration.Controls.Add(Me.txtLastName)
        Me.pnlRegistration.Controls.Add(Me.txtFirstName)
        Me.pnlRegistration.Controls.Add(Me.txtPhone)
        Me.pnlRegistration.Controls.Add(Me.txtCountry)
        Me.pnlRegistration.Controls.Add(Me.txtPostalCode)
        Me.pnlRegistration.Controls.Add(Me.txtState)
        Me.pnlRegistration.Controls.Add(Me.txtCity)
        Me.pnlRegistration.Controls.Add(Me.txtAddress1)
        Me.pnlRegistration.Controls.Add(Me.txtCompany)
        Me.pnlRegistration.Controls.Add(Me.Label14)
        Me.pnlRegistration.Controls.Add(Me.Label13)
        Me.pnlRegistration.Controls.Add(Me.Label12)
        Me.pnlRegistration.Controls.Add(Me.Label11)
        Me.pnlRegistration.Controls.Add(Me.Label9)
        Me.pnlRegistration.Controls.Add(Me.Label8)
        Me.pnlRegistration.Controls.Add(Me.Label7)
        Me.pnlRegistration.Controls.Add(Me.Label6)
        Me.pnlRegistration.Controls.Add(Me.Label5)
        Me.pnlRegistration.Controls.Add(Me.Label4)
        Me.pnlRegistration.Controls.Add(Me.txtSiteName)
        Me.pnlRegistration.Controls.Add(Me.Label1)
        Me.pnlRegistration.ControlType = Nothing
        Me.pnlRegistration.DataSize = 0
        Me.pnlRegistration.DataType = Nothing
        Me.pnlRegistration.Decimals = 0
        Me.pnlRegistration.DefaultValue = Nothing
        Me.pnlRegistration.Description = Nothing
        Me.pnlRegistration.DisplayOnly = False
        Me.pnlRegistration.Enabled = False
        Me.pnlRegistration.Extend = False
        Me.pnlRegistration.FieldName = Nothing
        Me.pnlRegistration.Format = Nothing
        Me.pnlRegistration.GPLink = Nothing
        Me.pnlRegistration.Location = New System.Drawing.Point(0, 1)
        Me.pnlRegistration.LocationForce = False
        Me.pnlRegistration.LocationReset = False
        Me.pnlRegistration.MaxLength = 0
        Me.pnlRegistration.MiddlePoint = 0
        Me.pnlRegistration.Name = "pnlRegistration"
        Me.pnlRegistration.Opacity = 100.0R
        Me.pnlRegistration.PreviousExtend = False
        Me.pnlRegistration.PreviousFormat = Nothing
        Me.pnlRegistration.RegEx = Nothing
        Me.pnlRegistration.Required = False
        Me.pnlRegistration.Scanner = False
        Me.pnlRegistration.Size = New System.Drawing.Size(440, 518)
        Me.pnlRegistration.SQLScript = Nothing
        Me.pnlRegistration.SQLTable = Nothing
        Me.pnlRegistration.TabIndex = 65
        Me.pnlRegistration.ToolTip = Nothing
        Me.pnlRegistration.Values = Nothing
        Me.pnlRegistration.Visible = False
        '
        'Label46
        '
        Me.Label46.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label46.Location = New System.Drawing.Point(3, 373)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(108, 24)
        Me.Label46.TabIndex = 141
        Me.Label46.Text = "E-Commerce Link:"
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(114, 370)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(310, 20)
        Me.TextBox1.TabIndex = 140
        '
        'Label36
        '
        Me.Label36.Font = New System.Drawing.Font(StringTable.ReadString(10651), 11.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(3, 87)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(213, 27)
        Me.Label36.TabIndex = 139
        Me.Label36.Text = "Account Information"
        '
        'picSSLSeal1
        '
        Me.picSSLSeal1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.picSSLSeal1.ImageLocation = ""
        Me.picSSLSeal1.Location = New System.Drawing.Point(175, 404)
        Me.picSSLSeal1.Name = "picSSLSeal1"
        Me.picSSLSeal1.Size = New System.Drawing.Size(100, 50)
        Me.picSSLSeal1.TabIndex = 138
        Me.picSSLSeal1.TabStop = False
        '
        'btn_p_SaveRegistration
        '
        Me.btn_p_SaveRegistration.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_p_SaveRegistration.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.btn_p_SaveRegistration.FlatAppearance.BorderSize = 0
        Me.btn_p_SaveRegistration.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btn_p_SaveRegistration.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btn_p_SaveRegistration.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_p_SaveRegistration.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_p_SaveRegistration.Image = ImageResources.tab_action_save
        Me.btn_p_SaveRegistration.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_p_SaveRegistration.Location = New System.Drawing.Point(184, 3)
        Me.btn_p_SaveRegistration.Name = "btn_p_SaveRegistration"
        Me.btn_p_SaveRegistration.Size = New System.Drawing.Size(240, 35)
        Me.btn_p_SaveRegistration.TabIndex = 110
        Me.btn_p_SaveRegistration.Text = "Create Site"
        Me.btn_p_SaveRegistration.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_p_SaveRegistration.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btn_p_SaveRegistration.UseVisualStyleBackColor = False
        '
        'lblPicInstructions
        '
        Me.lblPicInstructions.Font = New System.Drawing.Font(StringTable.ReadString(10651), 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPicInstructions.Location = New System.Drawing.Point(12, 44)
        Me.lblPicInstructions.Name = "lblPicInstructions"
        Me.lblPicInstructions.Size = New System.Drawing.Size(428, 41)
        Me.lblPicInstructions.TabIndex = 137
        Me.lblPicInstructions.Text = "Please complete the fields below in order to register your installation and activ" &
    "ate your application:"
        '
        'picRegistrationStatus
        '
        Me.picRegistrationStatus.Location = New System.Drawing.Point(3, 3)
        Me.picRegistrationStatus.Name = "picRegistrationStatus"
        Me.picRegistrationStatus.Size = New System.Drawing.Size(31, 31)
        Me.picRegistrationStatus.TabIndex = 136
        Me.picRegistrationStatus.TabStop = False
        '
        'txtAccountNumber
        '
        Me.txtAccountNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAccountNumber.BackColor = System.Drawing.SystemColors.Window
        Me.txtAccountNumber.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAccountNumber.Enabled = False
        Me.txtAccountNumber.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAccountNumber.Location = New System.Drawing.Point(114, 116)
        Me.txtAccountNumber.Name = "txtAccountNumber"
        Me.txtAccountNumber.Size = New System.Drawing.Size(310, 20)
        Me.txtAccountNumber.TabIndex = 126
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label20.Location = New System.Drawing.Point(3, 118)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(100, 28)
        Me.Label20.TabIndex = 125
        Me.Label20.Text = "Account Number"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.Font = New System.Drawing.Font(StringTable.ReadString(10651), 6.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(8, 479)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(426, 36)
        Me.Label3.TabIndex = 124
        Me.Label3.Text = "By Filling this form and clicking on 'Activate' above you will be given unlimited" &
    " trial period for your convenience."
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label16.Location = New System.Drawing.Point(3, 220)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 28)
        Me.Label16.TabIndex = 111
        Me.Label16.Text = "Address # 2"
        '
        'txtAddress2
        '
        Me.txtAddress2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress2.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress2.Location = New System.Drawing.Point(114, 220)
        Me.txtAddress2.Name = "txtAddress2"
        Me.txtAddress2.Size = New System.Drawing.Size(310, 20)
        Me.txtAddress2.TabIndex = 100
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label15.Location = New System.Drawing.Point(3, 345)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(108, 27)
        Me.Label15.TabIndex = 109
        Me.Label15.Text = "GP Partner:"
        '
        'txtGPPartner
        '
        Me.txtGPPartner.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtGPPartner.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtGPPartner.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtGPPartner.Location = New System.Drawing.Point(114, 345)
        Me.txtGPPartner.Name = "txtGPPartner"
        Me.txtGPPartner.Size = New System.Drawing.Size(310, 20)
        Me.txtGPPartner.TabIndex = 109
        '
        'txtEmail
        '
        Me.txtEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtEmail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtEmail.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.Location = New System.Drawing.Point(114, 320)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(310, 20)
        Me.txtEmail.TabIndex = 108
        '
        'txtLastName
        '
        Me.txtLastName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtLastName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtLastName.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLastName.Location = New System.Drawing.Point(292, 295)
        Me.txtLastName.Name = "txtLastName"
        Me.txtLastName.Size = New System.Drawing.Size(132, 20)
        Me.txtLastName.TabIndex = 107
        '
        'txtFirstName
        '
        Me.txtFirstName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFirstName.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.Location = New System.Drawing.Point(114, 295)
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.Size = New System.Drawing.Size(117, 20)
        Me.txtFirstName.TabIndex = 106
        '
        'txtPhone
        '
        Me.txtPhone.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPhone.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPhone.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.Location = New System.Drawing.Point(292, 270)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(132, 20)
        Me.txtPhone.TabIndex = 105
        '
        'txtCountry
        '
        Me.txtCountry.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCountry.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry.Location = New System.Drawing.Point(114, 270)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(116, 20)
        Me.txtCountry.TabIndex = 104
        '
        'txtPostalCode
        '
        Me.txtPostalCode.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtPostalCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPostalCode.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPostalCode.Location = New System.Drawing.Point(373, 245)
        Me.txtPostalCode.Name = "txtPostalCode"
        Me.txtPostalCode.Size = New System.Drawing.Size(51, 20)
        Me.txtPostalCode.TabIndex = 103
        '
        'txtState
        '
        Me.txtState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtState.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtState.Location = New System.Drawing.Point(292, 245)
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(37, 20)
        Me.txtState.TabIndex = 102
        '
        'txtCity
        '
        Me.txtCity.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCity.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.Location = New System.Drawing.Point(114, 245)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(116, 20)
        Me.txtCity.TabIndex = 101
        '
        'txtAddress1
        '
        Me.txtAddress1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtAddress1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtAddress1.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAddress1.Location = New System.Drawing.Point(114, 195)
        Me.txtAddress1.Name = "txtAddress1"
        Me.txtAddress1.Size = New System.Drawing.Size(310, 20)
        Me.txtAddress1.TabIndex = 99
        '
        'txtCompany
        '
        Me.txtCompany.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCompany.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCompany.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCompany.Location = New System.Drawing.Point(114, 170)
        Me.txtCompany.Name = "txtCompany"
        Me.txtCompany.Size = New System.Drawing.Size(310, 20)
        Me.txtCompany.TabIndex = 98
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label14.Location = New System.Drawing.Point(3, 270)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(100, 28)
        Me.Label14.TabIndex = 97
        Me.Label14.Text = "Country"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(331, 246)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(39, 17)
        Me.Label13.TabIndex = 96
        Me.Label13.Text = "Zip Code:"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(232, 247)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(58, 20)
        Me.Label12.TabIndex = 95
        Me.Label12.Text = "  State:"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(3, 245)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 28)
        Me.Label11.TabIndex = 94
        Me.Label11.Text = "City"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label9.Location = New System.Drawing.Point(232, 298)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 20)
        Me.Label9.TabIndex = 93
        Me.Label9.Text = "Last Name:"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label8.Location = New System.Drawing.Point(3, 320)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 28)
        Me.Label8.TabIndex = 92
        Me.Label8.Text = "Email:"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label7.Location = New System.Drawing.Point(3, 295)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 28)
        Me.Label7.TabIndex = 91
        Me.Label7.Text = "First Name:"
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(232, 272)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 21)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "  Phone:"
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(3, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 28)
        Me.Label5.TabIndex = 89
        Me.Label5.Text = "Address # 1"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label4.Location = New System.Drawing.Point(3, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 28)
        Me.Label4.TabIndex = 88
        Me.Label4.Text = "Company"
        '
        'txtSiteName
        '
        Me.txtSiteName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtSiteName.BackColor = System.Drawing.SystemColors.Window
        Me.txtSiteName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtSiteName.Enabled = False
        Me.txtSiteName.Font = New System.Drawing.Font(StringTable.ReadString(10651), 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSiteName.Location = New System.Drawing.Point(114, 141)
        Me.txtSiteName.Name = "txtSiteName"
        Me.txtSiteName.Size = New System.Drawing.Size(310, 20)
        Me.txtSiteName.TabIndex = 18
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font(StringTable.ReadString(10651), 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 28)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Site Name:"
        '
        'Panel1
        '
        Me.Panel1.advName = Nothing
        Me.Panel1.Casing = Nothing
        Me.Panel1.ComboValues = Nothing
        Me.Panel1.ControlType = Nothing
        Me.Panel1.DataSize = 0
        Me.Panel1.DataType = Nothing
        Me.Panel1.Decimals = 0
        Me.Panel1.DefaultValue = Nothing
        Me.Panel1.Description = Nothing
        Me.Panel1.DisplayOnly = False
        Me.Panel1.Extend = False
        Me.Panel1.FieldName = Nothing
        Me.Panel1.Format = Nothing
        Me.Panel1.GPLink = Nothing
        Me.Panel1.Location = New System.Drawing.Point(6, 250)
        Me.Panel1.LocationForce = False
        Me.Panel1.LocationReset = False
        Me.Panel1.MaxLength = 0
        Me.Panel1.MiddlePoint = 0
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Opacity = 1.0R
        Me.Panel1.PreviousExtend = False
        Me.Panel1.PreviousFormat = Nothing
        Me.Panel1.RegEx = Nothing
        Me.Panel1.Required = False
        Me.Panel1.Scanner = False
        Me.Panel1.Size = New System.Drawing.Size(449, 247)
        Me.Panel1.SQLScript = Nothing
        Me.Panel1.SQLTable = Nothing
        Me.Panel1.TabIndex = 45
        Me.Panel1.ToolTip = Nothing
        Me.Panel1.Values = Nothing
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = ImageResources.AboutBox
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PictureBox1.Location = New System.Drawing.Point(5, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(176, 38)
        Me.PictureBox1.TabIndex = 138
        Me.PictureBox1.TabStop = False
        '
        'LicenseForm
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1508, 686)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btn_t_Purchase)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btn_t_Registration)
        Me.Controls.Add(Me.btn_t_Install)
        Me.Controls.Add(Me.chkAgree)
        Me.Controls.Add(Me.btn_t_License)
        Me.Controls.Add(Me.btn_t_Info)
        Me.Controls.Add(Me.pnlGroup)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "LicenseForm"
        Me.Text = "Lorvilio Setup Wizard"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlGroup.ResumeLayout(False)
        Me.pnlInstall.ResumeLayout(False)
        CType(Me.picSQLObjects, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCompanies, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlPurchase.ResumeLayout(False)
        Me.tabPurchase.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.IGrdProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLicense.ResumeLayout(False)
        Me.pnlLicense.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.dgvLicenses, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLicense, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picFreeLicense, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRegistration.ResumeLayout(False)
        Me.pnlRegistration.PerformLayout()
        CType(Me.picSSLSeal1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRegistrationStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class

End Namespace
