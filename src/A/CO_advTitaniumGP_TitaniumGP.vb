' Declares the shared state of a Dexterity add-in class that implements IDexterityAddIn and is
' split across partial declarations: per-window sender references, licensing and feature flags,
' per-window "extended" flags, stored event-handler delegates, companion panel forms, and Win32
' entry points. Nearly every member is Shared, so one copy serves the whole process, and any part
' of the class, or any outside code that can reach the Public fields, reads and writes the same
' values. Fields of Dynamics form and window types get initializers that run during the class's
' shared initialization, and each window field reads the form field declared just above it. Every
' other field starts at its type's default (False, 0 or Nothing) until some code assigns it. The
' Declare functions go straight to user32, shell32 and dwmapi, so they work on raw window handles
' rather than on WinForms controls.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Applications.FixedAssetsDictionary
Imports Microsoft.Dexterity.Applications.AdvTrexCollectionsDictionary
Imports Microsoft.Dexterity.Applications.AnalyticalAccountingDictionary
Imports Microsoft.Dexterity.Applications.ProjectAccountingDictionary
Imports Microsoft.Dexterity.Applications.HumanResourcesDictionary
Imports Microsoft.Dexterity.Applications.FieldServiceDictionary
Imports Microsoft.Dexterity.Applications.ManufacturingDictionary
Imports TGPResources.Properties
Imports System.ServiceModel
Imports System.Threading


Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    ' public variables
    Public Shared CO_TGPCompanySetup_Sender As DictionaryForm
    ''' <summary>
    ''' The *_Sender fields are typed as the general DictionaryForm rather than a concrete form
    ''' class, so a form from any product dictionary can be stored in them. Each field is Shared, so
    ''' it holds at most one form at a time, and storing a new form replaces the previous reference.
    ''' All of them start as Nothing, so code reading one must check for Nothing before calling into
    ''' it.
    ''' </summary>
    Public Shared CO_TGPInternetInfo_Sender As DictionaryForm
    Public Shared CO_TGPAccountMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPGLSeriesPost_Sender As DictionaryForm
    Public Shared CO_TGPJournalEntry_I_Sender As DictionaryForm
    Public Shared CO_TGPGLSegment_Sender As DictionaryForm
    Public Shared CO_TGPQuickJournal_Sender As DictionaryForm
    Public Shared CO_TGPCustomerAddressMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPCustomerItemMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPCustomerMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPCustomerInquiry_Sender As DictionaryForm
    Public Shared CO_TGPItemInquiry_Sender As DictionaryForm
    Public Shared CO_TGPLotNumberInquiry_Sender As DictionaryForm
    Public Shared CO_TGPSerialNumberInquiry_Sender As DictionaryForm
    Public Shared CO_TGPVendorInquiry_Sender As DictionaryForm
    Public Shared CO_TGPEmployeeInquiry_Sender As DictionaryForm
    Public Shared CO_TGPEmployeeMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPEmployeeDeduction_Sender As DictionaryForm
    Public Shared CO_TGPEmployeeBenefit_Sender As DictionaryForm
    Public Shared CO_TGPPayrollTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPItemMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPItemCurrency_Sender As DictionaryForm
    Public Shared CO_TGPItemVendorMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPItemQuantitiesMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPItemTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPInvTransactionSerial_Sender As DictionaryForm
    Public Shared CO_TGPInvTransactionLot_Sender As DictionaryForm
    Public Shared CO_TGPItemTransferEntry_Sender As DictionaryForm
    Public Shared CO_TGPInvTransferSerial_Sender As DictionaryForm
    Public Shared CO_TGPInvTransferLot_Sender As DictionaryForm
    Public Shared CO_TGPIvBinToBinTransfer_Sender As DictionaryForm
    Public Shared CO_TGPIvBinToBinInquiry_Sender As DictionaryForm
    Public Shared CO_TGPSiteBinMaint_Sender As DictionaryForm
    Public Shared CO_TGPItemTransactionInquiry_Sender As DictionaryForm
    Public Shared CO_TGPInvTransactionInquiryLot_Sender As DictionaryForm
    Public Shared CO_TGPInvTransactionInquirySerial_Sender As DictionaryForm
    Public Shared CO_TGPStockCountSch_Sender As DictionaryForm
    Public Shared CO_TGPStockCountEntry_Sender As DictionaryForm
    Public Shared CO_TGPBillOfMaterials_Sender As DictionaryForm
    Public Shared CO_TGPAssemblyEntry_Sender As DictionaryForm
    Public Shared CO_TGPAssemblyInquiry_Sender As DictionaryForm
    Public Shared CO_TGPPriceSheet_Sender As DictionaryForm
    Public Shared CO_TGPItemPriceList_Sender As DictionaryForm
    Public Shared CO_TGPGLBatch_Sender As DictionaryForm
    Public Shared CO_TGPPMBatch_Sender As DictionaryForm
    Public Shared CO_TGPRMBatch_Sender As DictionaryForm
    Public Shared CO_TGPSOPBatch_Sender As DictionaryForm
    Public Shared CO_TGPINVBatch_Sender As DictionaryForm
    Public Shared CO_TGPIVSeriesPost_Sender As DictionaryForm
    Public Shared CO_TGPPmSeriesPost_Sender As DictionaryForm
    Public Shared CO_TGPRmSeriesPost_Sender As DictionaryForm
    Public Shared CO_TGPInvRecon_Sender As DictionaryForm
    Public Shared CO_TGPPayablesTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPPMManualPayment_Sender As DictionaryForm
    Public Shared CO_TGPPayablesTransactionEntryDist_Sender As DictionaryForm
    Public Shared CO_TGPEditPayablesCheckBatch_Sender As DictionaryForm
    Public Shared CO_TGPVoidOpenTrx_Sender As DictionaryForm
    Public Shared CO_TGPVoidHistoricalTrx_Sender As DictionaryForm
    Public Shared CO_TGPReceivablesTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPReceivablesTransactionInquiry_Sender As DictionaryForm
    Public Shared CO_TGPRMCashApply_Sender As DictionaryForm
    Public Shared CO_TGPPayablesTransactionInq_Sender As DictionaryForm
    Public Shared CO_TGPPurchaseOrderEntry_Sender As DictionaryForm
    Public Shared CO_TGPReceivingsTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPPOPBatch_Sender As DictionaryForm
    Public Shared CO_TGPPOPDistributionsEntry_Sender As DictionaryForm
    Public Shared CO_TGPPOPInvoices_Sender As DictionaryForm
    Public Shared CO_TGPRecSerialTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPRecLotTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPSalesProspectMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPSalesTerritoryMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPSalesTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPSalesSerialEntry_Sender As DictionaryForm
    Public Shared CO_TGPSalesTransactionInquiry_Sender As DictionaryForm
    Public Shared CO_TGPSalespersonMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPSiteMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPItemResourcePlanning_Sender As DictionaryForm
    Public Shared CO_TGPTransactionEntry_Sender As DictionaryForm
    Public Shared CO_TGPVendorAddressMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPVendorMaintenance_Sender As DictionaryForm
    Public Shared CO_TGPCollectionsMaint_Sender As DictionaryForm
    Public Shared CO_TGPTransactionEntry_I_Sender As DictionaryForm
    Public Shared CO_TGPSYPaymentTerms_Sender As DictionaryForm
    Public Shared CO_TGPHRApplicant_Sender As DictionaryForm
    Public Shared CO_TGPHRDiscipline_Sender As DictionaryForm
    Public Shared CO_TGPAATrxDimCodeMnt_Sender As DictionaryForm
    Public Shared CO_TGPProspect_Sender As DictionaryForm
    Public Shared CO_TGPRMAEntry_Sender As DictionaryForm
    Public Shared CO_TGPInTransit_Sender As DictionaryForm
    Public Shared CO_TGPEquipmentMaint_Sender As DictionaryForm
    Public Shared CO_TGPDeferrals_Sender As DictionaryForm
    Public Shared CO_TGPUserSetup_Sender As DictionaryForm
    Public Shared CO_TGPPurchaseRequisitionEntry_Sender As DictionaryForm
    Public Shared CO_TGPPurchaseRequisitionInquiry_Sender As DictionaryForm

    ''' <summary>
    ''' These hold a ScrollingWindow, which is the grid part of a form whose rows scroll, not the
    ''' whole form. A value read from one of these cannot stand in where a DictionaryForm is
    ''' expected, and the reverse is also true.
    ''' </summary>
    Public Shared CO_TGPTransactionEntry_Scroll_Sender As ScrollingWindow
    Public Shared CO_TGPSalesTransactionEntry_Scroll_Sender As ScrollingWindow
    Public Shared CO_TGPPurchaseOrderEntry_Scroll_Sender As ScrollingWindow
    Public Shared CO_TGPReceivingsTransactionEntry_Scroll_Sender As ScrollingWindow
    Public Shared CO_TGPItemTransactionEntry_Scroll_Sender As ScrollingWindow
    Public Shared CO_TGPItemTransferEntry_Scroll_Sender As ScrollingWindow
    Public Shared CO_TGPPurchaseRequisitionEntry_Scroll_Sender As ScrollingWindow
    ''' <summary>
    ''' Although they follow the scrolling group, these manufacturing senders are DictionaryForm
    ''' fields like the first group. They take whole forms, not scrolling windows.
    ''' </summary>
    Public Shared CO_TGPManufRoutingEntry_Sender As DictionaryForm
    Public Shared CO_TGPManufacturingOrderEntry_Sender As DictionaryForm
    Public Shared CO_TGPMRPItemInquiry_Sender As DictionaryForm
    Public Shared CO_TGPMRPWorkbench_Sender As DictionaryForm
    Public Shared CO_TGPMFGBOMView_Sender As DictionaryForm
    Public Shared CO_TGPMFGBOMEntry_Sender As DictionaryForm

    ' Private variables
    Private Shared CO_ProductName As String

    ' public variables
    Public Shared CO_TGPOn As String = ""
    Public Shared CO_iStep As Decimal
    ''' <summary>
    ''' None of these status fields has an initializer, so the Booleans start False and the Integers
    ''' start 0. Any code that tests one before it is set sees the "off" or zero state, and a reader
    ''' cannot tell a deliberate False from a value that was never assigned.
    ''' </summary>
    Public Shared CO_DisabledTitaniumGP As Boolean
    Public Shared CO_ShownLicenseMessages As Boolean
    Public Shared CO_TitaniumGPLoaded As Boolean
    Public Shared CO_TGPUserPort As Integer
    Public Shared CO_AmILocked As Boolean
    Public Shared CO_MySessionLogon As Boolean
    Public Shared CO_CheckingConfig As Boolean
    ''' <summary>
    ''' A WinForms NativeWindow wraps a raw window handle and receives that window's messages
    ''' through its WndProc once a handle is assigned or created. The field stays Nothing until some
    ''' code creates one.
    ''' </summary>
    Public Shared CO_nativeWindow As NativeWindow
    Public Shared CO_InWebClient As Boolean
    Public Shared CO_NewFeaturesOn As Boolean
    Public Shared CO_GlassIsEnabled As Boolean
    ''' <summary>
    ''' Typed Object, so member calls made through it are bound late. VB permits this only with
    ''' Option Strict Off, and a misspelled member name fails only at run time with
    ''' MissingMemberException.
    ''' </summary>
    Public Shared CO_TGPMe As Object
    ''' <summary>
    ''' A TimeSpan is a value type, so this starts as TimeSpan.Zero rather than Nothing.
    ''' </summary>
    Public Shared CO_TGPLoadLogSpan As TimeSpan

    Public Shared CO_TGPADVConfigDYN As Boolean
    Public Shared CO_TGPCanRepositionWindow As Boolean
    Public Shared CO_TGPSavingExtended As Boolean
    Public Shared CO_EWExtending As Boolean
    Public Shared CO_GPIsClosing As Boolean
    Public Shared CO_GPNumberOfUsers As Integer
    Public Shared CO_HasRibbon As Boolean
    Public Shared CO_AAccounting As Boolean
    Public Shared CO_TemplateExtended As Boolean
    Public Shared CO_TemplateUpdate As Boolean
    Public Shared CO_TemplateIncludeExchangeRate As Boolean
    Public Shared CO_TemplateAA As Boolean
    Public Shared CO_TemplateMultiDocument As Boolean
    Public Shared CO_TextClipboard As Boolean
    Public Shared CO_ScannerAvailable As Boolean
    Public Shared CO_IsHumanResourcesPresent As Boolean
    Public Shared CO_UseValFunction As Boolean
    Public Shared CO_InterceptMessages As Boolean
    Public Shared CO_ShowLoginTimeInMessages As Boolean
    Public Shared CO_TGPSQLTimeout As Integer
    Public Shared CO_LoggingEnabled As Boolean
    Public Shared CO_UpdateLogEnabled As Boolean
    Public Shared CO_DebugEnabled As Boolean
    Public Shared CO_FreeVersion As Boolean
    Public Shared CO_DemoVersion As Boolean
    Public Shared CO_TwainLoaded As Boolean
    Public Shared CO_tgpProjectAccounting As Boolean
    Public Shared CO_tgpFixedAssets As Boolean
    Public Shared CO_tgpHumanResources As Boolean
    Public Shared CO_tgpCollections As Boolean
    Public Shared CO_tgpManufacturing As Boolean
    Public Shared CO_tgpAnalyticalAccounting As Boolean
    Public Shared CO_tgpFieldService As Boolean
    Public Shared CO_tgpRevenueExpenseDeferrals As Boolean
    Public Shared CO_tgpUDPEnabled As Boolean
    Public Shared CO_TGPRemoteControlEnabled As Boolean
    Public Shared CO_TGPRemoteControlLoaded As Boolean
    Public Shared CO_tgpUpdateProceed As Boolean
    ''' <summary>
    ''' Holding the Thread object lets code query IsAlive or wait on the thread. Overwriting or
    ''' clearing this reference does not stop a thread that is already running, so a second thread
    ''' started into this field would leave the first one running unseen.
    ''' </summary>
    Public Shared CO_thdTGPMessengerServer As Thread
    Private Shared CO__tgpRemoteCommand As daltaDex.TGPCommand
    Private Shared CO_changeCount As Integer

    Public Shared CO_LicenseAboutToExpire As Boolean

    ''' <summary>
    ''' Unlike the Shared fields around it, this is an instance field, so each add-in object carries
    ''' its own value. It is Nothing until set.
    ''' </summary>
    Public CO__name As String

    ''' <summary>
    ''' A mutable Shared Integer, so its value is whatever the last assignment stored. The ReadOnly
    ''' instance Boolean below can be assigned only in its declaration or in this class's
    ''' constructor, and it is fixed for that object once construction ends.
    ''' </summary>
    Private Shared CO_SM_TABLETPC As Integer
    Private ReadOnly CO_tabletEnabled As Boolean

    ''' <summary>
    ''' These window-style and positioning values are fields rather than Const, so they take
    ''' whatever value was last assigned. Passing one as SetWindowPos's UInt32 flags needs an
    ''' Integer-to-UInt32 conversion, which VB checks, so a negative value would raise
    ''' OverflowException.
    ''' </summary>
    Public Shared CO_GWL_HWNDPARENT As Integer
    Public Shared CO_SWP_NOSIZE As Integer
    Public Shared CO_SWP_NOMOVE As Integer
    Public Shared CO_SWP_SHOWWINDOW As Integer
    ''' <summary>
    ''' The list is Nothing until a New List is assigned, so calling Add or For Each on it earlier
    ''' throws NullReferenceException.
    ''' </summary>
    Public Shared CO_newwindowlist As List(Of String)

    Public Shared CO_IconIndex As Integer
    ''' <summary>
    ''' These are named after the Win32 file-attribute bits that SHGetFileInfo reads from its
    ''' dwAttributes argument. That argument is consulted only when the uFlags value includes the
    ''' use-file-attributes bit, which lets a path be described without touching the disk. As
    ''' uninitialized Integers they are 0 until assigned, and a zero contributes nothing when
    ''' combined with Or.
    ''' </summary>
    Public Shared CO_FILE_ATTRIBUTE_READONLY As Integer
    Public Shared CO_FILE_ATTRIBUTE_HIDDEN As Integer
    Public Shared CO_FILE_ATTRIBUTE_SYSTEM As Integer
    Public Shared CO_FILE_ATTRIBUTE_DIRECTORY As Integer
    Public Shared CO_FILE_ATTRIBUTE_ARCHIVE As Integer
    Public Shared CO_FILE_ATTRIBUTE_DEVICE As Integer
    Public Shared CO_FILE_ATTRIBUTE_NORMAL As Integer
    Public Shared CO_FILE_ATTRIBUTE_TEMPORARY As Integer
    Public Shared CO_FILE_ATTRIBUTE_SPARSE_FILE As Integer
    Public Shared CO_FILE_ATTRIBUTE_REPARSE_POINT As Integer
    Public Shared CO_FILE_ATTRIBUTE_COMPRESSED As Integer
    Public Shared CO_FILE_ATTRIBUTE_OFFLINE As Integer
    Public Shared CO_FILE_ATTRIBUTE_NOT_CONTENT_INDEXED As Integer
    Public Shared CO_FILE_ATTRIBUTE_ENCRYPTED As Integer
    Public Shared CO_FILE_ATTRIBUTE_VIRTUAL As Integer
    ''' <summary>
    ''' These are named after the bits combined with Or into SHGetFileInfo's uFlags. When an icon is
    ''' requested, the returned structure carries an icon handle that, per the Win32 contract, the
    ''' caller owns and must release with DestroyIcon. Otherwise every call leaks one GDI handle.
    ''' </summary>
    Public Shared CO_SHGFI_ICON As Integer
    Public Shared CO_SHGFI_DISPLAYNAME As Integer
    Public Shared CO_SHGFI_TYPENAME As Integer
    Public Shared CO_SHGFI_ATTRIBUTES As Integer
    Public Shared CO_SHGFI_ICONLOCATION As Integer
    Public Shared CO_SHGFI_EXETYPE As Integer
    Public Shared CO_SHGFI_SYSICONINDEX As Integer
    Public Shared CO_SHGFI_LINKOVERLAY As Integer
    Public Shared CO_SHGFI_SELECTED As Integer
    Public Shared CO_SHGFI_ATTR_SPECIFIED As Integer
    Public Shared CO_SHGFI_LARGEICON As Integer
    Public Shared CO_SHGFI_SMALLICON As Integer
    Public Shared CO_SHGFI_OPENICON As Integer
    Public Shared CO_SHGFI_SHELLICONSIZE As Integer
    Public Shared CO_SHGFI_PIDL As Integer
    Public Shared CO_SHGFI_USEFILEATTRIBUTES As Integer

    Public Shared CO_CloseExtension As Boolean
    ''' <summary>
    ''' Declared Integer rather than Boolean, so it can carry more than two states. It is 0 until
    ''' assigned.
    ''' </summary>
    Public Shared CO_IsMultibin As Integer
    Public Shared CO_AllowChangeWindowStatus As Boolean
    Public Shared CO_TitaniumGPConfigChecked As Boolean

    Public Shared CO_DelayedfPanels As CO_advTitaniumGP_frmElastic
    Public Shared CO_fDebug As CO_advTitaniumGP_frmDebug

    ''' <summary>
    ''' There are thirteen named rFeature flags, and each has an Enabled counterpart with the same
    ''' feature name in the next group. The TGP prefix is dropped in the counterparts for Remember,
    ''' Validate, Execute, PasswordReset and RemoteControl. They are separate fields, so setting one
    ''' never changes its partner, and code that relies on both must assign both.
    ''' </summary>
    Public Shared CO_rFeatureElastic As Boolean
    Public Shared CO_rFeatureCopy As Boolean
    Public Shared CO_rFeatureCopyPaste As Boolean
    Public Shared CO_rFeatureSearch As Boolean
    Public Shared CO_rFeatureSaveToExcel As Boolean
    Public Shared CO_rFeatureNextID As Boolean
    Public Shared CO_rFeatureFreeVersion As Boolean
    Public Shared CO_rFeatureTGPRemember As Boolean
    Public Shared CO_rFeatureTGPValidate As Boolean
    Public Shared CO_rFeatureAdmin As Boolean
    Public Shared CO_rFeatureTGPExecute As Boolean
    Public Shared CO_rFeatureTGPPasswordReset As Boolean
    Public Shared CO_rFeatureTGPRemoteControl As Boolean

    ''' <summary>
    ''' These five numbered flags have no Enabled partner in the following group and, like the rest,
    ''' start False.
    ''' </summary>
    Public Shared CO_rFeature12 As Boolean
    Public Shared CO_rFeature13 As Boolean
    Public Shared CO_rFeature14 As Boolean
    Public Shared CO_rFeature15 As Boolean
    Public Shared CO_rFeature16 As Boolean

    Public Shared CO_EnabledElastic As Boolean
    Public Shared CO_EnabledCopy As Boolean
    Public Shared CO_EnabledCopyPaste As Boolean
    Public Shared CO_EnabledSearch As Boolean
    Public Shared CO_EnabledSaveToExcel As Boolean
    Public Shared CO_EnabledNextID As Boolean
    Public Shared CO_EnabledFreeVersion As Boolean
    Public Shared CO_EnabledRemember As Boolean
    Public Shared CO_EnabledPasswordReset As Boolean
    Public Shared CO_EnabledValidate As Boolean
    Public Shared CO_EnabledAdmin As Boolean
    Public Shared CO_EnabledExecute As Boolean
    Public Shared CO_EnabledRemoteControl As Boolean

    ''' <summary>
    ''' There is one Boolean per host window, and all start False. Some names nearly coincide:
    ''' CO_IsTransactionEntry_I_Extended and CO_IsTransactionEntry_IExtended,
    ''' CO_IsPaymentTermsExtended and CO_isSYPaymentTermsExtended, and
    ''' CO_IsItemVendorMaintenanceExtended and CO_IsItemVendorExtended. Each of these is still its
    ''' own field, so a reader must use the same one a writer sets. VB identifiers ignore case, so
    ''' the lower-case "is" prefix on some names has no effect on lookup.
    ''' </summary>
    Public Shared CO_IsCompanySetupExtended As Boolean
    Public Shared CO_IsInternetAddressExtended As Boolean
    Public Shared CO_IsAccountMaintenanceExtended As Boolean
    Public Shared CO_IsGlSegmentExtended As Boolean
    Public Shared CO_IsCustomerAddressMaintenanceExtended As Boolean
    Public Shared CO_IsCustomerItemMaintenanceExtended As Boolean
    Public Shared CO_IsCustomerMaintenanceExtended As Boolean
    Public Shared CO_IsCustomerInquiryExtended As Boolean
    Public Shared CO_IsItemInquiryExtended As Boolean
    Public Shared CO_IsLotNumberInquiryExtended As Boolean
    Public Shared CO_IsSerialNumberInquiryExtended As Boolean
    Public Shared CO_IsVendorInquiryExtended As Boolean
    Public Shared CO_IsEmployeeInquiryExtended As Boolean
    Public Shared CO_IsEmployeeMaintenanceExtended As Boolean
    Public Shared CO_IsEmployeeDeductionExtended As Boolean
    Public Shared CO_IsEmployeeBenefitExtended As Boolean
    Public Shared CO_IsPayrollTransactionEntryExtended As Boolean
    Public Shared CO_IsItemMaintenanceExtended As Boolean
    Public Shared CO_IsItemCurrencyExtended As Boolean
    Public Shared CO_IsPriceSheetExtended As Boolean
    Public Shared CO_IsItemPriceListExtended As Boolean
    Public Shared CO_IsItemVendorMaintenanceExtended As Boolean
    Public Shared CO_IsItemVendorExtended As Boolean
    Public Shared CO_IsItemQuantitiesMaintenanceExtended As Boolean
    Public Shared CO_IsItemTransactionEntryExtended As Boolean
    Public Shared CO_isItemTransactionLotsExtended As Boolean
    Public Shared CO_isItemTransactionSerialsExtended As Boolean
    Public Shared CO_IsItemTransactionInquiryExtended As Boolean
    Public Shared CO_isItemTransactionInquiryLotsExtended As Boolean
    Public Shared CO_isItemTransactionInquirySerialsExtended As Boolean
    Public Shared CO_IsItemTransferEntryExtended As Boolean
    Public Shared CO_isItemTransferLotsExtended As Boolean
    Public Shared CO_isItemTransferSerialsExtended As Boolean
    Public Shared CO_IsIvBintoBinEntryExtended As Boolean
    Public Shared CO_isIvBintoBinLotsExtended As Boolean
    Public Shared CO_isIvBinToBinSerialsExtended As Boolean
    Public Shared CO_IsIvBintoBinInquiryExtended As Boolean
    Public Shared CO_isIvBintoBinLotsInquiryExtended As Boolean
    Public Shared CO_isIvBinToBinSerialsInquiryExtended As Boolean
    Public Shared CO_IsBillOfMaterialsExtended As Boolean
    Public Shared CO_IsAssemblyEntryExtended As Boolean
    Public Shared CO_IsAssemblyInquiryExtended As Boolean
    Public Shared CO_IsPayablesTransactionEntryExtended As Boolean
    Public Shared CO_IsPayablesTransactionEntryDistExtended As Boolean
    Public Shared CO_IsEditPayablesCheckBatchExtended As Boolean
    Public Shared CO_IsPayablesTransactionInqExtended As Boolean
    Public Shared CO_IsVoidOpenTransactionsExtended As Boolean
    Public Shared CO_IsVoidHistoricTransactionsExtended As Boolean
    Public Shared CO_IsPORequisitionExtended As Boolean
    Public Shared CO_IsPORequisitionInquiryExtended As Boolean
    Public Shared CO_IsPurchaseOrderEntryExtended As Boolean
    Public Shared CO_IsPOInquiryExtended As Boolean
    Public Shared CO_IsPOInquirySerialLotExtended As Boolean
    Public Shared CO_IsPMVoidOpenExtended As Boolean
    Public Shared CO_IsPMVoidHistoricExtended As Boolean
    Public Shared CO_IsReceivingsTransactionEntryExtended As Boolean
    Public Shared CO_IsPOPDistributionEntryExtended As Boolean
    Public Shared CO_IsRecSerialTransactionEntryExtended As Boolean
    Public Shared CO_IsRecLotTransactionEntryExtended As Boolean
    Public Shared CO_IsSalesProspectMaintenanceExtended As Boolean
    Public Shared CO_IsSalesTerritoryMaintenanceExtended As Boolean
    Public Shared CO_IsReceivablesEntryExtended As Boolean
    Public Shared CO_IsReceivablesInquiryExtended As Boolean
    Public Shared CO_IsApplySalesDocExtended As Boolean
    Public Shared CO_IsSalesTransactionEntryExtended As Boolean
    Public Shared CO_IsSalesSerialEntryExtended As Boolean
    Public Shared CO_IsSalesTransactionInquiryExtended As Boolean
    Public Shared CO_IsSalespersonMaintenanceExtended As Boolean
    Public Shared CO_IsSiteMaintenanceExtended As Boolean
    Public Shared CO_IsItemResourcePlanningExtended As Boolean
    Public Shared CO_IsTransactionEntryExtended As Boolean
    Public Shared CO_IsTransactionEntry_I_Extended As Boolean
    Public Shared CO_IsVendorAddressMaintenanceExtended As Boolean
    Public Shared CO_IsVendorMaintenanceExtended As Boolean
    Public Shared CO_IsCollectionsMaintExtended As Boolean
    Public Shared CO_IsAATrxDimCodeMntExtended As Boolean
    Public Shared CO_IsPOPInvoiceExtended As Boolean
    Public Shared CO_IsPaymentTermsExtended As Boolean
    Public Shared CO_IsProspectsExtended As Boolean
    Public Shared CO_IsSiteBinMaintExtended As Boolean
    Public Shared CO_IsTransactionEntry_IExtended As Boolean
    Public Shared CO_isSYPaymentTermsExtended As Boolean
    Public Shared CO_IsRMAEntryExtended As Boolean
    Public Shared CO_IsInTransitExtended As Boolean
    Public Shared CO_IsEquipmentMaintExtended As Boolean
    Public Shared CO_IsDeferralsExtended As Boolean
    Public Shared CO_IsUserSetupExtended As Boolean
    Public Shared CO_IsHRApplicationExtended As Boolean
    Public Shared CO_IsHRDisciplineExtended As Boolean
    Public Shared CO_IsAccountLookupExtended As Boolean
    ''' <summary>
    ''' From here the names drop the "Extended" suffix, but they are the same kind of flag. Their
    ''' companion forms appear later under the CO_frmExt prefix rather than CO_fExt.
    ''' </summary>
    Public Shared CO_IsPurchasingItemDetailInquiryZoom As Boolean
    Public Shared CO_IsReceivingsTransactionInquiryZoom As Boolean
    Public Shared CO_IsReceivingsItemDetailInquiryZoom As Boolean
    Public Shared CO_IsPurchasingSerialLotnumberInquiryZoom As Boolean
    Public Shared CO_IsPurchasingInvoiceInquiryZoom As Boolean
    Public Shared CO_IsPurchasingDistributionInquiryZoom As Boolean
    Public Shared CO_IsItemBinTransferLotNumberinquiry As Boolean
    Public Shared CO_IsAccountSegmentSetup As Boolean
    Public Shared CO_IsMOEntryExtended As Boolean
    Public Shared CO_IsMRPItemInquiryExtended As Boolean
    Public Shared CO_IsMRPWorkbenchExtended As Boolean
    Public Shared CO_ISMFGBOMViewExtended As Boolean
    Public Shared CO_IsMFGBOMEntryExtended As Boolean

    Public Shared CO_fRemoteCommand As daltaDex.frmRemoteCommand

    ''' <summary>
    ''' An instance field, unlike the Shared handler fields that follow, so a delegate stored here
    ''' belongs to one add-in object and is reachable only through it.
    ''' </summary>
    Private CO_tn_SwitchCompany_Handler As EventHandler

    ''' <summary>
    ''' Nothing until assigned. VB's &amp; operator treats Nothing as an empty string, so appending
    ''' to it works, but calling a String method such as Length on it before assignment throws.
    ''' </summary>
    Public Shared CO_ProcessLog As String

    ''' <summary>
    ''' Each handler is kept as a Shared EventHandler field, which gives later code the same
    ''' delegate to pass to RemoveHandler after AddHandler attached it. If the same delegate is
    ''' added twice, it runs twice. An EventHandler field can also hold several methods combined,
    ''' which all run in the order they were combined.
    ''' </summary>
    Private Shared CO_tnJE_GridHandler As EventHandler
    Private Shared CO_tnJE_I_GridHandler As EventHandler
    Private Shared CO_tnSOP_GridHandler As EventHandler
    Private Shared CO_tn_PriceSheet_GridHandler As EventHandler
    Private Shared CO_tnPOP_GridHandler As EventHandler
    Private Shared CO_tnReceivings_GridHandler As EventHandler
    Private Shared CO_tnRMBatch_GridHandler As EventHandler
    Private Shared CO_tnPMBatch_GridHandler As EventHandler
    Private Shared CO_tnPOPInvoices_GridHandler As EventHandler
    Private Shared CO_tnInvTransaction_GridHandler As EventHandler
    Private Shared CO_tnInvTransfer_GridHandler As EventHandler
    Private Shared CO_tnItemPriceList_GridHandler As EventHandler
    Private Shared CO_tnItemMaint_GridHandler As EventHandler
    Private Shared CO_tnStockCountSch_GridHandler As EventHandler
    Private Shared CO_tnStockCountEntry_GridHandler As EventHandler
    Private Shared CO_tnBillofMaterials_GridHandler As EventHandler
    Private Shared CO_tnSOPInq_GridHandler As EventHandler
    Private Shared CO_tnQuickJournal_GridHandler As EventHandler
    Private Shared CO_tnRMAEntry_GridHandler As EventHandler
    ''' <summary>
    ''' Paste handlers follow the same stored-delegate pattern as the grid handlers above. Each
    ''' field holds one delegate, so assigning a new delegate to a field discards the only reference
    ''' to the previous one.
    ''' </summary>
    Private Shared CO_tnInternetAddress_PasteHandler As EventHandler
    Private Shared CO_tnActMaint_PasteHandler As EventHandler
    Private Shared CO_tnJE_PasteHandler As EventHandler
    Private Shared CO_tnBankTran_PasteHandler As EventHandler
    Private Shared CO_tnSOP_PasteHandler As EventHandler
    Private Shared CO_tnPOP_PasteHandler As EventHandler
    Private Shared CO_tn1099Det_PasteHandler As EventHandler
    Private Shared CO_tnReceivings_PasteHandler As EventHandler
    Private Shared CO_tnPOPInvoices_PasteHandler As EventHandler
    Private Shared CO_tnCustomer_PasteHandler As EventHandler
    Private Shared CO_tnCustAddr_PasteHandler As EventHandler
    Private Shared CO_tnSalesPerson_PasteHandler As EventHandler
    Private Shared CO_tnSalesTerritory_PasteHandler As EventHandler
    Private Shared CO_tnInvTransaction_PasteHandler As EventHandler
    Private Shared CO_tnAssemblyEntry_PasteHandler As EventHandler
    Private Shared CO_tnIvBinToBinTransfer_PasteHandler As EventHandler
    Private Shared CO_tnInvTransfer_PasteHandler As EventHandler
    Private Shared CO_tnInTransitTransfer_PasteHandler As EventHandler
    Private Shared CO_tnEquipmentMaint_PasteHandler As EventHandler
    Private Shared CO_tnItemMaint_PasteHandler As EventHandler
    Private Shared CO_tnItemCurrency_PasteHandler As EventHandler
    Private Shared CO_tnItemClass_PasteHandler As EventHandler
    Private Shared CO_tnSiteMaint_PasteHandler As EventHandler
    Private Shared CO_tnSiteBinMaint_PasteHandler As EventHandler
    Private Shared CO_tnBillOfMaterials_PasteHandler As EventHandler
    Private Shared CO_tnItemQuantities_PasteHandler As EventHandler
    Private Shared CO_tnItemVendor_PasteHandler As EventHandler
    Private Shared CO_tnItemPriceList_PasteHandler As EventHandler
    Private Shared CO_tnPriceSheet_PasteHandler As EventHandler
    Private Shared CO_tnStockCountEntry_PasteHandler As EventHandler
    Private Shared CO_tnItemStandardCostChange_PasteHandler As EventHandler
    Private Shared CO_tnVendor_PasteHandler As EventHandler
    Private Shared CO_tnVendorAddress_PasteHandler As EventHandler
    Private Shared CO_tnPayables_PasteHandler As EventHandler
    Private Shared CO_tnPMManualPayments_PasteHandler As EventHandler
    Private Shared CO_tnCustomerItem_PasteHandler As EventHandler
    Private Shared CO_tnProspects_PasteHandler As EventHandler
    Private Shared CO_tnReceivables_PasteHandler As EventHandler
    Private Shared CO_tnRMCashReceipts_PasteHandler As EventHandler
    Private Shared CO_tnRMCashApply_PasteHandler As EventHandler
    Private Shared CO_tnEmployee_PasteHandler As EventHandler
    Private Shared CO_tnEmployeeDeduction_PasteHandler As EventHandler
    Private Shared CO_tnEmployeeBenefit_PasteHandler As EventHandler
    Private Shared CO_tnEmployeePayCode_PasteHandler As EventHandler
    Private Shared CO_tnPayrollTransactionEntry_PasteHandler As EventHandler
    Private Shared CO_tnPATimesheet_PasteHandler As EventHandler
    Private Shared CO_tnPAExpense_PasteHandler As EventHandler
    Private Shared CO_tnPAMiscLog_PasteHandler As EventHandler
    Private Shared CO_tnPAInvXfer_PasteHandler As EventHandler
    Private Shared CO_tnAssetGeneral_PasteHandler As EventHandler
    Private Shared CO_tnAssetBook_PasteHandler As EventHandler
    Private Shared CO_tnRMAEntry_PasteHandler As EventHandler
    Private Shared CO_tnContractEntry_PasteHandler As EventHandler
    Private Shared CO_tnServiceEntry_PasteHandler As EventHandler
    Private Shared CO_tnAttendanceTransactionEntry_PasteHandler As EventHandler
    Private Shared CO_tnEmployeeAttendanceMaint_PasteHandler As EventHandler
    Private Shared CO_tnManufacturingComponent_PasteHandler As EventHandler

    ''' <summary>
    ''' Same stored-delegate pattern as the paste handlers above, for the price sheet find action
    ''' and a main handler.
    ''' </summary>
    Private Shared CO_tnPriceSheet_FindHandler As EventHandler
    Private Shared CO_tnMain_Handler As EventHandler


#Region "Message Forwarding"
    ''' <summary>
    ''' Excel handlers for six entry windows, stored the same way so they can later be detached with
    ''' the identical delegate.
    ''' </summary>
    Private Shared CO_JEExcelHandler As EventHandler
    Private Shared CO_SOPEntryExcelHandler As EventHandler
    Private Shared CO_POExcelHandler As EventHandler
    Private Shared CO_ReceivingsExcelHandler As EventHandler
    Private Shared CO_InventoryTransferExcelHandler As EventHandler
    Private Shared CO_InventoryTransactionExcelHandler As EventHandler
#End Region


#Region "Setup or Maintenance Windows"


    Private Shared CO_tnLogin_ExtHandler As EventHandler

    ''' <summary>
    ''' An instance field, like the switch-company handler, so it is tied to one add-in object
    ''' rather than shared across the class.
    ''' </summary>
    Private CO_tnCommandSearch_Handler As EventHandler

    Private Shared CO_tnSmartList_ExtHandler As EventHandler
    Private Shared CO_tnCompany_ExtHandler As EventHandler
    Private Shared CO_tnInternetAddress_ExtHandler As EventHandler
    Private Shared CO_tnTitaniumGPConfig_ExtHandler As EventHandler
    Private Shared CO_tnAboutBox_ExtHandler As EventHandler
    Private Shared CO_tnTitaniumGPConfigAboutBox_ExtHandler As EventHandler

    Private Shared CO_tnAM_ExtHandler As EventHandler
    Private Shared CO_tnGLSegment_ExtHandler As EventHandler

    ''' <summary>
    ''' Journal entry, account lookup and the second journal entry window each get their own field.
    ''' Attaching a different delegate to one window does not affect the others.
    ''' </summary>
    Private Shared CO_tnJE_ExtHandler As EventHandler
    Private Shared CO_tnAccountLookup_ExtHandler As EventHandler
    Private Shared CO_tnJE_I_ExtHandler As EventHandler

    Private Shared CO_tnGLBatch_ExtHandler As EventHandler

    Private Shared CO_tnBankTransaction_ExtHandler As EventHandler
    Private Shared CO_tnBankTransfer_ExtHandler As EventHandler
    ''' <summary>
    ''' Fixed asset form and window fields have no initializer, unlike the Dynamics.Forms pairs
    ''' below. They stay Nothing until assigned, so reaching into the window through the form
    ''' requires a Nothing check first.
    ''' </summary>
    Public Shared CO_tn_frmAssetGeneral As FaGeneralMaintenanceForm
    Public Shared CO_tnAssetGeneralWindow As FaGeneralMaintenanceForm.FaGeneralMaintenanceWindow
    Public Shared CO_tn_frmAssetBook As FaBookMaintenanceForm
    Public Shared CO_tnAssetBookWindow As FaBookMaintenanceForm.FaBookMaintenanceWindow
    Private Shared CO_tnCustomer_ExtHandler As EventHandler
    Private Shared CO_tnNextCustID_ExtHandler As EventHandler
    ''' <summary>
    ''' Shared field initializers run in the order they appear, so this form field must stay above
    ''' the window field on the next line, which reads it. If the two were swapped, the window
    ''' initializer would read Nothing and throw NullReferenceException. Any exception raised here
    ''' occurs inside the class's shared initialization, which makes the whole type fail with
    ''' TypeInitializationException for the rest of the AppDomain.
    ''' </summary>
    Public Shared CO_tn_frmCustomer As RmCustomerMaintenanceForm = Dynamics.Forms.RmCustomerMaintenance
    ''' <summary>
    ''' Reads the RmCustomerMaintenance window from the form object assigned just above. Both
    ''' references are fetched once during shared initialization and then held in these fields.
    ''' </summary>
    Public Shared CO_tnCustomerWindow As RmCustomerMaintenanceForm.RmCustomerMaintenanceWindow = CO_tn_frmCustomer.RmCustomerMaintenance

    Private Shared CO_tnCustomerItem_ExtHandler As EventHandler

    Private Shared CO_tnCustomerInquiry_ExtHandler As EventHandler

    Private Shared CO_tnItemInquiry_ExtHandler As EventHandler

    Private Shared CO_tnLotNumberInquiry_ExtHandler As EventHandler

    Private Shared CO_tnSerialNumberInquiry_ExtHandler As EventHandler

    Private Shared CO_tnVendorInquiry_ExtHandler As EventHandler


    Private Shared CO_tnEmployeeInquiry_ExtHandler As EventHandler

    Private Shared CO_tnCustAddr_ExtHandler As EventHandler
    Private Shared CO_tnProspects_ExtHandler As EventHandler
    Private Shared CO_tnNextProspectID_ExtHandler As EventHandler
    Private Shared CO_tnSalesPerson_ExtHandler As EventHandler

    Private Shared CO_tnTerritory_ExtHandler As EventHandler

    Private Shared CO_tnSOPEntry_ExtHandler As EventHandler
    Private Shared CO_tnSOPSerial_ExtHandler As EventHandler
    Private Shared CO_tnSOPLot_ExtHandler As EventHandler
    Private Shared CO_tnPriceSheet_ExtHandler As EventHandler
    Private Shared CO_tnCollMgt_ExtHandler As EventHandler

    ''' <summary>
    ''' The customer string and update-failed flag start as Nothing and False. The collections form
    ''' and window have no initializer and are Nothing until assigned.
    ''' </summary>
    Public Shared CO_tnCollectMgtCustomer As String
    Public Shared CO_tnCollectMgtWindowUpdateFailed As Boolean
    Public Shared CO_tn_frmCollectMgt As CnCustomerNotesForm
    Public Shared CO_tnCollectMgtWindow As CnCustomerNotesForm.CustomerNotesMainWindow

    Private Shared CO_tnSOPInquiry_ExtHandler As EventHandler
    Private Shared CO_tnVendAddr_ExtHandler As EventHandler
    Private Shared CO_tnVendor_ExtHandler As EventHandler
    Private Shared CO_tnNextVendorID_ExtHandler As EventHandler
    Private Shared CO_tnPORequisition_ExtHandler As EventHandler
    Private Shared CO_tnPORequisitionInquiry_ExtHandler As EventHandler
    Private Shared CO_tnPOEntry_ExtHandler As EventHandler
    Private Shared CO_tnReceivings_ExtHandler As EventHandler
    Private Shared CO_tnPOPDistributionEntry_ExtHandler As EventHandler
    Private Shared CO_tnPopSerial_ExtHandler As EventHandler
    Private Shared CO_tnPopLot_ExtHandler As EventHandler
    Private Shared CO_tnPOPInvoice_ExtHandler As EventHandler
    Private Shared CO_tnPOInquiry_ExtHandler As EventHandler
    Private Shared CO_tnPoInquirySerialLot_ExtHandler As EventHandler
    Private Shared CO_tnVoidHistoric_ExtHandler As EventHandler
    Private Shared CO_tnVoidOpen_ExtHandler As EventHandler
    Private Shared CO_tnReceivables_ExtHandler As EventHandler
    Private Shared CO_tnReceivablesInquiry_ExtHandler As EventHandler
    Private Shared CO_tnApplySalesDoc_ExtHandler As EventHandler
    ''' <summary>
    ''' Same form-then-window pairing as the customer fields. Each window line depends only on the
    ''' form line directly above it, so a pair can be moved as a unit but must not be split or
    ''' reordered.
    ''' </summary>
    Public Shared CO_tn_frmVendor As PmVendorMaintenanceForm = Dynamics.Forms.PmVendorMaintenance
    Public Shared CO_tnVendorWindow As PmVendorMaintenanceForm.PmVendorMaintenanceWindow = CO_tn_frmVendor.PmVendorMaintenance
    Public Shared CO_tn_frmPOEntry As PopPoEntryForm = Dynamics.Forms.PopPoEntry
    Public Shared CO_tnPOEntryWindow As PopPoEntryForm.PopPoEntryWindow = CO_tn_frmPOEntry.PopPoEntry

    Public Shared CO_tn_frmPOPBatch As PopBatchEntryForm = Dynamics.Forms.PopBatchEntry
    Public Shared CO_tnPOPBatchWindow As PopBatchEntryForm.PopBatchEntryWindow = CO_tn_frmPOPBatch.PopBatchEntry
    ''' <summary>
    ''' Declared without an initializer, unlike the Dynamics.Forms pairs around it, so both the form
    ''' and its window are Nothing until code assigns them.
    ''' </summary>
    Public Shared CO_tn_frmPOItemDetailEntry As PopPoItemDetailEntryForm
    Public Shared CO_tnPOItemDetailEntryWindow As PopPoItemDetailEntryForm.PopPoItemDetailEntryWindow

    Public Shared CO_tn_frmPOInquiry As PopInquiryPoEntryForm = Dynamics.Forms.PopInquiryPoEntry
    Public Shared CO_tnPOPInquiryWindow As PopInquiryPoEntryForm.PopInquiryPoEntryWindow = CO_tn_frmPOInquiry.PopInquiryPoEntry
    Public Shared CO_tn_frmPMVoidHistoric As PmVoidPaymentsForm = Dynamics.Forms.PmVoidPayments
    Public Shared CO_tnPMVoidHistoricWindow As PmVoidPaymentsForm.PmVoidPaymentsWindow = CO_tn_frmPMVoidHistoric.PmVoidPayments
    ''' <summary>
    ''' The form for void historic payments is initialized above, but this scrolling-window field is
    ''' not. It stays Nothing until assigned, even though the form it belongs to already exists.
    ''' </summary>
    Public Shared CO_tnPMVoidHistoricScrollWindow As PmVoidPaymentsForm.PaymentScrollScrollingWindow
    Public Shared CO_tn_frmPMVoidOpen As PmVoidVouchersForm = Dynamics.Forms.PmVoidVouchers
    Public Shared CO_tnPMVoidOpenWindow As PmVoidVouchersForm.PmVoidVouchersWindow = CO_tn_frmPMVoidOpen.PmVoidVouchers
    ''' <summary>
    ''' Same situation as the historic scroll field: the void-vouchers form is set at
    ''' initialization, and its transactions scrolling window is not.
    ''' </summary>
    Public Shared CO_tnPMVoidOpenScrollWindow As PmVoidVouchersForm.TransactionsScrollScrollingWindow
    ''' <summary>
    ''' No initializer, so the 1099 detail form and window are Nothing until assigned.
    ''' </summary>
    Public Shared CO_tn_frm1099Details As Pm1099DetailForm
    Public Shared CO_tn1099DetailWindow As Pm1099DetailForm.Pm1099DetailWindow
    Public Shared CO_tn_frmReceivings As PopReceivingsEntryForm = Dynamics.Forms.PopReceivingsEntry
    Public Shared CO_tnReceivingsWindow As PopReceivingsEntryForm.PopReceivingsEntryWindow = CO_tn_frmReceivings.PopReceivingsEntry
    Public Shared CO_tn_frmPOPDistributionEntry As PopDistributionEntryForm = Dynamics.Forms.PopDistributionEntry
    Public Shared CO_tnPOPDistributionEntryWindow As PopDistributionEntryForm.PopDistributionEntryWindow = CO_tn_frmPOPDistributionEntry.PopDistributionEntry
    Public Shared CO_tn_frmPOPInvoices As PopInvoiceEntryForm = Dynamics.Forms.PopInvoiceEntry
    Public Shared CO_tnPOPInvoiceWindow As PopInvoiceEntryForm.PopInvoiceEntryWindow = CO_tn_frmPOPInvoices.PopInvoiceEntry
    Public Shared CO_tn_frmPopSerial As PopSerialEntryForm = Dynamics.Forms.PopSerialEntry
    Public Shared CO_tnPopSerialWindow As PopSerialEntryForm.PopSerialEntryWindow = CO_tn_frmPopSerial.PopSerialEntry
    Public Shared CO_tn_frmPopLot As PopLotEntryForm = Dynamics.Forms.PopLotEntry
    Public Shared CO_tnPOPLotWindow As PopLotEntryForm.PopLotEntryWindow = CO_tn_frmPopLot.PopLotEntry
    ''' <summary>
    ''' These inquiry zoom forms and windows have no initializers, except the serial/lot inquiry
    ''' pair, which follows the Dynamics.Forms pattern.
    ''' </summary>
    Public Shared CO_tn_frmPOItemDetailInq As PopInquiryPoItemDetailForm
    Public Shared CO_tnPOPItemDetailInqWindow As PopInquiryPoItemDetailForm.PopInquiryPurchasingItemDetailWindow
    Public Shared CO_tn_frmReceivingsTranInquiry As PopInquiryReceivingsEntryForm
    Public Shared CO_tnReceivingsTranInquiry As PopInquiryReceivingsEntryForm.PopInquiryReceivingsEntryWindow
    Public Shared CO_tn_frmReceivingsItemDetailInq As PopInquiryRecItemDetailForm
    Public Shared CO_tnReceivingsItemDetailInqWindow As PopInquiryRecItemDetailForm.PopInquiryReceivingsItemDetailWindow
    ''' <summary>
    ''' Initialized like the other Dynamics.Forms pairs, so it must keep its place above its window
    ''' line.
    ''' </summary>
    Public Shared CO_tn_frmPOInquirySerialLot As PopInquirySerialLotForm = Dynamics.Forms.PopInquirySerialLot
    Public Shared CO_tnPOInquirySerialLotWindow As PopInquirySerialLotForm.PopInquirySerialLotWindow = CO_tn_frmPOInquirySerialLot.PopInquirySerialLot
    Public Shared CO_tn_frmPurchasingInvoiceInq As PopInquiryInvoiceEntryForm
    Public Shared CO_tnPurchasingInvoiceInqWindow As PopInquiryInvoiceEntryForm.PopInquiryInvoiceEntryWindow
    Public Shared CO_tn_frmPODistributionInquiry As PopInquiryDistributionForm
    Public Shared CO_tnPODistributionInqWindow As PopInquiryDistributionForm.PopInquiryDistributionWindow


    Private Shared CO_tnPayables_ExtHandler As EventHandler

    Private Shared CO_tnPMManualPayments_ExtHandler As EventHandler
    Private Shared CO_tnPayablesDist_ExtHandler As EventHandler
    Private Shared CO_tnEditPayablesCheckBatch_ExtHandler As EventHandler
    Private Shared CO_tnPayInq_ExtHandler As EventHandler
    ''' <summary>
    ''' Receivables entry and inquiry use the same ordered form-then-window pairing.
    ''' </summary>
    Public Shared CO_tn_frmReceivables As RmSalesEntryForm = Dynamics.Forms.RmSalesEntry
    Public Shared CO_tnReceivablesWindow As RmSalesEntryForm.RmSalesEntryWindow = CO_tn_frmReceivables.RmSalesEntry
    Public Shared CO_tn_frmReceivablesInquiry As RmSalesInquiryForm = Dynamics.Forms.RmSalesInquiry
    Public Shared CO_tnReceivablesInquiryWindow As RmSalesInquiryForm.RmSalesInquiryWindow = CO_tn_frmReceivablesInquiry.RmSalesInquiry
    Public Shared CO_tn_frmRMCashApply As RmCashApplyForm = Dynamics.Forms.RmCashApply
    ''' <summary>
    ''' The window here is read from the form's RmApplyDocument member, whose name differs from the
    ''' form's, and it is typed as that form's RmApplyDocumentWindow.
    ''' </summary>
    Public Shared CO_tnRMCashApplyWindow As RmCashApplyForm.RmApplyDocumentWindow = CO_tn_frmRMCashApply.RmApplyDocument
    ''' <summary>
    ''' The applied-documents scrolling window has no initializer, so it is Nothing until assigned
    ''' even though its form is created at initialization.
    ''' </summary>
    Public Shared CO_tnRMApplyDetailWindow As RmCashApplyForm.RmAppliedDocumentScrollScrollingWindow
    Public Shared CO_tn_frmRMBatch As RmBatchEntryForm = Dynamics.Forms.RmBatchEntry
    Public Shared CO_tnRMBatchWindow As RmBatchEntryForm.RmBatchEntryWindow = CO_tn_frmRMBatch.RmBatchEntry
    Public Shared CO_tn_frmRMCashReceipts As RmCashReceiptsForm = Dynamics.Forms.RmCashReceipts
    Public Shared CO_tnRMCashReceiptsWindow As RmCashReceiptsForm.RmCashReceiptsWindow = CO_tn_frmRMCashReceipts.RmCashReceipts
    ''' <summary>
    ''' Item, next-item-ID, site, resource planning, quantities, vendor, transaction, transfer and
    ''' inquiry handlers each have a separate Shared field.
    ''' </summary>
    Private Shared CO_tnItem_ExtHandler As EventHandler
    Private Shared CO_tnNextItemID_ExtHandler As EventHandler

    Private Shared CO_tnSite_ExtHandler As EventHandler
    Private Shared CO_tnItemResourcePlanning_ExtHandler As EventHandler
    Private Shared CO_tnItemQuantities_ExtHandler As EventHandler

    Private Shared CO_tnItemVendor_ExtHandler As EventHandler

    Private Shared CO_tnInvTran_ExtHandler As EventHandler

    Private Shared CO_tnInvTransfer_ExtHandler As EventHandler


    Private Shared CO_tnInvTranInq_ExtHandler As EventHandler


    Private Shared CO_tnPriceList_ExtHandler As EventHandler
    Private Shared CO_tnAssemblyEntry_ExtHandler As EventHandler
    Private Shared CO_tnAssemblyInquiry_ExtHandler As EventHandler
    Private Shared CO_tnStockCountSch_ExtHandler As EventHandler
    Private Shared CO_tnStockCountEntry_ExtHandler As EventHandler

    Private Shared CO_tnBillofMaterials_ExtHandler As EventHandler
    Private Shared CO_tnInvBatch_ExtHandler As EventHandler
    Private Shared CO_tnSiteBinMaint_ExtHandler As EventHandler
    Private Shared CO_tnEmployee_ExtHandler As EventHandler
    Private Shared CO_tnEmployeeDeduction_ExtHandler As EventHandler
    Private Shared CO_tnEmployeeBenefit_ExtHandler As EventHandler
    Private Shared CO_tnNextEmplID_ExtHandler As EventHandler
    Private Shared CO_tnAATrxDimCodeMnt_ExtHandler As EventHandler
    ''' <summary>
    ''' The analytical accounting form and window have no initializer and start as Nothing.
    ''' </summary>
    Public Shared CO_tn_frmAATrxDimCodeMnt As AaTrxDimensionCodeMntForm
    Public Shared CO_tnAATrxDimCodeMntWindow As AaTrxDimensionCodeMntForm.MainWindow
    ''' <summary>
    ''' The employee form and main window follow the ordered initializer pattern.
    ''' </summary>
    Public Shared CO_tn_frmEmployee As UprEmployeeMntForm = Dynamics.Forms.UprEmployeeMnt
    Public Shared CO_tnEmployeeWindow As UprEmployeeMntForm.UprEmployeeMntWindow = CO_tn_frmEmployee.UprEmployeeMnt
    ''' <summary>
    ''' The employee address window has no initializer, so it is Nothing until assigned.
    ''' </summary>
    Public Shared CO_tnEmployeeAddressWindow As UprEmployeeMntForm.UprEmployeeMntAddressWindow

    ''' <summary>
    ''' The project accounting form and window fields start as Nothing because they have no
    ''' initializer.
    ''' </summary>
    Public Shared CO_tn_frmPAExpense As PaEmployeeExpenseEntryForm
    Public Shared CO_tnPAExpenseWindow As PaEmployeeExpenseEntryForm.PaEmployeeExpenseEntryWindow
    Public Shared CO_tn_frmPATimeSheet As PaTimesheetEntryForm
    Public Shared CO_tnPATimeSheetWindow As PaTimesheetEntryForm.PaTimesheetEntryWindow
    Public Shared CO_tn_frmPAMiscLog As PaMiscellaneousLogEntryForm
    Public Shared CO_tnPAMiscLogWindow As PaMiscellaneousLogEntryForm.PaMiscellaneousLogEntryWindow
    Public Shared CO_tn_frmPAInventoryTransfer As PaInventoryTransferEntryForm
    Public Shared CO_tnPAInventoryTransferWindow As PaInventoryTransferEntryForm.PaInventoryTransferEntryWindow

    ''' <summary>
    ''' Each applicant sub-window has its own handler field, so attaching to one leaves the others
    ''' untouched.
    ''' </summary>
    Private Shared CO_tnHRApplicant_ExtHandler As EventHandler
    Private Shared CO_tnHRApplicantCost_ExtHandler As EventHandler
    Private Shared CO_tnHRApplicantEducation_ExtHandler As EventHandler
    Private Shared CO_tnHRApplicantHire_ExtHandler As EventHandler
    Private Shared CO_tnHRApplicantInterviews_ExtHandler As EventHandler
    Private Shared CO_tnHRApplicantOffers_ExtHandler As EventHandler
    Private Shared CO_tnHRDiscipline_ExtHandler As EventHandler
    ''' <summary>
    ''' The human resources forms and windows have no initializers and stay Nothing until assigned.
    ''' Only the applicant and discipline forms have matching window fields here.
    ''' </summary>
    Public Shared CO_tn_frmHRApplicant As HrApplicantForm
    Public Shared CO_tn_frmHPApplicantCost As HrApplicantCostsForm
    Public Shared CO_tn_frmHRApplicantEducation As HrApplicantEducationForm
    Public Shared CO_tn_frmHRApplicantHire As HrApplicantHireForm
    Public Shared CO_tn_frmHRApplicantInterviews As HrApplicantInterviewAreasForm
    Public Shared CO_tn_frmHRApplicantOffers As HrApplicantOfferForm
    Public Shared CO_tn_frmHRDiscipline As HrDisciplineV2Form
    Public Shared CO_tnHRApplicantWindow As HrApplicantForm.HrApplicantTrackingWindow
    Public Shared CO_tnHRDisciplineWindow As HrDisciplineV2Form.HrDisciplineWindow
    ''' <summary>
    ''' The attendance forms and windows follow the same uninitialized pattern and must be checked
    ''' for Nothing before use.
    ''' </summary>
    Public Shared CO_tn_frmTAAttendanceTransactionEntry As TaTransactionEntryForm
    Public Shared CO_tnTAAttendanceTransactionEntryWindow As TaTransactionEntryForm.TaTransactionEntryWindow
    Public Shared CO_tn_frmTAEmployeeAttendanceMaint As TaEmployeeMntPayTypeForm
    Public Shared CO_tnTAEmployeeAttendanceMaintWindow As TaEmployeeMntPayTypeForm.TaEmployeeMntPayTypeWindow
    ''' <summary>
    ''' The RMA update form and window are uninitialized. The service entry and contract maintenance
    ''' pairs declared with them also start as Nothing.
    ''' </summary>
    Private Shared CO_tnRMAEntryUpdate_ExtHandler As EventHandler
    Public Shared CO_tn_frmRMAEntryUpdate As SvcRmaUpdateForm
    Public Shared CO_tnRMAEntryUpdateWindow As SvcRmaUpdateForm.SvcRmaEntryDropDownWindow
    Public Shared CO_tn_frmServiceEntry As SvcServiceEntryForm
    Public Shared CO_tnServiceEntryWindow As SvcServiceEntryForm.SvcServiceEntryWindow
    Public Shared CO_tn_frmContractEntryUpdate As SvcContractMaintenanceForm
    Public Shared CO_tnContractEntryUpdateWindow As SvcContractMaintenanceForm.SvcContractMaintenanceWindow

    ''' <summary>
    ''' The in-transit transfer form, its main window and its scrolling window all start as Nothing.
    ''' </summary>
    Private Shared CO_tninTransitEntry_ExtHandler As EventHandler
    Public Shared CO_tn_frmIntransitTransfer As SvcTransferEntryForm
    Public Shared CO_tnInTransitEntryWindow As SvcTransferEntryForm.SvcTransferEntryWindow
    Public Shared CO_tnIntransitEntryScrollWindow As SvcTransferEntryForm.SvcTransferEntryScrollScrollingWindow


    ''' <summary>
    ''' The equipment maintenance form and window are uninitialized.
    ''' </summary>
    Private Shared CO_tnEquipmentMaint_ExtHandler As EventHandler
    Public Shared CO_tn_frmEquipmentMaint As SvcSerialMaintenanceForm
    Public Shared CO_tnEquipmentMaintWindow As SvcSerialMaintenanceForm.SvcSerialMaintenanceWindow

    ''' <summary>
    ''' There are five manufacturing handler fields, one per window, and they are independent of the
    ''' earlier generic handlers.
    ''' </summary>
    Private Shared CO_tnMFGMOEntry_ExtHandler As EventHandler
    Private Shared CO_tnMRPItemInquiry_ExtHandler As EventHandler
    Private Shared CO_tnMRPWorkbench_ExtHandler As EventHandler
    Private Shared CO_tnMFGBOMView_ExtHandler As EventHandler
    Private Shared CO_tnMFGBOMEntry_ExtHandler As EventHandler

    ''' <summary>
    ''' The manufacturing forms and windows all lack initializers. The component transaction pair
    ''' has no matching handler field in the group above.
    ''' </summary>
    Public Shared CO_tn_frmManufacturingOrderEntry As WoEntryForm
    Public Shared CO_tnMFGOrderEntryWindow As WoEntryForm.WoEntryWindow
    Public Shared CO_tn_frmMRPItemInquiry As MrpItemForm
    Public Shared CO_tnMRPItemInquiryWindow As MrpItemForm.MrpItemWindow
    Public Shared CO_tn_frmMRPWorkbench As MrpWorkBenchForm
    Public Shared CO_tnMRPWorkbenchWindow As MrpWorkBenchForm.MrpWorkBenchWindow
    Public Shared CO_tn_frmMFGBOMView As GraphicalBomViewForm
    Public Shared CO_tnMFGBOMViewWindow As GraphicalBomViewForm.GraphicalBomViewWindow
    Public Shared CO_tn_frmMFGBomEntry As GraphicalBomEditForm
    Public Shared CO_tnMFGBOMEntryWindow As GraphicalBomEditForm.GraphicalBomWindow
    Public Shared CO_tn_frmManufacturingComponent As MopComponentTrxEntryForm
    Public Shared CO_tnManufacturingComponentWindow As MopComponentTrxEntryForm.ComponentTrxEntryWindow

    Private Shared CO_tnSYPaymentTerms_ExtHandler As EventHandler
    Private Shared CO_tnUserSetup_ExtHandler As EventHandler

    Public Shared CO_FixedAssetLookupForm As FaGeneralLookupForm

    ''' <summary>
    ''' Eleven flags, one per lookup kind, all starting False. Each is a separate field, so setting
    ''' one does not clear another.
    ''' </summary>
    Public Shared CO_ReturnToCustomerLookup As Boolean
    Public Shared CO_ReturnToVendorLookup As Boolean
    Public Shared CO_ReturnToProspectLookup As Boolean
    Public Shared CO_ReturnToItemLookup As Boolean
    Public Shared CO_ReturnToSiteLookup As Boolean
    Public Shared CO_ReturnToCustomerClassLookup As Boolean
    Public Shared CO_ReturnToEmployeeClassLookup As Boolean
    Public Shared CO_ReturnToVendorClassLookup As Boolean
    Public Shared CO_ReturnToItemClassLookup As Boolean
    Public Shared CO_ReturnToVoucherLookup As Boolean
    Public Shared CO_ReturnToFixedAssetLookup As Boolean

    ''' <summary>
    ''' Five fields share the next-ID form type but are separate fields. Each is Nothing until
    ''' assigned, and assigning one leaves the others unchanged.
    ''' </summary>
    Public Shared CO_fNextCustID As CO_advTitaniumGP_frmNextID
    Public Shared CO_fNextEmplID As CO_advTitaniumGP_frmNextID
    Public Shared CO_fNextVendID As CO_advTitaniumGP_frmNextID
    Public Shared CO_fNextProspectID As CO_advTitaniumGP_frmNextID
    Public Shared CO_fNextItemID As CO_advTitaniumGP_frmNextID
    ''' <summary>
    ''' Each host window gets its own companion form field of the same type. Because the fields are
    ''' Shared, each window has at most one companion instance in the process at a time.
    ''' </summary>
    Public Shared CO_fExtCompany As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInternetAddress As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtActMaint As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtGLSegment As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtJEntry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtAccountLookup As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtJEntry_I As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtBankTransaction As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtBankTransfer As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtAATrxDimCode As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtCustomer As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtCustomerInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtCustAddr As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtProspects As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtCustomerItem As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtSalesPrs As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtTerritory As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtReceivables As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtReceivablesInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtApplySalesDocument As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtSOPEntry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtSOPSerial As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtSOPInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtVendor As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtVendorInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtVendAddr As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtBuyer As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPOReq As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPOReqInq As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPOEntry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPOInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPOPInvoice As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtRecTran As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPOPDistEntry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtRecSerial As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtRecLot As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPOInquirySerialLot As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPayables As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPayablesDist As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtEditPayablesCheckBatch As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtVoidHistoryTransactions As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtVoidOpenTransactions As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPayInq As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtItem As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtItemCurrency As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtItemInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtLotNumberInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtSerialNumberInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtSite As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtItemRP As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtBOM As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtAssembly As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtAssemblyInq As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtItemQuantities As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtItemVendor As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPriceList As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtPriceSheet As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransaction As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransactionSerial As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransactionLot As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransfer As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransferSerial As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransferLot As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransInq As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransInquirySerial As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInvTransInquiryLot As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtIvBinToBin As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtIvBinToBinLot As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtIvBinToBinSerial As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtIvBinToBinInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtIvBinToBinLotInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtIvBinToBinSerialInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtSiteBinMaint As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtEmployee As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtEmployeeDeduction As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtEmployeeBenefit As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtEmployeeInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtApplicant As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtDiscipline As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtSYPaymentTerms As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtUserSetup As CO_advTitaniumGP_frmElastic
    ''' <summary>
    ''' This field sits inside the companion-form group but has a different type, so it cannot hold
    ''' a companion form.
    ''' </summary>
    Public Shared CO_fShowList As CO_advTitaniumGP_frmListMaintGP
    Public Shared CO_fExtCollMgt As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtRMAEntryUpdate As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtInTransit As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtEquipmentMaint As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtDeferrals As CO_advTitaniumGP_frmElastic
    ''' <summary>
    ''' These zoom companions use the CO_frmExt prefix instead of CO_fExt but are the same companion
    ''' form type.
    ''' </summary>
    Public Shared CO_frmExtPurchasingItemDetailInquiryZoom As CO_advTitaniumGP_frmElastic
    Public Shared CO_frmExtReceivingsTransactionInquiryZoom As CO_advTitaniumGP_frmElastic
    Public Shared CO_frmExtReceivingsItemDetailInquiryZoom As CO_advTitaniumGP_frmElastic
    Public Shared CO_frmExtPurchasingSerialLotnumberInquiryZoom As CO_advTitaniumGP_frmElastic
    Public Shared CO_frmExtPurchasingInvoiceInquiryZoom As CO_advTitaniumGP_frmElastic
    Public Shared CO_frmExtPurchasingDistributionInquiryZoom As CO_advTitaniumGP_frmElastic
    Public Shared CO_frmExtItemBinTransferLotNumberinquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_frmExtAccountSegmentSetup As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtMOEntry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtMRPItemInquiry As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtMRPWorkbench As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtMFGBOMView As CO_advTitaniumGP_frmElastic
    Public Shared CO_fExtMFGBOMEntry As CO_advTitaniumGP_frmElastic

    ''' <summary>
    ''' The message, template, input and menu-code forms are each held in one Shared field, so all
    ''' callers use whichever instance was last stored there.
    ''' </summary>
    Public Shared CO_advMessageFrm As CO_advTitaniumGP_frmMessage
    Public Shared CO_advTemplateFrm As CO_advTitaniumGP_frmTemplate
    Public Shared CO_advInputFrm As CO_advTitaniumGP_frmInputMessage
    Public Shared CO_tn_MenuCode As CO_advTitaniumGP_frmMenuCode

    Public Shared CO_fScreenShots As CO_advTitaniumGP_frmScreenShots
    ''' <summary>
    ''' A single dialog is shared by every caller. OpenFileDialog implements IDisposable, and
    ''' WinForms requires ShowDialog to run on an STA thread, so showing it from a worker thread
    ''' fails.
    ''' </summary>
    Private Shared CO_OpenPicDialog As OpenFileDialog


    ''' <summary>
    ''' These product and shortcut strings are Private Shared, so only code inside this class can
    ''' set or read them. All start as Nothing.
    ''' </summary>
    Private Shared CO_ElasticName As String
    Private Shared CO_PasteName As String
    Private Shared CO_ExcelProd As String
    Private Shared CO_GridViewProd As String
    Private Shared CO_NextIDProd As String
    Private Shared CO_MenuCodeProd As String
    Private Shared CO_ElasticShortCut As String
    Private Shared CO_GridViewShortCut As String
    Private Shared CO_PasteShortCut As String
    Private Shared CO_ExcelShortCut As String
    Private Shared CO_NextIDShortCut As String
    Public Shared CO_tgpDisabledMsg As String
    Public Shared CO_tgpFreeMsg As String
    Public Shared CO_tgpSQLObjectsMsg As String
    ''' <summary>
    ''' The array is Nothing until one is assigned, so indexing it earlier throws
    ''' NullReferenceException. The three Integer fields after it start at 0.
    ''' </summary>
    Public Shared CO_aFramework() As Integer
    Public Shared CO_aMainSegment As Integer
    Public Shared CO_aNumSegments As Integer
    Public Shared CO_aAcctLength As Integer

    ''' <summary>
    ''' CO_RECT values are stored in Shared fields, so every caller shares one rectangle. Passing
    ''' one ByRef to GetWindowRect overwrites whatever an earlier call left there.
    ''' </summary>
    Public Shared CO_r As CO_RECT
    Public Shared CO_rForPastePosition As CO_RECT

    ''' <summary>
    ''' Fills the rectangle with the window's bounds in screen coordinates, including its frame. It
    ''' returns False on failure, for example with a handle that is no longer valid, and the
    ''' rectangle's contents should then not be trusted.
    ''' </summary>
    Public Declare Function CO_GetWindowRect Lib "user32.dll" Alias "GetWindowRect" _
        (ByVal CO_hwnd As System.IntPtr, ByRef r As CO_RECT) As Boolean
    ''' <summary>
    ''' Either argument can be Nothing, which makes it match any class or any title. The search
    ''' covers top-level windows only and returns IntPtr.Zero when nothing matches. VB's Declare
    ''' uses Ansi marshaling by default, which fits the A entry point, so names pass through the
    ''' system code page.
    ''' </summary>
    Public Declare Function CO_FindWindow Lib "user32" Alias "FindWindowA" (ByVal CO_lpClassName As String, ByVal CO_lpWindowName As String) As IntPtr
    ''' <summary>
    ''' Returns the previous parent handle, or zero on failure. A child window then takes its
    ''' position relative to its new parent's client area.
    ''' </summary>
    Public Declare Function CO_SetParent Lib "user32" Alias "SetParent" (ByVal hwclassnameChild As IntPtr, ByVal CO_hWndNewParent As IntPtr) As Integer

    ''' <summary>
    ''' Raises the window to the top of the Z order and activates it if it is top-level. Unlike
    ''' SetForegroundWindow, it does not force the calling process into the foreground.
    ''' </summary>
    Public Declare Function CO_BringWindowToTop Lib "user32" Alias "BringWindowToTop" (ByVal CO_hwnd As IntPtr) As Integer
    ''' <summary>
    ''' Returns the foreground window system-wide, whichever process owns it, or IntPtr.Zero in
    ''' brief transitional states.
    ''' </summary>
    Public Declare Function CO_GetForegroundWindow Lib "user32" Alias "GetForegroundWindow" () As IntPtr
    ''' <summary>
    ''' Unlike GetForegroundWindow, this returns only the active window attached to the calling
    ''' thread's message queue. If another thread's window is active, it returns IntPtr.Zero.
    ''' </summary>
    Public Declare Function CO_GetActiveWindow Lib "user32" Alias "GetActiveWindow" () As IntPtr
    ''' <summary>
    ''' Returns the child at the top of the given window's Z order. Passing IntPtr.Zero returns the
    ''' top-level window at the top of the desktop's order.
    ''' </summary>
    Public Declare Function CO_GetTopWindow Lib "user32" Alias "GetTopWindow" (ByVal hWnd As IntPtr) As Integer
    ''' <summary>
    ''' Returns the window related to CO_hwnd in the way chosen by CO_wCmd, such as the next or
    ''' previous sibling, owner or first child. The result is zero when there is no such window.
    ''' </summary>
    Public Declare Function CO_GetNextWindow Lib "user32" Alias "GetWindow" (ByVal CO_hwnd As IntPtr, ByVal CO_wCmd As Integer) As Integer
    ''' <summary>
    ''' Posts the show request to the thread that owns the window and returns without waiting. The
    ''' caller does not hang if that owning thread is busy or unresponsive.
    ''' </summary>
    Public Declare Function CO_ShowWindowAsync Lib "user32" Alias "ShowWindowAsync" (ByVal CO_hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean
    ''' <summary>
    ''' Windows may refuse the request under its foreground-lock rules, for example when the
    ''' caller's process is not in the foreground. In that case the call returns False and the
    ''' window's taskbar button may flash instead.
    ''' </summary>
    Public Declare Function CO_SetForegroundWindow Lib "user32" Alias "SetForegroundWindow" (ByVal CO_hwnd As IntPtr) As Boolean
    Public Declare Function CO_SwitchToThisWindow Lib "user32" Alias "SwitchToThisWindow" (ByVal CO_hwnd As IntPtr, ByVal CO_bRestore As Boolean) As Boolean
    ''' <summary>
    ''' Works only for a window attached to the calling thread's message queue. It returns the
    ''' handle that previously had focus, or zero if the call fails.
    ''' </summary>
    Public Declare Function CO_SetFocus Lib "user32" Alias "SetFocus" (ByVal CO_hwnd As IntPtr) As IntPtr
    ''' <summary>
    ''' Takes a width and height, not right and bottom coordinates. A rectangle with left 100 and
    ''' right 400 must therefore pass width 300, or the window would grow to 400 pixels wide. When
    ''' bRepaint is True, the window is redrawn after the move.
    ''' </summary>
    Public Declare Function CO_MoveWindow Lib "user32.dll" Alias "MoveWindow" (ByVal hwnd As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal bRepaint As Boolean) As Boolean
    ''' <summary>
    ''' The second handle is the window to place this one after in the Z order. The size-ignoring
    ''' flag makes the call skip cx and cy, and the move-ignoring flag makes it skip x and y, so one
    ''' call can reorder a window without changing its bounds.
    ''' </summary>
    Public Declare Function CO_SetWindowPos Lib "user32.dll" Alias "SetWindowPos" (ByVal CO_hwnd As IntPtr, ByVal CO_h As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal CO_cx As Integer, ByVal CO_cy As Integer, ByVal CO_flags As UInt32) As Long
    ''' <summary>
    ''' Calls the callback once for each top-level window until the callback returns False, passing
    ''' the second argument through unchanged. The delegate stays referenced by the call for its
    ''' whole duration.
    ''' </summary>
    Public Declare Function CO_EnumWindows Lib "user32.dll" Alias "EnumWindows" (ByVal x As CO_EnumWindowsProc, ByVal i As Integer) As Integer
    ''' <summary>
    ''' Checks the visible style bit of the window and its parents. A window hidden behind others,
    ''' or moved off screen, still returns True.
    ''' </summary>
    Public Declare Function CO_IsWindowVisible Lib "user32.dll" Alias "IsWindowVisible" (ByVal hwnd As IntPtr) As Boolean
    ''' <summary>
    ''' VB Declare marshals ByVal String so that the native side can write into it, so the string
    ''' passed in must already have room for the text. For example, if GetWindowTextLength returns
    ''' 12, pass Space(13) with nMaxCount 13, because nMaxCount counts the terminating null. The
    ''' return value is the number of characters copied.
    ''' </summary>
    Public Declare Function CO_GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hWnd As IntPtr, ByVal lpString As String, ByVal nMaxCount As Integer) As Integer
    ''' <summary>
    ''' The value can be larger than the text GetWindowText later returns, so a buffer sized from it
    ''' is always large enough, but the result should be trimmed to the count GetWindowText returns.
    ''' </summary>
    Public Declare Function CO_GetWindowTextLength Lib "user32.dll" Alias "GetWindowTextLengthA" (ByVal hWnd As IntPtr) As Integer
    ''' <summary>
    ''' Returns the 32-bit window value chosen by nIndex, for example style bits or, with the
    ''' parent-handle index, the owner window.
    ''' </summary>
    Public Declare Function CO_GetWindowLong Lib "user32.dll" Alias "GetWindowLongA" (ByVal hWnd As IntPtr, ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' For a top-level owned window this returns the owner rather than a true parent. It returns
    ''' zero when there is neither.
    ''' </summary>
    Public Declare Function CO_GetParent Lib "user32.dll" Alias "GetParent" (ByVal hWnd As IntPtr) As IntPtr
    ''' <summary>
    ''' Returns zero for an index Windows does not recognise, so zero cannot be told apart from a
    ''' metric whose real value is zero.
    ''' </summary>
    Public Declare Function CO_GetSystemMetrics Lib "user32.dll" Alias "GetSystemMetrics" (ByVal nIndex As Integer) As Integer
    ''' <summary>
    ''' Returns an HRESULT, where zero means success, and writes the composition state through
    ''' pfEnabled. Declare resolves the DLL on the first call, so on a system without dwmapi the
    ''' call throws DllNotFoundException instead of returning an error code.
    ''' </summary>
    Public Declare Function CO_DwmIsCompositionEnabled Lib "dwmapi.dll" Alias "DwmIsCompositionEnabled" (ByRef pfEnabled As Long) As Integer
    ''' <summary>
    ''' Only one window in the system can be locked at a time, so locking a second window fails
    ''' while another is locked. Passing IntPtr.Zero unlocks and repaints.
    ''' </summary>
    Public Declare Function CO_LockWindowUpdate Lib "user32.dll" Alias "LockWindowUpdate" (ByVal hwndLock As IntPtr) As Boolean
    ''' <summary>
    ''' A nonzero fBlock stops keyboard and mouse input until a later call passes zero. Windows
    ''' still honours Ctrl+Alt+Del, which clears the block, and releases the block if the calling
    ''' thread ends.
    ''' </summary>
    Public Declare Function CO_BlockInput Lib "user32" Alias "BlockInput" (ByVal fBlock As Integer) As Integer
    ''' <summary>
    ''' The structure's size member must be set before the call, or the call fails. The tick count
    ''' it returns is compared with Environment.TickCount to get idle time: a tick count of 500000
    ''' and a last-input value of 470000 gives 30000 ms idle.
    ''' </summary>
    Public Declare Function CO_GetLastInputInfo Lib "User32.dll" Alias "GetLastInputInfo" (ByRef CO_tgpTime As CO_LASTINPUTINFO) As Boolean
    ''' <summary>
    ''' cbFileInfo must be the marshalled size of the structure. The meaning of the return value
    ''' depends on uFlags: it is nonzero on success for most flag combinations, or an image-list
    ''' handle when the system icon index is requested.
    ''' </summary>
    Public Declare Function CO_SHGetFileInfo Lib "shell32.dll" Alias "SHGetFileInfo" (ByVal lpName As String, ByVal dwAttributes As Integer, ByRef FileInfo As CO_SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr

#End Region

End Class
End Namespace
