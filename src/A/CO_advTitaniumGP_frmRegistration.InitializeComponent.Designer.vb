Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ' The Registration form's designer code: it creates every control
    ' the form's parts declare and places it on its page (the page buttons on the left, one panel per page,
    ' shown one at a time by the pages' Click handlers).

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Me.CO_components = New System.ComponentModel.Container
        Me.CO_Button1 = New System.Windows.Forms.Button
        Me.CO_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.CO_Check1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.CO_CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CO_Company = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_DataGridView1 = New System.Windows.Forms.DataGridView
        Me.CO_DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.CO_DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_GroupBox1 = New System.Windows.Forms.GroupBox
        Me.CO_InterID = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_Label1 = New System.Windows.Forms.Label
        Me.CO_Label10 = New System.Windows.Forms.Label
        Me.CO_Label11 = New System.Windows.Forms.Label
        Me.CO_Label12 = New System.Windows.Forms.Label
        Me.CO_Label13 = New System.Windows.Forms.Label
        Me.CO_Label14 = New System.Windows.Forms.Label
        Me.CO_Label15 = New System.Windows.Forms.Label
        Me.CO_Label16 = New System.Windows.Forms.Label
        Me.CO_Label17 = New System.Windows.Forms.Label
        Me.CO_Label18 = New System.Windows.Forms.Label
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_Label20 = New System.Windows.Forms.Label
        Me.CO_Label22 = New System.Windows.Forms.Label
        Me.CO_Label23 = New System.Windows.Forms.Label
        Me.CO_Label24 = New System.Windows.Forms.Label
        Me.CO_Label25 = New System.Windows.Forms.Label
        Me.CO_Label26 = New System.Windows.Forms.Label
        Me.CO_Label27 = New System.Windows.Forms.Label
        Me.CO_Label28 = New System.Windows.Forms.Label
        Me.CO_Label29 = New System.Windows.Forms.Label
        Me.CO_Label3 = New System.Windows.Forms.Label
        Me.CO_Label30 = New System.Windows.Forms.Label
        Me.CO_Label31 = New System.Windows.Forms.Label
        Me.CO_Label32 = New System.Windows.Forms.Label
        Me.CO_Label33 = New System.Windows.Forms.Label
        Me.CO_Label34 = New System.Windows.Forms.Label
        Me.CO_Label35 = New System.Windows.Forms.Label
        Me.CO_Label36 = New System.Windows.Forms.Label
        Me.CO_Label37 = New System.Windows.Forms.Label
        Me.CO_Label38 = New System.Windows.Forms.Label
        Me.CO_Label39 = New System.Windows.Forms.Label
        Me.CO_Label4 = New System.Windows.Forms.Label
        Me.CO_Label40 = New System.Windows.Forms.Label
        Me.CO_Label41 = New System.Windows.Forms.Label
        Me.CO_Label45 = New System.Windows.Forms.Label
        Me.CO_Label46 = New System.Windows.Forms.Label
        Me.CO_Label5 = New System.Windows.Forms.Label
        Me.CO_Label6 = New System.Windows.Forms.Label
        Me.CO_Label7 = New System.Windows.Forms.Label
        Me.CO_Label8 = New System.Windows.Forms.Label
        Me.CO_Label9 = New System.Windows.Forms.Label
        Me.CO_Panel1 = New daltaDex.advPanel
        Me.CO_Status = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_TabPage2 = New System.Windows.Forms.TabPage
        Me.CO_TabPage3 = New System.Windows.Forms.TabPage
        Me.CO_TabPage4 = New System.Windows.Forms.TabPage
        Me.CO_TextBox1 = New System.Windows.Forms.TextBox
        Me.CO_btnCopyPaste = New System.Windows.Forms.Button
        Me.CO_btnCoupon = New System.Windows.Forms.Button
        Me.CO_btnNextID = New System.Windows.Forms.Button
        Me.CO_btnPasswordReset = New System.Windows.Forms.Button
        Me.CO_btnPaySubscription = New System.Windows.Forms.Button
        Me.CO_btnTGPExecute = New System.Windows.Forms.Button
        Me.CO_btnTGPRemember = New System.Windows.Forms.Button
        Me.CO_btnTGPRemoteControl = New System.Windows.Forms.Button
        Me.CO_btnTGPValidate = New System.Windows.Forms.Button
        Me.CO_btn_p_CreateSQL = New System.Windows.Forms.Button
        Me.CO_btn_p_DownloadLicenses = New System.Windows.Forms.Button
        Me.CO_btn_p_SaveLicense = New System.Windows.Forms.Button
        Me.CO_btn_p_SaveRegistration = New System.Windows.Forms.Button
        Me.CO_btn_p_SubscriptionPortal = New System.Windows.Forms.Button
        Me.CO_btn_t_Info = New System.Windows.Forms.Button
        Me.CO_btn_t_Install = New System.Windows.Forms.Button
        Me.CO_btn_t_License = New System.Windows.Forms.Button
        Me.CO_btn_t_Purchase = New System.Windows.Forms.Button
        Me.CO_btn_t_Registration = New System.Windows.Forms.Button
        Me.CO_btn_t_Splash = New System.Windows.Forms.Button
        Me.CO_cCompany = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_cInterId = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_chkAgree = New System.Windows.Forms.CheckBox
        Me.CO_chkCopyPaste = New System.Windows.Forms.CheckBox
        Me.CO_chkElastic = New System.Windows.Forms.CheckBox
        Me.CO_chkFreeVersion = New System.Windows.Forms.CheckBox
        Me.CO_chkMenuCodeSearch = New System.Windows.Forms.CheckBox
        Me.CO_chkNextID = New System.Windows.Forms.CheckBox
        Me.CO_chkSampleCompany = New System.Windows.Forms.CheckBox
        Me.CO_chkSaveToExcel = New System.Windows.Forms.CheckBox
        Me.CO_chkSelectAll = New System.Windows.Forms.CheckBox
        Me.CO_chkTGPExecute = New System.Windows.Forms.CheckBox
        Me.CO_chkTGPRemember = New System.Windows.Forms.CheckBox
        Me.CO_chkTGPRemote = New System.Windows.Forms.CheckBox
        Me.CO_chkTGPValidate = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_CopyPaste = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_Elastic = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_Execute = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_FreeLicense = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_NextID = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_Remember = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_RemoteControl = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_SaveToExcel = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_Search = New System.Windows.Forms.CheckBox
        Me.CO_chk_IL_Validate = New System.Windows.Forms.CheckBox
        Me.CO_dgvCompanies = New System.Windows.Forms.DataGridView
        Me.CO_dgvLicenses = New System.Windows.Forms.DataGridView
        Me.CO_lblCouponCode = New System.Windows.Forms.Label
        Me.CO_lblFreeTrial = New System.Windows.Forms.Label
        Me.CO_lblLicenseStatus = New System.Windows.Forms.Label
        Me.CO_lblMessage = New System.Windows.Forms.Label
        Me.CO_lblPurchaseOption = New System.Windows.Forms.Label
        Me.CO_lblSQLServerVersion = New System.Windows.Forms.Label
        Me.CO_lblVersion = New System.Windows.Forms.Label
        Me.CO_lbl_PurchaseMessage = New System.Windows.Forms.Label
        Me.CO_lvProducts = New System.Windows.Forms.ListView
        Me.CO_picFreeLicense = New System.Windows.Forms.PictureBox
        Me.CO_picLicense = New System.Windows.Forms.PictureBox
        Me.CO_picRegistrationStatus = New System.Windows.Forms.PictureBox
        Me.CO_picSQLObjects = New System.Windows.Forms.PictureBox
        Me.CO_picSSLSeal1 = New System.Windows.Forms.PictureBox
        Me.CO_pnlGroup = New daltaDex.advPanel
        Me.CO_pnlInstall = New daltaDex.advPanel
        Me.CO_pnlLicense = New daltaDex.advPanel
        Me.CO_pnlPurchase = New daltaDex.advPanel
        Me.CO_pnlRegistration = New daltaDex.advPanel
        Me.CO_pnlSplash = New System.Windows.Forms.Panel
        Me.CO_tabPurchase = New System.Windows.Forms.TabControl
        Me.CO_txtAccountNumber = New System.Windows.Forms.TextBox
        Me.CO_txtAddress1 = New System.Windows.Forms.TextBox
        Me.CO_txtAddress2 = New System.Windows.Forms.TextBox
        Me.CO_txtCity = New System.Windows.Forms.TextBox
        Me.CO_txtCompany = New System.Windows.Forms.TextBox
        Me.CO_txtCountry = New System.Windows.Forms.TextBox
        Me.CO_txtEmail = New System.Windows.Forms.TextBox
        Me.CO_txtFirstName = New System.Windows.Forms.TextBox
        Me.CO_txtGPPartner = New System.Windows.Forms.TextBox
        Me.CO_txtLastName = New System.Windows.Forms.TextBox
        Me.CO_txtPhone = New System.Windows.Forms.TextBox
        Me.CO_txtPostalCode = New System.Windows.Forms.TextBox
        Me.CO_txtProductKey = New System.Windows.Forms.TextBox
        Me.CO_txtSiteName = New System.Windows.Forms.TextBox
        Me.CO_txtState = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_Address1 = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_City = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_Company = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_Country = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_Email = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_FirstName = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_LastName = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_Phone = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_Postal = New System.Windows.Forms.TextBox
        Me.CO_txt_Bill_State = New System.Windows.Forms.TextBox
        Me.CO_txt_p_CouponCode = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'CO_btn_t_Splash
        '
        Me.CO_btn_t_Splash.Name = "CO_btn_t_Splash"
        Me.CO_btn_t_Splash.Text = "Splash"
        Me.CO_btn_t_Splash.Location = New System.Drawing.Point(8, 10)
        Me.CO_btn_t_Splash.Size = New System.Drawing.Size(130, 26)
        '
        'CO_btn_t_Registration
        '
        Me.CO_btn_t_Registration.Name = "CO_btn_t_Registration"
        Me.CO_btn_t_Registration.Text = "Registration"
        Me.CO_btn_t_Registration.Location = New System.Drawing.Point(8, 42)
        Me.CO_btn_t_Registration.Size = New System.Drawing.Size(130, 26)
        '
        'CO_btn_t_Install
        '
        Me.CO_btn_t_Install.Name = "CO_btn_t_Install"
        Me.CO_btn_t_Install.Text = "Install"
        Me.CO_btn_t_Install.Location = New System.Drawing.Point(8, 74)
        Me.CO_btn_t_Install.Size = New System.Drawing.Size(130, 26)
        '
        'CO_btn_t_License
        '
        Me.CO_btn_t_License.Name = "CO_btn_t_License"
        Me.CO_btn_t_License.Text = "License"
        Me.CO_btn_t_License.Location = New System.Drawing.Point(8, 106)
        Me.CO_btn_t_License.Size = New System.Drawing.Size(130, 26)
        '
        'CO_btn_t_Purchase
        '
        Me.CO_btn_t_Purchase.Name = "CO_btn_t_Purchase"
        Me.CO_btn_t_Purchase.Text = "Purchase"
        Me.CO_btn_t_Purchase.Location = New System.Drawing.Point(8, 138)
        Me.CO_btn_t_Purchase.Size = New System.Drawing.Size(130, 26)
        '
        'CO_btn_t_Info
        '
        Me.CO_btn_t_Info.Name = "CO_btn_t_Info"
        Me.CO_btn_t_Info.Text = "Info"
        Me.CO_btn_t_Info.Location = New System.Drawing.Point(8, 170)
        Me.CO_btn_t_Info.Size = New System.Drawing.Size(130, 26)
        '
        'CO_lblVersion
        '
        Me.CO_lblVersion.Name = "CO_lblVersion"
        Me.CO_lblVersion.Text = "Version"
        Me.CO_lblVersion.Location = New System.Drawing.Point(8, 202)
        Me.CO_lblVersion.Size = New System.Drawing.Size(130, 26)
        '
        'CO_Label1
        '
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Text = ""
        Me.CO_Label1.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label1.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label2
        '
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Text = ""
        Me.CO_Label2.Location = New System.Drawing.Point(155, 10)
        Me.CO_Label2.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label3
        '
        Me.CO_Label3.Name = "CO_Label3"
        Me.CO_Label3.Text = ""
        Me.CO_Label3.Location = New System.Drawing.Point(300, 10)
        Me.CO_Label3.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lblMessage
        '
        Me.CO_lblMessage.Name = "CO_lblMessage"
        Me.CO_lblMessage.Text = "Message"
        Me.CO_lblMessage.Location = New System.Drawing.Point(445, 10)
        Me.CO_lblMessage.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lblFreeTrial
        '
        Me.CO_lblFreeTrial.Name = "CO_lblFreeTrial"
        Me.CO_lblFreeTrial.Text = "Free Trial"
        Me.CO_lblFreeTrial.Location = New System.Drawing.Point(10, 40)
        Me.CO_lblFreeTrial.Size = New System.Drawing.Size(140, 20)
        '
        'CO_chkFreeVersion
        '
        Me.CO_chkFreeVersion.Name = "CO_chkFreeVersion"
        Me.CO_chkFreeVersion.Text = "Free Version"
        Me.CO_chkFreeVersion.Location = New System.Drawing.Point(155, 40)
        Me.CO_chkFreeVersion.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkAgree
        '
        Me.CO_chkAgree.Name = "CO_chkAgree"
        Me.CO_chkAgree.Text = "Agree"
        Me.CO_chkAgree.Location = New System.Drawing.Point(300, 40)
        Me.CO_chkAgree.Size = New System.Drawing.Size(140, 22)
        '
        'CO_picSSLSeal1
        '
        Me.CO_picSSLSeal1.Name = "CO_picSSLSeal1"
        Me.CO_picSSLSeal1.Location = New System.Drawing.Point(445, 40)
        Me.CO_picSSLSeal1.Size = New System.Drawing.Size(32, 32)
        '
        'CO_Label4
        '
        Me.CO_Label4.Name = "CO_Label4"
        Me.CO_Label4.Text = "First Name"
        Me.CO_Label4.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label4.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtFirstName
        '
        Me.CO_txtFirstName.Name = "CO_txtFirstName"
        Me.CO_txtFirstName.Location = New System.Drawing.Point(155, 10)
        Me.CO_txtFirstName.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label5
        '
        Me.CO_Label5.Name = "CO_Label5"
        Me.CO_Label5.Text = "Last Name"
        Me.CO_Label5.Location = New System.Drawing.Point(300, 10)
        Me.CO_Label5.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtLastName
        '
        Me.CO_txtLastName.Name = "CO_txtLastName"
        Me.CO_txtLastName.Location = New System.Drawing.Point(445, 10)
        Me.CO_txtLastName.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label6
        '
        Me.CO_Label6.Name = "CO_Label6"
        Me.CO_Label6.Text = "Company"
        Me.CO_Label6.Location = New System.Drawing.Point(10, 40)
        Me.CO_Label6.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtCompany
        '
        Me.CO_txtCompany.Name = "CO_txtCompany"
        Me.CO_txtCompany.Location = New System.Drawing.Point(155, 40)
        Me.CO_txtCompany.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label7
        '
        Me.CO_Label7.Name = "CO_Label7"
        Me.CO_Label7.Text = "Address1"
        Me.CO_Label7.Location = New System.Drawing.Point(300, 40)
        Me.CO_Label7.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtAddress1
        '
        Me.CO_txtAddress1.Name = "CO_txtAddress1"
        Me.CO_txtAddress1.Location = New System.Drawing.Point(445, 40)
        Me.CO_txtAddress1.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label8
        '
        Me.CO_Label8.Name = "CO_Label8"
        Me.CO_Label8.Text = "Address2"
        Me.CO_Label8.Location = New System.Drawing.Point(10, 70)
        Me.CO_Label8.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtAddress2
        '
        Me.CO_txtAddress2.Name = "CO_txtAddress2"
        Me.CO_txtAddress2.Location = New System.Drawing.Point(155, 70)
        Me.CO_txtAddress2.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label9
        '
        Me.CO_Label9.Name = "CO_Label9"
        Me.CO_Label9.Text = "City"
        Me.CO_Label9.Location = New System.Drawing.Point(300, 70)
        Me.CO_Label9.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtCity
        '
        Me.CO_txtCity.Name = "CO_txtCity"
        Me.CO_txtCity.Location = New System.Drawing.Point(445, 70)
        Me.CO_txtCity.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label10
        '
        Me.CO_Label10.Name = "CO_Label10"
        Me.CO_Label10.Text = "State"
        Me.CO_Label10.Location = New System.Drawing.Point(10, 100)
        Me.CO_Label10.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtState
        '
        Me.CO_txtState.Name = "CO_txtState"
        Me.CO_txtState.Location = New System.Drawing.Point(155, 100)
        Me.CO_txtState.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label11
        '
        Me.CO_Label11.Name = "CO_Label11"
        Me.CO_Label11.Text = "Postal Code"
        Me.CO_Label11.Location = New System.Drawing.Point(300, 100)
        Me.CO_Label11.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtPostalCode
        '
        Me.CO_txtPostalCode.Name = "CO_txtPostalCode"
        Me.CO_txtPostalCode.Location = New System.Drawing.Point(445, 100)
        Me.CO_txtPostalCode.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label12
        '
        Me.CO_Label12.Name = "CO_Label12"
        Me.CO_Label12.Text = "Country"
        Me.CO_Label12.Location = New System.Drawing.Point(10, 130)
        Me.CO_Label12.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtCountry
        '
        Me.CO_txtCountry.Name = "CO_txtCountry"
        Me.CO_txtCountry.Location = New System.Drawing.Point(155, 130)
        Me.CO_txtCountry.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label13
        '
        Me.CO_Label13.Name = "CO_Label13"
        Me.CO_Label13.Text = "Phone"
        Me.CO_Label13.Location = New System.Drawing.Point(300, 130)
        Me.CO_Label13.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtPhone
        '
        Me.CO_txtPhone.Name = "CO_txtPhone"
        Me.CO_txtPhone.Location = New System.Drawing.Point(445, 130)
        Me.CO_txtPhone.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label14
        '
        Me.CO_Label14.Name = "CO_Label14"
        Me.CO_Label14.Text = "Email"
        Me.CO_Label14.Location = New System.Drawing.Point(10, 160)
        Me.CO_Label14.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtEmail
        '
        Me.CO_txtEmail.Name = "CO_txtEmail"
        Me.CO_txtEmail.Location = New System.Drawing.Point(155, 160)
        Me.CO_txtEmail.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label15
        '
        Me.CO_Label15.Name = "CO_Label15"
        Me.CO_Label15.Text = "Site Name"
        Me.CO_Label15.Location = New System.Drawing.Point(300, 160)
        Me.CO_Label15.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtSiteName
        '
        Me.CO_txtSiteName.Name = "CO_txtSiteName"
        Me.CO_txtSiteName.Location = New System.Drawing.Point(445, 160)
        Me.CO_txtSiteName.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label16
        '
        Me.CO_Label16.Name = "CO_Label16"
        Me.CO_Label16.Text = "GP Partner"
        Me.CO_Label16.Location = New System.Drawing.Point(10, 190)
        Me.CO_Label16.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtGPPartner
        '
        Me.CO_txtGPPartner.Name = "CO_txtGPPartner"
        Me.CO_txtGPPartner.Location = New System.Drawing.Point(155, 190)
        Me.CO_txtGPPartner.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label17
        '
        Me.CO_Label17.Name = "CO_Label17"
        Me.CO_Label17.Text = "Account Number"
        Me.CO_Label17.Location = New System.Drawing.Point(300, 190)
        Me.CO_Label17.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtAccountNumber
        '
        Me.CO_txtAccountNumber.Name = "CO_txtAccountNumber"
        Me.CO_txtAccountNumber.Location = New System.Drawing.Point(445, 190)
        Me.CO_txtAccountNumber.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label18
        '
        Me.CO_Label18.Name = "CO_Label18"
        Me.CO_Label18.Text = "Product Key"
        Me.CO_Label18.Location = New System.Drawing.Point(10, 220)
        Me.CO_Label18.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtProductKey
        '
        Me.CO_txtProductKey.Name = "CO_txtProductKey"
        Me.CO_txtProductKey.Location = New System.Drawing.Point(155, 220)
        Me.CO_txtProductKey.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btn_p_SaveRegistration
        '
        Me.CO_btn_p_SaveRegistration.Name = "CO_btn_p_SaveRegistration"
        Me.CO_btn_p_SaveRegistration.Text = "Save Registration"
        Me.CO_btn_p_SaveRegistration.Location = New System.Drawing.Point(300, 220)
        Me.CO_btn_p_SaveRegistration.Size = New System.Drawing.Size(140, 26)
        '
        'CO_picRegistrationStatus
        '
        Me.CO_picRegistrationStatus.Name = "CO_picRegistrationStatus"
        Me.CO_picRegistrationStatus.Location = New System.Drawing.Point(445, 220)
        Me.CO_picRegistrationStatus.Size = New System.Drawing.Size(32, 32)
        '
        'CO_Label45
        '
        Me.CO_Label45.Name = "CO_Label45"
        Me.CO_Label45.Text = ""
        Me.CO_Label45.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label45.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lblSQLServerVersion
        '
        Me.CO_lblSQLServerVersion.Name = "CO_lblSQLServerVersion"
        Me.CO_lblSQLServerVersion.Text = "SQL Server Version"
        Me.CO_lblSQLServerVersion.Location = New System.Drawing.Point(155, 10)
        Me.CO_lblSQLServerVersion.Size = New System.Drawing.Size(140, 20)
        '
        'CO_chkSelectAll
        '
        Me.CO_chkSelectAll.Name = "CO_chkSelectAll"
        Me.CO_chkSelectAll.Text = "Select All"
        Me.CO_chkSelectAll.Location = New System.Drawing.Point(300, 10)
        Me.CO_chkSelectAll.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkSampleCompany
        '
        Me.CO_chkSampleCompany.Name = "CO_chkSampleCompany"
        Me.CO_chkSampleCompany.Text = "Sample Company"
        Me.CO_chkSampleCompany.Location = New System.Drawing.Point(445, 10)
        Me.CO_chkSampleCompany.Size = New System.Drawing.Size(140, 22)
        '
        'CO_btn_p_CreateSQL
        '
        Me.CO_btn_p_CreateSQL.Name = "CO_btn_p_CreateSQL"
        Me.CO_btn_p_CreateSQL.Text = "Create SQL"
        Me.CO_btn_p_CreateSQL.Location = New System.Drawing.Point(10, 40)
        Me.CO_btn_p_CreateSQL.Size = New System.Drawing.Size(140, 26)
        '
        'CO_picSQLObjects
        '
        Me.CO_picSQLObjects.Name = "CO_picSQLObjects"
        Me.CO_picSQLObjects.Location = New System.Drawing.Point(155, 40)
        Me.CO_picSQLObjects.Size = New System.Drawing.Size(32, 32)
        '
        'CO_Label46
        '
        Me.CO_Label46.Name = "CO_Label46"
        Me.CO_Label46.Text = "Text Box1"
        Me.CO_Label46.Location = New System.Drawing.Point(300, 40)
        Me.CO_Label46.Size = New System.Drawing.Size(140, 20)
        '
        'CO_TextBox1
        '
        Me.CO_TextBox1.Name = "CO_TextBox1"
        Me.CO_TextBox1.Location = New System.Drawing.Point(445, 40)
        Me.CO_TextBox1.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Button1
        '
        Me.CO_Button1.Name = "CO_Button1"
        Me.CO_Button1.Text = "Button 1"
        Me.CO_Button1.Location = New System.Drawing.Point(10, 70)
        Me.CO_Button1.Size = New System.Drawing.Size(140, 26)
        '
        'CO_CheckBox1
        '
        Me.CO_CheckBox1.Name = "CO_CheckBox1"
        Me.CO_CheckBox1.Text = "Check Box 1"
        Me.CO_CheckBox1.Location = New System.Drawing.Point(155, 70)
        Me.CO_CheckBox1.Size = New System.Drawing.Size(140, 22)
        '
        'CO_dgvCompanies
        '
        Me.CO_dgvCompanies.Name = "CO_dgvCompanies"
        Me.CO_dgvCompanies.Location = New System.Drawing.Point(10, 100)
        Me.CO_dgvCompanies.Size = New System.Drawing.Size(560, 160)
        '
        'CO_GroupBox1
        '
        Me.CO_GroupBox1.Name = "CO_GroupBox1"
        Me.CO_GroupBox1.Text = "Group Box1"
        Me.CO_GroupBox1.Location = New System.Drawing.Point(10, 268)
        Me.CO_GroupBox1.Size = New System.Drawing.Size(560, 150)
        '
        'CO_DataGridView1
        '
        Me.CO_DataGridView1.Name = "CO_DataGridView1"
        Me.CO_DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_Label31
        '
        Me.CO_Label31.Name = "CO_Label31"
        Me.CO_Label31.Text = ""
        Me.CO_Label31.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label31.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lblLicenseStatus
        '
        Me.CO_lblLicenseStatus.Name = "CO_lblLicenseStatus"
        Me.CO_lblLicenseStatus.Text = "License Status"
        Me.CO_lblLicenseStatus.Location = New System.Drawing.Point(155, 10)
        Me.CO_lblLicenseStatus.Size = New System.Drawing.Size(140, 20)
        '
        'CO_picLicense
        '
        Me.CO_picLicense.Name = "CO_picLicense"
        Me.CO_picLicense.Location = New System.Drawing.Point(300, 10)
        Me.CO_picLicense.Size = New System.Drawing.Size(32, 32)
        '
        'CO_picFreeLicense
        '
        Me.CO_picFreeLicense.Name = "CO_picFreeLicense"
        Me.CO_picFreeLicense.Location = New System.Drawing.Point(445, 10)
        Me.CO_picFreeLicense.Size = New System.Drawing.Size(32, 32)
        '
        'CO_btn_p_DownloadLicenses
        '
        Me.CO_btn_p_DownloadLicenses.Name = "CO_btn_p_DownloadLicenses"
        Me.CO_btn_p_DownloadLicenses.Text = "Download Licenses"
        Me.CO_btn_p_DownloadLicenses.Location = New System.Drawing.Point(10, 40)
        Me.CO_btn_p_DownloadLicenses.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btn_p_SaveLicense
        '
        Me.CO_btn_p_SaveLicense.Name = "CO_btn_p_SaveLicense"
        Me.CO_btn_p_SaveLicense.Text = "Save License"
        Me.CO_btn_p_SaveLicense.Location = New System.Drawing.Point(155, 40)
        Me.CO_btn_p_SaveLicense.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label32
        '
        Me.CO_Label32.Name = "CO_Label32"
        Me.CO_Label32.Text = ""
        Me.CO_Label32.Location = New System.Drawing.Point(300, 40)
        Me.CO_Label32.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label33
        '
        Me.CO_Label33.Name = "CO_Label33"
        Me.CO_Label33.Text = ""
        Me.CO_Label33.Location = New System.Drawing.Point(445, 40)
        Me.CO_Label33.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label34
        '
        Me.CO_Label34.Name = "CO_Label34"
        Me.CO_Label34.Text = ""
        Me.CO_Label34.Location = New System.Drawing.Point(10, 70)
        Me.CO_Label34.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label35
        '
        Me.CO_Label35.Name = "CO_Label35"
        Me.CO_Label35.Text = ""
        Me.CO_Label35.Location = New System.Drawing.Point(155, 70)
        Me.CO_Label35.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label36
        '
        Me.CO_Label36.Name = "CO_Label36"
        Me.CO_Label36.Text = ""
        Me.CO_Label36.Location = New System.Drawing.Point(300, 70)
        Me.CO_Label36.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label37
        '
        Me.CO_Label37.Name = "CO_Label37"
        Me.CO_Label37.Text = ""
        Me.CO_Label37.Location = New System.Drawing.Point(445, 70)
        Me.CO_Label37.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label38
        '
        Me.CO_Label38.Name = "CO_Label38"
        Me.CO_Label38.Text = ""
        Me.CO_Label38.Location = New System.Drawing.Point(10, 100)
        Me.CO_Label38.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label39
        '
        Me.CO_Label39.Name = "CO_Label39"
        Me.CO_Label39.Text = ""
        Me.CO_Label39.Location = New System.Drawing.Point(155, 100)
        Me.CO_Label39.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label40
        '
        Me.CO_Label40.Name = "CO_Label40"
        Me.CO_Label40.Text = ""
        Me.CO_Label40.Location = New System.Drawing.Point(300, 100)
        Me.CO_Label40.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label41
        '
        Me.CO_Label41.Name = "CO_Label41"
        Me.CO_Label41.Text = ""
        Me.CO_Label41.Location = New System.Drawing.Point(445, 100)
        Me.CO_Label41.Size = New System.Drawing.Size(140, 20)
        '
        'CO_chk_IL_FreeLicense
        '
        Me.CO_chk_IL_FreeLicense.Name = "CO_chk_IL_FreeLicense"
        Me.CO_chk_IL_FreeLicense.Text = "IL Free License"
        Me.CO_chk_IL_FreeLicense.Location = New System.Drawing.Point(10, 130)
        Me.CO_chk_IL_FreeLicense.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_CopyPaste
        '
        Me.CO_chk_IL_CopyPaste.Name = "CO_chk_IL_CopyPaste"
        Me.CO_chk_IL_CopyPaste.Text = "IL Copy Paste"
        Me.CO_chk_IL_CopyPaste.Location = New System.Drawing.Point(155, 130)
        Me.CO_chk_IL_CopyPaste.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_Elastic
        '
        Me.CO_chk_IL_Elastic.Name = "CO_chk_IL_Elastic"
        Me.CO_chk_IL_Elastic.Text = "IL Elastic"
        Me.CO_chk_IL_Elastic.Location = New System.Drawing.Point(300, 130)
        Me.CO_chk_IL_Elastic.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_Execute
        '
        Me.CO_chk_IL_Execute.Name = "CO_chk_IL_Execute"
        Me.CO_chk_IL_Execute.Text = "IL Execute"
        Me.CO_chk_IL_Execute.Location = New System.Drawing.Point(445, 130)
        Me.CO_chk_IL_Execute.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_NextID
        '
        Me.CO_chk_IL_NextID.Name = "CO_chk_IL_NextID"
        Me.CO_chk_IL_NextID.Text = "IL Next ID"
        Me.CO_chk_IL_NextID.Location = New System.Drawing.Point(10, 160)
        Me.CO_chk_IL_NextID.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_Remember
        '
        Me.CO_chk_IL_Remember.Name = "CO_chk_IL_Remember"
        Me.CO_chk_IL_Remember.Text = "IL Remember"
        Me.CO_chk_IL_Remember.Location = New System.Drawing.Point(155, 160)
        Me.CO_chk_IL_Remember.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_RemoteControl
        '
        Me.CO_chk_IL_RemoteControl.Name = "CO_chk_IL_RemoteControl"
        Me.CO_chk_IL_RemoteControl.Text = "IL Remote Control"
        Me.CO_chk_IL_RemoteControl.Location = New System.Drawing.Point(300, 160)
        Me.CO_chk_IL_RemoteControl.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_SaveToExcel
        '
        Me.CO_chk_IL_SaveToExcel.Name = "CO_chk_IL_SaveToExcel"
        Me.CO_chk_IL_SaveToExcel.Text = "IL Save To Excel"
        Me.CO_chk_IL_SaveToExcel.Location = New System.Drawing.Point(445, 160)
        Me.CO_chk_IL_SaveToExcel.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_Search
        '
        Me.CO_chk_IL_Search.Name = "CO_chk_IL_Search"
        Me.CO_chk_IL_Search.Text = "IL Search"
        Me.CO_chk_IL_Search.Location = New System.Drawing.Point(10, 190)
        Me.CO_chk_IL_Search.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chk_IL_Validate
        '
        Me.CO_chk_IL_Validate.Name = "CO_chk_IL_Validate"
        Me.CO_chk_IL_Validate.Text = "IL Validate"
        Me.CO_chk_IL_Validate.Location = New System.Drawing.Point(155, 190)
        Me.CO_chk_IL_Validate.Size = New System.Drawing.Size(140, 22)
        '
        'CO_btnCopyPaste
        '
        Me.CO_btnCopyPaste.Name = "CO_btnCopyPaste"
        Me.CO_btnCopyPaste.Text = "Copy Paste"
        Me.CO_btnCopyPaste.Location = New System.Drawing.Point(300, 190)
        Me.CO_btnCopyPaste.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnNextID
        '
        Me.CO_btnNextID.Name = "CO_btnNextID"
        Me.CO_btnNextID.Text = "Next ID"
        Me.CO_btnNextID.Location = New System.Drawing.Point(445, 190)
        Me.CO_btnNextID.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnPasswordReset
        '
        Me.CO_btnPasswordReset.Name = "CO_btnPasswordReset"
        Me.CO_btnPasswordReset.Text = "Password Reset"
        Me.CO_btnPasswordReset.Location = New System.Drawing.Point(10, 220)
        Me.CO_btnPasswordReset.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnTGPExecute
        '
        Me.CO_btnTGPExecute.Name = "CO_btnTGPExecute"
        Me.CO_btnTGPExecute.Text = "TGP Execute"
        Me.CO_btnTGPExecute.Location = New System.Drawing.Point(155, 220)
        Me.CO_btnTGPExecute.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnTGPRemember
        '
        Me.CO_btnTGPRemember.Name = "CO_btnTGPRemember"
        Me.CO_btnTGPRemember.Text = "TGP Remember"
        Me.CO_btnTGPRemember.Location = New System.Drawing.Point(300, 220)
        Me.CO_btnTGPRemember.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnTGPRemoteControl
        '
        Me.CO_btnTGPRemoteControl.Name = "CO_btnTGPRemoteControl"
        Me.CO_btnTGPRemoteControl.Text = "TGP Remote Control"
        Me.CO_btnTGPRemoteControl.Location = New System.Drawing.Point(445, 220)
        Me.CO_btnTGPRemoteControl.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnTGPValidate
        '
        Me.CO_btnTGPValidate.Name = "CO_btnTGPValidate"
        Me.CO_btnTGPValidate.Text = "TGP Validate"
        Me.CO_btnTGPValidate.Location = New System.Drawing.Point(10, 250)
        Me.CO_btnTGPValidate.Size = New System.Drawing.Size(140, 26)
        '
        'CO_dgvLicenses
        '
        Me.CO_dgvLicenses.Name = "CO_dgvLicenses"
        Me.CO_dgvLicenses.Location = New System.Drawing.Point(10, 280)
        Me.CO_dgvLicenses.Size = New System.Drawing.Size(560, 160)
        '
        'CO_pnlGroup
        '
        Me.CO_pnlGroup.Name = "CO_pnlGroup"
        Me.CO_pnlGroup.Location = New System.Drawing.Point(10, 448)
        Me.CO_pnlGroup.Size = New System.Drawing.Size(560, 100)
        '
        'CO_chkCopyPaste
        '
        Me.CO_chkCopyPaste.Name = "CO_chkCopyPaste"
        Me.CO_chkCopyPaste.Text = "Copy Paste"
        Me.CO_chkCopyPaste.Location = New System.Drawing.Point(10, 10)
        Me.CO_chkCopyPaste.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkElastic
        '
        Me.CO_chkElastic.Name = "CO_chkElastic"
        Me.CO_chkElastic.Text = "Elastic"
        Me.CO_chkElastic.Location = New System.Drawing.Point(155, 10)
        Me.CO_chkElastic.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkMenuCodeSearch
        '
        Me.CO_chkMenuCodeSearch.Name = "CO_chkMenuCodeSearch"
        Me.CO_chkMenuCodeSearch.Text = "Menu Code Search"
        Me.CO_chkMenuCodeSearch.Location = New System.Drawing.Point(300, 10)
        Me.CO_chkMenuCodeSearch.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkNextID
        '
        Me.CO_chkNextID.Name = "CO_chkNextID"
        Me.CO_chkNextID.Text = "Next ID"
        Me.CO_chkNextID.Location = New System.Drawing.Point(445, 10)
        Me.CO_chkNextID.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkSaveToExcel
        '
        Me.CO_chkSaveToExcel.Name = "CO_chkSaveToExcel"
        Me.CO_chkSaveToExcel.Text = "Save To Excel"
        Me.CO_chkSaveToExcel.Location = New System.Drawing.Point(10, 40)
        Me.CO_chkSaveToExcel.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkTGPExecute
        '
        Me.CO_chkTGPExecute.Name = "CO_chkTGPExecute"
        Me.CO_chkTGPExecute.Text = "TGP Execute"
        Me.CO_chkTGPExecute.Location = New System.Drawing.Point(155, 40)
        Me.CO_chkTGPExecute.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkTGPRemember
        '
        Me.CO_chkTGPRemember.Name = "CO_chkTGPRemember"
        Me.CO_chkTGPRemember.Text = "TGP Remember"
        Me.CO_chkTGPRemember.Location = New System.Drawing.Point(300, 40)
        Me.CO_chkTGPRemember.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkTGPRemote
        '
        Me.CO_chkTGPRemote.Name = "CO_chkTGPRemote"
        Me.CO_chkTGPRemote.Text = "TGP Remote"
        Me.CO_chkTGPRemote.Location = New System.Drawing.Point(445, 40)
        Me.CO_chkTGPRemote.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkTGPValidate
        '
        Me.CO_chkTGPValidate.Name = "CO_chkTGPValidate"
        Me.CO_chkTGPValidate.Text = "TGP Validate"
        Me.CO_chkTGPValidate.Location = New System.Drawing.Point(10, 70)
        Me.CO_chkTGPValidate.Size = New System.Drawing.Size(140, 22)
        '
        'CO_lblPurchaseOption
        '
        Me.CO_lblPurchaseOption.Name = "CO_lblPurchaseOption"
        Me.CO_lblPurchaseOption.Text = "Purchase Option"
        Me.CO_lblPurchaseOption.Location = New System.Drawing.Point(10, 10)
        Me.CO_lblPurchaseOption.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lbl_PurchaseMessage
        '
        Me.CO_lbl_PurchaseMessage.Name = "CO_lbl_PurchaseMessage"
        Me.CO_lbl_PurchaseMessage.Text = "Purchase Message"
        Me.CO_lbl_PurchaseMessage.Location = New System.Drawing.Point(155, 10)
        Me.CO_lbl_PurchaseMessage.Size = New System.Drawing.Size(140, 20)
        '
        'CO_tabPurchase
        '
        Me.CO_tabPurchase.Name = "CO_tabPurchase"
        Me.CO_tabPurchase.Text = "Purchase"
        Me.CO_tabPurchase.Location = New System.Drawing.Point(10, 40)
        Me.CO_tabPurchase.Size = New System.Drawing.Size(560, 380)
        '
        'CO_TabPage2
        '
        Me.CO_TabPage2.Name = "CO_TabPage2"
        Me.CO_TabPage2.Text = "Locked Documents"
        '
        'CO_TabPage3
        '
        Me.CO_TabPage3.Name = "CO_TabPage3"
        Me.CO_TabPage3.Text = "Locked Batches"
        '
        'CO_TabPage4
        '
        Me.CO_TabPage4.Name = "CO_TabPage4"
        Me.CO_TabPage4.Text = "Tab Page4"
        '
        'CO_Label20
        '
        Me.CO_Label20.Name = "CO_Label20"
        Me.CO_Label20.Text = "Bill First Name"
        Me.CO_Label20.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label20.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_FirstName
        '
        Me.CO_txt_Bill_FirstName.Name = "CO_txt_Bill_FirstName"
        Me.CO_txt_Bill_FirstName.Location = New System.Drawing.Point(155, 10)
        Me.CO_txt_Bill_FirstName.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label22
        '
        Me.CO_Label22.Name = "CO_Label22"
        Me.CO_Label22.Text = "Bill Last Name"
        Me.CO_Label22.Location = New System.Drawing.Point(300, 10)
        Me.CO_Label22.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_LastName
        '
        Me.CO_txt_Bill_LastName.Name = "CO_txt_Bill_LastName"
        Me.CO_txt_Bill_LastName.Location = New System.Drawing.Point(445, 10)
        Me.CO_txt_Bill_LastName.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label23
        '
        Me.CO_Label23.Name = "CO_Label23"
        Me.CO_Label23.Text = "Bill Company"
        Me.CO_Label23.Location = New System.Drawing.Point(10, 40)
        Me.CO_Label23.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_Company
        '
        Me.CO_txt_Bill_Company.Name = "CO_txt_Bill_Company"
        Me.CO_txt_Bill_Company.Location = New System.Drawing.Point(155, 40)
        Me.CO_txt_Bill_Company.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label24
        '
        Me.CO_Label24.Name = "CO_Label24"
        Me.CO_Label24.Text = "Bill Address1"
        Me.CO_Label24.Location = New System.Drawing.Point(300, 40)
        Me.CO_Label24.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_Address1
        '
        Me.CO_txt_Bill_Address1.Name = "CO_txt_Bill_Address1"
        Me.CO_txt_Bill_Address1.Location = New System.Drawing.Point(445, 40)
        Me.CO_txt_Bill_Address1.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label25
        '
        Me.CO_Label25.Name = "CO_Label25"
        Me.CO_Label25.Text = "Bill City"
        Me.CO_Label25.Location = New System.Drawing.Point(10, 70)
        Me.CO_Label25.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_City
        '
        Me.CO_txt_Bill_City.Name = "CO_txt_Bill_City"
        Me.CO_txt_Bill_City.Location = New System.Drawing.Point(155, 70)
        Me.CO_txt_Bill_City.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label26
        '
        Me.CO_Label26.Name = "CO_Label26"
        Me.CO_Label26.Text = "Bill State"
        Me.CO_Label26.Location = New System.Drawing.Point(300, 70)
        Me.CO_Label26.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_State
        '
        Me.CO_txt_Bill_State.Name = "CO_txt_Bill_State"
        Me.CO_txt_Bill_State.Location = New System.Drawing.Point(445, 70)
        Me.CO_txt_Bill_State.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label27
        '
        Me.CO_Label27.Name = "CO_Label27"
        Me.CO_Label27.Text = "Bill Postal"
        Me.CO_Label27.Location = New System.Drawing.Point(10, 100)
        Me.CO_Label27.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_Postal
        '
        Me.CO_txt_Bill_Postal.Name = "CO_txt_Bill_Postal"
        Me.CO_txt_Bill_Postal.Location = New System.Drawing.Point(155, 100)
        Me.CO_txt_Bill_Postal.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label28
        '
        Me.CO_Label28.Name = "CO_Label28"
        Me.CO_Label28.Text = "Bill Country"
        Me.CO_Label28.Location = New System.Drawing.Point(300, 100)
        Me.CO_Label28.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_Country
        '
        Me.CO_txt_Bill_Country.Name = "CO_txt_Bill_Country"
        Me.CO_txt_Bill_Country.Location = New System.Drawing.Point(445, 100)
        Me.CO_txt_Bill_Country.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label29
        '
        Me.CO_Label29.Name = "CO_Label29"
        Me.CO_Label29.Text = "Bill Phone"
        Me.CO_Label29.Location = New System.Drawing.Point(10, 130)
        Me.CO_Label29.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_Phone
        '
        Me.CO_txt_Bill_Phone.Name = "CO_txt_Bill_Phone"
        Me.CO_txt_Bill_Phone.Location = New System.Drawing.Point(155, 130)
        Me.CO_txt_Bill_Phone.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label30
        '
        Me.CO_Label30.Name = "CO_Label30"
        Me.CO_Label30.Text = "Bill Email"
        Me.CO_Label30.Location = New System.Drawing.Point(300, 130)
        Me.CO_Label30.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_Bill_Email
        '
        Me.CO_txt_Bill_Email.Name = "CO_txt_Bill_Email"
        Me.CO_txt_Bill_Email.Location = New System.Drawing.Point(445, 130)
        Me.CO_txt_Bill_Email.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lvProducts
        '
        Me.CO_lvProducts.Name = "CO_lvProducts"
        Me.CO_lvProducts.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_lblCouponCode
        '
        Me.CO_lblCouponCode.Name = "CO_lblCouponCode"
        Me.CO_lblCouponCode.Text = "Coupon Code"
        Me.CO_lblCouponCode.Location = New System.Drawing.Point(10, 10)
        Me.CO_lblCouponCode.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txt_p_CouponCode
        '
        Me.CO_txt_p_CouponCode.Name = "CO_txt_p_CouponCode"
        Me.CO_txt_p_CouponCode.Location = New System.Drawing.Point(155, 10)
        Me.CO_txt_p_CouponCode.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnCoupon
        '
        Me.CO_btnCoupon.Name = "CO_btnCoupon"
        Me.CO_btnCoupon.Text = "Coupon"
        Me.CO_btnCoupon.Location = New System.Drawing.Point(300, 10)
        Me.CO_btnCoupon.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnPaySubscription
        '
        Me.CO_btnPaySubscription.Name = "CO_btnPaySubscription"
        Me.CO_btnPaySubscription.Text = "Pay Subscription"
        Me.CO_btnPaySubscription.Location = New System.Drawing.Point(445, 10)
        Me.CO_btnPaySubscription.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btn_p_SubscriptionPortal
        '
        Me.CO_btn_p_SubscriptionPortal.Name = "CO_btn_p_SubscriptionPortal"
        Me.CO_btn_p_SubscriptionPortal.Text = "Subscription Portal"
        Me.CO_btn_p_SubscriptionPortal.Location = New System.Drawing.Point(10, 40)
        Me.CO_btn_p_SubscriptionPortal.Size = New System.Drawing.Size(140, 26)
        Me.CO_Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btn_t_Splash, Me.CO_btn_t_Registration, Me.CO_btn_t_Install, Me.CO_btn_t_License, Me.CO_btn_t_Purchase, Me.CO_btn_t_Info, Me.CO_lblVersion})
        Me.CO_pnlSplash.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label1, Me.CO_Label2, Me.CO_Label3, Me.CO_lblMessage, Me.CO_lblFreeTrial, Me.CO_chkFreeVersion, Me.CO_chkAgree, Me.CO_picSSLSeal1})
        Me.CO_pnlRegistration.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label4, Me.CO_txtFirstName, Me.CO_Label5, Me.CO_txtLastName, Me.CO_Label6, Me.CO_txtCompany, Me.CO_Label7, Me.CO_txtAddress1, Me.CO_Label8, Me.CO_txtAddress2, Me.CO_Label9, Me.CO_txtCity, Me.CO_Label10, Me.CO_txtState, Me.CO_Label11, Me.CO_txtPostalCode, Me.CO_Label12, Me.CO_txtCountry, Me.CO_Label13, Me.CO_txtPhone, Me.CO_Label14, Me.CO_txtEmail, Me.CO_Label15, Me.CO_txtSiteName, Me.CO_Label16, Me.CO_txtGPPartner, Me.CO_Label17, Me.CO_txtAccountNumber, Me.CO_Label18, Me.CO_txtProductKey, Me.CO_btn_p_SaveRegistration, Me.CO_picRegistrationStatus})
        Me.CO_pnlInstall.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label45, Me.CO_lblSQLServerVersion, Me.CO_chkSelectAll, Me.CO_chkSampleCompany, Me.CO_btn_p_CreateSQL, Me.CO_picSQLObjects, Me.CO_Label46, Me.CO_TextBox1, Me.CO_Button1, Me.CO_CheckBox1, Me.CO_dgvCompanies, Me.CO_GroupBox1})
        Me.CO_GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_DataGridView1})
        Me.CO_pnlLicense.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label31, Me.CO_lblLicenseStatus, Me.CO_picLicense, Me.CO_picFreeLicense, Me.CO_btn_p_DownloadLicenses, Me.CO_btn_p_SaveLicense, Me.CO_Label32, Me.CO_Label33, Me.CO_Label34, Me.CO_Label35, Me.CO_Label36, Me.CO_Label37, Me.CO_Label38, Me.CO_Label39, Me.CO_Label40, Me.CO_Label41, Me.CO_chk_IL_FreeLicense, Me.CO_chk_IL_CopyPaste, Me.CO_chk_IL_Elastic, Me.CO_chk_IL_Execute, Me.CO_chk_IL_NextID, Me.CO_chk_IL_Remember, Me.CO_chk_IL_RemoteControl, Me.CO_chk_IL_SaveToExcel, Me.CO_chk_IL_Search, Me.CO_chk_IL_Validate, Me.CO_btnCopyPaste, Me.CO_btnNextID, Me.CO_btnPasswordReset, Me.CO_btnTGPExecute, Me.CO_btnTGPRemember, Me.CO_btnTGPRemoteControl, Me.CO_btnTGPValidate, Me.CO_dgvLicenses, Me.CO_pnlGroup})
        Me.CO_pnlGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_chkCopyPaste, Me.CO_chkElastic, Me.CO_chkMenuCodeSearch, Me.CO_chkNextID, Me.CO_chkSaveToExcel, Me.CO_chkTGPExecute, Me.CO_chkTGPRemember, Me.CO_chkTGPRemote, Me.CO_chkTGPValidate})
        Me.CO_pnlPurchase.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_lblPurchaseOption, Me.CO_lbl_PurchaseMessage, Me.CO_tabPurchase})
        Me.CO_tabPurchase.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_TabPage2, Me.CO_TabPage3, Me.CO_TabPage4})
        Me.CO_TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label20, Me.CO_txt_Bill_FirstName, Me.CO_Label22, Me.CO_txt_Bill_LastName, Me.CO_Label23, Me.CO_txt_Bill_Company, Me.CO_Label24, Me.CO_txt_Bill_Address1, Me.CO_Label25, Me.CO_txt_Bill_City, Me.CO_Label26, Me.CO_txt_Bill_State, Me.CO_Label27, Me.CO_txt_Bill_Postal, Me.CO_Label28, Me.CO_txt_Bill_Country, Me.CO_Label29, Me.CO_txt_Bill_Phone, Me.CO_Label30, Me.CO_txt_Bill_Email})
        Me.CO_TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_lvProducts})
        Me.CO_TabPage4.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_lblCouponCode, Me.CO_txt_p_CouponCode, Me.CO_btnCoupon, Me.CO_btnPaySubscription, Me.CO_btn_p_SubscriptionPortal})
        Me.CO_Check.Name = "SelectBox"
        Me.CO_Check.HeaderText = "Select Box"
        Me.CO_InterID.Name = "InterID"
        Me.CO_InterID.HeaderText = "Inter ID"
        Me.CO_Company.Name = "CO_sCmp_Name"
        Me.CO_Company.HeaderText = "s Cmp Name"
        Me.CO_Status.Name = "Status"
        Me.CO_Status.HeaderText = "Status"
        Me.CO_dgvCompanies.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CO_Check, Me.CO_InterID, Me.CO_Company, Me.CO_Status})
        Me.CO_DataGridViewTextBoxColumn1.Name = "CO_Licenses"
        Me.CO_DataGridViewTextBoxColumn1.HeaderText = "Licenses"
        Me.CO_DataGridViewTextBoxColumn2.Name = "CO_Licenses_Desc"
        Me.CO_DataGridViewTextBoxColumn2.HeaderText = "Licenses Desc"
        Me.CO_cInterId.Name = "CO_Licenses_ExpDate"
        Me.CO_cInterId.HeaderText = "Licenses Exp Date"
        Me.CO_cCompany.Name = "CO_Licenses_Num_Of_Companies"
        Me.CO_cCompany.HeaderText = "Licenses Num Of Companies"
        Me.CO_dgvLicenses.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CO_DataGridViewTextBoxColumn1, Me.CO_DataGridViewTextBoxColumn2, Me.CO_cInterId, Me.CO_cCompany})
        Me.CO_Check1.Name = "CO_Check1"
        Me.CO_Check1.HeaderText = "Check1"
        Me.CO_DataGridViewCheckBoxColumn1.Name = "CO_DataGridViewCheckBoxColumn1"
        Me.CO_DataGridViewCheckBoxColumn1.HeaderText = "Data Grid View Check Box Column1"
        Me.CO_DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CO_Check1, Me.CO_DataGridViewCheckBoxColumn1})
        Me.CO_lvProducts.View = System.Windows.Forms.View.Details
        Me.CO_Panel1.Name = "CO_Panel1"
        Me.CO_Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.CO_Panel1.Width = 150
        Me.CO_pnlSplash.Name = "CO_pnlSplash"
        Me.CO_pnlSplash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlSplash.AutoScroll = True
        Me.CO_pnlSplash.Visible = True
        Me.CO_pnlRegistration.Name = "CO_pnlRegistration"
        Me.CO_pnlRegistration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlRegistration.AutoScroll = True
        Me.CO_pnlRegistration.Visible = False
        Me.CO_pnlInstall.Name = "CO_pnlInstall"
        Me.CO_pnlInstall.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlInstall.AutoScroll = True
        Me.CO_pnlInstall.Visible = False
        Me.CO_pnlLicense.Name = "CO_pnlLicense"
        Me.CO_pnlLicense.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlLicense.AutoScroll = True
        Me.CO_pnlLicense.Visible = False
        Me.CO_pnlPurchase.Name = "CO_pnlPurchase"
        Me.CO_pnlPurchase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlPurchase.AutoScroll = True
        Me.CO_pnlPurchase.Visible = False
        Me.ClientSize = New System.Drawing.Size(780, 560)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_pnlSplash, Me.CO_pnlRegistration, Me.CO_pnlInstall, Me.CO_pnlLicense, Me.CO_pnlPurchase})
        Me.Controls.Add(Me.CO_Panel1)
        Me.Name = "CO_advTitaniumGP_frmRegistration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Titanium GP - Registration"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
