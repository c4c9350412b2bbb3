' Holds the process-wide state of the add-in class as Shared fields: one cancel-close flag per
' host window, session and configuration text, encryption providers, timers, caption strings for
' host windows, and references to host forms, windows, scrolls, procedures and SmartList lookups.
' Every initializer here runs once during the class's shared initialization, in the order the
' lines appear, so later fields can read earlier ones, as each window reference reads its form.
' The caption strings stay empty until CO_SetWindowNames assigns them. Connections, flags, tags
' and paste fields start empty or False for other members of the class to fill. Because everything
' is Shared, all callers read and change one copy.
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

#Region "Global Variables"
    ''' <summary>
    ''' Cancel-close flag for the customer window, kept apart from the rest. Like every flag in this
    ''' group it starts False and is only declared here. Any reader sees False until some other
    ''' member of the class sets it, and it stays set until code clears it.
    ''' </summary>
    Public Shared CO_CancelWindowClose_Customer As Boolean = False

    ''' <summary>
    ''' The flags from here on follow the same pattern, one Boolean per host window or inquiry. They
    ''' are plain fields rather than entries in a keyed collection, so supporting a new window means
    ''' adding a field here and changing every place that reads or resets the flags.
    ''' </summary>
    Public Shared CO_CancelWindowClose_CustomerInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_ItemInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_LotNumberInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_SerialNumberInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_VendorInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_EmployeeInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_PayablesEntry As Boolean = False
    Public Shared CO_CancelWindowClose_ReceivablesEntry As Boolean = False
    Public Shared CO_CancelWindowClose_ReceivablesInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_ApplySalesDoc As Boolean = False
    Public Shared CO_CancelWindowClose_PayablesInq As Boolean = False
    Public Shared CO_CancelWindowClose_Company As Boolean = False
    Public Shared CO_CancelWindowClose_InternetAddress As Boolean = False
    Public Shared CO_CancelWindowClose_ActMaint As Boolean = False
    Public Shared CO_CancelWindowClose_GLSegment As Boolean = False
    Public Shared CO_CancelWindowClose_JE As Boolean = False
    ''' <summary>
    ''' The _JE_I suffix stands beside plain _JE. The two are separate fields and hold independent
    ''' values, so setting one has no effect on the other.
    ''' </summary>
    Public Shared CO_CancelWindowClose_JE_I As Boolean = False
    Public Shared CO_CancelWindowClose_CustAddr As Boolean = False
    Public Shared CO_CancelWindowClose_CustomerItem As Boolean = False
    Public Shared CO_CancelWindowClose_Prospects As Boolean = False
    Public Shared CO_CancelWindowClose_SalesPerson As Boolean = False
    Public Shared CO_CancelWindowClose_Territory As Boolean = False
    Public Shared CO_CancelWindowClose_SOPEntry As Boolean = False
    Public Shared CO_CancelWindowClose_SOPSerial As Boolean = False
    Public Shared CO_CancelWindowClose_SOPInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_Vendor As Boolean = False
    Public Shared CO_CancelWindowClose_VendAddr As Boolean = False
    Public Shared CO_CancelWindowClose_PORequisition As Boolean = False
    Public Shared CO_CancelWindowClose_PORequisitionInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_POEntry As Boolean = False
    Public Shared CO_CancelWindowClose_POInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_VoidOpen As Boolean = False
    Public Shared CO_CancelWindowClose_VoidHistoric As Boolean = False
    Public Shared CO_CancelWindowClose_Receivings As Boolean = False
    Public Shared CO_CancelWindowClose_POPDistributionEntry As Boolean = False
    Public Shared CO_CancelWindowClose_POPInvoice As Boolean = False
    Public Shared CO_CancelWindowClose_RecSerial As Boolean = False
    Public Shared CO_CancelWindowClose_RecLot As Boolean = False
    Public Shared CO_CancelWindowClose_POInquirySerialLot As Boolean = False
    Public Shared CO_CancelWindowClose_Item As Boolean = False
    Public Shared CO_CancelWindowClose_BillOfMaterials As Boolean = False
    Public Shared CO_CancelWindowClose_AssemblyEntry As Boolean = False
    Public Shared CO_CancelWindowClose_AssemblyInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_ItemCurrency As Boolean = False
    Public Shared CO_CancelWindowClose_ItemVendor As Boolean = False
    Public Shared CO_CancelWindowClose_PriceSheet As Boolean = False
    Public Shared CO_CancelWindowClose_ItemPriceList As Boolean = False
    Public Shared CO_CancelWindowClose_Site As Boolean = False
    Public Shared CO_CancelWindowClose_CollMgt As Boolean = False
    Public Shared CO_CancelWindowClose_ItemResourcePlanning As Boolean = False
    Public Shared CO_CancelWindowClose_ItemQuantities As Boolean = False
    Public Shared CO_CancelWindowClose_InvTran As Boolean = False
    Public Shared CO_CancelWindowClose_InvTransactionLots As Boolean = False
    Public Shared CO_CancelWindowClose_InvTransactionSerials As Boolean = False
    Public Shared CO_CancelWindowClose_InvTranInq As Boolean = False
    Public Shared CO_CancelWindowClose_InvTransInqLots As Boolean = False
    Public Shared CO_CancelWindowClose_InvTransInqSerials As Boolean = False
    Public Shared CO_CancelWindowClose_InvTransfer As Boolean = False
    Public Shared CO_CancelWindowClose_InvTransferLots As Boolean = False
    Public Shared CO_CancelWindowClose_InvTransferSerials As Boolean = False
    Public Shared CO_CancelWindowClose_IvBinToBinTransfer As Boolean = False
    Public Shared CO_CancelWindowClose_IvBinToBinLotTransfer As Boolean = False
    Public Shared CO_CancelWindowClose_IvBinToBinSerialTransfer As Boolean = False
    Public Shared CO_CancelWindowClose_IvBinToBinInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_IvBinToBinLotInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_IvBinToBinSerialInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_SiteBinMaint As Boolean = False
    Public Shared CO_CancelWindowClose_Employee As Boolean = False
    Public Shared CO_CancelWindowClose_EmployeeDeduction As Boolean = False
    Public Shared CO_CancelWindowClose_EmployeeBenefit As Boolean = False
    Public Shared CO_CancelWindowClose_SYPaymentTerms As Boolean = False
    Public Shared CO_CancelWindowClose_AATrxDimCodeMnt As Boolean = False
    Public Shared CO_CancelWindowClose_RMAEntryUpdate As Boolean = False
    Public Shared CO_CancelWindowClose_InTransitEntry As Boolean = False
    Public Shared CO_CancelWindowClose_EquipmentMaint As Boolean = False
    Public Shared CO_CancelWindowClose_Deferrals As Boolean = False
    Public Shared CO_CancelWindowClose_UserSetup As Boolean = False
    Public Shared CO_CancelWindowClose_HRApplication As Boolean = False
    Public Shared CO_CancelWindowClose_HRDiscipline As Boolean = False
    Public Shared CO_CancelWindowClose_AccountLookup As Boolean = False
    Public Shared CO_CancelWindowClose_MOEntry As Boolean = False
    ''' <summary>
    ''' Visual Basic identifiers are not case-sensitive, so CLose here and Close elsewhere name this
    ''' same field. The mixed spelling only matters to text searches that respect case.
    ''' </summary>
    Public Shared CO_CancelWindowCLose_MRPItemInquiry As Boolean = False
    Public Shared CO_CancelWindowClose_MRPWorkbench As Boolean = False
    Public Shared CO_CancelWindowClose_MFGBOMView As Boolean = False
    Public Shared CO_CancelWindowClose_MFGBOMEntry As Boolean = False

    ''' <summary>
    ''' Starts empty. Anything that builds a connection string from it before it is filled gets no
    ''' server name.
    ''' </summary>
    Public Shared CO_TGPSqlServer As String = ""
    ''' <summary>
    ''' This is a Public Shared field, not a Const, so the default database name can be replaced at
    ''' run time. Every reader then sees the new value.
    ''' </summary>
    Public Shared CO_TGPSystemDatabase As String = "Titanium_System_GP"
    ''' <summary>
    ''' Built once, when shared initialization runs, by joining the literal with Now.ToString. The
    ''' time text therefore uses the current culture's general date-and-time format, and the field
    ''' keeps showing the load moment for the life of the process. There is no space between the
    ''' colon and the time text, so the result reads Loaded on: followed at once by the digits.
    ''' </summary>
    Public Shared CO_TGPLoadLog As String = "Loaded on:" + Now.ToString + " (GMT)"
    ''' <summary>
    ''' Takes Now in a separate call from the string above it, so the two can differ by a few ticks.
    ''' Both read the local clock at load.
    ''' </summary>
    Public Shared CO_TGPLoadLogTime As DateTime = Now
    Public Shared CO_TGPAccountNumber As String = ""
    ''' <summary>
    ''' This and the other text fields in this group start empty. Code that tests for an empty
    ''' string can use that to tell whether they were ever assigned.
    ''' </summary>
    Public Shared CO_TGPOldValueName As String = ""
    Public Shared CO_TGPOldTSName As String = ""
    Public Shared CO_advLogRowID As String = ""
    Public Shared CO_SubscriptionCustomerID As String = ""
    Public Shared CO_SQLServerName As String = ""
    ''' <summary>
    ''' These two start as the literal Loading... rather than empty. A test for an empty string
    ''' therefore does not show that they were never filled, so a reader must compare against that
    ''' literal instead.
    ''' </summary>
    Public Shared CO_TGPadvSystemConfigCodes As String = "Loading..."
    Public Shared CO_TGPadvSystemConfigWindows As String = "Loading..."
    ''' <summary>
    ''' CDate on a time-only string gives 12:00 noon on the earliest day a Date can hold, and the
    ''' same holds for CO_LogStartTime. Subtracting either from Now gives a span of roughly two
    ''' thousand years until the field is reassigned.
    ''' </summary>
    Public Shared CO_HeartBeat As Date = CDate("12:00:00")
    Public Shared CO_ReturnDate As String = ""
    ''' <summary>
    ''' Today is read once at shared initialization and carries a midnight time part. Unless
    ''' reassigned, the field keeps the load day after the clock passes midnight.
    ''' </summary>
    Public Shared CO_ServerDate As Date = Today
    Public Shared CO_TGPSQLPasteTimeout As Integer = 0
    ''' <summary>
    ''' The paste buffer, the two key strings and the record text all start empty. Being shared,
    ''' they hold whatever the last paste operation stored in them until something overwrites them.
    ''' </summary>
    Public Shared CO_tgpPasteBuffer As String = ""
    Public Shared CO_tgpPETKey1 As String = ""
    Public Shared CO_tgpPETKey2 As String = ""
    Public Shared CO_tgpPasteRecords As String = ""
    Public Shared CO_LogStartTime As DateTime = CDate("12:00:00")
    ''' <summary>
    ''' Defaults to the literal Text. Code that branches on clipboard format sees that value until
    ''' it is changed.
    ''' </summary>
    Public Shared CO_ClipboardType As String = "Text"
    Public Shared CO_DynamicsGPVersion As String = ""
    Public Shared CO_LastWindowUsed As String = ""
    ''' <summary>
    ''' Starts at 1, not 0, while the matching window and document strings start empty. A check for
    ''' "nothing used yet" cannot rely on this field being zero.
    ''' </summary>
    Public Shared CO_LastTypeUsed As Integer = 1
    Public Shared CO_LastDocumentUsed As String = ""
    Public Shared CO_tgpUpdateLocation As String = ""
    ''' <summary>
    ''' The port is kept as text, so any numeric use has to parse it. The initial empty value is not
    ''' a number.
    ''' </summary>
    Public Shared CO_tgpMyUDPPort As String = ""
    ''' <summary>
    ''' These are three independent TripleDESCryptoServiceProvider instances. Each generates its own
    ''' random key and IV the first time they are read, unless code assigns them. Data encrypted
    ''' through one provider therefore cannot be decrypted through another, or after a restart,
    ''' unless Key and IV are set explicitly to the same values.
    ''' </summary>
    Public Shared CO_TripleDes As New TripleDESCryptoServiceProvider
    Public Shared CO_TripleDesReg As New TripleDESCryptoServiceProvider
    Public Shared CO_TripleDesTGPInstruction As New TripleDESCryptoServiceProvider
    ''' <summary>
    ''' The paste-template object is constructed eagerly during shared initialization, so its
    ''' constructor runs the first time any shared member of the class is touched.
    ''' </summary>
    Public Shared CO_tgpPasteTemplates As New CO_advTitaniumGP_tgpPasteTemplates
    Public Shared CO_tnInTransitEntryWindowDocumentNo As String = "" 'storage of last used document number for InTransit Window 
    Public Shared CO_LicenseAboutToExpireMessage As String = ""
    ''' <summary>
    ''' This parameter object and the command list below are created once and then shared. Every
    ''' caller that adds to or changes them affects all other readers.
    ''' </summary>
    Public Shared CO_sSQLParams As New sSQLParams
    ''' <summary>
    ''' The list starts empty. Adding to or removing from it while a For Each runs over it throws
    ''' InvalidOperationException, so any change must happen outside such a loop.
    ''' </summary>
    Public Shared CO_TGPCommandList As New List(Of daltaDex.TGPCommand)
    ''' <summary>
    ''' A new NotifyIcon has no Icon and Visible is False, so nothing shows in the notification area
    ''' until both are set. The menu below is not attached to it here; it joins the icon only once
    ''' it is assigned to the icon's ContextMenuStrip property.
    ''' </summary>
    Public Shared CO_NotificationIcon As New NotifyIcon
    Public Shared CO_NotificationMenu As New ContextMenuStrip
    ''' <summary>
    ''' The handle is looked up once, during shared initialization, by caption. It keeps that value
    ''' even if the main window is later recreated or had not yet appeared. An exception from the
    ''' lookup would fail the class's shared initialization, and every later access to any shared
    ''' member would then throw TypeInitializationException.
    ''' </summary>
    Public Shared CO_MSDynamicsGPHwnd As IntPtr = CO_GetWindowHandle("Microsoft Dynamics GP")

    ''' <summary>
    ''' These timers are created here but not started. WithEvents lets methods attach to their Tick
    ''' events with Handles clauses. Assigning a different Timer to one of these fields moves those
    ''' handlers to the new instance automatically.
    ''' </summary>
    Friend Shared WithEvents CO_tmrDelayExtend As New Timer
    Friend Shared WithEvents CO_tmrDelayDisplayRecord As New Timer
    Friend Shared WithEvents CO_tmrTGPCommand As New Timer
    Friend Shared WithEvents CO_tmrDayClose As New Timer
    Friend Shared WithEvents CO_tmrDayChange As New Timer
    Friend Shared WithEvents CO_tmrTGPCheckUpdates As New Timer
    Friend Shared WithEvents CO_tmrPasteProgress As New Timer
    ''' <summary>
    ''' Both start empty. Being single shared fields, a second assignment before the value is
    ''' consumed replaces the first, so only the latest pending title or record survives.
    ''' </summary>
    Public Shared CO_DelayedWindowTitle As String = ""
    Public Shared CO_DelayedDisplayRecord As String = ""


    ''' <summary>
    ''' Every caption field in this block is empty until CO_SetWindowNames runs. A comparison of a
    ''' live window title against one of them before that call matches only an empty title.
    ''' </summary>
    Public Shared CO_sWNAccountMaintenance As String = ""
    Public Shared CO_sWNGLSegment As String = ""
    Public Shared CO_sWNAttendanceTransaction As String = ""
    Public Shared CO_sWNEmployeeAttendanceMaint As String = ""
    Public Shared CO_sWNCollectionsMaint As String = ""
    Public Shared CO_sWNCompanySetup As String = ""
    Public Shared CO_sWNCustomerAddressMaintenance As String = ""
    Public Shared CO_sWNCustomerInquiry As String = ""
    Public Shared CO_sWNCustomerItemMaintenance As String = ""
    Public Shared CO_sWNCustomerMaintenance As String = ""
    Public Shared CO_sWNEditPayablesCheckBatch As String = ""
    Public Shared CO_sWNEmployeeBenefit As String = ""
    Public Shared CO_sWNEmployeeDeduction As String = ""
    Public Shared CO_sWNEmployeeInquiry As String = ""
    Public Shared CO_sWNEmployeeMaintenance As String = ""
    Public Shared CO_sWNEmployeePayCode As String = ""
    Public Shared CO_sWNFAGeneral As String = ""
    Public Shared CO_sWNFABook As String = ""
    Public Shared CO_sWNHRApplicant As String = ""
    Public Shared CO_sWNHRDiscipline As String = ""
    Public Shared CO_sWNInternetAddress As String = ""
    Public Shared CO_sWNInTransit As String = ""
    Public Shared CO_sWNEquipmentMaintenance As String = ""
    Public Shared CO_sWNDeferrals As String = ""
    Public Shared CO_sWNGLBatchEntry As String = ""
    Public Shared CO_sWNINVBatch As String = ""
    Public Shared CO_sWNInvRecon As String = ""
    Public Shared CO_sWNItemCurrency As String = ""
    Public Shared CO_sWNItemClass As String = ""
    Public Shared CO_sWNItemInquiry As String = ""
    Public Shared CO_sWNLotNumberInquiry As String = ""
    Public Shared CO_sWNSerialNumberInquiry As String = ""
    Public Shared CO_sWNItemMaintenance As String = ""
    Public Shared CO_sWNItemPriceList As String = ""
    Public Shared CO_sWNItemQuantitiesMaintenance As String = ""
    Public Shared CO_sWNItemVendorMaintenance As String = ""
    Public Shared CO_sWNItemTransactionEntry As String = ""
    Public Shared CO_sWNInvTransactionLot As String = ""
    Public Shared CO_sWNInvTransactionSerial As String = ""
    Public Shared CO_sWNItemTransInquiry As String = ""
    Public Shared CO_sWNInvTransInquiryLot As String = ""
    Public Shared CO_sWNInvTransInquirySerial As String = ""
    Public Shared CO_sWNItemTransferEntry As String = ""
    Public Shared CO_sWNInvTransferLot As String = ""
    Public Shared CO_sWNInvTransferSerial As String = ""
    Public Shared CO_sWNIvBinToBinTransfer As String = ""
    Public Shared CO_sWNIvBinToBinLot As String = ""
    Public Shared CO_sWNIvBinToBinSerial As String = ""
    Public Shared CO_sWNIvBinToBinInquiry As String = ""
    Public Shared CO_sWNIvBinToBinLotInquiry As String = ""
    Public Shared CO_sWNIvBinToBinSerialInquiry As String = ""
    Public Shared CO_sWNJEInquiry As String = ""
    Public Shared CO_sWNPayablesTransactionDistInq As String = ""
    Public Shared CO_sWNPayablesTransactionEntry As String = ""
    Public Shared CO_sWNPayablesTransactionEntryDist As String = ""
    Public Shared CO_sWNPayablesTransactionInq As String = ""
    Public Shared CO_sWNPayrollTransactionEntry As String = ""
    Public Shared CO_sWNVoidHistoric As String = ""
    Public Shared CO_sWNVoidOpen As String = ""
    Public Shared CO_sWNPMBatch As String = ""
    Public Shared CO_sWNPMManualPayment As String = ""
    Public Shared CO_sWNPOPDistributionEntry As String = ""
    Public Shared CO_sWNBillOfMaterials As String = ""
    Public Shared CO_sWNAssemblyEntry As String = ""
    Public Shared CO_sWNAssemblyInquiry As String = ""
    Public Shared CO_sWNPurchInvoiceDist As String = ""
    Public Shared CO_sWNItemTransactionDist As String = ""
    Public Shared CO_sWNItemTransferDist As String = ""
    Public Shared CO_sWNPOPInvoices As String = ""
    Public Shared CO_sWNPriceSheetMnt As String = ""
    Public Shared CO_sWNProspect As String = ""
    Public Shared CO_sWNPurchaseOrderEntry As String = ""
    Public Shared CO_sWNPORequisition As String = ""
    Public Shared CO_sWNPORequisitionInquiry As String = ""
    Public Shared CO_sWNPOPBatch As String = ""
    Public Shared CO_sWNPOInquiry As String = ""
    Public Shared CO_sWNQuickJournal As String = ""
    Public Shared CO_sWNReceivablesTransactionEntry As String = ""
    Public Shared CO_sWNReceivablesTransactionInquiry As String = ""
    Public Shared CO_sWNReceivingsTransactionEntry As String = ""
    Public Shared CO_sWNRecSerialTransactionEntry As String = ""
    Public Shared CO_sWNRecLotTransactionEntry As String = ""
    Public Shared CO_sWNPOInquirySerialLot As String = ""
    Public Shared CO_sWNRMAEntry As String = ""
    Public Shared CO_sWNRMBatch As String = ""
    Public Shared CO_sWNRMCashApply As String = ""
    Public Shared CO_sWNSalespersonMaintenance As String = ""
    Public Shared CO_sWNSalesProspectMaintenance As String = ""
    Public Shared CO_sWNSalesSerialEntry As String = ""
    Public Shared CO_sWNSalesTerritoryMaintenance As String = ""
    Public Shared CO_sWNSalesTransactionEntry As String = ""
    Public Shared CO_sWNSalesTransactionInquiry As String = ""
    Public Shared CO_sWNSiteBinMaint As String = ""
    Public Shared CO_sWNSiteMaintenance As String = ""
    Public Shared CO_sWNItemResourcePlanning As String = ""
    Public Shared CO_sWNSOPBatch As String = ""
    Public Shared CO_sWNStockCountEntry As String = ""
    Public Shared CO_sWNStockCountSch As String = ""
    Public Shared CO_sWNSYPaymentTerms As String = ""
    Public Shared CO_sWNTransactionEntry As String = ""
    Public Shared CO_sWNBankTransaction As String = ""
    Public Shared CO_sWNBankTransfer As String = ""
    Public Shared CO_sWNUserSetup As String = ""
    Public Shared CO_sWNVendorAddressMaintenance As String = ""
    Public Shared CO_sWNVendorInquiry As String = ""
    Public Shared CO_sWNVendorMaintenance As String = ""
    Public Shared CO_sWNAccountLookup As String = ""
    Public Shared CO_sWNGlSeriesPost As String = ""
    Public Shared CO_sWNIvSeriesPost As String = ""
    Public Shared CO_sWNPmSeriesPost As String = ""
    Public Shared CO_sWNRmSeriesPost As String = ""
    Public Shared CO_sWNPurchasingItemDetailInquiryZoom As String = ""
    Public Shared CO_sWNReceivingsTransactionInquiryZoom As String = ""
    Public Shared CO_sWNReceivingsItemDetailInquiryZoom As String = ""
    Public Shared CO_sWNPurchasingInvoiceInquiryZoom As String = ""
    Public Shared CO_sWNPurchasingDistributionInquiryZoom As String = ""
    Public Shared CO_sWNItemBinTransferLotNumberinquiry As String = ""
    Public Shared CO_sWNAccountSegmentSetup As String = ""
    Public Shared CO_sWNMOEntry As String = ""
    Public Shared CO_sWNMRPItemInquiry As String = ""
    Public Shared CO_sWNMRPWorkbench As String = ""
    Public Shared CO_sWNMFGBillOfMaterialsView As String = ""
    Public Shared CO_sWNMFGBillOfMaterialsEntry As String = ""
    Public Shared CO_sWNManufacturingComponent As String = ""
    Public Shared CO_sWNAATrxDimCodeMnt As String = ""

    ''' <summary>
    ''' Gives each window-name field the caption of its host window, as the window shows it and as
    ''' the extension tables (tgp_FormTabs.SQLWindow), the settings and the Control Desk name it.
    ''' Called once where the add-in starts (Initialize).
    ''' </summary>
    Public Shared Sub CO_SetWindowNames()
        ' Each line is a plain overwrite and none reads another field, so the order of the
        ' assignments does not matter and calling the routine again just restores the same text.
        CO_sWNAccountMaintenance = "Account Maintenance"
        CO_sWNGLSegment = "Segment Maintenance"
        CO_sWNAttendanceTransaction = "Attendance Transaction Entry"
        CO_sWNEmployeeAttendanceMaint = "Employee Attendance Maintenance"
        CO_sWNCollectionsMaint = "Collections Management"
        CO_sWNCompanySetup = "Company Setup"
        CO_sWNCustomerAddressMaintenance = "Customer Address Maintenance"
        CO_sWNCustomerInquiry = "Customer Inquiry"
        CO_sWNCustomerItemMaintenance = "Customer Item Maintenance"
        CO_sWNCustomerMaintenance = "Customer Maintenance"
        CO_sWNEditPayablesCheckBatch = "Edit Payables Checks"
        CO_sWNEmployeeBenefit = "Employee Benefit Maintenance"
        CO_sWNEmployeeDeduction = "Employee Deduction Maintenance"
        CO_sWNEmployeeInquiry = "Employee Inquiry"
        CO_sWNEmployeeMaintenance = "Employee Maintenance"
        CO_sWNEmployeePayCode = "Employee Pay Code Maintenance"
        CO_sWNFAGeneral = "Asset General Information"
        CO_sWNFABook = "Asset Book"
        CO_sWNHRApplicant = "Applicant Maintenance"
        CO_sWNHRDiscipline = "Discipline"
        CO_sWNInternetAddress = "Internet Information"
        CO_sWNInTransit = "In-Transit Transfer Entry"
        CO_sWNEquipmentMaintenance = "Equipment Maintenance"
        CO_sWNDeferrals = "Deferral Transaction Entry"
        ' Batch Entry is a bare caption while others end in the same words, such as Inventory
        ' Batch Entry and Sales Batch Entry. An exact equality test tells them apart, but an
        ' EndsWith or Contains test against this value would match all of them.
        CO_sWNGLBatchEntry = "Batch Entry"
        CO_sWNINVBatch = "Inventory Batch Entry"
        CO_sWNInvRecon = "Reconcile Inventory Quantities"
        CO_sWNItemCurrency = "Item Currency Maintenance"
        CO_sWNItemClass = "Item Class Setup"
        CO_sWNItemInquiry = "Item Inquiry"
        CO_sWNLotNumberInquiry = "Lot Number Inquiry"
        CO_sWNSerialNumberInquiry = "Serial Number Inquiry"
        CO_sWNItemMaintenance = "Item Maintenance"
        CO_sWNItemPriceList = "Item Price List"
        CO_sWNItemQuantitiesMaintenance = "Item Quantities Maintenance"
        CO_sWNItemVendorMaintenance = "Item Vendors Maintenance"
        CO_sWNItemTransactionEntry = "Item Transaction Entry"
        CO_sWNInvTransactionLot = "Item Lot Number Entry"
        CO_sWNInvTransactionSerial = "Item Serial Number Entry"
        CO_sWNItemTransInquiry = "Item Transaction Inquiry"
        CO_sWNInvTransInquiryLot = "Item Lot Number Inquiry"
        CO_sWNInvTransInquirySerial = "Item Serial Number Inquiry"
        CO_sWNItemTransferEntry = "Item Transfer Entry"
        CO_sWNInvTransferLot = "Item Transfer Lot Number Entry"
        CO_sWNInvTransferSerial = "Item Transfer Serial Number Entry"
        CO_sWNIvBinToBinTransfer = "Bin Transfer Entry"
        CO_sWNIvBinToBinLot = "Bin Transfer Lot Number Entry"
        CO_sWNIvBinToBinSerial = "Bin Transfer Serial Number Entry"
        CO_sWNIvBinToBinInquiry = "Bin Transfer Inquiry"
        CO_sWNIvBinToBinLotInquiry = "Bin Transfer Lot Number Inquiry"
        CO_sWNIvBinToBinSerialInquiry = "Bin Transfer Serial Number Inquiry"
        CO_sWNJEInquiry = "Journal Entry Inquiry"
        CO_sWNPayablesTransactionDistInq = "Payables Distribution Inquiry"
        CO_sWNPayablesTransactionEntry = "Payables Transaction Entry"
        CO_sWNPayablesTransactionEntryDist = "Payables Transaction Entry Distribution"
        CO_sWNPayablesTransactionInq = "Payables Transaction Inquiry"
        CO_sWNPayrollTransactionEntry = "Payroll Transaction Entry"
        CO_sWNVoidHistoric = "Void Historical Payables Transactions"
        CO_sWNVoidOpen = "Void Open Payables Transactions"
        CO_sWNPMBatch = "Payables Batch Entry"
        CO_sWNPMManualPayment = "Payables Manual Payment Entry"
        ' Caption text here includes the words in full, Purchasing Distribution Entry, so lookups
        ' must use the full caption rather than a shortened form.
        CO_sWNPOPDistributionEntry = "Purchasing Distribution Entry"
        CO_sWNBillOfMaterials = "Bill of Materials Maintenance"
        CO_sWNAssemblyEntry = "Assembly Entry"
        CO_sWNAssemblyInquiry = "Assembly Inquiry"
        CO_sWNPurchInvoiceDist = "Purchasing Invoice Distribution Entry"
        CO_sWNItemTransactionDist = "Item Transaction Distribution Entry"
        CO_sWNItemTransferDist = "Item Transfer Distribution Entry"
        CO_sWNPOPInvoices = "Purchasing Invoice Entry"
        CO_sWNPriceSheetMnt = "Price Sheet Maintenance"
        ' CO_sWNProspect gets the same text as CO_sWNSalesProspectMaintenance further down.
        CO_sWNProspect = "Prospect Maintenance"
        CO_sWNPurchaseOrderEntry = "Purchase Order Entry"
        CO_sWNPORequisition = "Purchase Requisition Entry"
        CO_sWNPORequisitionInquiry = "Purchase Requisition Inquiry"
        CO_sWNPOPBatch = "Purchasing Batch Entry"
        CO_sWNPOInquiry = "Purchase Order Inquiry"
        CO_sWNQuickJournal = "Quick Journal Entry"
        CO_sWNReceivablesTransactionEntry = "Receivables Transaction Entry"
        CO_sWNReceivablesTransactionInquiry = "Receivables Transaction Inquiry"
        CO_sWNReceivingsTransactionEntry = "Receivings Transaction Entry"
        CO_sWNRecSerialTransactionEntry = "Purchasing Serial Number Entry"
        CO_sWNRecLotTransactionEntry = "Purchasing Lot Number Entry"
        CO_sWNPOInquirySerialLot = "Purchasing Serial Lot Inquiry"
        CO_sWNRMAEntry = "RMA Entry"
        CO_sWNRMBatch = "Receivables Batch Entry"
        CO_sWNRMCashApply = "Apply Sales Documents"
        CO_sWNSalespersonMaintenance = "Salesperson Maintenance"
        ' Prospect Maintenance is assigned a second time here. A caption match cannot tell this
        ' field from CO_sWNProspect, so whichever one a caller tests first is the one that
        ' matches.
        CO_sWNSalesProspectMaintenance = "Prospect Maintenance"
        CO_sWNSalesSerialEntry = "Sales Serial Number Entry"
        CO_sWNSalesTerritoryMaintenance = "Sales Territory Maintenance"
        CO_sWNSalesTransactionEntry = "Sales Transaction Entry"
        CO_sWNSalesTransactionInquiry = "Sales Transaction Inquiry"
        CO_sWNSiteBinMaint = "Site Bin Maintenance"
        CO_sWNSiteMaintenance = "Site Maintenance"
        CO_sWNItemResourcePlanning = "Item Resource Planning Maintenance"
        CO_sWNSOPBatch = "Sales Batch Entry"
        CO_sWNStockCountEntry = "Stock Count Entry"
        CO_sWNStockCountSch = "Stock Count Schedule"
        CO_sWNSYPaymentTerms = "Payment Terms Setup"
        ' Transaction Entry is also the tail of several other captions in this routine, for
        ' example Item Transaction Entry, Sales Transaction Entry and Bank Transaction Entry. Only
        ' an exact comparison picks out this one window.
        CO_sWNTransactionEntry = "Transaction Entry"
        CO_sWNBankTransaction = "Bank Transaction Entry"
        CO_sWNBankTransfer = "Bank Transfer Entry"
        CO_sWNUserSetup = "User Setup"
        CO_sWNVendorAddressMaintenance = "Vendor Address Maintenance"
        CO_sWNVendorInquiry = "Vendor Inquiry"
        CO_sWNVendorMaintenance = "Vendor Maintenance"
        ' The account lookup caption is the single word Accounts. A substring test against it
        ' would also match any title containing that word.
        CO_sWNAccountLookup = "Accounts"
        CO_sWNGlSeriesPost = "Financial Series Posting"
        CO_sWNIvSeriesPost = "Inventory Series Posting"
        CO_sWNPmSeriesPost = "Purchasing Series Posting"
        CO_sWNRmSeriesPost = "Sales Series Posting"
        ' The five Zoom captions keep Zoom as a trailing word. A title without that suffix will
        ' not equal them.
        CO_sWNPurchasingItemDetailInquiryZoom = "Purchasing Item Detail Inquiry Zoom"
        CO_sWNReceivingsTransactionInquiryZoom = "Receivings Transaction Inquiry Zoom"
        CO_sWNReceivingsItemDetailInquiryZoom = "Receivings Item Detail Inquiry Zoom"
        CO_sWNPurchasingInvoiceInquiryZoom = "Purchasing Invoice Inquiry Zoom"
        CO_sWNPurchasingDistributionInquiryZoom = "Purchasing Distribution Inquiry Zoom"
        CO_sWNItemBinTransferLotNumberinquiry = "Item Bin Transfer Lot Number Inquiry"
        CO_sWNAccountSegmentSetup = "Account Segment Setup"
        CO_sWNMOEntry = "Manufacturing Order Entry"
        CO_sWNMRPItemInquiry = "MRP Item Inquiry"
        CO_sWNMRPWorkbench = "MRP Workbench"
        CO_sWNMFGBillOfMaterialsView = "Bill of Materials View"
        CO_sWNMFGBillOfMaterialsEntry = "Bill of Materials Entry"
        CO_sWNManufacturingComponent = "Manufacturing Component Transaction Entry"
        ' Last assignment. Any caption field added to the declarations above stays empty unless a
        ' matching line is added to this routine.
        CO_sWNAATrxDimCodeMnt = "Transaction Dimension Code Maintenance"
    End Sub
#End Region

#Region "Top Flag For Expanded Window"
#End Region

#Region "Global Variables from Windows"
    ''' <summary>
    ''' The three connections are created with no connection string, so ConnectionString must be
    ''' assigned before Open. Without MARS, one SqlConnection allows only one open data reader at a
    ''' time, so separate connections are needed for commands that run while a reader is still open
    ''' on another.
    ''' </summary>
    Public Shared CO_sConn As New SqlClient.SqlConnection
    Public Shared CO_sCon1 As New SqlClient.SqlConnection
    Public Shared CO_sCon2 As New SqlClient.SqlConnection
    ''' <summary>
    ''' These add-in forms are constructed during shared initialization, before any of them is
    ''' shown. Their constructors run on whichever thread first touches a shared member of the
    ''' class.
    ''' </summary>
    Public Shared CO_fRegistration As New CO_advTitaniumGP_frmRegistration
    Public Shared CO_fSQLObjects As New CO_advTitaniumGP_frmSQLObjects

    ''' <summary>
    ''' Host form references come from Dynamics.Forms once, at shared initialization. Each window
    ''' field after a form line reads a property of a form field declared above it. Shared
    ''' initializers run in textual order, so moving a window line above its form line would leave
    ''' the form Nothing. That window initializer would then throw NullReferenceException and fail
    ''' the whole shared initialization.
    ''' </summary>
    Public Shared CO_tn_frmCommandSystem As CommandSystemForm = Dynamics.Forms.CommandSystem
    Public Shared CO_tn_frmLogin As LoginForm = Dynamics.Forms.Login
    ''' <summary>
    ''' For example, this line reads CO_tn_frmLogin.Login, which is only valid because
    ''' CO_tn_frmLogin is assigned on the line above.
    ''' </summary>
    Public Shared CO_tnLoginWindow As LoginForm.LoginWindow = CO_tn_frmLogin.Login

    ''' <summary>
    ''' SmartList and its lookup forms come from SmartList.Forms, a dictionary separate from
    ''' Dynamics.Forms, though they are captured the same way.
    ''' </summary>
    Public Shared CO_tn_frmSmartList As SmartListDictionary.AsiExplorerForm = SmartList.Forms.AsiExplorer
    Public Shared CO_tn_frmSOPInquiry As SopInquiryForm = Dynamics.Forms.SopInquiry
    Public Shared CO_tn_frmInvReconcile As IvReconcileForm = Dynamics.Forms.IvReconcile
    ''' <summary>
    ''' The window lines from here on keep the same rule: each one stays below the form it reads.
    ''' </summary>
    Public Shared CO_tnInvReconcileWindow As IvReconcileForm.IvReconcileWindow = CO_tn_frmInvReconcile.IvReconcile

    Public Shared CO_tn_frmCompany As SyCompanyOptionsForm = Dynamics.Forms.SyCompanyOptions
    Public Shared CO_tnCompanyWindow As SyCompanyOptionsForm.SyCompanyOptionsWindow = CO_tn_frmCompany.SyCompanyOptions

    Public Shared CO_tn_frmInternetAddress As CoINetAddrsEntryForm = Dynamics.Forms.CoINetAddrsEntry
    Public Shared CO_tnInternetAddressWindow As CoINetAddrsEntryForm.InternetAddressesWindow = CO_tn_frmInternetAddress.InternetAddresses

    Public Shared CO_tn_frmAbout As AboutBoxForm = Dynamics.Forms.AboutBox

    Public Shared CO_tnAboutBox As AboutBoxForm.AboutBoxWindow = CO_tn_frmAbout.AboutBox

    Public Shared CO_tn_frmSyErrorMessage As SyErrorMessageForm = Dynamics.Forms.SyErrorMessage
    Public Shared CO_tnSyErrorMessage As SyErrorMessageForm.SyErrorMessageWindow = CO_tn_frmSyErrorMessage.SyErrorMessage

    Public Shared CO_tn_frmActMaint As GlAccountMaintenanceForm = Dynamics.Forms.GlAccountMaintenance
    Public Shared CO_tnActMaintWindow As GlAccountMaintenanceForm.GlAccountMaintenanceWindow = CO_tn_frmActMaint.GlAccountMaintenance
    Public Shared CO_tn_frmGLSegment As GlSegmentMaintenanceForm = Dynamics.Forms.GlSegmentMaintenance
    Public Shared CO_tnGLSegmentWindow As GlSegmentMaintenanceForm.GlSegmentMaintenanceWindow = CO_tn_frmGLSegment.GlSegmentMaintenance
    Public Shared CO_tn_frmJE As GlTransactionEntryForm = Dynamics.Forms.GlTransactionEntry
    Public Shared CO_tnJEWindow As GlTransactionEntryForm.GlTransactionEntryWindow = CO_tn_frmJE.GlTransactionEntry
    Public Shared CO_tn_frmJE_I As GlJournalEntryInquiryForm = Dynamics.Forms.GlJournalEntryInquiry
    Public Shared CO_tnJE_I_Window As GlJournalEntryInquiryForm.GlJournalEntryInquiryWindow = CO_tn_frmJE_I.GlJournalEntryInquiry
    ''' <summary>
    ''' The scroll is reached through the form again rather than through CO_tnJE_I_Window. Both walk
    ''' the same chain, and the line only depends on CO_tn_frmJE_I being assigned above.
    ''' </summary>
    Public Shared CO_tnJE_I_ScrollWindow As GlJournalEntryInquiryForm.GlJournalEntryInquiryWindow.TransactionScrollScroll = CO_tn_frmJE_I.GlJournalEntryInquiry.TransactionScroll

    Public Shared CO_tn_frmBankTran As CmTransactionEntryForm = Dynamics.Forms.CmTransactionEntry
    Public Shared CO_tnBankTranWindow As CmTransactionEntryForm.CmTransactionEntryWindow = CO_tn_frmBankTran.CmTransactionEntry

    Public Shared CO_tn_frmBankXfer As CmTransferEntryForm = Dynamics.Forms.CmTransferEntry
    Public Shared CO_tnBankXferWindow As CmTransferEntryForm.TransferEntryWindow = CO_tn_frmBankXfer.TransferEntry

    Public Shared CO_tn_frmQuickJournal As GlBusinessFormSetupForm = Dynamics.Forms.GlBusinessFormSetup
    Public Shared CO_tnQuickJournal As GlBusinessFormSetupForm.GlBusinessFormSetupWindow = CO_tn_frmQuickJournal.GlBusinessFormSetup

    ''' <summary>
    ''' Only the two information forms are captured here, with no window fields, so code that needs
    ''' their windows has to go through these form references.
    ''' </summary>
    Public Shared CO_tnXFieldInfoForm As XFieldInformationForm = Dynamics.Forms.XFieldInformation
    Public Shared CO_tnXTableInfoForm As XTableInformationForm = Dynamics.Forms.XTableInformation

    Public Shared CO_tn_frmCustomerItem As SopCustomerItemMntForm = Dynamics.Forms.SopCustomerItemMnt
    Public Shared CO_tnCustomerItemWindow As SopCustomerItemMntForm.SopCustomerItemMntWindow = CO_tn_frmCustomerItem.SopCustomerItemMnt

    Public Shared CO_tn_frmCustomerInquiry As RmCustomerInquiryForm = Dynamics.Forms.RmCustomerInquiry
    Public Shared CO_tnCustomerInquiryWindow As RmCustomerInquiryForm.RmCustomerInquiryWindow = CO_tn_frmCustomerInquiry.RmCustomerInquiry
    Public Shared CO_tn_frmitemInquiry As IvItemInquiryForm = Dynamics.Forms.IvItemInquiry
    Public Shared CO_tnItemInquiryWindow As IvItemInquiryForm.IvItemInquiryWindow = CO_tn_frmitemInquiry.IvItemInquiry

    Public Shared CO_tn_frmLotNumberInquiry As IvLotNumberInquiryForm = Dynamics.Forms.IvLotNumberInquiry
    Public Shared CO_tnLotNumberInquiryWindow As IvLotNumberInquiryForm.IvLotNumberInquiryWindow = CO_tn_frmLotNumberInquiry.IvLotNumberInquiry
    Public Shared CO_tn_frmSerialNumberInquiry As IvSerialNumberInquiryForm = Dynamics.Forms.IvSerialNumberInquiry
    Public Shared CO_tnSerialNumberInquiryWindow As IvSerialNumberInquiryForm.IvSerialNumberInquiryWindow = CO_tn_frmSerialNumberInquiry.IvSerialNumberInquiry

    Public Shared CO_tn_frmVendorInquiry As PmVendorInquiryForm = Dynamics.Forms.PmVendorInquiry
    Public Shared CO_tnVendorInquiryWindow As PmVendorInquiryForm.PmVendorInquiryWindow = CO_tn_frmVendorInquiry.PmVendorInquiry

    Public Shared CO_tn_frmEmployeeInquiry As UprInquiryEmployeeForm = Dynamics.Forms.UprInquiryEmployee
    Public Shared CO_tnEmployeeInquiryWindow As UprInquiryEmployeeForm.UprInquiryEmployeeWindow = CO_tn_frmEmployeeInquiry.UprInquiryEmployee

    Public Shared CO_tn_frmCustAddr As RmCustomerAddressForm = Dynamics.Forms.RmCustomerAddress
    Public Shared CO_tnCustAddrWindow As RmCustomerAddressForm.RmCustomerAddressWindow = CO_tn_frmCustAddr.RmCustomerAddress

    Public Shared CO_tn_frmProspects As SopProspectMaintenanceForm = Dynamics.Forms.SopProspectMaintenance
    Public Shared CO_tnProspectsWindow As SopProspectMaintenanceForm.SopProspectMaintenanceWindow = CO_tn_frmProspects.SopProspectMaintenance

    Public Shared CO_tn_frmSalesPerson As RmSalespersonForm = Dynamics.Forms.RmSalesperson
    Public Shared CO_tnSalesPersonWindow As RmSalespersonForm.RmSalespersonWindow = CO_tn_frmSalesPerson.RmSalesperson
    Public Shared CO_tn_frmTerritory As RmSalesTerritoryForm = Dynamics.Forms.RmSalesTerritory
    Public Shared CO_tnTerritoryWindow As RmSalesTerritoryForm.RmSalesTerritoryWindow = CO_tn_frmTerritory.RmSalesTerritory
    Public Shared CO_tn_frmSOPEntry As SopEntryForm = Dynamics.Forms.SopEntry
    Public Shared CO_tnSOPEntryWindow As SopEntryForm.SopEntryWindow = CO_tn_frmSOPEntry.SopEntry
    Public Shared CO_tn_frmSOPLot As SopLotEntryForm = Dynamics.Forms.SopLotEntry
    Public Shared CO_tnSOPlotWindow As SopLotEntryForm.SopLotEntryWindow = CO_tn_frmSOPLot.SopLotEntry
    Public Shared CO_tn_frmSOPSerial As SopSerialEntryForm = Dynamics.Forms.SopSerialEntry
    Public Shared CO_tnSOPSerialWindow As SopSerialEntryForm.SopSerialEntryWindow = CO_tn_frmSOPSerial.SopSerialEntry

    Public Shared CO_tn_frmSOPAllocate As SopAllocateFulfillOptionsForm = Dynamics.Forms.SopAllocateFulfillOptions
    Public Shared CO_tnSOPAllocate As SopAllocateFulfillOptionsForm.SopAllocateFulfillOptionsWindow = CO_tn_frmSOPAllocate.SopAllocateFulfillOptions
    Public Shared CO_tn_frmPriceSheetMnt As SopPriceSheetMaintenanceForm = Dynamics.Forms.SopPriceSheetMaintenance
    Public Shared CO_tnPriceSheetWindow As SopPriceSheetMaintenanceForm.SopPriceSheetMaintenanceWindow = CO_tn_frmPriceSheetMnt.SopPriceSheetMaintenance

    Public Shared CO_tn_frmSOPBatch As SopBatchEntryForm = Dynamics.Forms.SopBatchEntry
    Public Shared CO_tnSOPBatchWindow As SopBatchEntryForm.SopBatchEntryWindow = CO_tn_frmSOPBatch.SopBatchEntry

    ''' <summary>
    ''' This window is declared far from its form but still reads CO_tn_frmSOPInquiry, which is
    ''' assigned earlier in the file. It must stay below that line.
    ''' </summary>
    Public Shared CO_tnSOPInquiryWindow As SopInquiryForm.SopInquiryWindow = CO_tn_frmSOPInquiry.SopInquiry

    Public Shared CO_tn_frmVendAddr As PmVendorAddressForm = Dynamics.Forms.PmVendorAddress
    Public Shared CO_tnVendAddrWindow As PmVendorAddressForm.PmVendorAddressWindow = CO_tn_frmVendAddr.PmVendorAddress

    Public Shared CO_tn_frmPayables As PmTransactionEntryForm = Dynamics.Forms.PmTransactionEntry
    Public Shared CO_tnPayablesWindow As PmTransactionEntryForm.PmTransactionEntryWindow = CO_tn_frmPayables.PmTransactionEntry
    Public Shared CO_tn_frmPMManualPayments As PmManualPaymentsForm = Dynamics.Forms.PmManualPayments
    Public Shared CO_tnPMManualPaymentsWindow As PmManualPaymentsForm.PmManualPaymentsWindow = CO_tn_frmPMManualPayments.PmManualPayments

    Public Shared CO_tn_frmPayablesDist As PmTransactionEntryDistributionForm = Dynamics.Forms.PmTransactionEntryDistribution
    Public Shared CO_tnPayablesDistWindow As PmTransactionEntryDistributionForm.PmTransactionEntryDistributionWindow = CO_tn_frmPayablesDist.PmTransactionEntryDistribution
    Public Shared CO_tn_frmEditPayablesCheckBatch As PmEditCheckBatchForm = Dynamics.Forms.PmEditCheckBatch
    Public Shared CO_tnEditPayablesCheckBatchWindow As PmEditCheckBatchForm.EditCheckBatchWindow = CO_tn_frmEditPayablesCheckBatch.EditCheckBatch


    Public Shared CO_tn_frmPayInquiry As PmTransactionEntryZoomForm = Dynamics.Forms.PmTransactionEntryZoom
    Public Shared CO_tnPayInqWindow As PmTransactionEntryZoomForm.PmTransactionEntryZoomWindow = CO_tn_frmPayInquiry.PmTransactionEntryZoom


    Public Shared CO_tn_frmPMBatch As PmBatchEntryForm = Dynamics.Forms.PmBatchEntry
    Public Shared CO_tnPMBatchWindow As PmBatchEntryForm.PmBatchEntryWindow = CO_tn_frmPMBatch.PmBatchEntry

    Public Shared CO_tn_frmGLSeriesPost As GlSeriesPostForm = Dynamics.Forms.GlSeriesPost
    Public Shared CO_tnGlSeriesPostWindow As GlSeriesPostForm.SeriesPostWindow = CO_tn_frmGLSeriesPost.SeriesPost

    Public Shared CO_tn_frmGLBatchEntry As GlBatchEntryForm = Dynamics.Forms.GlBatchEntry
    Public Shared CO_tnGLBatchEntry As GlBatchEntryForm.GlBatchEntryWindow = CO_tn_frmGLBatchEntry.GlBatchEntry

    Public Shared CO_tn_frmIvSeriesPost As IvSeriesPostForm = Dynamics.Forms.IvSeriesPost
    Public Shared CO_tnIvSeriesPostWindow As IvSeriesPostForm.IvSeriesPostWindow = CO_tn_frmIvSeriesPost.IvSeriesPost

    Public Shared CO_tn_frmPmSeriesPost As PmSeriesPostForm = Dynamics.Forms.PmSeriesPost
    Public Shared CO_tnPMSeriesPostWindow As PmSeriesPostForm.PmSeriesPostWindow = CO_tn_frmPmSeriesPost.PmSeriesPost

    Public Shared CO_tn_frmRmSeriesPost As RmSeriesPostForm = Dynamics.Forms.RmSeriesPost
    Public Shared CO_tnRMSeriesPostWindow As RmSeriesPostForm.RmSeriesPostWindow = CO_tn_frmRmSeriesPost.RmSeriesPost

    Public Shared CO_tn_frmItem As IvItemMaintenanceForm = Dynamics.Forms.IvItemMaintenance
    Public Shared CO_tnItemWindow As IvItemMaintenanceForm.IvItemMaintenanceWindow = CO_tn_frmItem.IvItemMaintenance
    ''' <summary>
    ''' A second window of the same item form. Both window fields share CO_tn_frmItem.
    ''' </summary>
    Public Shared CO_tnItemOptionsWindow As IvItemMaintenanceForm.IvItemAdditionalInfoWindow = CO_tn_frmItem.IvItemAdditionalInfo
    Public Shared CO_tn_frmItemClass As IvClassMaintenanceForm = Dynamics.Forms.IvClassMaintenance
    Public Shared CO_tnItemClassWindow As IvClassMaintenanceForm.IvClassMaintenanceWindow = CO_tn_frmItemClass.IvClassMaintenance
    Public Shared CO_tn_frmItemCurrency As IvItemCurrMntForm = Dynamics.Forms.IvItemCurrMnt
    Public Shared CO_tnItemCurrencyWindow As IvItemCurrMntForm.IvItemCurrMntWindow = CO_tn_frmItemCurrency.IvItemCurrMnt

    Public Shared CO_tn_frmSite As IvLocationSetupForm = Dynamics.Forms.IvLocationSetup
    Public Shared CO_tnSiteWindow As IvLocationSetupForm.IvLocationSetupWindow = CO_tn_frmSite.IvLocationSetup
    Public Shared CO_tn_frmItemResourcePlanning As IvRpItemSiteMntForm = Dynamics.Forms.IvRpItemSiteMnt
    Public Shared CO_tnItemResourcePlanningWindow As IvRpItemSiteMntForm.IvRpItemSiteMntWindow = CO_tn_frmItemResourcePlanning.IvRpItemSiteMnt
    Public Shared CO_tn_frmItemQuantities As IvItemQtysLocsForm = Dynamics.Forms.IvItemQtysLocs
    Public Shared CO_tnItemQuantitiesWindow As IvItemQtysLocsForm.IvItemQtysLocsWindow = CO_tn_frmItemQuantities.IvItemQtysLocs

    Public Shared CO_tn_frmItemVendor As IvItemVendorsForm = Dynamics.Forms.IvItemVendors
    Public Shared CO_tnItemVendorWindow As IvItemVendorsForm.IvItemVendorsWindow = CO_tn_frmItemVendor.IvItemVendors

    Public Shared CO_tn_frmInvTran As IvTransactionEntryForm = Dynamics.Forms.IvTransactionEntry
    Public Shared CO_tnInvTransactionWindow As IvTransactionEntryForm.IvTransactionEntryWindow = CO_tn_frmInvTran.IvTransactionEntry
    ''' <summary>
    ''' The inventory transaction form supplies three windows: the entry window plus its serial and
    ''' lot windows. The transfer and transaction-inquiry forms below follow the same three-window
    ''' pattern.
    ''' </summary>
    Public Shared CO_tnInvTransactionSerialsWindow As IvTransactionEntryForm.IvTransactionSerialNumbersWindow = CO_tn_frmInvTran.IvTransactionSerialNumbers
    Public Shared CO_tnInvTransactionLotsWindow As IvTransactionEntryForm.IvTransactionLotNumbersWindow = CO_tn_frmInvTran.IvTransactionLotNumbers
    Public Shared CO_tn_frmInvTransfer As IvTransferEntryForm = Dynamics.Forms.IvTransferEntry
    Public Shared CO_tnInvTransferWindow As IvTransferEntryForm.IvTransferEntryWindow = CO_tn_frmInvTransfer.IvTransferEntry
    Public Shared CO_tnInvTransferSerialsWindow As IvTransferEntryForm.IvTransferSerialNumbersWindow = CO_tn_frmInvTransfer.IvTransferSerialNumbers
    Public Shared CO_tnInvTransferLotsWindow As IvTransferEntryForm.IvTransferLotNumbersWindow = CO_tn_frmInvTransfer.IvTransferLotNumbers
    Public Shared CO_tn_frmInvTranInq As IvTransactionInquiryForm = Dynamics.Forms.IvTransactionInquiry
    Public Shared CO_tnInvTransInquiryWindow As IvTransactionInquiryForm.IvTransactionInquiryWindow = CO_tn_frmInvTranInq.IvTransactionInquiry
    Public Shared CO_tnInvTransInquirySerialsWindow As IvTransactionInquiryForm.IvTransactionInquirySerialsWindow = CO_tn_frmInvTranInq.IvTransactionInquirySerials
    Public Shared CO_tnInvTransInquiryLotsWindow As IvTransactionInquiryForm.IvTransactionInquiryLotsWindow = CO_tn_frmInvTranInq.IvTransactionInquiryLots

    Public Shared CO_tn_frmItemPriceList As IvItemPriceListMntForm = Dynamics.Forms.IvItemPriceListMnt
    Public Shared CO_tnItemPriceListWindow As IvItemPriceListMntForm.IvItemPriceListMntWindow = CO_tn_frmItemPriceList.IvItemPriceListMnt

    Public Shared CO_tn_frmAssemblyEntry As BmTrxEntryForm = Dynamics.Forms.BmTrxEntry
    Public Shared CO_tnAssemblyEntryWindow As BmTrxEntryForm.BmTrxEntryWindow = CO_tn_frmAssemblyEntry.BmTrxEntry
    Public Shared CO_tn_frmAssemblyInquiry As BmTrxInquiryForm = Dynamics.Forms.BmTrxInquiry
    Public Shared CO_tnAssemblyInquiryWindow As BmTrxInquiryForm.BmTrxInquiryWindow = CO_tn_frmAssemblyInquiry.BmTrxInquiry

    Public Shared CO_tn_frmStockCountSch As IvStockCountScheduleMntForm = Dynamics.Forms.IvStockCountScheduleMnt
    Public Shared CO_tnStockCountSchWindow As IvStockCountScheduleMntForm.IvStockCountScheduleMntWindow = CO_tn_frmStockCountSch.IvStockCountScheduleMnt
    Public Shared CO_tn_frmStockCountEntry As IvStockCountEntryForm = Dynamics.Forms.IvStockCountEntry
    Public Shared CO_tnStockCountEntryWindow As IvStockCountEntryForm.IvStockCountEntryWindow = CO_tn_frmStockCountEntry.IvStockCountEntry
    ''' <summary>
    ''' The line scroll is read from CO_tnStockCountEntryWindow, not from the form, so it depends on
    ''' the window line directly above it and must stay after it.
    ''' </summary>
    Public Shared CO_tnStockCountEntryScroll As IvStockCountEntryForm.IvStockCountEntryWindow.LineScrollScroll = CO_tnStockCountEntryWindow.LineScroll
    ''' <summary>
    ''' Only the form is captured for bin-to-bin transfer, with no window field beside it.
    ''' </summary>
    Public Shared CO_tn_frmIvBinToBinTransfer As IvBinToBinTransferEntryForm = Dynamics.Forms.IvBinToBinTransferEntry

    Public Shared CO_tn_frmBillofMaterials As BmBillMaintenanceForm = Dynamics.Forms.BmBillMaintenance
    Public Shared CO_tnBillOfMaterialsWindow As BmBillMaintenanceForm.BmBillMaintenanceWindow = CO_tn_frmBillofMaterials.BmBillMaintenance
    Public Shared CO_tn_frmInvBatch As IvBatchEntryForm = Dynamics.Forms.IvBatchEntry
    Public Shared CO_tnInvBatchWindow As IvBatchEntryForm.IvBatchEntryWindow = CO_tn_frmInvBatch.IvBatchEntry

    Public Shared CO_tn_frmSiteBinMaint As IvSiteBinMntForm = Dynamics.Forms.IvSiteBinMnt
    Public Shared CO_tnSiteBinMaintWindow As IvSiteBinMntForm.IvSiteBinMntWindow = CO_tn_frmSiteBinMaint.IvSiteBinMnt

    ' HR & Payroll

    Public Shared CO_tn_frmEmployeeAddress As UprEmpAddrForm = Dynamics.Forms.UprEmpAddr


    Public Shared CO_tn_frmEmployeeDeduction As UprEmployeeMntDeductionForm = Dynamics.Forms.UprEmployeeMntDeduction
    Public Shared CO_tnEmployeeDeductionWindow As UprEmployeeMntDeductionForm.UprEmployeeMntDeductionWindow = CO_tn_frmEmployeeDeduction.UprEmployeeMntDeduction
    Public Shared CO_tn_frmEmployeeBenefit As UprEmployeeMntBenefitForm = Dynamics.Forms.UprEmployeeMntBenefit
    Public Shared CO_tnEmployeeBenefitWindow As UprEmployeeMntBenefitForm.UprEmployeeMntBenefitWindow = CO_tn_frmEmployeeBenefit.UprEmployeeMntBenefit
    Public Shared CO_tn_frmEmployeePayCode As UprEmployeeMntPayTypeForm = Dynamics.Forms.UprEmployeeMntPayType
    Public Shared CO_tnEmployeePayCodeWindow As UprEmployeeMntPayTypeForm.UprEmployeeMntPayTypeWindow = CO_tn_frmEmployeePayCode.UprEmployeeMntPayType
    Public Shared CO_tn_frmPayrollTransactionEntry As UprTrxStandardEntryForm = Dynamics.Forms.UprTrxStandardEntry
    Public Shared CO_tnPayrollTransactionEntryWindow As UprTrxStandardEntryForm.UprTrxStandardEntryWindow = CO_tn_frmPayrollTransactionEntry.UprTrxStandardEntry

    Public Shared CO_tn_frmSYPaymentTerms As SyPaymentTermsForm = Dynamics.Forms.SyPaymentTerms
    Public Shared CO_tnSYPaymentTermsWindow As SyPaymentTermsForm.SyPaymentTermsWindow = CO_tn_frmSYPaymentTerms.SyPaymentTerms

    Public Shared CO_tn_frmUserSetup As EnterUserNamesForm = Dynamics.Forms.EnterUserNames
    Public Shared CO_tnUserSetupWindow As EnterUserNamesForm.EnterUserNamesWindow = CO_tn_frmUserSetup.EnterUserNames

    ''' <summary>
    ''' These are Dexterity procedure references taken once from Dynamics.Procedures. Like the
    ''' forms, they are fixed for the life of the process.
    ''' </summary>
    Public Shared CO_TGPElastic_RecordDeleted As AddRecordDeletedRecordProcedure = Dynamics.Procedures.AddRecordDeletedRecord
    Public Shared CO_TGPElastic_IvcLineDelete As IvcDeleteLineProcedure = Dynamics.Procedures.IvcDeleteLine
    Public Shared CO_TGPElastic_IvLineDelete As IvDeleteLineItemProcedure = Dynamics.Procedures.IvDeleteLineItem
    Public Shared CO_TGPElastic_SopLineDelete As SopDeleteLineProcedure = Dynamics.Procedures.SopDeleteLine
    Public Shared CO_TGPElastic_SopDocDelete As SopDeleteDocumentProcedure = Dynamics.Procedures.SopDeleteDocument


    ''' <summary>
    ''' The SmartList lookup forms are captured once from SmartList.Forms, in the same way as the
    ''' lookup forms below.
    ''' </summary>
    Public Shared CO_AccountLookupForm As SmartListDictionary.AccountLookupForm = SmartList.Forms.AccountLookup

    Public Shared CO_CustomerClassLookupForm As SmartListDictionary.CustomerClassLookupForm = SmartList.Forms.CustomerClassLookup
    Public Shared CO_EmployeeClassLookupForm As SmartListDictionary.EmployeeClassLookupForm = SmartList.Forms.EmployeeClassLookup
    Public Shared CO_VendorClassLookupForm As SmartListDictionary.VendorClassLookupForm = SmartList.Forms.VendorClassLookup
    Public Shared CO_ItemClassLookupForm As SmartListDictionary.IvItemClassLookupForm = SmartList.Forms.IvItemClassLookup

    Public Shared CO_CustomerLookupForm As SmartListDictionary.CustomerLookupForm = SmartList.Forms.CustomerLookup
    Public Shared CO_ItemLookupForm As SmartListDictionary.IvItemNumberLookupForm = SmartList.Forms.IvItemNumberLookup
    Public Shared CO_SiteLookupForm As SmartListDictionary.IvLocationLookupForm = SmartList.Forms.IvLocationLookup
    Public Shared CO_VendorLookupForm As SmartListDictionary.VendorLookupForm = SmartList.Forms.VendorLookup
    Public Shared CO_ProspectLookupForm As SmartListDictionary.SopProspectLookupForm = SmartList.Forms.SopProspectLookup
    Public Shared CO_VoucherLookupForm As SmartListDictionary.VoucherLookupForm = SmartList.Forms.VoucherLookup
    Public Shared CO_IVDocumentLookup As SmartListDictionary.IvDocumentLookupForm = SmartList.Forms.IvDocumentLookup

    ''' <summary>
    ''' The account lookup window and its scroll are reached through CO_AccountLookupForm, so these
    ''' lines must stay after that field's declaration.
    ''' </summary>
    Public Shared CO_AccountLookupWindow As SmartListDictionary.AccountLookupForm.AccountLookupWindow = CO_AccountLookupForm.AccountLookup
    Public Shared CO_AccountLookupScrollWindow As SmartListDictionary.AccountLookupForm.AccountLookupWindow.AccountScrollScroll = CO_AccountLookupForm.AccountLookup.AccountScroll

    ''' <summary>
    ''' The lookup tags all start empty. Being shared, each holds only the last value assigned, so
    ''' two lookups of the same kind in flight overwrite each other's tag.
    ''' </summary>
    Public Shared CO_CustomerLookupTag As String = ""
    Public Shared CO_VendorLookupTag As String = ""
    Public Shared CO_ProspectLookupTag As String = ""
    Public Shared CO_ItemLookupTag As String = ""
    Public Shared CO_SiteLookupTag As String = ""

    Public Shared CO_CustomerClassLookupTag As String = ""
    Public Shared CO_EmployeeClassLookupTag As String = ""
    Public Shared CO_VendorClassLookupTag As String = ""
    Public Shared CO_ItemClassLookupTag As String = ""
    Public Shared CO_VoucherLookupTag As String = ""
    Public Shared CO_FixedAssetLookupTag As String = ""

    ''' <summary>
    ''' The grid form is constructed at shared initialization along with the other add-in forms.
    ''' </summary>
    Public Shared CO_fGrid As New CO_advTitaniumGP_frmGrid

    ''' <summary>
    ''' The initialize form is also created eagerly, so its constructor has already run before any
    ''' code shows it.
    ''' </summary>
    Public Shared CO_tInitialize As New CO_advTitaniumGP_frmInitialize

#End Region

End Class
End Namespace
