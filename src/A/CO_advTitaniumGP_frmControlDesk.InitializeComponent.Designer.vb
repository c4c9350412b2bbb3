Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ' The Control Desk's designer code: it creates every control that the
    ' form's parts declare and places it in the panel that shows it (the navigation buttons on the left, one
    ' panel per page, docked to fill, shown one at a time by CO_PanelsOff and the buttons' Click handlers).
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub CO_InitializeComponent()
        Me.CO_components = New System.ComponentModel.Container
        Me.CO_BtnEventLog = New System.Windows.Forms.Button
        Me.CO_Button1 = New System.Windows.Forms.Button
        Me.CO_Button5 = New System.Windows.Forms.Button
        Me.CO_CheckBox1 = New System.Windows.Forms.CheckBox
        Me.CO_DataGridView1 = New System.Windows.Forms.DataGridView
        Me.CO_FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.CO_ImageListControlDesk = New System.Windows.Forms.ImageList(Me.CO_components)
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
        Me.CO_Label19 = New System.Windows.Forms.Label
        Me.CO_Label2 = New System.Windows.Forms.Label
        Me.CO_Label20 = New System.Windows.Forms.Label
        Me.CO_Label21 = New System.Windows.Forms.Label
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
        Me.CO_Label42 = New System.Windows.Forms.Label
        Me.CO_Label43 = New System.Windows.Forms.Label
        Me.CO_Label44 = New System.Windows.Forms.Label
        Me.CO_Label45 = New System.Windows.Forms.Label
        Me.CO_Label46 = New System.Windows.Forms.Label
        Me.CO_Label47 = New System.Windows.Forms.Label
        Me.CO_Label48 = New System.Windows.Forms.Label
        Me.CO_Label49 = New System.Windows.Forms.Label
        Me.CO_Label5 = New System.Windows.Forms.Label
        Me.CO_Label50 = New System.Windows.Forms.Label
        Me.CO_Label51 = New System.Windows.Forms.Label
        Me.CO_Label52 = New System.Windows.Forms.Label
        Me.CO_Label53 = New System.Windows.Forms.Label
        Me.CO_Label6 = New System.Windows.Forms.Label
        Me.CO_Label7 = New System.Windows.Forms.Label
        Me.CO_Label8 = New System.Windows.Forms.Label
        Me.CO_Label9 = New System.Windows.Forms.Label
        Me.CO_PictureBox1 = New System.Windows.Forms.PictureBox
        Me.CO_ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.CO_SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.CO_SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.CO_StateImageList = New System.Windows.Forms.ImageList(Me.CO_components)
        Me.CO_TabControl1 = New System.Windows.Forms.TabControl
        Me.CO_TabControl2 = New System.Windows.Forms.TabControl
        Me.CO_TabPage1 = New System.Windows.Forms.TabPage
        Me.CO_TabPage2 = New System.Windows.Forms.TabPage
        Me.CO_TabPage3 = New System.Windows.Forms.TabPage
        Me.CO_advPnlCheckforUpdates = New daltaDex.advPanel
        Me.CO_advPnlContactUs = New daltaDex.advPanel
        Me.CO_advPnlCopyPaste = New daltaDex.advPanel
        Me.CO_advPnlFormConfig = New daltaDex.advPanel
        Me.CO_advPnlPartner = New daltaDex.advPanel
        Me.CO_advPnlPasswordReset = New daltaDex.advPanel
        Me.CO_advPnlPurchase = New daltaDex.advPanel
        Me.CO_advPnlRemember = New daltaDex.advPanel
        Me.CO_advPnlRemoteControl = New daltaDex.advPanel
        Me.CO_advPnlSystemConfig = New daltaDex.advPanel
        Me.CO_advPnlUserPreferences = New daltaDex.advPanel
        Me.CO_btnActivate = New System.Windows.Forms.Button
        Me.CO_btnAddressValidation = New System.Windows.Forms.Button
        Me.CO_btnBigBoxes = New System.Windows.Forms.Button
        Me.CO_btnCleanSQLJob = New System.Windows.Forms.Button
        Me.CO_btnCloud = New System.Windows.Forms.Button
        Me.CO_btnCollapseAll = New System.Windows.Forms.Button
        Me.CO_btnComputerVision = New System.Windows.Forms.Button
        Me.CO_btnContactUs = New System.Windows.Forms.Button
        Me.CO_btnCopyPaste = New System.Windows.Forms.Button
        Me.CO_btnCopyTemplate = New System.Windows.Forms.Button
        Me.CO_btnDash = New System.Windows.Forms.Button
        Me.CO_btnDashboardRefresh = New System.Windows.Forms.Button
        Me.CO_btnDeactiv = New System.Windows.Forms.Button
        Me.CO_btnDisableUsers = New System.Windows.Forms.Button
        Me.CO_btnElasticDesigner = New System.Windows.Forms.Button
        Me.CO_btnEnableRemember = New System.Windows.Forms.Button
        Me.CO_btnExcelLocation = New System.Windows.Forms.Button
        Me.CO_btnExpandAll = New System.Windows.Forms.Button
        Me.CO_btnFileAttachments = New System.Windows.Forms.Button
        Me.CO_btnFormConfig = New System.Windows.Forms.Button
        Me.CO_btnGroupActivate = New System.Windows.Forms.Button
        Me.CO_btnHome1 = New System.Windows.Forms.Button
        Me.CO_btnHome10 = New System.Windows.Forms.Button
        Me.CO_btnHome11 = New System.Windows.Forms.Button
        Me.CO_btnHome12 = New System.Windows.Forms.Button
        Me.CO_btnHome13 = New System.Windows.Forms.Button
        Me.CO_btnHome14 = New System.Windows.Forms.Button
        Me.CO_btnHome15 = New System.Windows.Forms.Button
        Me.CO_btnHome16 = New System.Windows.Forms.Button
        Me.CO_btnHome17 = New System.Windows.Forms.Button
        Me.CO_btnHome2 = New System.Windows.Forms.Button
        Me.CO_btnHome3 = New System.Windows.Forms.Button
        Me.CO_btnHome4 = New System.Windows.Forms.Button
        Me.CO_btnHome5 = New System.Windows.Forms.Button
        Me.CO_btnHome6 = New System.Windows.Forms.Button
        Me.CO_btnHome7 = New System.Windows.Forms.Button
        Me.CO_btnHome8 = New System.Windows.Forms.Button
        Me.CO_btnHome9 = New System.Windows.Forms.Button
        Me.CO_btnNewTGPFolder = New System.Windows.Forms.Button
        Me.CO_btnNextID = New System.Windows.Forms.Button
        Me.CO_btnNextIDCustomer = New System.Windows.Forms.Button
        Me.CO_btnNextIDEmployee = New System.Windows.Forms.Button
        Me.CO_btnNextIDItem = New System.Windows.Forms.Button
        Me.CO_btnNextIDProspect = New System.Windows.Forms.Button
        Me.CO_btnNextIDVendor = New System.Windows.Forms.Button
        Me.CO_btnODRefresh = New System.Windows.Forms.Button
        Me.CO_btnPasswordReset = New System.Windows.Forms.Button
        Me.CO_btnPasswordResetTEST = New System.Windows.Forms.Button
        Me.CO_btnPurchase = New System.Windows.Forms.Button
        Me.CO_btnRCMarkAll = New System.Windows.Forms.Button
        Me.CO_btnRefreshPlans = New System.Windows.Forms.Button
        Me.CO_btnRegistration = New System.Windows.Forms.Button
        Me.CO_btnReloadSQLObjects = New System.Windows.Forms.Button
        Me.CO_btnRemoteControlActivate = New System.Windows.Forms.Button
        Me.CO_btnResources = New System.Windows.Forms.Button
        Me.CO_btnSQLLibrary = New System.Windows.Forms.Button
        Me.CO_btnScreenshots = New System.Windows.Forms.Button
        Me.CO_btnSearch = New System.Windows.Forms.Button
        Me.CO_btnSendFeedback = New System.Windows.Forms.Button
        Me.CO_btnSmallBoxes = New System.Windows.Forms.Button
        Me.CO_btnStartPasswordReset = New System.Windows.Forms.Button
        Me.CO_btnSystemConfig = New System.Windows.Forms.Button
        Me.CO_btnTGPExecute = New System.Windows.Forms.Button
        Me.CO_btnTGPRemember = New System.Windows.Forms.Button
        Me.CO_btnTGPRememberUpgrade = New System.Windows.Forms.Button
        Me.CO_btnTGPRemoteControl = New System.Windows.Forms.Button
        Me.CO_btnTGPSafe = New System.Windows.Forms.Button
        Me.CO_btnTGPUpdate = New System.Windows.Forms.Button
        Me.CO_btnTGPValSPCreate = New System.Windows.Forms.DataGridViewButtonColumn
        Me.CO_btnTGPValidate = New System.Windows.Forms.Button
        Me.CO_btnTestEmail1 = New System.Windows.Forms.Button
        Me.CO_btnTheButton = New System.Windows.Forms.Button
        Me.CO_btnUnMarkAll = New System.Windows.Forms.Button
        Me.CO_btnUserPreferences = New System.Windows.Forms.Button
        Me.CO_btn_P_Purchase = New System.Windows.Forms.Button
        Me.CO_btn_Remember_Query = New System.Windows.Forms.Button
        Me.CO_btn_Upd_AtTitaniumGP = New System.Windows.Forms.Button
        Me.CO_btn_Upd_SharedLocation = New System.Windows.Forms.Button
        Me.CO_btn_Upd_ThisClient = New System.Windows.Forms.Button
        Me.CO_btn_Val_Save = New System.Windows.Forms.Button
        Me.CO_btndgvActivityFontBigger = New System.Windows.Forms.Button
        Me.CO_btndgvActivityFontSmaller = New System.Windows.Forms.Button
        Me.CO_cColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_cForm = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.CO_cKey = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_cTable = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_chkAAcounting = New System.Windows.Forms.CheckBox
        Me.CO_chkAddressValidation = New System.Windows.Forms.CheckBox
        Me.CO_chkAutoLoad = New System.Windows.Forms.CheckBox
        Me.CO_chkCleanRemember = New System.Windows.Forms.CheckBox
        Me.CO_chkDisableGreetings = New System.Windows.Forms.CheckBox
        Me.CO_chkDisableInterceptSystemMessages = New System.Windows.Forms.CheckBox
        Me.CO_chkDocktoParent = New System.Windows.Forms.CheckBox
        Me.CO_chkElasticDataForm = New System.Windows.Forms.CheckBox
        Me.CO_chkElasticNotes = New System.Windows.Forms.CheckBox
        Me.CO_chkEnableCopy = New System.Windows.Forms.CheckBox
        Me.CO_chkEnableElastic = New System.Windows.Forms.CheckBox
        Me.CO_chkEnableNextId = New System.Windows.Forms.CheckBox
        Me.CO_chkEnablePaste = New System.Windows.Forms.CheckBox
        Me.CO_chkEnableRemoteControl = New System.Windows.Forms.CheckBox
        Me.CO_chkEnableSaveToExcel = New System.Windows.Forms.CheckBox
        Me.CO_chkEnableSearch = New System.Windows.Forms.CheckBox
        Me.CO_chkFormProgressBar = New System.Windows.Forms.CheckBox
        Me.CO_chkHideCheckBox = New System.Windows.Forms.CheckBox
        Me.CO_chkIncInvRecon = New System.Windows.Forms.CheckBox
        Me.CO_chkIncReval = New System.Windows.Forms.CheckBox
        Me.CO_chkMultidocument = New System.Windows.Forms.CheckBox
        Me.CO_chkPerformUpdate = New System.Windows.Forms.CheckBox
        Me.CO_chkRCFirst3DaysOfMonth = New System.Windows.Forms.CheckBox
        Me.CO_chkRCFri = New System.Windows.Forms.CheckBox
        Me.CO_chkRCLastDayofMonth = New System.Windows.Forms.CheckBox
        Me.CO_chkRCMon = New System.Windows.Forms.CheckBox
        Me.CO_chkRCSat = New System.Windows.Forms.CheckBox
        Me.CO_chkRCSun = New System.Windows.Forms.CheckBox
        Me.CO_chkRCThu = New System.Windows.Forms.CheckBox
        Me.CO_chkRCTue = New System.Windows.Forms.CheckBox
        Me.CO_chkRCWed = New System.Windows.Forms.CheckBox
        Me.CO_chkStrandedSessions = New System.Windows.Forms.CheckBox
        Me.CO_chkTGPRemember = New System.Windows.Forms.CheckBox
        Me.CO_chkTGPRemote_CloseInactiveSessions = New System.Windows.Forms.CheckBox
        Me.CO_chkTGPRemote_CloseRemoteDisconnectedSessions = New System.Windows.Forms.CheckBox
        Me.CO_chkTheButtonAutoRefresh = New System.Windows.Forms.CheckBox
        Me.CO_chkTitaniumGP = New System.Windows.Forms.CheckBox
        Me.CO_chkWindowProperties = New System.Windows.Forms.CheckBox
        Me.CO_cmbCleanType = New System.Windows.Forms.ComboBox
        Me.CO_cmbElasticSize = New System.Windows.Forms.ComboBox
        Me.CO_cmbSeriesFilter_Validate = New System.Windows.Forms.ComboBox
        Me.CO_dAllWindows = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.CO_dEnabled = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.CO_dForm = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_dNotify = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.CO_dPassword = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_dSeries = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_dStoredProc = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_dTarget = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_dgvActivity = New System.Windows.Forms.DataGridView
        Me.CO_dgvDataSize = New System.Windows.Forms.DataGridView
        Me.CO_dgvLastBackup = New System.Windows.Forms.DataGridView
        Me.CO_dgvLockedBatches = New System.Windows.Forms.DataGridView
        Me.CO_dgvLockedDocs = New System.Windows.Forms.DataGridView
        Me.CO_dgvValidate = New System.Windows.Forms.DataGridView
        Me.CO_flpButtons = New System.Windows.Forms.FlowLayoutPanel
        Me.CO_grpFormElastic = New System.Windows.Forms.GroupBox
        Me.CO_grpRememberJob = New System.Windows.Forms.GroupBox
        Me.CO_grpRemoteControlConfig = New System.Windows.Forms.GroupBox
        Me.CO_lblMessage1 = New System.Windows.Forms.Label
        Me.CO_lblMessage2 = New System.Windows.Forms.Label
        Me.CO_lblMessageD = New System.Windows.Forms.Label
        Me.CO_lblNewTGPMsg = New System.Windows.Forms.Label
        Me.CO_lblNewVersion = New System.Windows.Forms.Label
        Me.CO_lblPurchaseOption = New System.Windows.Forms.Label
        Me.CO_lblRememberCount = New System.Windows.Forms.Label
        Me.CO_lblSSQLObjects = New System.Windows.Forms.Label
        Me.CO_lblSecurityWarning1 = New System.Windows.Forms.Label
        Me.CO_lblSecurityWarning2 = New System.Windows.Forms.Label
        Me.CO_lblTable = New System.Windows.Forms.Label
        Me.CO_lblVersion = New System.Windows.Forms.Label
        Me.CO_lbl_P_Order = New System.Windows.Forms.Label
        Me.CO_lbl_PurchaseMessage = New System.Windows.Forms.Label
        Me.CO_lbl_Upd_AtTitaniumGP = New System.Windows.Forms.Label
        Me.CO_lbl_Upd_Running = New System.Windows.Forms.Label
        Me.CO_lbl_Upd_SharedLocation = New System.Windows.Forms.Label
        Me.CO_lvConfig = New System.Windows.Forms.ListView
        Me.CO_lvProducts = New System.Windows.Forms.ListView
        Me.CO_nudHour = New System.Windows.Forms.NumericUpDown
        Me.CO_nudInactivity = New System.Windows.Forms.NumericUpDown
        Me.CO_nudMinute = New System.Windows.Forms.NumericUpDown
        Me.CO_picHelp_TGPRemoteControl = New System.Windows.Forms.PictureBox
        Me.CO_picNewTGP = New System.Windows.Forms.PictureBox
        Me.CO_pic_Upd_AtTitaniumGP = New System.Windows.Forms.PictureBox
        Me.CO_pic_Upd_Running = New System.Windows.Forms.PictureBox
        Me.CO_pic_Upd_SharedLocation = New System.Windows.Forms.PictureBox
        Me.CO_pnlCheckUpdates = New System.Windows.Forms.Panel
        Me.CO_pnlCloud = New System.Windows.Forms.Panel
        Me.CO_pnlConfig = New System.Windows.Forms.Panel
        Me.CO_pnlContactUs = New System.Windows.Forms.Panel
        Me.CO_pnlCopyPaste = New System.Windows.Forms.Panel
        Me.CO_pnlDash = New System.Windows.Forms.Panel
        Me.CO_pnlFileAttachments = New System.Windows.Forms.Panel
        Me.CO_pnlForms = New System.Windows.Forms.Panel
        Me.CO_pnlHome = New System.Windows.Forms.Panel
        Me.CO_pnlNextID = New System.Windows.Forms.Panel
        Me.CO_pnlPasswordReset = New System.Windows.Forms.Panel
        Me.CO_pnlPurchase = New System.Windows.Forms.Panel
        Me.CO_pnlRemember = New System.Windows.Forms.Panel
        Me.CO_pnlRemoteControl = New System.Windows.Forms.Panel
        Me.CO_pnlSearch = New System.Windows.Forms.Panel
        Me.CO_pnlUser = New System.Windows.Forms.Panel
        Me.CO_pnlValidate = New System.Windows.Forms.Panel
        Me.CO_pnltheButton = New System.Windows.Forms.Panel
        Me.CO_rbExtended = New System.Windows.Forms.RadioButton
        Me.CO_rbPurchase = New System.Windows.Forms.RadioButton
        Me.CO_rbRegular = New System.Windows.Forms.RadioButton
        Me.CO_rbSubscribe = New System.Windows.Forms.RadioButton
        Me.CO_tabTGPEmail = New System.Windows.Forms.TabPage
        Me.CO_tvCopyPaste = New System.Windows.Forms.TreeView
        Me.CO_tvFormConfig = New System.Windows.Forms.TreeView
        Me.CO_tvRememberTables = New daltaDex.advTSTreeView
        Me.CO_tvwFreeSpace = New System.Windows.Forms.TreeView
        Me.CO_txtCleanQty = New System.Windows.Forms.TextBox
        Me.CO_txtCopyRecipients = New System.Windows.Forms.TextBox
        Me.CO_txtCoupon = New System.Windows.Forms.TextBox
        Me.CO_txtFeedbackComments = New System.Windows.Forms.TextBox
        Me.CO_txtFeedbackEmail = New System.Windows.Forms.TextBox
        Me.CO_txtFeedbackName = New System.Windows.Forms.TextBox
        Me.CO_txtFeedbackSite = New System.Windows.Forms.TextBox
        Me.CO_txtName = New System.Windows.Forms.TextBox
        Me.CO_txtNewDLLLocation = New System.Windows.Forms.TextBox
        Me.CO_txtPartnerName = New System.Windows.Forms.TextBox
        Me.CO_txtRememberTable = New System.Windows.Forms.TextBox
        Me.CO_txtSQLPasteTimeout = New System.Windows.Forms.TextBox
        Me.CO_txtSQLTimeout = New System.Windows.Forms.TextBox
        Me.CO_txtSaveToExcelLoc = New System.Windows.Forms.TextBox
        Me.CO_txtSessionID = New System.Windows.Forms.TextBox
        Me.CO_txtSince = New System.Windows.Forms.TextBox
        Me.CO_txtSupportEmail = New System.Windows.Forms.TextBox
        Me.CO_txtTGPPwdResetEmailTest = New System.Windows.Forms.TextBox
        Me.CO_txtTopPlus = New System.Windows.Forms.TextBox
        Me.CO_txtUserID = New System.Windows.Forms.TextBox
        Me.CO_vData = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CO_vValue = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.SuspendLayout()
        Me.CO_btnUserPreferences.Name = "CO_btnUserPreferences"
        Me.CO_btnUserPreferences.Text = "User Preferences"
        Me.CO_btnUserPreferences.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnSystemConfig.Name = "CO_btnSystemConfig"
        Me.CO_btnSystemConfig.Text = "System Config"
        Me.CO_btnSystemConfig.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnFormConfig.Name = "CO_btnFormConfig"
        Me.CO_btnFormConfig.Text = "Form Config"
        Me.CO_btnFormConfig.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnDash.Name = "CO_btnDash"
        Me.CO_btnDash.Text = "Dash"
        Me.CO_btnDash.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnSearch.Name = "CO_btnSearch"
        Me.CO_btnSearch.Text = "Search"
        Me.CO_btnSearch.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnNextID.Name = "CO_btnNextID"
        Me.CO_btnNextID.Text = "Next ID"
        Me.CO_btnNextID.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnCloud.Name = "CO_btnCloud"
        Me.CO_btnCloud.Text = "Cloud"
        Me.CO_btnCloud.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnTheButton.Name = "CO_btnTheButton"
        Me.CO_btnTheButton.Text = "The Button"
        Me.CO_btnTheButton.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnTGPValidate.Name = "CO_btnTGPValidate"
        Me.CO_btnTGPValidate.Text = "TGP Validate"
        Me.CO_btnTGPValidate.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnTGPRemember.Name = "CO_btnTGPRemember"
        Me.CO_btnTGPRemember.Text = "TGP Remember"
        Me.CO_btnTGPRemember.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnTGPExecute.Name = "CO_btnTGPExecute"
        Me.CO_btnTGPExecute.Text = "TGP Execute"
        Me.CO_btnTGPExecute.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnSQLLibrary.Name = "CO_btnSQLLibrary"
        Me.CO_btnSQLLibrary.Text = "SQL Library"
        Me.CO_btnSQLLibrary.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnElasticDesigner.Name = "CO_btnElasticDesigner"
        Me.CO_btnElasticDesigner.Text = "Elastic Designer"
        Me.CO_btnElasticDesigner.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnCopyPaste.Name = "CO_btnCopyPaste"
        Me.CO_btnCopyPaste.Text = "Copy Paste"
        Me.CO_btnCopyPaste.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnTGPRemoteControl.Name = "CO_btnTGPRemoteControl"
        Me.CO_btnTGPRemoteControl.Text = "TGP Remote Control"
        Me.CO_btnTGPRemoteControl.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnPasswordReset.Name = "CO_btnPasswordReset"
        Me.CO_btnPasswordReset.Text = "Password Reset"
        Me.CO_btnPasswordReset.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnTGPUpdate.Name = "CO_btnTGPUpdate"
        Me.CO_btnTGPUpdate.Text = "TGP Update"
        Me.CO_btnTGPUpdate.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnFileAttachments.Name = "CO_btnFileAttachments"
        Me.CO_btnFileAttachments.Text = "File Attachments"
        Me.CO_btnFileAttachments.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnScreenshots.Name = "CO_btnScreenshots"
        Me.CO_btnScreenshots.Text = "Screenshots"
        Me.CO_btnScreenshots.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnResources.Name = "CO_btnResources"
        Me.CO_btnResources.Text = "Resources"
        Me.CO_btnResources.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnTGPSafe.Name = "CO_btnTGPSafe"
        Me.CO_btnTGPSafe.Text = "TGP Safe"
        Me.CO_btnTGPSafe.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnPurchase.Name = "CO_btnPurchase"
        Me.CO_btnPurchase.Text = "Purchase"
        Me.CO_btnPurchase.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnContactUs.Name = "CO_btnContactUs"
        Me.CO_btnContactUs.Text = "Contact Us"
        Me.CO_btnContactUs.Size = New System.Drawing.Size(160, 26)
        Me.CO_btnRegistration.Name = "CO_btnRegistration"
        Me.CO_btnRegistration.Text = "Registration"
        Me.CO_btnRegistration.Size = New System.Drawing.Size(160, 26)
        '
        'CO_Label1
        '
        Me.CO_Label1.Name = "CO_Label1"
        Me.CO_Label1.Text = ""
        Me.CO_Label1.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label1.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label15
        '
        Me.CO_Label15.Name = "CO_Label15"
        Me.CO_Label15.Text = ""
        Me.CO_Label15.Location = New System.Drawing.Point(155, 10)
        Me.CO_Label15.Size = New System.Drawing.Size(140, 20)
        '
        'CO_PictureBox1
        '
        Me.CO_PictureBox1.Name = "CO_PictureBox1"
        Me.CO_PictureBox1.Location = New System.Drawing.Point(300, 10)
        Me.CO_PictureBox1.Size = New System.Drawing.Size(32, 32)
        '
        'CO_btnSmallBoxes
        '
        Me.CO_btnSmallBoxes.Name = "CO_btnSmallBoxes"
        Me.CO_btnSmallBoxes.Text = "Small Boxes"
        Me.CO_btnSmallBoxes.Location = New System.Drawing.Point(445, 10)
        Me.CO_btnSmallBoxes.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnBigBoxes
        '
        Me.CO_btnBigBoxes.Name = "CO_btnBigBoxes"
        Me.CO_btnBigBoxes.Text = "Big Boxes"
        Me.CO_btnBigBoxes.Location = New System.Drawing.Point(10, 40)
        Me.CO_btnBigBoxes.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Button1
        '
        Me.CO_Button1.Name = "CO_Button1"
        Me.CO_Button1.Text = "Button 1"
        Me.CO_Button1.Location = New System.Drawing.Point(155, 40)
        Me.CO_Button1.Size = New System.Drawing.Size(140, 26)
        '
        'CO_CheckBox1
        '
        Me.CO_CheckBox1.Name = "CO_CheckBox1"
        Me.CO_CheckBox1.Text = "Check Box 1"
        Me.CO_CheckBox1.Location = New System.Drawing.Point(300, 40)
        Me.CO_CheckBox1.Size = New System.Drawing.Size(140, 22)
        '
        'CO_advPnlUserPreferences
        '
        Me.CO_advPnlUserPreferences.Name = "CO_advPnlUserPreferences"
        Me.CO_advPnlUserPreferences.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlUserPreferences.Height = 32
        '
        'CO_btnHome1
        '
        Me.CO_btnHome1.Name = "CO_btnHome1"
        Me.CO_btnHome1.Text = "Home"
        Me.CO_btnHome1.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome1.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label17
        '
        Me.CO_Label17.Name = "CO_Label17"
        Me.CO_Label17.Text = "User ID"
        Me.CO_Label17.Location = New System.Drawing.Point(155, 42)
        Me.CO_Label17.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtUserID
        '
        Me.CO_txtUserID.Name = "CO_txtUserID"
        Me.CO_txtUserID.Location = New System.Drawing.Point(300, 42)
        Me.CO_txtUserID.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label18
        '
        Me.CO_Label18.Name = "CO_Label18"
        Me.CO_Label18.Text = "Name"
        Me.CO_Label18.Location = New System.Drawing.Point(445, 42)
        Me.CO_Label18.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtName
        '
        Me.CO_txtName.Name = "CO_txtName"
        Me.CO_txtName.Location = New System.Drawing.Point(10, 72)
        Me.CO_txtName.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label19
        '
        Me.CO_Label19.Name = "CO_Label19"
        Me.CO_Label19.Text = "Session ID"
        Me.CO_Label19.Location = New System.Drawing.Point(155, 72)
        Me.CO_Label19.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtSessionID
        '
        Me.CO_txtSessionID.Name = "CO_txtSessionID"
        Me.CO_txtSessionID.Location = New System.Drawing.Point(300, 72)
        Me.CO_txtSessionID.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label20
        '
        Me.CO_Label20.Name = "CO_Label20"
        Me.CO_Label20.Text = "Since"
        Me.CO_Label20.Location = New System.Drawing.Point(445, 72)
        Me.CO_Label20.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtSince
        '
        Me.CO_txtSince.Name = "CO_txtSince"
        Me.CO_txtSince.Location = New System.Drawing.Point(10, 102)
        Me.CO_txtSince.Size = New System.Drawing.Size(140, 20)
        '
        'CO_chkHideCheckBox
        '
        Me.CO_chkHideCheckBox.Name = "CO_chkHideCheckBox"
        Me.CO_chkHideCheckBox.Text = "Hide Check Box"
        Me.CO_chkHideCheckBox.Location = New System.Drawing.Point(155, 102)
        Me.CO_chkHideCheckBox.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkDisableGreetings
        '
        Me.CO_chkDisableGreetings.Name = "CO_chkDisableGreetings"
        Me.CO_chkDisableGreetings.Text = "Disable Greetings"
        Me.CO_chkDisableGreetings.Location = New System.Drawing.Point(300, 102)
        Me.CO_chkDisableGreetings.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkDisableInterceptSystemMessages
        '
        Me.CO_chkDisableInterceptSystemMessages.Name = "CO_chkDisableInterceptSystemMessages"
        Me.CO_chkDisableInterceptSystemMessages.Text = "Disable Intercept System Messages"
        Me.CO_chkDisableInterceptSystemMessages.Location = New System.Drawing.Point(445, 102)
        Me.CO_chkDisableInterceptSystemMessages.Size = New System.Drawing.Size(140, 22)
        '
        'CO_advPnlSystemConfig
        '
        Me.CO_advPnlSystemConfig.Name = "CO_advPnlSystemConfig"
        Me.CO_advPnlSystemConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlSystemConfig.Height = 32
        '
        'CO_btnHome2
        '
        Me.CO_btnHome2.Name = "CO_btnHome2"
        Me.CO_btnHome2.Text = "Home"
        Me.CO_btnHome2.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome2.Size = New System.Drawing.Size(140, 26)
        '
        'CO_chkTitaniumGP
        '
        Me.CO_chkTitaniumGP.Name = "CO_chkTitaniumGP"
        Me.CO_chkTitaniumGP.Text = "Titanium GP"
        Me.CO_chkTitaniumGP.Location = New System.Drawing.Point(155, 42)
        Me.CO_chkTitaniumGP.Size = New System.Drawing.Size(140, 22)
        '
        'CO_lblSSQLObjects
        '
        Me.CO_lblSSQLObjects.Name = "CO_lblSSQLObjects"
        Me.CO_lblSSQLObjects.Text = "SSQL Objects"
        Me.CO_lblSSQLObjects.Location = New System.Drawing.Point(300, 42)
        Me.CO_lblSSQLObjects.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnReloadSQLObjects
        '
        Me.CO_btnReloadSQLObjects.Name = "CO_btnReloadSQLObjects"
        Me.CO_btnReloadSQLObjects.Text = "Reload SQL Objects"
        Me.CO_btnReloadSQLObjects.Location = New System.Drawing.Point(445, 42)
        Me.CO_btnReloadSQLObjects.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label7
        '
        Me.CO_Label7.Name = "CO_Label7"
        Me.CO_Label7.Text = "Save To Excel Loc"
        Me.CO_Label7.Location = New System.Drawing.Point(10, 72)
        Me.CO_Label7.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtSaveToExcelLoc
        '
        Me.CO_txtSaveToExcelLoc.Name = "CO_txtSaveToExcelLoc"
        Me.CO_txtSaveToExcelLoc.Location = New System.Drawing.Point(155, 72)
        Me.CO_txtSaveToExcelLoc.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnExcelLocation
        '
        Me.CO_btnExcelLocation.Name = "CO_btnExcelLocation"
        Me.CO_btnExcelLocation.Text = "Excel Location"
        Me.CO_btnExcelLocation.Location = New System.Drawing.Point(300, 72)
        Me.CO_btnExcelLocation.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label10
        '
        Me.CO_Label10.Name = "CO_Label10"
        Me.CO_Label10.Text = "SQL Timeout"
        Me.CO_Label10.Location = New System.Drawing.Point(445, 72)
        Me.CO_Label10.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtSQLTimeout
        '
        Me.CO_txtSQLTimeout.Name = "CO_txtSQLTimeout"
        Me.CO_txtSQLTimeout.Location = New System.Drawing.Point(10, 102)
        Me.CO_txtSQLTimeout.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label52
        '
        Me.CO_Label52.Name = "CO_Label52"
        Me.CO_Label52.Text = "SQL Paste Timeout"
        Me.CO_Label52.Location = New System.Drawing.Point(155, 102)
        Me.CO_Label52.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtSQLPasteTimeout
        '
        Me.CO_txtSQLPasteTimeout.Name = "CO_txtSQLPasteTimeout"
        Me.CO_txtSQLPasteTimeout.Location = New System.Drawing.Point(300, 102)
        Me.CO_txtSQLPasteTimeout.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lvConfig
        '
        Me.CO_lvConfig.Name = "CO_lvConfig"
        Me.CO_lvConfig.Location = New System.Drawing.Point(10, 132)
        Me.CO_lvConfig.Size = New System.Drawing.Size(600, 220)
        '
        'CO_advPnlFormConfig
        '
        Me.CO_advPnlFormConfig.Name = "CO_advPnlFormConfig"
        Me.CO_advPnlFormConfig.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlFormConfig.Height = 32
        '
        'CO_btnHome3
        '
        Me.CO_btnHome3.Name = "CO_btnHome3"
        Me.CO_btnHome3.Text = "Home"
        Me.CO_btnHome3.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome3.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label48
        '
        Me.CO_Label48.Name = "CO_Label48"
        Me.CO_Label48.Text = "Form Config"
        Me.CO_Label48.Location = New System.Drawing.Point(155, 42)
        Me.CO_Label48.Size = New System.Drawing.Size(140, 20)
        '
        'CO_tvFormConfig
        '
        Me.CO_tvFormConfig.Name = "CO_tvFormConfig"
        Me.CO_tvFormConfig.Location = New System.Drawing.Point(10, 72)
        Me.CO_tvFormConfig.Size = New System.Drawing.Size(600, 220)
        '
        'CO_grpFormElastic
        '
        Me.CO_grpFormElastic.Name = "CO_grpFormElastic"
        Me.CO_grpFormElastic.Text = "Form Elastic"
        Me.CO_grpFormElastic.Location = New System.Drawing.Point(10, 300)
        Me.CO_grpFormElastic.Size = New System.Drawing.Size(600, 210)
        '
        'CO_lblSecurityWarning2
        '
        Me.CO_lblSecurityWarning2.Name = "CO_lblSecurityWarning2"
        Me.CO_lblSecurityWarning2.Text = "Security Warning2"
        Me.CO_lblSecurityWarning2.Location = New System.Drawing.Point(10, 518)
        Me.CO_lblSecurityWarning2.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label11
        '
        Me.CO_Label11.Name = "CO_Label11"
        Me.CO_Label11.Text = "Elastic Size"
        Me.CO_Label11.Location = New System.Drawing.Point(10, 22)
        Me.CO_Label11.Size = New System.Drawing.Size(140, 20)
        '
        'CO_cmbElasticSize
        '
        Me.CO_cmbElasticSize.Name = "CO_cmbElasticSize"
        Me.CO_cmbElasticSize.Location = New System.Drawing.Point(155, 22)
        Me.CO_cmbElasticSize.Size = New System.Drawing.Size(140, 21)
        '
        'CO_Label9
        '
        Me.CO_Label9.Name = "CO_Label9"
        Me.CO_Label9.Text = "Top Plus"
        Me.CO_Label9.Location = New System.Drawing.Point(300, 22)
        Me.CO_Label9.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtTopPlus
        '
        Me.CO_txtTopPlus.Name = "CO_txtTopPlus"
        Me.CO_txtTopPlus.Location = New System.Drawing.Point(445, 22)
        Me.CO_txtTopPlus.Size = New System.Drawing.Size(140, 20)
        '
        'CO_chkAutoLoad
        '
        Me.CO_chkAutoLoad.Name = "CO_chkAutoLoad"
        Me.CO_chkAutoLoad.Text = "Auto Load"
        Me.CO_chkAutoLoad.Location = New System.Drawing.Point(10, 52)
        Me.CO_chkAutoLoad.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkDocktoParent
        '
        Me.CO_chkDocktoParent.Name = "CO_chkDocktoParent"
        Me.CO_chkDocktoParent.Text = "Dockto Parent"
        Me.CO_chkDocktoParent.Location = New System.Drawing.Point(155, 52)
        Me.CO_chkDocktoParent.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkAddressValidation
        '
        Me.CO_chkAddressValidation.Name = "CO_chkAddressValidation"
        Me.CO_chkAddressValidation.Text = "Address Validation"
        Me.CO_chkAddressValidation.Location = New System.Drawing.Point(300, 52)
        Me.CO_chkAddressValidation.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkElasticNotes
        '
        Me.CO_chkElasticNotes.Name = "CO_chkElasticNotes"
        Me.CO_chkElasticNotes.Text = "Elastic Notes"
        Me.CO_chkElasticNotes.Location = New System.Drawing.Point(445, 52)
        Me.CO_chkElasticNotes.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkTGPRemember
        '
        Me.CO_chkTGPRemember.Name = "CO_chkTGPRemember"
        Me.CO_chkTGPRemember.Text = "TGP Remember"
        Me.CO_chkTGPRemember.Location = New System.Drawing.Point(10, 82)
        Me.CO_chkTGPRemember.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkEnableCopy
        '
        Me.CO_chkEnableCopy.Name = "CO_chkEnableCopy"
        Me.CO_chkEnableCopy.Text = "Enable Copy"
        Me.CO_chkEnableCopy.Location = New System.Drawing.Point(155, 82)
        Me.CO_chkEnableCopy.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkEnablePaste
        '
        Me.CO_chkEnablePaste.Name = "CO_chkEnablePaste"
        Me.CO_chkEnablePaste.Text = "Enable Paste"
        Me.CO_chkEnablePaste.Location = New System.Drawing.Point(300, 82)
        Me.CO_chkEnablePaste.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkEnableSaveToExcel
        '
        Me.CO_chkEnableSaveToExcel.Name = "CO_chkEnableSaveToExcel"
        Me.CO_chkEnableSaveToExcel.Text = "Enable Save To Excel"
        Me.CO_chkEnableSaveToExcel.Location = New System.Drawing.Point(445, 82)
        Me.CO_chkEnableSaveToExcel.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkEnableElastic
        '
        Me.CO_chkEnableElastic.Name = "CO_chkEnableElastic"
        Me.CO_chkEnableElastic.Text = "Enable Elastic"
        Me.CO_chkEnableElastic.Location = New System.Drawing.Point(10, 112)
        Me.CO_chkEnableElastic.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkWindowProperties
        '
        Me.CO_chkWindowProperties.Name = "CO_chkWindowProperties"
        Me.CO_chkWindowProperties.Text = "Window Properties"
        Me.CO_chkWindowProperties.Location = New System.Drawing.Point(155, 112)
        Me.CO_chkWindowProperties.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkElasticDataForm
        '
        Me.CO_chkElasticDataForm.Name = "CO_chkElasticDataForm"
        Me.CO_chkElasticDataForm.Text = "Elastic Data Form"
        Me.CO_chkElasticDataForm.Location = New System.Drawing.Point(300, 112)
        Me.CO_chkElasticDataForm.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkEnableNextId
        '
        Me.CO_chkEnableNextId.Name = "CO_chkEnableNextId"
        Me.CO_chkEnableNextId.Text = "Enable Next Id"
        Me.CO_chkEnableNextId.Location = New System.Drawing.Point(445, 112)
        Me.CO_chkEnableNextId.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkFormProgressBar
        '
        Me.CO_chkFormProgressBar.Name = "CO_chkFormProgressBar"
        Me.CO_chkFormProgressBar.Text = "Form Progress Bar"
        Me.CO_chkFormProgressBar.Location = New System.Drawing.Point(10, 142)
        Me.CO_chkFormProgressBar.Size = New System.Drawing.Size(140, 22)
        '
        'CO_btnHome4
        '
        Me.CO_btnHome4.Name = "CO_btnHome4"
        Me.CO_btnHome4.Text = "Home"
        Me.CO_btnHome4.Location = New System.Drawing.Point(10, 10)
        Me.CO_btnHome4.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnDashboardRefresh
        '
        Me.CO_btnDashboardRefresh.Name = "CO_btnDashboardRefresh"
        Me.CO_btnDashboardRefresh.Text = "Dashboard Refresh"
        Me.CO_btnDashboardRefresh.Location = New System.Drawing.Point(155, 10)
        Me.CO_btnDashboardRefresh.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnODRefresh
        '
        Me.CO_btnODRefresh.Name = "CO_btnODRefresh"
        Me.CO_btnODRefresh.Text = "OD Refresh"
        Me.CO_btnODRefresh.Location = New System.Drawing.Point(300, 10)
        Me.CO_btnODRefresh.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lblMessageD
        '
        Me.CO_lblMessageD.Name = "CO_lblMessageD"
        Me.CO_lblMessageD.Text = "Message D"
        Me.CO_lblMessageD.Location = New System.Drawing.Point(445, 10)
        Me.CO_lblMessageD.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lblMessage1
        '
        Me.CO_lblMessage1.Name = "CO_lblMessage1"
        Me.CO_lblMessage1.Text = "Message1"
        Me.CO_lblMessage1.Location = New System.Drawing.Point(10, 40)
        Me.CO_lblMessage1.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label22
        '
        Me.CO_Label22.Name = "CO_Label22"
        Me.CO_Label22.Text = ""
        Me.CO_Label22.Location = New System.Drawing.Point(155, 40)
        Me.CO_Label22.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btndgvActivityFontSmaller
        '
        Me.CO_btndgvActivityFontSmaller.Name = "CO_btndgvActivityFontSmaller"
        Me.CO_btndgvActivityFontSmaller.Text = "btndgv Activity Font Smaller"
        Me.CO_btndgvActivityFontSmaller.Location = New System.Drawing.Point(300, 40)
        Me.CO_btndgvActivityFontSmaller.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btndgvActivityFontBigger
        '
        Me.CO_btndgvActivityFontBigger.Name = "CO_btndgvActivityFontBigger"
        Me.CO_btndgvActivityFontBigger.Text = "btndgv Activity Font Bigger"
        Me.CO_btndgvActivityFontBigger.Location = New System.Drawing.Point(445, 40)
        Me.CO_btndgvActivityFontBigger.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnDisableUsers
        '
        Me.CO_btnDisableUsers.Name = "CO_btnDisableUsers"
        Me.CO_btnDisableUsers.Text = "Disable Users"
        Me.CO_btnDisableUsers.Location = New System.Drawing.Point(10, 70)
        Me.CO_btnDisableUsers.Size = New System.Drawing.Size(140, 26)
        '
        'CO_chkStrandedSessions
        '
        Me.CO_chkStrandedSessions.Name = "CO_chkStrandedSessions"
        Me.CO_chkStrandedSessions.Text = "Stranded Sessions"
        Me.CO_chkStrandedSessions.Location = New System.Drawing.Point(155, 70)
        Me.CO_chkStrandedSessions.Size = New System.Drawing.Size(140, 22)
        '
        'CO_TabControl1
        '
        Me.CO_TabControl1.Name = "CO_TabControl1"
        Me.CO_TabControl1.Location = New System.Drawing.Point(10, 100)
        Me.CO_TabControl1.Size = New System.Drawing.Size(600, 260)
        '
        'CO_SplitContainer1
        '
        Me.CO_SplitContainer1.Name = "CO_SplitContainer1"
        Me.CO_SplitContainer1.Location = New System.Drawing.Point(10, 368)
        Me.CO_SplitContainer1.Size = New System.Drawing.Size(600, 200)
        '
        'CO_TabPage1
        '
        Me.CO_TabPage1.Name = "CO_TabPage1"
        Me.CO_TabPage1.Text = "Sessions"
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
        'CO_dgvActivity
        '
        Me.CO_dgvActivity.Name = "CO_dgvActivity"
        Me.CO_dgvActivity.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_dgvLockedDocs
        '
        Me.CO_dgvLockedDocs.Name = "CO_dgvLockedDocs"
        Me.CO_dgvLockedDocs.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_dgvLockedBatches
        '
        Me.CO_dgvLockedBatches.Name = "CO_dgvLockedBatches"
        Me.CO_dgvLockedBatches.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_tvwFreeSpace
        '
        Me.CO_tvwFreeSpace.Name = "CO_tvwFreeSpace"
        Me.CO_tvwFreeSpace.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_SplitContainer2
        '
        Me.CO_SplitContainer2.Name = "CO_SplitContainer2"
        Me.CO_SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_dgvLastBackup
        '
        Me.CO_dgvLastBackup.Name = "CO_dgvLastBackup"
        Me.CO_dgvLastBackup.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_Label13
        '
        Me.CO_Label13.Name = "CO_Label13"
        Me.CO_Label13.Text = ""
        Me.CO_Label13.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label13.Size = New System.Drawing.Size(140, 20)
        '
        'CO_chkIncReval
        '
        Me.CO_chkIncReval.Name = "CO_chkIncReval"
        Me.CO_chkIncReval.Text = "Inc Reval"
        Me.CO_chkIncReval.Location = New System.Drawing.Point(155, 10)
        Me.CO_chkIncReval.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkIncInvRecon
        '
        Me.CO_chkIncInvRecon.Name = "CO_chkIncInvRecon"
        Me.CO_chkIncInvRecon.Text = "Inc Inv Recon"
        Me.CO_chkIncInvRecon.Location = New System.Drawing.Point(300, 10)
        Me.CO_chkIncInvRecon.Size = New System.Drawing.Size(140, 22)
        '
        'CO_btnHome10
        '
        Me.CO_btnHome10.Name = "CO_btnHome10"
        Me.CO_btnHome10.Text = "Home"
        Me.CO_btnHome10.Location = New System.Drawing.Point(10, 10)
        Me.CO_btnHome10.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label3
        '
        Me.CO_Label3.Name = "CO_Label3"
        Me.CO_Label3.Text = ""
        Me.CO_Label3.Location = New System.Drawing.Point(155, 10)
        Me.CO_Label3.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnEnableRemember
        '
        Me.CO_btnEnableRemember.Name = "CO_btnEnableRemember"
        Me.CO_btnEnableRemember.Text = "Enable Remember"
        Me.CO_btnEnableRemember.Location = New System.Drawing.Point(300, 10)
        Me.CO_btnEnableRemember.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lblRememberCount
        '
        Me.CO_lblRememberCount.Name = "CO_lblRememberCount"
        Me.CO_lblRememberCount.Text = "Remember Count"
        Me.CO_lblRememberCount.Location = New System.Drawing.Point(445, 10)
        Me.CO_lblRememberCount.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnActivate
        '
        Me.CO_btnActivate.Name = "CO_btnActivate"
        Me.CO_btnActivate.Text = "Activate"
        Me.CO_btnActivate.Location = New System.Drawing.Point(10, 40)
        Me.CO_btnActivate.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnDeactiv
        '
        Me.CO_btnDeactiv.Name = "CO_btnDeactiv"
        Me.CO_btnDeactiv.Text = "Deactiv"
        Me.CO_btnDeactiv.Location = New System.Drawing.Point(155, 40)
        Me.CO_btnDeactiv.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnGroupActivate
        '
        Me.CO_btnGroupActivate.Name = "CO_btnGroupActivate"
        Me.CO_btnGroupActivate.Text = "Group Activate"
        Me.CO_btnGroupActivate.Location = New System.Drawing.Point(300, 40)
        Me.CO_btnGroupActivate.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnExpandAll
        '
        Me.CO_btnExpandAll.Name = "CO_btnExpandAll"
        Me.CO_btnExpandAll.Text = "Expand All"
        Me.CO_btnExpandAll.Location = New System.Drawing.Point(445, 40)
        Me.CO_btnExpandAll.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnCollapseAll
        '
        Me.CO_btnCollapseAll.Name = "CO_btnCollapseAll"
        Me.CO_btnCollapseAll.Text = "Collapse All"
        Me.CO_btnCollapseAll.Location = New System.Drawing.Point(10, 70)
        Me.CO_btnCollapseAll.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnTGPRememberUpgrade
        '
        Me.CO_btnTGPRememberUpgrade.Name = "CO_btnTGPRememberUpgrade"
        Me.CO_btnTGPRememberUpgrade.Text = "TGP Remember Upgrade"
        Me.CO_btnTGPRememberUpgrade.Location = New System.Drawing.Point(155, 70)
        Me.CO_btnTGPRememberUpgrade.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btn_Remember_Query
        '
        Me.CO_btn_Remember_Query.Name = "CO_btn_Remember_Query"
        Me.CO_btn_Remember_Query.Text = "Remember Query"
        Me.CO_btn_Remember_Query.Location = New System.Drawing.Point(300, 70)
        Me.CO_btn_Remember_Query.Size = New System.Drawing.Size(140, 26)
        '
        'CO_BtnEventLog
        '
        Me.CO_BtnEventLog.Name = "CO_BtnEventLog"
        Me.CO_BtnEventLog.Text = "Btn Event Log"
        Me.CO_BtnEventLog.Location = New System.Drawing.Point(445, 70)
        Me.CO_BtnEventLog.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lblTable
        '
        Me.CO_lblTable.Name = "CO_lblTable"
        Me.CO_lblTable.Text = "Table"
        Me.CO_lblTable.Location = New System.Drawing.Point(10, 100)
        Me.CO_lblTable.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtRememberTable
        '
        Me.CO_txtRememberTable.Name = "CO_txtRememberTable"
        Me.CO_txtRememberTable.Location = New System.Drawing.Point(155, 100)
        Me.CO_txtRememberTable.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label5
        '
        Me.CO_Label5.Name = "CO_Label5"
        Me.CO_Label5.Text = ""
        Me.CO_Label5.Location = New System.Drawing.Point(300, 100)
        Me.CO_Label5.Size = New System.Drawing.Size(140, 20)
        '
        'CO_grpRememberJob
        '
        Me.CO_grpRememberJob.Name = "CO_grpRememberJob"
        Me.CO_grpRememberJob.Text = "Remember Job"
        Me.CO_grpRememberJob.Location = New System.Drawing.Point(10, 130)
        Me.CO_grpRememberJob.Size = New System.Drawing.Size(600, 90)
        '
        'CO_advPnlRemember
        '
        Me.CO_advPnlRemember.Name = "CO_advPnlRemember"
        Me.CO_advPnlRemember.Location = New System.Drawing.Point(10, 228)
        Me.CO_advPnlRemember.Size = New System.Drawing.Size(600, 220)
        '
        'CO_dgvDataSize
        '
        Me.CO_dgvDataSize.Name = "CO_dgvDataSize"
        Me.CO_dgvDataSize.Location = New System.Drawing.Point(10, 456)
        Me.CO_dgvDataSize.Size = New System.Drawing.Size(600, 220)
        '
        'CO_chkCleanRemember
        '
        Me.CO_chkCleanRemember.Name = "CO_chkCleanRemember"
        Me.CO_chkCleanRemember.Text = "Clean Remember"
        Me.CO_chkCleanRemember.Location = New System.Drawing.Point(10, 22)
        Me.CO_chkCleanRemember.Size = New System.Drawing.Size(140, 22)
        '
        'CO_txtCleanQty
        '
        Me.CO_txtCleanQty.Name = "CO_txtCleanQty"
        Me.CO_txtCleanQty.Location = New System.Drawing.Point(155, 22)
        Me.CO_txtCleanQty.Size = New System.Drawing.Size(140, 20)
        '
        'CO_cmbCleanType
        '
        Me.CO_cmbCleanType.Name = "CO_cmbCleanType"
        Me.CO_cmbCleanType.Location = New System.Drawing.Point(300, 22)
        Me.CO_cmbCleanType.Size = New System.Drawing.Size(140, 21)
        '
        'CO_btnCleanSQLJob
        '
        Me.CO_btnCleanSQLJob.Name = "CO_btnCleanSQLJob"
        Me.CO_btnCleanSQLJob.Text = "Clean SQL Job"
        Me.CO_btnCleanSQLJob.Location = New System.Drawing.Point(445, 22)
        Me.CO_btnCleanSQLJob.Size = New System.Drawing.Size(140, 26)
        '
        'CO_tvRememberTables
        '
        Me.CO_tvRememberTables.Name = "CO_tvRememberTables"
        Me.CO_tvRememberTables.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'CO_advPnlCopyPaste
        '
        Me.CO_advPnlCopyPaste.Name = "CO_advPnlCopyPaste"
        Me.CO_advPnlCopyPaste.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlCopyPaste.Height = 32
        '
        'CO_btnHome17
        '
        Me.CO_btnHome17.Name = "CO_btnHome17"
        Me.CO_btnHome17.Text = "Home"
        Me.CO_btnHome17.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome17.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label49
        '
        Me.CO_Label49.Name = "CO_Label49"
        Me.CO_Label49.Text = ""
        Me.CO_Label49.Location = New System.Drawing.Point(155, 42)
        Me.CO_Label49.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label47
        '
        Me.CO_Label47.Name = "CO_Label47"
        Me.CO_Label47.Text = ""
        Me.CO_Label47.Location = New System.Drawing.Point(300, 42)
        Me.CO_Label47.Size = New System.Drawing.Size(140, 20)
        '
        'CO_rbRegular
        '
        Me.CO_rbRegular.Name = "CO_rbRegular"
        Me.CO_rbRegular.Text = "Regular"
        Me.CO_rbRegular.Location = New System.Drawing.Point(445, 42)
        Me.CO_rbRegular.Size = New System.Drawing.Size(140, 22)
        '
        'CO_rbExtended
        '
        Me.CO_rbExtended.Name = "CO_rbExtended"
        Me.CO_rbExtended.Text = "Extended"
        Me.CO_rbExtended.Location = New System.Drawing.Point(10, 72)
        Me.CO_rbExtended.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkMultidocument
        '
        Me.CO_chkMultidocument.Name = "CO_chkMultidocument"
        Me.CO_chkMultidocument.Text = "Multidocument"
        Me.CO_chkMultidocument.Location = New System.Drawing.Point(155, 72)
        Me.CO_chkMultidocument.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkAAcounting
        '
        Me.CO_chkAAcounting.Name = "CO_chkAAcounting"
        Me.CO_chkAAcounting.Text = "A Acounting"
        Me.CO_chkAAcounting.Location = New System.Drawing.Point(300, 72)
        Me.CO_chkAAcounting.Size = New System.Drawing.Size(140, 22)
        '
        'CO_btnCopyTemplate
        '
        Me.CO_btnCopyTemplate.Name = "CO_btnCopyTemplate"
        Me.CO_btnCopyTemplate.Text = "Copy Template"
        Me.CO_btnCopyTemplate.Location = New System.Drawing.Point(445, 72)
        Me.CO_btnCopyTemplate.Size = New System.Drawing.Size(140, 26)
        '
        'CO_tvCopyPaste
        '
        Me.CO_tvCopyPaste.Name = "CO_tvCopyPaste"
        Me.CO_tvCopyPaste.Location = New System.Drawing.Point(10, 102)
        Me.CO_tvCopyPaste.Size = New System.Drawing.Size(600, 220)
        '
        'CO_btnHome6
        '
        Me.CO_btnHome6.Name = "CO_btnHome6"
        Me.CO_btnHome6.Text = "Home"
        Me.CO_btnHome6.Location = New System.Drawing.Point(10, 10)
        Me.CO_btnHome6.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label14
        '
        Me.CO_Label14.Name = "CO_Label14"
        Me.CO_Label14.Text = ""
        Me.CO_Label14.Location = New System.Drawing.Point(155, 10)
        Me.CO_Label14.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnNextIDCustomer
        '
        Me.CO_btnNextIDCustomer.Name = "CO_btnNextIDCustomer"
        Me.CO_btnNextIDCustomer.Text = "Next ID Customer"
        Me.CO_btnNextIDCustomer.Location = New System.Drawing.Point(300, 10)
        Me.CO_btnNextIDCustomer.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnNextIDEmployee
        '
        Me.CO_btnNextIDEmployee.Name = "CO_btnNextIDEmployee"
        Me.CO_btnNextIDEmployee.Text = "Next ID Employee"
        Me.CO_btnNextIDEmployee.Location = New System.Drawing.Point(445, 10)
        Me.CO_btnNextIDEmployee.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnNextIDVendor
        '
        Me.CO_btnNextIDVendor.Name = "CO_btnNextIDVendor"
        Me.CO_btnNextIDVendor.Text = "Next ID Vendor"
        Me.CO_btnNextIDVendor.Location = New System.Drawing.Point(10, 40)
        Me.CO_btnNextIDVendor.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnNextIDProspect
        '
        Me.CO_btnNextIDProspect.Name = "CO_btnNextIDProspect"
        Me.CO_btnNextIDProspect.Text = "Next ID Prospect"
        Me.CO_btnNextIDProspect.Location = New System.Drawing.Point(155, 40)
        Me.CO_btnNextIDProspect.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnNextIDItem
        '
        Me.CO_btnNextIDItem.Name = "CO_btnNextIDItem"
        Me.CO_btnNextIDItem.Text = "Next ID Item"
        Me.CO_btnNextIDItem.Location = New System.Drawing.Point(300, 40)
        Me.CO_btnNextIDItem.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnHome5
        '
        Me.CO_btnHome5.Name = "CO_btnHome5"
        Me.CO_btnHome5.Text = "Home"
        Me.CO_btnHome5.Location = New System.Drawing.Point(10, 10)
        Me.CO_btnHome5.Size = New System.Drawing.Size(140, 26)
        '
        'CO_chkEnableSearch
        '
        Me.CO_chkEnableSearch.Name = "CO_chkEnableSearch"
        Me.CO_chkEnableSearch.Text = "Enable Search"
        Me.CO_chkEnableSearch.Location = New System.Drawing.Point(155, 10)
        Me.CO_chkEnableSearch.Size = New System.Drawing.Size(140, 22)
        '
        'CO_DataGridView1
        '
        Me.CO_DataGridView1.Name = "CO_DataGridView1"
        Me.CO_DataGridView1.Location = New System.Drawing.Point(10, 40)
        Me.CO_DataGridView1.Size = New System.Drawing.Size(600, 220)
        '
        'CO_btnHome8
        '
        Me.CO_btnHome8.Name = "CO_btnHome8"
        Me.CO_btnHome8.Text = "Home"
        Me.CO_btnHome8.Location = New System.Drawing.Point(10, 10)
        Me.CO_btnHome8.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label51
        '
        Me.CO_Label51.Name = "CO_Label51"
        Me.CO_Label51.Text = ""
        Me.CO_Label51.Location = New System.Drawing.Point(155, 10)
        Me.CO_Label51.Size = New System.Drawing.Size(140, 20)
        '
        'CO_chkTheButtonAutoRefresh
        '
        Me.CO_chkTheButtonAutoRefresh.Name = "CO_chkTheButtonAutoRefresh"
        Me.CO_chkTheButtonAutoRefresh.Text = "The Button Auto Refresh"
        Me.CO_chkTheButtonAutoRefresh.Location = New System.Drawing.Point(300, 10)
        Me.CO_chkTheButtonAutoRefresh.Size = New System.Drawing.Size(140, 22)
        '
        'CO_btnHome9
        '
        Me.CO_btnHome9.Name = "CO_btnHome9"
        Me.CO_btnHome9.Text = "Home"
        Me.CO_btnHome9.Location = New System.Drawing.Point(10, 10)
        Me.CO_btnHome9.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label6
        '
        Me.CO_Label6.Name = "CO_Label6"
        Me.CO_Label6.Text = ""
        Me.CO_Label6.Location = New System.Drawing.Point(155, 10)
        Me.CO_Label6.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lblMessage2
        '
        Me.CO_lblMessage2.Name = "CO_lblMessage2"
        Me.CO_lblMessage2.Text = "Message2"
        Me.CO_lblMessage2.Location = New System.Drawing.Point(300, 10)
        Me.CO_lblMessage2.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label53
        '
        Me.CO_Label53.Name = "CO_Label53"
        Me.CO_Label53.Text = "Series Filter Validate"
        Me.CO_Label53.Location = New System.Drawing.Point(445, 10)
        Me.CO_Label53.Size = New System.Drawing.Size(140, 20)
        '
        'CO_cmbSeriesFilter_Validate
        '
        Me.CO_cmbSeriesFilter_Validate.Name = "CO_cmbSeriesFilter_Validate"
        Me.CO_cmbSeriesFilter_Validate.Location = New System.Drawing.Point(10, 40)
        Me.CO_cmbSeriesFilter_Validate.Size = New System.Drawing.Size(140, 21)
        '
        'CO_btn_Val_Save
        '
        Me.CO_btn_Val_Save.Name = "CO_btn_Val_Save"
        Me.CO_btn_Val_Save.Text = "Val Save"
        Me.CO_btn_Val_Save.Location = New System.Drawing.Point(155, 40)
        Me.CO_btn_Val_Save.Size = New System.Drawing.Size(140, 26)
        '
        'CO_dgvValidate
        '
        Me.CO_dgvValidate.Name = "CO_dgvValidate"
        Me.CO_dgvValidate.Location = New System.Drawing.Point(10, 70)
        Me.CO_dgvValidate.Size = New System.Drawing.Size(600, 220)
        '
        'CO_btnHome7
        '
        Me.CO_btnHome7.Name = "CO_btnHome7"
        Me.CO_btnHome7.Text = "Home"
        Me.CO_btnHome7.Location = New System.Drawing.Point(10, 10)
        Me.CO_btnHome7.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label24
        '
        Me.CO_Label24.Name = "CO_Label24"
        Me.CO_Label24.Text = ""
        Me.CO_Label24.Location = New System.Drawing.Point(155, 10)
        Me.CO_Label24.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnAddressValidation
        '
        Me.CO_btnAddressValidation.Name = "CO_btnAddressValidation"
        Me.CO_btnAddressValidation.Text = "Address Validation"
        Me.CO_btnAddressValidation.Location = New System.Drawing.Point(300, 10)
        Me.CO_btnAddressValidation.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnComputerVision
        '
        Me.CO_btnComputerVision.Name = "CO_btnComputerVision"
        Me.CO_btnComputerVision.Text = "Computer Vision"
        Me.CO_btnComputerVision.Location = New System.Drawing.Point(445, 10)
        Me.CO_btnComputerVision.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Button5
        '
        Me.CO_Button5.Name = "CO_Button5"
        Me.CO_Button5.Text = "Button 5"
        Me.CO_Button5.Location = New System.Drawing.Point(10, 40)
        Me.CO_Button5.Size = New System.Drawing.Size(140, 26)
        '
        'CO_advPnlCheckforUpdates
        '
        Me.CO_advPnlCheckforUpdates.Name = "CO_advPnlCheckforUpdates"
        Me.CO_advPnlCheckforUpdates.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlCheckforUpdates.Height = 32
        '
        'CO_btnHome11
        '
        Me.CO_btnHome11.Name = "CO_btnHome11"
        Me.CO_btnHome11.Text = "Home"
        Me.CO_btnHome11.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome11.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lblNewVersion
        '
        Me.CO_lblNewVersion.Name = "CO_lblNewVersion"
        Me.CO_lblNewVersion.Text = "New Version"
        Me.CO_lblNewVersion.Location = New System.Drawing.Point(155, 42)
        Me.CO_lblNewVersion.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lblNewTGPMsg
        '
        Me.CO_lblNewTGPMsg.Name = "CO_lblNewTGPMsg"
        Me.CO_lblNewTGPMsg.Text = "New TGP Msg"
        Me.CO_lblNewTGPMsg.Location = New System.Drawing.Point(300, 42)
        Me.CO_lblNewTGPMsg.Size = New System.Drawing.Size(140, 20)
        '
        'CO_picNewTGP
        '
        Me.CO_picNewTGP.Name = "CO_picNewTGP"
        Me.CO_picNewTGP.Location = New System.Drawing.Point(445, 42)
        Me.CO_picNewTGP.Size = New System.Drawing.Size(32, 32)
        '
        'CO_lbl_Upd_AtTitaniumGP
        '
        Me.CO_lbl_Upd_AtTitaniumGP.Name = "CO_lbl_Upd_AtTitaniumGP"
        Me.CO_lbl_Upd_AtTitaniumGP.Text = "Upd At Titanium GP"
        Me.CO_lbl_Upd_AtTitaniumGP.Location = New System.Drawing.Point(10, 72)
        Me.CO_lbl_Upd_AtTitaniumGP.Size = New System.Drawing.Size(140, 20)
        '
        'CO_pic_Upd_AtTitaniumGP
        '
        Me.CO_pic_Upd_AtTitaniumGP.Name = "CO_pic_Upd_AtTitaniumGP"
        Me.CO_pic_Upd_AtTitaniumGP.Location = New System.Drawing.Point(155, 72)
        Me.CO_pic_Upd_AtTitaniumGP.Size = New System.Drawing.Size(32, 32)
        '
        'CO_btn_Upd_AtTitaniumGP
        '
        Me.CO_btn_Upd_AtTitaniumGP.Name = "CO_btn_Upd_AtTitaniumGP"
        Me.CO_btn_Upd_AtTitaniumGP.Text = "Upd At Titanium GP"
        Me.CO_btn_Upd_AtTitaniumGP.Location = New System.Drawing.Point(300, 72)
        Me.CO_btn_Upd_AtTitaniumGP.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lbl_Upd_Running
        '
        Me.CO_lbl_Upd_Running.Name = "CO_lbl_Upd_Running"
        Me.CO_lbl_Upd_Running.Text = "Upd Running"
        Me.CO_lbl_Upd_Running.Location = New System.Drawing.Point(445, 72)
        Me.CO_lbl_Upd_Running.Size = New System.Drawing.Size(140, 20)
        '
        'CO_pic_Upd_Running
        '
        Me.CO_pic_Upd_Running.Name = "CO_pic_Upd_Running"
        Me.CO_pic_Upd_Running.Location = New System.Drawing.Point(10, 102)
        Me.CO_pic_Upd_Running.Size = New System.Drawing.Size(32, 32)
        '
        'CO_btn_Upd_ThisClient
        '
        Me.CO_btn_Upd_ThisClient.Name = "CO_btn_Upd_ThisClient"
        Me.CO_btn_Upd_ThisClient.Text = "Upd This Client"
        Me.CO_btn_Upd_ThisClient.Location = New System.Drawing.Point(155, 102)
        Me.CO_btn_Upd_ThisClient.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lbl_Upd_SharedLocation
        '
        Me.CO_lbl_Upd_SharedLocation.Name = "CO_lbl_Upd_SharedLocation"
        Me.CO_lbl_Upd_SharedLocation.Text = "Upd Shared Location"
        Me.CO_lbl_Upd_SharedLocation.Location = New System.Drawing.Point(300, 102)
        Me.CO_lbl_Upd_SharedLocation.Size = New System.Drawing.Size(140, 20)
        '
        'CO_pic_Upd_SharedLocation
        '
        Me.CO_pic_Upd_SharedLocation.Name = "CO_pic_Upd_SharedLocation"
        Me.CO_pic_Upd_SharedLocation.Location = New System.Drawing.Point(445, 102)
        Me.CO_pic_Upd_SharedLocation.Size = New System.Drawing.Size(32, 32)
        '
        'CO_btn_Upd_SharedLocation
        '
        Me.CO_btn_Upd_SharedLocation.Name = "CO_btn_Upd_SharedLocation"
        Me.CO_btn_Upd_SharedLocation.Text = "Upd Shared Location"
        Me.CO_btn_Upd_SharedLocation.Location = New System.Drawing.Point(10, 132)
        Me.CO_btn_Upd_SharedLocation.Size = New System.Drawing.Size(140, 26)
        '
        'CO_chkPerformUpdate
        '
        Me.CO_chkPerformUpdate.Name = "CO_chkPerformUpdate"
        Me.CO_chkPerformUpdate.Text = "Perform Update"
        Me.CO_chkPerformUpdate.Location = New System.Drawing.Point(155, 132)
        Me.CO_chkPerformUpdate.Size = New System.Drawing.Size(140, 22)
        '
        'CO_txtNewDLLLocation
        '
        Me.CO_txtNewDLLLocation.Name = "CO_txtNewDLLLocation"
        Me.CO_txtNewDLLLocation.Location = New System.Drawing.Point(300, 132)
        Me.CO_txtNewDLLLocation.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnNewTGPFolder
        '
        Me.CO_btnNewTGPFolder.Name = "CO_btnNewTGPFolder"
        Me.CO_btnNewTGPFolder.Text = "New TGP Folder"
        Me.CO_btnNewTGPFolder.Location = New System.Drawing.Point(445, 132)
        Me.CO_btnNewTGPFolder.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnHome12
        '
        Me.CO_btnHome12.Name = "CO_btnHome12"
        Me.CO_btnHome12.Text = "Home"
        Me.CO_btnHome12.Location = New System.Drawing.Point(10, 10)
        Me.CO_btnHome12.Size = New System.Drawing.Size(140, 26)
        '
        'CO_advPnlPurchase
        '
        Me.CO_advPnlPurchase.Name = "CO_advPnlPurchase"
        Me.CO_advPnlPurchase.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlPurchase.Height = 32
        '
        'CO_btnHome13
        '
        Me.CO_btnHome13.Name = "CO_btnHome13"
        Me.CO_btnHome13.Text = "Home"
        Me.CO_btnHome13.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome13.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lblPurchaseOption
        '
        Me.CO_lblPurchaseOption.Name = "CO_lblPurchaseOption"
        Me.CO_lblPurchaseOption.Text = "Purchase Option"
        Me.CO_lblPurchaseOption.Location = New System.Drawing.Point(155, 42)
        Me.CO_lblPurchaseOption.Size = New System.Drawing.Size(140, 20)
        '
        'CO_rbPurchase
        '
        Me.CO_rbPurchase.Name = "CO_rbPurchase"
        Me.CO_rbPurchase.Text = "Purchase"
        Me.CO_rbPurchase.Location = New System.Drawing.Point(300, 42)
        Me.CO_rbPurchase.Size = New System.Drawing.Size(140, 22)
        '
        'CO_rbSubscribe
        '
        Me.CO_rbSubscribe.Name = "CO_rbSubscribe"
        Me.CO_rbSubscribe.Text = "Subscribe"
        Me.CO_rbSubscribe.Location = New System.Drawing.Point(445, 42)
        Me.CO_rbSubscribe.Size = New System.Drawing.Size(140, 22)
        '
        'CO_Label16
        '
        Me.CO_Label16.Name = "CO_Label16"
        Me.CO_Label16.Text = ""
        Me.CO_Label16.Location = New System.Drawing.Point(10, 72)
        Me.CO_Label16.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label30
        '
        Me.CO_Label30.Name = "CO_Label30"
        Me.CO_Label30.Text = ""
        Me.CO_Label30.Location = New System.Drawing.Point(155, 72)
        Me.CO_Label30.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label31
        '
        Me.CO_Label31.Name = "CO_Label31"
        Me.CO_Label31.Text = ""
        Me.CO_Label31.Location = New System.Drawing.Point(300, 72)
        Me.CO_Label31.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label34
        '
        Me.CO_Label34.Name = "CO_Label34"
        Me.CO_Label34.Text = ""
        Me.CO_Label34.Location = New System.Drawing.Point(445, 72)
        Me.CO_Label34.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label39
        '
        Me.CO_Label39.Name = "CO_Label39"
        Me.CO_Label39.Text = ""
        Me.CO_Label39.Location = New System.Drawing.Point(10, 102)
        Me.CO_Label39.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label40
        '
        Me.CO_Label40.Name = "CO_Label40"
        Me.CO_Label40.Text = ""
        Me.CO_Label40.Location = New System.Drawing.Point(155, 102)
        Me.CO_Label40.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label41
        '
        Me.CO_Label41.Name = "CO_Label41"
        Me.CO_Label41.Text = ""
        Me.CO_Label41.Location = New System.Drawing.Point(300, 102)
        Me.CO_Label41.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label43
        '
        Me.CO_Label43.Name = "CO_Label43"
        Me.CO_Label43.Text = "Coupon"
        Me.CO_Label43.Location = New System.Drawing.Point(445, 102)
        Me.CO_Label43.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtCoupon
        '
        Me.CO_txtCoupon.Name = "CO_txtCoupon"
        Me.CO_txtCoupon.Location = New System.Drawing.Point(10, 132)
        Me.CO_txtCoupon.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnRefreshPlans
        '
        Me.CO_btnRefreshPlans.Name = "CO_btnRefreshPlans"
        Me.CO_btnRefreshPlans.Text = "Refresh Plans"
        Me.CO_btnRefreshPlans.Location = New System.Drawing.Point(155, 132)
        Me.CO_btnRefreshPlans.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lbl_PurchaseMessage
        '
        Me.CO_lbl_PurchaseMessage.Name = "CO_lbl_PurchaseMessage"
        Me.CO_lbl_PurchaseMessage.Text = "Purchase Message"
        Me.CO_lbl_PurchaseMessage.Location = New System.Drawing.Point(300, 132)
        Me.CO_lbl_PurchaseMessage.Size = New System.Drawing.Size(140, 20)
        '
        'CO_lbl_P_Order
        '
        Me.CO_lbl_P_Order.Name = "CO_lbl_P_Order"
        Me.CO_lbl_P_Order.Text = "Order"
        Me.CO_lbl_P_Order.Location = New System.Drawing.Point(445, 132)
        Me.CO_lbl_P_Order.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btn_P_Purchase
        '
        Me.CO_btn_P_Purchase.Name = "CO_btn_P_Purchase"
        Me.CO_btn_P_Purchase.Text = "Purchase"
        Me.CO_btn_P_Purchase.Location = New System.Drawing.Point(10, 162)
        Me.CO_btn_P_Purchase.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lvProducts
        '
        Me.CO_lvProducts.Name = "CO_lvProducts"
        Me.CO_lvProducts.Location = New System.Drawing.Point(10, 192)
        Me.CO_lvProducts.Size = New System.Drawing.Size(600, 220)
        '
        'CO_advPnlPasswordReset
        '
        Me.CO_advPnlPasswordReset.Name = "CO_advPnlPasswordReset"
        Me.CO_advPnlPasswordReset.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlPasswordReset.Height = 32
        '
        'CO_btnHome14
        '
        Me.CO_btnHome14.Name = "CO_btnHome14"
        Me.CO_btnHome14.Text = "Home"
        Me.CO_btnHome14.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome14.Size = New System.Drawing.Size(140, 26)
        '
        'CO_lblSecurityWarning1
        '
        Me.CO_lblSecurityWarning1.Name = "CO_lblSecurityWarning1"
        Me.CO_lblSecurityWarning1.Text = "Security Warning1"
        Me.CO_lblSecurityWarning1.Location = New System.Drawing.Point(155, 42)
        Me.CO_lblSecurityWarning1.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnStartPasswordReset
        '
        Me.CO_btnStartPasswordReset.Name = "CO_btnStartPasswordReset"
        Me.CO_btnStartPasswordReset.Text = "Start Password Reset"
        Me.CO_btnStartPasswordReset.Location = New System.Drawing.Point(300, 42)
        Me.CO_btnStartPasswordReset.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnPasswordResetTEST
        '
        Me.CO_btnPasswordResetTEST.Name = "CO_btnPasswordResetTEST"
        Me.CO_btnPasswordResetTEST.Text = "Password Reset TEST"
        Me.CO_btnPasswordResetTEST.Location = New System.Drawing.Point(445, 42)
        Me.CO_btnPasswordResetTEST.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label32
        '
        Me.CO_Label32.Name = "CO_Label32"
        Me.CO_Label32.Text = ""
        Me.CO_Label32.Location = New System.Drawing.Point(10, 72)
        Me.CO_Label32.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label33
        '
        Me.CO_Label33.Name = "CO_Label33"
        Me.CO_Label33.Text = "Copy Recipients"
        Me.CO_Label33.Location = New System.Drawing.Point(155, 72)
        Me.CO_Label33.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtCopyRecipients
        '
        Me.CO_txtCopyRecipients.Name = "CO_txtCopyRecipients"
        Me.CO_txtCopyRecipients.Location = New System.Drawing.Point(300, 72)
        Me.CO_txtCopyRecipients.Size = New System.Drawing.Size(140, 20)
        '
        'CO_ProgressBar1
        '
        Me.CO_ProgressBar1.Name = "CO_ProgressBar1"
        Me.CO_ProgressBar1.Location = New System.Drawing.Point(445, 72)
        Me.CO_ProgressBar1.Size = New System.Drawing.Size(350, 20)
        '
        'CO_TabControl2
        '
        Me.CO_TabControl2.Name = "CO_TabControl2"
        Me.CO_TabControl2.Location = New System.Drawing.Point(10, 102)
        Me.CO_TabControl2.Size = New System.Drawing.Size(600, 260)
        '
        'CO_tabTGPEmail
        '
        Me.CO_tabTGPEmail.Name = "CO_tabTGPEmail"
        Me.CO_tabTGPEmail.Text = "E-mail"
        '
        'CO_Label35
        '
        Me.CO_Label35.Name = "CO_Label35"
        Me.CO_Label35.Text = "TGP Pwd Reset Email Test"
        Me.CO_Label35.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label35.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtTGPPwdResetEmailTest
        '
        Me.CO_txtTGPPwdResetEmailTest.Name = "CO_txtTGPPwdResetEmailTest"
        Me.CO_txtTGPPwdResetEmailTest.Location = New System.Drawing.Point(155, 10)
        Me.CO_txtTGPPwdResetEmailTest.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label36
        '
        Me.CO_Label36.Name = "CO_Label36"
        Me.CO_Label36.Text = ""
        Me.CO_Label36.Location = New System.Drawing.Point(300, 10)
        Me.CO_Label36.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnTestEmail1
        '
        Me.CO_btnTestEmail1.Name = "CO_btnTestEmail1"
        Me.CO_btnTestEmail1.Text = "Test Email1"
        Me.CO_btnTestEmail1.Location = New System.Drawing.Point(445, 10)
        Me.CO_btnTestEmail1.Size = New System.Drawing.Size(140, 26)
        '
        'CO_advPnlContactUs
        '
        Me.CO_advPnlContactUs.Name = "CO_advPnlContactUs"
        Me.CO_advPnlContactUs.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlContactUs.Height = 32
        '
        'CO_btnHome15
        '
        Me.CO_btnHome15.Name = "CO_btnHome15"
        Me.CO_btnHome15.Text = "Home"
        Me.CO_btnHome15.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome15.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label8
        '
        Me.CO_Label8.Name = "CO_Label8"
        Me.CO_Label8.Text = ""
        Me.CO_Label8.Location = New System.Drawing.Point(155, 42)
        Me.CO_Label8.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label21
        '
        Me.CO_Label21.Name = "CO_Label21"
        Me.CO_Label21.Text = ""
        Me.CO_Label21.Location = New System.Drawing.Point(300, 42)
        Me.CO_Label21.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label23
        '
        Me.CO_Label23.Name = "CO_Label23"
        Me.CO_Label23.Text = "Feedback Name"
        Me.CO_Label23.Location = New System.Drawing.Point(445, 42)
        Me.CO_Label23.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtFeedbackName
        '
        Me.CO_txtFeedbackName.Name = "CO_txtFeedbackName"
        Me.CO_txtFeedbackName.Location = New System.Drawing.Point(10, 72)
        Me.CO_txtFeedbackName.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label26
        '
        Me.CO_Label26.Name = "CO_Label26"
        Me.CO_Label26.Text = "Feedback Email"
        Me.CO_Label26.Location = New System.Drawing.Point(155, 72)
        Me.CO_Label26.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtFeedbackEmail
        '
        Me.CO_txtFeedbackEmail.Name = "CO_txtFeedbackEmail"
        Me.CO_txtFeedbackEmail.Location = New System.Drawing.Point(300, 72)
        Me.CO_txtFeedbackEmail.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label27
        '
        Me.CO_Label27.Name = "CO_Label27"
        Me.CO_Label27.Text = "Feedback Site"
        Me.CO_Label27.Location = New System.Drawing.Point(445, 72)
        Me.CO_Label27.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtFeedbackSite
        '
        Me.CO_txtFeedbackSite.Name = "CO_txtFeedbackSite"
        Me.CO_txtFeedbackSite.Location = New System.Drawing.Point(10, 102)
        Me.CO_txtFeedbackSite.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label28
        '
        Me.CO_Label28.Name = "CO_Label28"
        Me.CO_Label28.Text = ""
        Me.CO_Label28.Location = New System.Drawing.Point(155, 102)
        Me.CO_Label28.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label29
        '
        Me.CO_Label29.Name = "CO_Label29"
        Me.CO_Label29.Text = "Feedback Comments"
        Me.CO_Label29.Location = New System.Drawing.Point(300, 102)
        Me.CO_Label29.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtFeedbackComments
        '
        Me.CO_txtFeedbackComments.Name = "CO_txtFeedbackComments"
        Me.CO_txtFeedbackComments.Location = New System.Drawing.Point(445, 102)
        Me.CO_txtFeedbackComments.Size = New System.Drawing.Size(140, 20)
        '
        'CO_btnSendFeedback
        '
        Me.CO_btnSendFeedback.Name = "CO_btnSendFeedback"
        Me.CO_btnSendFeedback.Text = "Send Feedback"
        Me.CO_btnSendFeedback.Location = New System.Drawing.Point(10, 132)
        Me.CO_btnSendFeedback.Size = New System.Drawing.Size(140, 26)
        '
        'CO_advPnlPartner
        '
        Me.CO_advPnlPartner.Name = "CO_advPnlPartner"
        Me.CO_advPnlPartner.Location = New System.Drawing.Point(10, 162)
        Me.CO_advPnlPartner.Size = New System.Drawing.Size(600, 100)
        '
        'CO_Label42
        '
        Me.CO_Label42.Name = "CO_Label42"
        Me.CO_Label42.Text = ""
        Me.CO_Label42.Location = New System.Drawing.Point(10, 270)
        Me.CO_Label42.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label12
        '
        Me.CO_Label12.Name = "CO_Label12"
        Me.CO_Label12.Text = "Partner"
        Me.CO_Label12.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label12.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label25
        '
        Me.CO_Label25.Name = "CO_Label25"
        Me.CO_Label25.Text = "Partner"
        Me.CO_Label25.Location = New System.Drawing.Point(155, 10)
        Me.CO_Label25.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtPartnerName
        '
        Me.CO_txtPartnerName.Name = "CO_txtPartnerName"
        Me.CO_txtPartnerName.Location = New System.Drawing.Point(300, 10)
        Me.CO_txtPartnerName.Size = New System.Drawing.Size(140, 20)
        '
        'CO_txtSupportEmail
        '
        Me.CO_txtSupportEmail.Name = "CO_txtSupportEmail"
        Me.CO_txtSupportEmail.Location = New System.Drawing.Point(445, 10)
        Me.CO_txtSupportEmail.Size = New System.Drawing.Size(140, 20)
        '
        'CO_advPnlRemoteControl
        '
        Me.CO_advPnlRemoteControl.Name = "CO_advPnlRemoteControl"
        Me.CO_advPnlRemoteControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.CO_advPnlRemoteControl.Height = 32
        '
        'CO_btnHome16
        '
        Me.CO_btnHome16.Name = "CO_btnHome16"
        Me.CO_btnHome16.Text = "Home"
        Me.CO_btnHome16.Location = New System.Drawing.Point(10, 42)
        Me.CO_btnHome16.Size = New System.Drawing.Size(140, 26)
        '
        'CO_chkEnableRemoteControl
        '
        Me.CO_chkEnableRemoteControl.Name = "CO_chkEnableRemoteControl"
        Me.CO_chkEnableRemoteControl.Text = "Enable Remote Control"
        Me.CO_chkEnableRemoteControl.Location = New System.Drawing.Point(155, 42)
        Me.CO_chkEnableRemoteControl.Size = New System.Drawing.Size(140, 22)
        '
        'CO_btnRemoteControlActivate
        '
        Me.CO_btnRemoteControlActivate.Name = "CO_btnRemoteControlActivate"
        Me.CO_btnRemoteControlActivate.Text = "Remote Control Activate"
        Me.CO_btnRemoteControlActivate.Location = New System.Drawing.Point(300, 42)
        Me.CO_btnRemoteControlActivate.Size = New System.Drawing.Size(140, 26)
        '
        'CO_picHelp_TGPRemoteControl
        '
        Me.CO_picHelp_TGPRemoteControl.Name = "CO_picHelp_TGPRemoteControl"
        Me.CO_picHelp_TGPRemoteControl.Location = New System.Drawing.Point(445, 42)
        Me.CO_picHelp_TGPRemoteControl.Size = New System.Drawing.Size(32, 32)
        '
        'CO_Label50
        '
        Me.CO_Label50.Name = "CO_Label50"
        Me.CO_Label50.Text = ""
        Me.CO_Label50.Location = New System.Drawing.Point(10, 72)
        Me.CO_Label50.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label46
        '
        Me.CO_Label46.Name = "CO_Label46"
        Me.CO_Label46.Text = ""
        Me.CO_Label46.Location = New System.Drawing.Point(155, 72)
        Me.CO_Label46.Size = New System.Drawing.Size(140, 20)
        '
        'CO_chkTGPRemote_CloseInactiveSessions
        '
        Me.CO_chkTGPRemote_CloseInactiveSessions.Name = "CO_chkTGPRemote_CloseInactiveSessions"
        Me.CO_chkTGPRemote_CloseInactiveSessions.Text = "TGP Remote Close Inactive Sessions"
        Me.CO_chkTGPRemote_CloseInactiveSessions.Location = New System.Drawing.Point(300, 72)
        Me.CO_chkTGPRemote_CloseInactiveSessions.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkTGPRemote_CloseRemoteDisconnectedSessions
        '
        Me.CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Name = "CO_chkTGPRemote_CloseRemoteDisconnectedSessions"
        Me.CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Text = "TGP Remote Close Remote Disconnected Sessions"
        Me.CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Location = New System.Drawing.Point(445, 72)
        Me.CO_chkTGPRemote_CloseRemoteDisconnectedSessions.Size = New System.Drawing.Size(140, 22)
        '
        'CO_grpRemoteControlConfig
        '
        Me.CO_grpRemoteControlConfig.Name = "CO_grpRemoteControlConfig"
        Me.CO_grpRemoteControlConfig.Text = "Remote Control Config"
        Me.CO_grpRemoteControlConfig.Location = New System.Drawing.Point(10, 102)
        Me.CO_grpRemoteControlConfig.Size = New System.Drawing.Size(600, 210)
        '
        'CO_chkRCMon
        '
        Me.CO_chkRCMon.Name = "CO_chkRCMon"
        Me.CO_chkRCMon.Text = "RC Mon"
        Me.CO_chkRCMon.Location = New System.Drawing.Point(10, 22)
        Me.CO_chkRCMon.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkRCTue
        '
        Me.CO_chkRCTue.Name = "CO_chkRCTue"
        Me.CO_chkRCTue.Text = "RC Tue"
        Me.CO_chkRCTue.Location = New System.Drawing.Point(155, 22)
        Me.CO_chkRCTue.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkRCWed
        '
        Me.CO_chkRCWed.Name = "CO_chkRCWed"
        Me.CO_chkRCWed.Text = "RC Wed"
        Me.CO_chkRCWed.Location = New System.Drawing.Point(300, 22)
        Me.CO_chkRCWed.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkRCThu
        '
        Me.CO_chkRCThu.Name = "CO_chkRCThu"
        Me.CO_chkRCThu.Text = "RC Thu"
        Me.CO_chkRCThu.Location = New System.Drawing.Point(445, 22)
        Me.CO_chkRCThu.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkRCFri
        '
        Me.CO_chkRCFri.Name = "CO_chkRCFri"
        Me.CO_chkRCFri.Text = "RC Fri"
        Me.CO_chkRCFri.Location = New System.Drawing.Point(10, 52)
        Me.CO_chkRCFri.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkRCSat
        '
        Me.CO_chkRCSat.Name = "CO_chkRCSat"
        Me.CO_chkRCSat.Text = "RC Sat"
        Me.CO_chkRCSat.Location = New System.Drawing.Point(155, 52)
        Me.CO_chkRCSat.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkRCSun
        '
        Me.CO_chkRCSun.Name = "CO_chkRCSun"
        Me.CO_chkRCSun.Text = "RC Sun"
        Me.CO_chkRCSun.Location = New System.Drawing.Point(300, 52)
        Me.CO_chkRCSun.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkRCFirst3DaysOfMonth
        '
        Me.CO_chkRCFirst3DaysOfMonth.Name = "CO_chkRCFirst3DaysOfMonth"
        Me.CO_chkRCFirst3DaysOfMonth.Text = "RC First3 Days Of Month"
        Me.CO_chkRCFirst3DaysOfMonth.Location = New System.Drawing.Point(445, 52)
        Me.CO_chkRCFirst3DaysOfMonth.Size = New System.Drawing.Size(140, 22)
        '
        'CO_chkRCLastDayofMonth
        '
        Me.CO_chkRCLastDayofMonth.Name = "CO_chkRCLastDayofMonth"
        Me.CO_chkRCLastDayofMonth.Text = "RC Last Dayof Month"
        Me.CO_chkRCLastDayofMonth.Location = New System.Drawing.Point(10, 82)
        Me.CO_chkRCLastDayofMonth.Size = New System.Drawing.Size(140, 22)
        '
        'CO_btnRCMarkAll
        '
        Me.CO_btnRCMarkAll.Name = "CO_btnRCMarkAll"
        Me.CO_btnRCMarkAll.Text = "RC Mark All"
        Me.CO_btnRCMarkAll.Location = New System.Drawing.Point(155, 82)
        Me.CO_btnRCMarkAll.Size = New System.Drawing.Size(140, 26)
        '
        'CO_btnUnMarkAll
        '
        Me.CO_btnUnMarkAll.Name = "CO_btnUnMarkAll"
        Me.CO_btnUnMarkAll.Text = "Un Mark All"
        Me.CO_btnUnMarkAll.Location = New System.Drawing.Point(300, 82)
        Me.CO_btnUnMarkAll.Size = New System.Drawing.Size(140, 26)
        '
        'CO_Label44
        '
        Me.CO_Label44.Name = "CO_Label44"
        Me.CO_Label44.Text = "Hour"
        Me.CO_Label44.Location = New System.Drawing.Point(445, 82)
        Me.CO_Label44.Size = New System.Drawing.Size(140, 20)
        '
        'CO_nudHour
        '
        Me.CO_nudHour.Name = "CO_nudHour"
        Me.CO_nudHour.Location = New System.Drawing.Point(10, 112)
        Me.CO_nudHour.Size = New System.Drawing.Size(80, 20)
        '
        'CO_nudMinute
        '
        Me.CO_nudMinute.Name = "CO_nudMinute"
        Me.CO_nudMinute.Location = New System.Drawing.Point(155, 112)
        Me.CO_nudMinute.Size = New System.Drawing.Size(80, 20)
        '
        'CO_Label45
        '
        Me.CO_Label45.Name = "CO_Label45"
        Me.CO_Label45.Text = "Inactivity"
        Me.CO_Label45.Location = New System.Drawing.Point(300, 112)
        Me.CO_Label45.Size = New System.Drawing.Size(140, 20)
        '
        'CO_nudInactivity
        '
        Me.CO_nudInactivity.Name = "CO_nudInactivity"
        Me.CO_nudInactivity.Location = New System.Drawing.Point(445, 112)
        Me.CO_nudInactivity.Size = New System.Drawing.Size(80, 20)
        '
        'CO_Label38
        '
        Me.CO_Label38.Name = "CO_Label38"
        Me.CO_Label38.Text = "System Config"
        Me.CO_Label38.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label38.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label37
        '
        Me.CO_Label37.Name = "CO_Label37"
        Me.CO_Label37.Text = "Form Config"
        Me.CO_Label37.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label37.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label2
        '
        Me.CO_Label2.Name = "CO_Label2"
        Me.CO_Label2.Text = "Checkfor Updates"
        Me.CO_Label2.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label2.Size = New System.Drawing.Size(140, 20)
        '
        'CO_Label4
        '
        Me.CO_Label4.Name = "CO_Label4"
        Me.CO_Label4.Text = "Password Reset"
        Me.CO_Label4.Location = New System.Drawing.Point(10, 10)
        Me.CO_Label4.Size = New System.Drawing.Size(140, 20)
        Me.CO_flpButtons.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnUserPreferences, Me.CO_btnSystemConfig, Me.CO_btnFormConfig, Me.CO_btnDash, Me.CO_btnSearch, Me.CO_btnNextID, Me.CO_btnCloud, Me.CO_btnTheButton, Me.CO_btnTGPValidate, Me.CO_btnTGPRemember, Me.CO_btnTGPExecute, Me.CO_btnSQLLibrary, Me.CO_btnElasticDesigner, Me.CO_btnCopyPaste, Me.CO_btnTGPRemoteControl, Me.CO_btnPasswordReset, Me.CO_btnTGPUpdate, Me.CO_btnFileAttachments, Me.CO_btnScreenshots, Me.CO_btnResources, Me.CO_btnTGPSafe, Me.CO_btnPurchase, Me.CO_btnContactUs, Me.CO_btnRegistration})
        Me.CO_pnlHome.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label1, Me.CO_Label15, Me.CO_PictureBox1, Me.CO_btnSmallBoxes, Me.CO_btnBigBoxes, Me.CO_Button1, Me.CO_CheckBox1})
        Me.CO_pnlUser.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlUserPreferences, Me.CO_btnHome1, Me.CO_Label17, Me.CO_txtUserID, Me.CO_Label18, Me.CO_txtName, Me.CO_Label19, Me.CO_txtSessionID, Me.CO_Label20, Me.CO_txtSince, Me.CO_chkHideCheckBox, Me.CO_chkDisableGreetings, Me.CO_chkDisableInterceptSystemMessages})
        Me.CO_pnlConfig.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlSystemConfig, Me.CO_btnHome2, Me.CO_chkTitaniumGP, Me.CO_lblSSQLObjects, Me.CO_btnReloadSQLObjects, Me.CO_Label7, Me.CO_txtSaveToExcelLoc, Me.CO_btnExcelLocation, Me.CO_Label10, Me.CO_txtSQLTimeout, Me.CO_Label52, Me.CO_txtSQLPasteTimeout, Me.CO_lvConfig})
        Me.CO_pnlForms.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlFormConfig, Me.CO_btnHome3, Me.CO_Label48, Me.CO_tvFormConfig, Me.CO_grpFormElastic, Me.CO_lblSecurityWarning2})
        Me.CO_grpFormElastic.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label11, Me.CO_cmbElasticSize, Me.CO_Label9, Me.CO_txtTopPlus, Me.CO_chkAutoLoad, Me.CO_chkDocktoParent, Me.CO_chkAddressValidation, Me.CO_chkElasticNotes, Me.CO_chkTGPRemember, Me.CO_chkEnableCopy, Me.CO_chkEnablePaste, Me.CO_chkEnableSaveToExcel, Me.CO_chkEnableElastic, Me.CO_chkWindowProperties, Me.CO_chkElasticDataForm, Me.CO_chkEnableNextId, Me.CO_chkFormProgressBar})
        Me.CO_pnlDash.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnHome4, Me.CO_btnDashboardRefresh, Me.CO_btnODRefresh, Me.CO_lblMessageD, Me.CO_lblMessage1, Me.CO_Label22, Me.CO_btndgvActivityFontSmaller, Me.CO_btndgvActivityFontBigger, Me.CO_btnDisableUsers, Me.CO_chkStrandedSessions, Me.CO_TabControl1, Me.CO_SplitContainer1})
        Me.CO_TabControl1.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_TabPage1, Me.CO_TabPage2, Me.CO_TabPage3})
        Me.CO_TabPage1.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_dgvActivity})
        Me.CO_TabPage2.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_dgvLockedDocs})
        Me.CO_TabPage3.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_dgvLockedBatches})
        Me.CO_SplitContainer1.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_tvwFreeSpace})
        Me.CO_SplitContainer1.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_SplitContainer2})
        Me.CO_SplitContainer2.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_dgvLastBackup})
        Me.CO_SplitContainer2.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label13, Me.CO_chkIncReval, Me.CO_chkIncInvRecon})
        Me.CO_pnlRemember.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnHome10, Me.CO_Label3, Me.CO_btnEnableRemember, Me.CO_lblRememberCount, Me.CO_btnActivate, Me.CO_btnDeactiv, Me.CO_btnGroupActivate, Me.CO_btnExpandAll, Me.CO_btnCollapseAll, Me.CO_btnTGPRememberUpgrade, Me.CO_btn_Remember_Query, Me.CO_BtnEventLog, Me.CO_lblTable, Me.CO_txtRememberTable, Me.CO_Label5, Me.CO_grpRememberJob, Me.CO_advPnlRemember, Me.CO_dgvDataSize})
        Me.CO_grpRememberJob.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_chkCleanRemember, Me.CO_txtCleanQty, Me.CO_cmbCleanType, Me.CO_btnCleanSQLJob})
        Me.CO_advPnlRemember.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_tvRememberTables})
        Me.CO_pnlCopyPaste.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlCopyPaste, Me.CO_btnHome17, Me.CO_Label49, Me.CO_Label47, Me.CO_rbRegular, Me.CO_rbExtended, Me.CO_chkMultidocument, Me.CO_chkAAcounting, Me.CO_btnCopyTemplate, Me.CO_tvCopyPaste})
        Me.CO_pnlNextID.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnHome6, Me.CO_Label14, Me.CO_btnNextIDCustomer, Me.CO_btnNextIDEmployee, Me.CO_btnNextIDVendor, Me.CO_btnNextIDProspect, Me.CO_btnNextIDItem})
        Me.CO_pnlSearch.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnHome5, Me.CO_chkEnableSearch, Me.CO_DataGridView1})
        Me.CO_pnltheButton.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnHome8, Me.CO_Label51, Me.CO_chkTheButtonAutoRefresh})
        Me.CO_pnlValidate.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnHome9, Me.CO_Label6, Me.CO_lblMessage2, Me.CO_Label53, Me.CO_cmbSeriesFilter_Validate, Me.CO_btn_Val_Save, Me.CO_dgvValidate})
        Me.CO_pnlCloud.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnHome7, Me.CO_Label24, Me.CO_btnAddressValidation, Me.CO_btnComputerVision, Me.CO_Button5})
        Me.CO_pnlCheckUpdates.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlCheckforUpdates, Me.CO_btnHome11, Me.CO_lblNewVersion, Me.CO_lblNewTGPMsg, Me.CO_picNewTGP, Me.CO_lbl_Upd_AtTitaniumGP, Me.CO_pic_Upd_AtTitaniumGP, Me.CO_btn_Upd_AtTitaniumGP, Me.CO_lbl_Upd_Running, Me.CO_pic_Upd_Running, Me.CO_btn_Upd_ThisClient, Me.CO_lbl_Upd_SharedLocation, Me.CO_pic_Upd_SharedLocation, Me.CO_btn_Upd_SharedLocation, Me.CO_chkPerformUpdate, Me.CO_txtNewDLLLocation, Me.CO_btnNewTGPFolder})
        Me.CO_pnlFileAttachments.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_btnHome12})
        Me.CO_pnlPurchase.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlPurchase, Me.CO_btnHome13, Me.CO_lblPurchaseOption, Me.CO_rbPurchase, Me.CO_rbSubscribe, Me.CO_Label16, Me.CO_Label30, Me.CO_Label31, Me.CO_Label34, Me.CO_Label39, Me.CO_Label40, Me.CO_Label41, Me.CO_Label43, Me.CO_txtCoupon, Me.CO_btnRefreshPlans, Me.CO_lbl_PurchaseMessage, Me.CO_lbl_P_Order, Me.CO_btn_P_Purchase, Me.CO_lvProducts})
        Me.CO_pnlPasswordReset.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlPasswordReset, Me.CO_btnHome14, Me.CO_lblSecurityWarning1, Me.CO_btnStartPasswordReset, Me.CO_btnPasswordResetTEST, Me.CO_Label32, Me.CO_Label33, Me.CO_txtCopyRecipients, Me.CO_ProgressBar1, Me.CO_TabControl2})
        Me.CO_TabControl2.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_tabTGPEmail})
        Me.CO_tabTGPEmail.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label35, Me.CO_txtTGPPwdResetEmailTest, Me.CO_Label36, Me.CO_btnTestEmail1})
        Me.CO_pnlContactUs.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlContactUs, Me.CO_btnHome15, Me.CO_Label8, Me.CO_Label21, Me.CO_Label23, Me.CO_txtFeedbackName, Me.CO_Label26, Me.CO_txtFeedbackEmail, Me.CO_Label27, Me.CO_txtFeedbackSite, Me.CO_Label28, Me.CO_Label29, Me.CO_txtFeedbackComments, Me.CO_btnSendFeedback, Me.CO_advPnlPartner, Me.CO_Label42})
        Me.CO_advPnlPartner.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label12, Me.CO_Label25, Me.CO_txtPartnerName, Me.CO_txtSupportEmail})
        Me.CO_pnlRemoteControl.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_advPnlRemoteControl, Me.CO_btnHome16, Me.CO_chkEnableRemoteControl, Me.CO_btnRemoteControlActivate, Me.CO_picHelp_TGPRemoteControl, Me.CO_Label50, Me.CO_Label46, Me.CO_chkTGPRemote_CloseInactiveSessions, Me.CO_chkTGPRemote_CloseRemoteDisconnectedSessions, Me.CO_grpRemoteControlConfig})
        Me.CO_grpRemoteControlConfig.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_chkRCMon, Me.CO_chkRCTue, Me.CO_chkRCWed, Me.CO_chkRCThu, Me.CO_chkRCFri, Me.CO_chkRCSat, Me.CO_chkRCSun, Me.CO_chkRCFirst3DaysOfMonth, Me.CO_chkRCLastDayofMonth, Me.CO_btnRCMarkAll, Me.CO_btnUnMarkAll, Me.CO_Label44, Me.CO_nudHour, Me.CO_nudMinute, Me.CO_Label45, Me.CO_nudInactivity})
        Me.CO_advPnlSystemConfig.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label38})
        Me.CO_advPnlFormConfig.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label37})
        Me.CO_advPnlCheckforUpdates.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label2})
        Me.CO_advPnlPasswordReset.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_Label4})
        Me.CO_dSeries.Name = "CO_dSeries"
        Me.CO_dSeries.HeaderText = "Series"
        Me.CO_dForm.Name = "CO_dForm"
        Me.CO_dForm.HeaderText = "Form"
        Me.CO_dTarget.Name = "CO_dTarget"
        Me.CO_dTarget.HeaderText = "Target"
        Me.CO_dEnabled.Name = "CO_dEnabled"
        Me.CO_dEnabled.HeaderText = "Enabled"
        Me.CO_dAllWindows.Name = "CO_dAllWindows"
        Me.CO_dAllWindows.HeaderText = "All Windows"
        Me.CO_dNotify.Name = "CO_dNotify"
        Me.CO_dNotify.HeaderText = "Notify"
        Me.CO_dStoredProc.Name = "CO_dStoredProc"
        Me.CO_dStoredProc.HeaderText = "Stored Proc"
        Me.CO_dPassword.Name = "CO_dPassword"
        Me.CO_dPassword.HeaderText = "Password"
        Me.CO_btnTGPValSPCreate.Name = "CO_btnTGPValSPCreate"
        Me.CO_btnTGPValSPCreate.HeaderText = "TGP Val SP Create"
        Me.CO_dgvValidate.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CO_dSeries, Me.CO_dForm, Me.CO_dTarget, Me.CO_dEnabled, Me.CO_dAllWindows, Me.CO_dNotify, Me.CO_dStoredProc, Me.CO_dPassword, Me.CO_btnTGPValSPCreate})
        Me.CO_cForm.Name = "CO_cForm"
        Me.CO_cForm.HeaderText = "Form"
        Me.CO_cTable.Name = "CO_cTable"
        Me.CO_cTable.HeaderText = "Table"
        Me.CO_cColumn.Name = "CO_cColumn"
        Me.CO_cColumn.HeaderText = "Column"
        Me.CO_cKey.Name = "CO_cKey"
        Me.CO_cKey.HeaderText = "Key"
        Me.CO_DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CO_cForm, Me.CO_cTable, Me.CO_cColumn, Me.CO_cKey})
        Me.CO_vData.Name = "CO_vData"
        Me.CO_vData.HeaderText = "Data"
        Me.CO_vValue.Name = "CO_vValue"
        Me.CO_vValue.HeaderText = "Value"
        Me.CO_dgvDataSize.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CO_vData, Me.CO_vValue})
        Me.CO_lvConfig.View = System.Windows.Forms.View.Details
        Me.CO_lvConfig.CheckBoxes = True
        Me.CO_lvConfig.FullRowSelect = True
        Me.CO_lvConfig.Columns.Add("Option", 560)
        Me.CO_lvProducts.View = System.Windows.Forms.View.Details
        Me.CO_lvProducts.FullRowSelect = True
        Me.CO_tvRememberTables.Name = "CO_advTitaniumGP_AdvancedTreeView"
        Me.CO_tvRememberTables.CheckBoxes = True
        AddHandler Me.CO_tvRememberTables.AfterCheck, AddressOf CO_tvRememberTables_AfterCheck
        AddHandler Me.CO_tvRememberTables.BeforeCheck, AddressOf CO_tvRememberTables_BeforeCheck
        Me.CO_nudHour.Maximum = 23
        Me.CO_nudMinute.Maximum = 59
        Me.CO_nudInactivity.Maximum = 999
        Me.CO_cmbCleanType.Items.AddRange(New Object() {"Days", "Rows"})
        Me.CO_txtCleanQty.Enabled = False
        Me.CO_cmbCleanType.Enabled = False
        Me.CO_btnCleanSQLJob.Enabled = False
        Me.CO_cmbSeriesFilter_Validate.Items.Add("ALL")
        '
        'CO_flpButtons
        '
        Me.CO_flpButtons.Name = "CO_flpButtons"
        Me.CO_flpButtons.Dock = System.Windows.Forms.DockStyle.Left
        Me.CO_flpButtons.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.CO_flpButtons.WrapContents = False
        Me.CO_flpButtons.AutoScroll = True
        Me.CO_flpButtons.Width = 180
        Me.CO_pnlHome.Name = "CO_pnlHome"
        Me.CO_pnlHome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlHome.AutoScroll = True
        Me.CO_pnlHome.Visible = True
        Me.CO_pnlUser.Name = "CO_pnlUser"
        Me.CO_pnlUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlUser.AutoScroll = True
        Me.CO_pnlUser.Visible = False
        Me.CO_pnlConfig.Name = "CO_pnlConfig"
        Me.CO_pnlConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlConfig.AutoScroll = True
        Me.CO_pnlConfig.Visible = False
        Me.CO_pnlForms.Name = "CO_pnlForms"
        Me.CO_pnlForms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlForms.AutoScroll = True
        Me.CO_pnlForms.Visible = False
        Me.CO_pnlDash.Name = "CO_pnlDash"
        Me.CO_pnlDash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlDash.AutoScroll = True
        Me.CO_pnlDash.Visible = False
        Me.CO_pnlRemember.Name = "CO_pnlRemember"
        Me.CO_pnlRemember.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlRemember.AutoScroll = True
        Me.CO_pnlRemember.Visible = False
        Me.CO_pnlCopyPaste.Name = "CO_pnlCopyPaste"
        Me.CO_pnlCopyPaste.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlCopyPaste.AutoScroll = True
        Me.CO_pnlCopyPaste.Visible = False
        Me.CO_pnlNextID.Name = "CO_pnlNextID"
        Me.CO_pnlNextID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlNextID.AutoScroll = True
        Me.CO_pnlNextID.Visible = False
        Me.CO_pnlSearch.Name = "CO_pnlSearch"
        Me.CO_pnlSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlSearch.AutoScroll = True
        Me.CO_pnlSearch.Visible = False
        Me.CO_pnltheButton.Name = "CO_pnltheButton"
        Me.CO_pnltheButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnltheButton.AutoScroll = True
        Me.CO_pnltheButton.Visible = False
        Me.CO_pnlValidate.Name = "CO_pnlValidate"
        Me.CO_pnlValidate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlValidate.AutoScroll = True
        Me.CO_pnlValidate.Visible = False
        Me.CO_pnlCloud.Name = "CO_pnlCloud"
        Me.CO_pnlCloud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlCloud.AutoScroll = True
        Me.CO_pnlCloud.Visible = False
        Me.CO_pnlCheckUpdates.Name = "CO_pnlCheckUpdates"
        Me.CO_pnlCheckUpdates.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlCheckUpdates.AutoScroll = True
        Me.CO_pnlCheckUpdates.Visible = False
        Me.CO_pnlFileAttachments.Name = "CO_pnlFileAttachments"
        Me.CO_pnlFileAttachments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlFileAttachments.AutoScroll = True
        Me.CO_pnlFileAttachments.Visible = False
        Me.CO_pnlPurchase.Name = "CO_pnlPurchase"
        Me.CO_pnlPurchase.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlPurchase.AutoScroll = True
        Me.CO_pnlPurchase.Visible = False
        Me.CO_pnlPasswordReset.Name = "CO_pnlPasswordReset"
        Me.CO_pnlPasswordReset.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlPasswordReset.AutoScroll = True
        Me.CO_pnlPasswordReset.Visible = False
        Me.CO_pnlContactUs.Name = "CO_pnlContactUs"
        Me.CO_pnlContactUs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlContactUs.AutoScroll = True
        Me.CO_pnlContactUs.Visible = False
        Me.CO_pnlRemoteControl.Name = "CO_pnlRemoteControl"
        Me.CO_pnlRemoteControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CO_pnlRemoteControl.AutoScroll = True
        Me.CO_pnlRemoteControl.Visible = False
        Me.CO_lblVersion.Name = "CO_lblVersion"
        Me.CO_lblVersion.AutoSize = True
        Me.CO_lblVersion.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.CO_lblVersion.Location = New System.Drawing.Point(800, 676)
        '
        'CO_advTitaniumGP_frmControlDesk
        '
        Me.ClientSize = New System.Drawing.Size(920, 700)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CO_pnlHome, Me.CO_pnlUser, Me.CO_pnlConfig, Me.CO_pnlForms, Me.CO_pnlDash, Me.CO_pnlRemember, Me.CO_pnlCopyPaste, Me.CO_pnlNextID, Me.CO_pnlSearch, Me.CO_pnltheButton, Me.CO_pnlValidate, Me.CO_pnlCloud, Me.CO_pnlCheckUpdates, Me.CO_pnlFileAttachments, Me.CO_pnlPurchase, Me.CO_pnlPasswordReset, Me.CO_pnlContactUs, Me.CO_pnlRemoteControl})
        Me.Controls.Add(Me.CO_flpButtons)
        Me.Controls.Add(Me.CO_lblVersion)
        Me.CO_lblVersion.BringToFront()
        Me.Name = "CO_advTitaniumGP_frmControlDesk"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Titanium GP"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
End Namespace
