' Stand-in for the ERP host's .NET API: the dictionaries (Dynamics, SmartList and the others) with their forms, globals, procedures and tables, as the add-in's files use them (generated from their calls).
Imports Microsoft.Dexterity.Bridge

Namespace Microsoft.Dexterity.Applications
    Partial Public NotInheritable Class AdvTrexCollections
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New AdvTrexCollectionsForms
        Partial Public Class AdvTrexCollectionsForms
            Public ReadOnly Property CnCustomerNotes As New AdvTrexCollectionsDictionary.CnCustomerNotesForm
        End Class
    End Class

    Partial Public NotInheritable Class AnalyticalAccounting
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New AnalyticalAccountingForms
        Partial Public Class AnalyticalAccountingForms
            Public ReadOnly Property AaTrxDimensionCodeMnt As New AnalyticalAccountingDictionary.AaTrxDimensionCodeMntForm
        End Class
    End Class

    Partial Public NotInheritable Class Dynamics
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New DynamicsForms
        Partial Public Class DynamicsForms
            Public ReadOnly Property AboutBox As New DynamicsDictionary.AboutBoxForm
            Public ReadOnly Property AfPriorPeriodAdjustments As New DynamicsDictionary.AfPriorPeriodAdjustmentsForm
            Public ReadOnly Property BmBillMaintenance As New DynamicsDictionary.BmBillMaintenanceForm
            Public ReadOnly Property BmTrxEntry As New DynamicsDictionary.BmTrxEntryForm
            Public ReadOnly Property BmTrxInquiry As New DynamicsDictionary.BmTrxInquiryForm
            Public ReadOnly Property CmCheckbookMaintenance As New DynamicsDictionary.CmCheckbookMaintenanceForm
            Public ReadOnly Property CmCheckbookReports As New DynamicsDictionary.CmCheckbookReportsForm
            Public ReadOnly Property CmEftFormatSetup As New DynamicsDictionary.CmEftFormatSetupForm
            Public ReadOnly Property CmTransactionEntry As New DynamicsDictionary.CmTransactionEntryForm
            Public ReadOnly Property CmTransferEntry As New DynamicsDictionary.CmTransferEntryForm
            Public ReadOnly Property CoINetAddrsEntry As New DynamicsDictionary.CoINetAddrsEntryForm
            Public ReadOnly Property CommandSbm As New DynamicsDictionary.CommandSbmForm
            Public ReadOnly Property CommandSystem As New DynamicsDictionary.CommandSystemForm
            Public ReadOnly Property CustomerLookup As New DynamicsDictionary.CustomerLookupForm
            Public ReadOnly Property CustomerMaintenance As New DynamicsDictionary.CustomerMaintenanceForm
            Public ReadOnly Property EnterUserNames As New DynamicsDictionary.EnterUserNamesForm
            Public ReadOnly Property FormNote1 As New DynamicsDictionary.FormNote1Form
            Public ReadOnly Property FormNote2 As New DynamicsDictionary.FormNote2Form
            Public ReadOnly Property FormNote3 As New DynamicsDictionary.FormNote3Form
            Public ReadOnly Property FormNote4 As New DynamicsDictionary.FormNote4Form
            Public ReadOnly Property FormNote5 As New DynamicsDictionary.FormNote5Form
            Public ReadOnly Property GlAccountMaintenance As New DynamicsDictionary.GlAccountMaintenanceForm
            Public ReadOnly Property GlAccountSummaryHistory As New DynamicsDictionary.GlAccountSummaryHistoryForm
            Public ReadOnly Property GlBatchEntry As New DynamicsDictionary.GlBatchEntryForm
            Public ReadOnly Property GlBudgetReports As New DynamicsDictionary.GlBudgetReportsForm
            Public ReadOnly Property GlBusinessFormEntry As New DynamicsDictionary.GlBusinessFormEntryForm
            Public ReadOnly Property GlBusinessFormSetup As New DynamicsDictionary.GlBusinessFormSetupForm
            Public ReadOnly Property GlChartOfAccountsReport As New DynamicsDictionary.GlChartOfAccountsReportForm
            Public ReadOnly Property GlCopyMoveAccounts As New DynamicsDictionary.GlCopyMoveAccountsForm
            Public ReadOnly Property GlFixedAllocationMaintenance As New DynamicsDictionary.GlFixedAllocationMaintenanceForm
            Public ReadOnly Property GlJournalEntryInquiry As New DynamicsDictionary.GlJournalEntryInquiryForm
            Public ReadOnly Property GlSegmentMaintenance As New DynamicsDictionary.GlSegmentMaintenanceForm
            Public ReadOnly Property GlSeriesPost As New DynamicsDictionary.GlSeriesPostForm
            Public ReadOnly Property GlTransactionEntry As New DynamicsDictionary.GlTransactionEntryForm
            Public ReadOnly Property GlTrialBalanceReport As New DynamicsDictionary.GlTrialBalanceReportForm
            Public ReadOnly Property GlUnitAccountMaintenance As New DynamicsDictionary.GlUnitAccountMaintenanceForm
            Public ReadOnly Property GlVariableAllocationMaintenance As New DynamicsDictionary.GlVariableAllocationMaintenanceForm
            Public ReadOnly Property GlZoomHistoryTransaction As New DynamicsDictionary.GlZoomHistoryTransactionForm
            Public ReadOnly Property IV_Transfer_Entry As New DynamicsDictionary.IV_Transfer_EntryForm
            Public ReadOnly Property IvBatchEntry As New DynamicsDictionary.IvBatchEntryForm
            Public ReadOnly Property IvBinQuantityEntry As New DynamicsDictionary.IvBinQuantityEntryForm
            Public ReadOnly Property IvBinToBinTransferEntry As New DynamicsDictionary.IvBinToBinTransferEntryForm
            Public ReadOnly Property IvBinToBinTransferInquiry As New DynamicsDictionary.IvBinToBinTransferInquiryForm
            Public ReadOnly Property IvClassMaintenance As New DynamicsDictionary.IvClassMaintenanceForm
            Public ReadOnly Property IvDocumentLookup As New DynamicsDictionary.IvDocumentLookupForm
            Public ReadOnly Property IvItemCurrMnt As New DynamicsDictionary.IvItemCurrMntForm
            Public ReadOnly Property IvItemHistory As New DynamicsDictionary.IvItemHistoryForm
            Public ReadOnly Property IvItemInquiry As New DynamicsDictionary.IvItemInquiryForm
            Public ReadOnly Property IvItemKits As New DynamicsDictionary.IvItemKitsForm
            Public ReadOnly Property IvItemMaintenance As New DynamicsDictionary.IvItemMaintenanceForm
            Public ReadOnly Property IvItemPriceListMnt As New DynamicsDictionary.IvItemPriceListMntForm
            Public ReadOnly Property IvItemPurchMnt As New DynamicsDictionary.IvItemPurchMntForm
            Public ReadOnly Property IvItemQtysLocs As New DynamicsDictionary.IvItemQtysLocsForm
            Public ReadOnly Property IvItemReports As New DynamicsDictionary.IvItemReportsForm
            Public ReadOnly Property IvItemStandardCostChange As New DynamicsDictionary.IvItemStandardCostChangeForm
            Public ReadOnly Property IvItemVendors As New DynamicsDictionary.IvItemVendorsForm
            Public ReadOnly Property IvLandedCostGroupMnt As New DynamicsDictionary.IvLandedCostGroupMntForm
            Public ReadOnly Property IvLandedCostMnt As New DynamicsDictionary.IvLandedCostMntForm
            Public ReadOnly Property IvLocationSetup As New DynamicsDictionary.IvLocationSetupForm
            Public ReadOnly Property IvLotNumberInquiry As New DynamicsDictionary.IvLotNumberInquiryForm
            Public ReadOnly Property IvPlanners As New DynamicsDictionary.IvPlannersForm
            Public ReadOnly Property IvPoGenItemRpt As New DynamicsDictionary.IvPoGenItemRptForm
            Public ReadOnly Property IvReconcile As New DynamicsDictionary.IvReconcileForm
            Public ReadOnly Property IvRpItemSiteMnt As New DynamicsDictionary.IvRpItemSiteMntForm
            Public ReadOnly Property IvRpSiteDefaultsMnt As New DynamicsDictionary.IvRpSiteDefaultsMntForm
            Public ReadOnly Property IvSerialNumberInquiry As New DynamicsDictionary.IvSerialNumberInquiryForm
            Public ReadOnly Property IvSeriesPost As New DynamicsDictionary.IvSeriesPostForm
            Public ReadOnly Property IvSiteBinMnt As New DynamicsDictionary.IvSiteBinMntForm
            Public ReadOnly Property IvStockCountCycleAssignment As New DynamicsDictionary.IvStockCountCycleAssignmentForm
            Public ReadOnly Property IvStockCountEntry As New DynamicsDictionary.IvStockCountEntryForm
            Public ReadOnly Property IvStockCountScheduleMnt As New DynamicsDictionary.IvStockCountScheduleMntForm
            Public ReadOnly Property IvTransactionEntry As New DynamicsDictionary.IvTransactionEntryForm
            Public ReadOnly Property IvTransactionInquiry As New DynamicsDictionary.IvTransactionInquiryForm
            Public ReadOnly Property IvTransferEntry As New DynamicsDictionary.IvTransferEntryForm
            Public ReadOnly Property IvcInvoiceEntry As New DynamicsDictionary.IvcInvoiceEntryForm
            Public ReadOnly Property LkLinkGroupLookup As New DynamicsDictionary.LkLinkGroupLookupForm
            Public ReadOnly Property Login As New DynamicsDictionary.LoginForm
            Public ReadOnly Property MainMenu As New DynamicsDictionary.MainMenuForm
            Public ReadOnly Property McAccountHistory As New DynamicsDictionary.McAccountHistoryForm
            Public ReadOnly Property McAccountMaintenance As New DynamicsDictionary.McAccountMaintenanceForm
            Public ReadOnly Property McExchangeRateEntry As New DynamicsDictionary.McExchangeRateEntryForm
            Public ReadOnly Property McMassAccountUpdate As New DynamicsDictionary.McMassAccountUpdateForm
            Public ReadOnly Property NumberAndDateLookup As New DynamicsDictionary.NumberAndDateLookupForm
            Public ReadOnly Property PaCustomerVendorMaintenance As New DynamicsDictionary.PaCustomerVendorMaintenanceForm
            Public ReadOnly Property PalbEntry As New DynamicsDictionary.PalbEntryForm
            Public ReadOnly Property PalbMaintenance As New DynamicsDictionary.PalbMaintenanceForm
            Public ReadOnly Property Pm1099Detail As New DynamicsDictionary.Pm1099DetailForm
            Public ReadOnly Property PmAddressEftMaint As New DynamicsDictionary.PmAddressEftMaintForm
            Public ReadOnly Property PmBatchEntry As New DynamicsDictionary.PmBatchEntryForm
            Public ReadOnly Property PmDistributionZoom As New DynamicsDictionary.PmDistributionZoomForm
            Public ReadOnly Property PmEditCheckBatch As New DynamicsDictionary.PmEditCheckBatchForm
            Public ReadOnly Property PmManualPayments As New DynamicsDictionary.PmManualPaymentsForm
            Public ReadOnly Property PmManualPaymentsZoom As New DynamicsDictionary.PmManualPaymentsZoomForm
            Public ReadOnly Property PmPaymentEdit As New DynamicsDictionary.PmPaymentEditForm
            Public ReadOnly Property PmSeriesPost As New DynamicsDictionary.PmSeriesPostForm
            Public ReadOnly Property PmTransactionEntry As New DynamicsDictionary.PmTransactionEntryForm
            Public ReadOnly Property PmTransactionEntryDistribution As New DynamicsDictionary.PmTransactionEntryDistributionForm
            Public ReadOnly Property PmTransactionEntryZoom As New DynamicsDictionary.PmTransactionEntryZoomForm
            Public ReadOnly Property PmVendorAddress As New DynamicsDictionary.PmVendorAddressForm
            Public ReadOnly Property PmVendorInquiry As New DynamicsDictionary.PmVendorInquiryForm
            Public ReadOnly Property PmVendorMaintenance As New DynamicsDictionary.PmVendorMaintenanceForm
            Public ReadOnly Property PmVoidPayments As New DynamicsDictionary.PmVoidPaymentsForm
            Public ReadOnly Property PmVoidVouchers As New DynamicsDictionary.PmVoidVouchersForm
            Public ReadOnly Property PopBatchEntry As New DynamicsDictionary.PopBatchEntryForm
            Public ReadOnly Property PopDistributionEntry As New DynamicsDictionary.PopDistributionEntryForm
            Public ReadOnly Property PopDocumentLookup As New DynamicsDictionary.PopDocumentLookupForm
            Public ReadOnly Property PopInquiryDistribution As New DynamicsDictionary.PopInquiryDistributionForm
            Public ReadOnly Property PopInquiryInvoiceEntry As New DynamicsDictionary.PopInquiryInvoiceEntryForm
            Public ReadOnly Property PopInquiryPoEntry As New DynamicsDictionary.PopInquiryPoEntryForm
            Public ReadOnly Property PopInquiryPoItemDetail As New DynamicsDictionary.PopInquiryPoItemDetailForm
            Public ReadOnly Property PopInquiryRecItemDetail As New DynamicsDictionary.PopInquiryRecItemDetailForm
            Public ReadOnly Property PopInquiryReceivingsEntry As New DynamicsDictionary.PopInquiryReceivingsEntryForm
            Public ReadOnly Property PopInquirySerialLot As New DynamicsDictionary.PopInquirySerialLotForm
            Public ReadOnly Property PopInvoiceEntry As New DynamicsDictionary.PopInvoiceEntryForm
            Public ReadOnly Property PopLotEntry As New DynamicsDictionary.PopLotEntryForm
            Public ReadOnly Property PopPoEntry As New DynamicsDictionary.PopPoEntryForm
            Public ReadOnly Property PopPoItemDetailEntry As New DynamicsDictionary.PopPoItemDetailEntryForm
            Public ReadOnly Property PopPoItemLookup As New DynamicsDictionary.PopPoItemLookupForm
            Public ReadOnly Property PopPoLine As New DynamicsDictionary.PopPoLineForm
            Public ReadOnly Property PopReceiptLookup As New DynamicsDictionary.PopReceiptLookupForm
            Public ReadOnly Property PopReceivingsEntry As New DynamicsDictionary.PopReceivingsEntryForm
            Public ReadOnly Property PopRequisitionEntry As New DynamicsDictionary.PopRequisitionEntryForm
            Public ReadOnly Property PopRequisitionInquiryZoom As New DynamicsDictionary.PopRequisitionInquiryZoomForm
            Public ReadOnly Property PopSerialEntry As New DynamicsDictionary.PopSerialEntryForm
            Public ReadOnly Property PorReturnsEntry As New DynamicsDictionary.PorReturnsEntryForm
            Public ReadOnly Property RmAddressEftMaint As New DynamicsDictionary.RmAddressEftMaintForm
            Public ReadOnly Property RmBatchEntry As New DynamicsDictionary.RmBatchEntryForm
            Public ReadOnly Property RmCashApply As New DynamicsDictionary.RmCashApplyForm
            Public ReadOnly Property RmCashReceipts As New DynamicsDictionary.RmCashReceiptsForm
            Public ReadOnly Property RmCustomerAddress As New DynamicsDictionary.RmCustomerAddressForm
            Public ReadOnly Property RmCustomerInquiry As New DynamicsDictionary.RmCustomerInquiryForm
            Public ReadOnly Property RmCustomerMaintenance As New DynamicsDictionary.RmCustomerMaintenanceForm
            Public ReadOnly Property RmNationalAccountsLookup As New DynamicsDictionary.RmNationalAccountsLookupForm
            Public ReadOnly Property RmSalesEntry As New DynamicsDictionary.RmSalesEntryForm
            Public ReadOnly Property RmSalesInquiry As New DynamicsDictionary.RmSalesInquiryForm
            Public ReadOnly Property RmSalesTerritory As New DynamicsDictionary.RmSalesTerritoryForm
            Public ReadOnly Property RmSalesperson As New DynamicsDictionary.RmSalespersonForm
            Public ReadOnly Property RmSeriesPost As New DynamicsDictionary.RmSeriesPostForm
            Public ReadOnly Property SalesDocLookup As New DynamicsDictionary.SalesDocLookupForm
            Public ReadOnly Property Sop50040MultiCurrencyAmounts As New DynamicsDictionary.Sop50040MultiCurrencyAmountsForm
            Public ReadOnly Property SopAddressEntry As New DynamicsDictionary.SopAddressEntryForm
            Public ReadOnly Property SopAllocateFulfillOptions As New DynamicsDictionary.SopAllocateFulfillOptionsForm
            Public ReadOnly Property SopBatchEntry As New DynamicsDictionary.SopBatchEntryForm
            Public ReadOnly Property SopBoAllocation As New DynamicsDictionary.SopBoAllocationForm
            Public ReadOnly Property SopCommentEntry As New DynamicsDictionary.SopCommentEntryForm
            Public ReadOnly Property SopCustomerDetailEntry As New DynamicsDictionary.SopCustomerDetailEntryForm
            Public ReadOnly Property SopCustomerItemMnt As New DynamicsDictionary.SopCustomerItemMntForm
            Public ReadOnly Property SopDateEntry As New DynamicsDictionary.SopDateEntryForm
            Public ReadOnly Property SopDocAttachFiles As New DynamicsDictionary.SopDocAttachFilesForm
            Public ReadOnly Property SopDocumentDetailEntry As New DynamicsDictionary.SopDocumentDetailEntryForm
            Public ReadOnly Property SopDocumentLookup As New DynamicsDictionary.SopDocumentLookupForm
            Public ReadOnly Property SopEDocumentMaintenance As New DynamicsDictionary.SopEDocumentMaintenanceForm
            Public ReadOnly Property SopEditDocuments As New DynamicsDictionary.SopEditDocumentsForm
            Public ReadOnly Property SopEmailDetailEntry As New DynamicsDictionary.SopEmailDetailEntryForm
            Public ReadOnly Property SopEntry As New DynamicsDictionary.SopEntryForm
            Public ReadOnly Property SopInquiry As New DynamicsDictionary.SopInquiryForm
            Public ReadOnly Property SopInstructionIdProcessing As New DynamicsDictionary.SopInstructionIdProcessingForm
            Public ReadOnly Property SopItemDetail As New DynamicsDictionary.SopItemDetailForm
            Public ReadOnly Property SopLineItemDistributionEntry As New DynamicsDictionary.SopLineItemDistributionEntryForm
            Public ReadOnly Property SopLineItemTaxEntry As New DynamicsDictionary.SopLineItemTaxEntryForm
            Public ReadOnly Property SopLotEntry As New DynamicsDictionary.SopLotEntryForm
            Public ReadOnly Property SopMarkdownEntry As New DynamicsDictionary.SopMarkdownEntryForm
            Public ReadOnly Property SopOverrideItemPrintOption As New DynamicsDictionary.SopOverrideItemPrintOptionForm
            Public ReadOnly Property SopPaymentEntry As New DynamicsDictionary.SopPaymentEntryForm
            Public ReadOnly Property SopPickingInstructionMnt As New DynamicsDictionary.SopPickingInstructionMntForm
            Public ReadOnly Property SopPriceSheetMaintenance As New DynamicsDictionary.SopPriceSheetMaintenanceForm
            Public ReadOnly Property SopPrintSalesDocuments As New DynamicsDictionary.SopPrintSalesDocumentsForm
            Public ReadOnly Property SopProcessHoldsEntry As New DynamicsDictionary.SopProcessHoldsEntryForm
            Public ReadOnly Property SopProspectLookup As New DynamicsDictionary.SopProspectLookupForm
            Public ReadOnly Property SopProspectMaintenance As New DynamicsDictionary.SopProspectMaintenanceForm
            Public ReadOnly Property SopQuickInvoiceEntry As New DynamicsDictionary.SopQuickInvoiceEntryForm
            Public ReadOnly Property SopSalesDocumentLookup As New DynamicsDictionary.SopSalesDocumentLookupForm
            Public ReadOnly Property SopSerialEntry As New DynamicsDictionary.SopSerialEntryForm
            Public ReadOnly Property SopSummaryTaxEntry As New DynamicsDictionary.SopSummaryTaxEntryForm
            Public ReadOnly Property SopTaxScheduleEntry As New DynamicsDictionary.SopTaxScheduleEntryForm
            Public ReadOnly Property SopTradeDiscountEntry As New DynamicsDictionary.SopTradeDiscountEntryForm
            Public ReadOnly Property SopUserDefinedFieldEntry As New DynamicsDictionary.SopUserDefinedFieldEntryForm
            Public ReadOnly Property SwitchCompany As New DynamicsDictionary.SwitchCompanyForm
            Public ReadOnly Property SyCompanyOptions As New DynamicsDictionary.SyCompanyOptionsForm
            Public ReadOnly Property SyErrorMessage As New DynamicsDictionary.SyErrorMessageForm
            Public ReadOnly Property SyPaymentTerms As New DynamicsDictionary.SyPaymentTermsForm
            Public ReadOnly Property SyVisualStudioHelper As New DynamicsDictionary.SyVisualStudioHelperForm
            Public ReadOnly Property TransactionEntry As New DynamicsDictionary.TransactionEntryForm
            Public ReadOnly Property TransactionLookup As New DynamicsDictionary.TransactionLookupForm
            Public ReadOnly Property UprEmpAddr As New DynamicsDictionary.UprEmpAddrForm
            Public ReadOnly Property UprEmployeeMnt As New DynamicsDictionary.UprEmployeeMntForm
            Public ReadOnly Property UprEmployeeMntBenefit As New DynamicsDictionary.UprEmployeeMntBenefitForm
            Public ReadOnly Property UprEmployeeMntDeduction As New DynamicsDictionary.UprEmployeeMntDeductionForm
            Public ReadOnly Property UprEmployeeMntPayType As New DynamicsDictionary.UprEmployeeMntPayTypeForm
            Public ReadOnly Property UprInquiryEmployee As New DynamicsDictionary.UprInquiryEmployeeForm
            Public ReadOnly Property UprTrxStandardEntry As New DynamicsDictionary.UprTrxStandardEntryForm
            Public ReadOnly Property UserDateMaintenance As New DynamicsDictionary.UserDateMaintenanceForm
            Public ReadOnly Property VendorLookup As New DynamicsDictionary.VendorLookupForm
            Public ReadOnly Property XFieldInformation As New DynamicsDictionary.XFieldInformationForm
            Public ReadOnly Property XTableInformation As New DynamicsDictionary.XTableInformationForm
        End Class
        Partial Public NotInheritable Class Globals
            Public Shared ReadOnly Property AccountSegmentSeperator As New HostGlobal(Of String)("AccountSegmentSeperator", "AccountSegmentSeperator")
            Public Shared ReadOnly Property CompanyId As New HostGlobal(Of Short)("CompanyId", "CompanyId")
            Public Shared ReadOnly Property CompanyName As New HostGlobal(Of String)("CompanyName", "CompanyName")
            Public Shared ReadOnly Property FunctionalCurrency As New HostGlobal(Of String)("FunctionalCurrency", "FunctionalCurrency")
            Public Shared ReadOnly Property IntercompanyId As New HostGlobal(Of String)("IntercompanyId", "IntercompanyId")
            Public Shared ReadOnly Property LanguageId As New HostGlobal(Of Short)("LanguageId", "LanguageId")
            Public Shared ReadOnly Property LoginDate As New HostGlobal(Of DateTime)("LoginDate", "LoginDate")
            Public Shared ReadOnly Property LoginTime As New HostGlobal(Of String)("LoginTime", "LoginTime")
            Public Shared ReadOnly Property MaxNumberUserInSystem As New HostArrayGlobal(Of Short)("MaxNumberUserInSystem", "MaxNumberUserInSystem")
            Public Shared ReadOnly Property NumberOfSegments As New HostGlobal(Of Short)("NumberOfSegments", "NumberOfSegments")
            Public Shared ReadOnly Property PowerUser As New HostGlobal(Of Boolean)("PowerUser", "PowerUser")
            Public Shared ReadOnly Property SiteName As New HostGlobal(Of String)("SiteName", "SiteName")
            Public Shared ReadOnly Property SqlDataSourceName As New HostGlobal(Of String)("SqlDataSourceName", "SqlServer")
            Public Shared ReadOnly Property SqlDboUser As New HostGlobal(Of Boolean)("SqlDboUser", "SqlDboUser")
            Public Shared ReadOnly Property SqlPassword As New HostGlobal(Of String)("SqlPassword", "SqlPassword")
            Public Shared ReadOnly Property SqlSaUser As New HostGlobal(Of Boolean)("SqlSaUser", "SqlSaUser")
            Public Shared ReadOnly Property SqlServer As New HostGlobal(Of String)("SqlServer", "SqlServer")
            Public Shared ReadOnly Property SqlSessionId As New HostGlobal(Of Integer)("SqlSessionId", "SqlSessionId")
            Public Shared ReadOnly Property UserDate As New HostGlobal(Of DateTime)("UserDate", "UserDate")
            Public Shared ReadOnly Property UserId As New HostGlobal(Of String)("UserId", "UserId")
            Public Shared ReadOnly Property UserName As New HostGlobal(Of String)("UserName", "UserName")
        End Class
        Public Shared ReadOnly Property Procedures As New DynamicsProcedures
        Partial Public Class DynamicsProcedures
            Public ReadOnly Property AddRecordDeletedRecord As New DynamicsDictionary.AddRecordDeletedRecordProcedure
            Public ReadOnly Property IvDeleteDocument As New DynamicsDictionary.IvDeleteDocumentProcedure
            Public ReadOnly Property IvDeleteLineItem As New DynamicsDictionary.IvDeleteLineItemProcedure
            Public ReadOnly Property IvcDeleteLine As New DynamicsDictionary.IvcDeleteLineProcedure
            Public ReadOnly Property PmTransactionEntryDelete As New DynamicsDictionary.PmTransactionEntryDeleteProcedure
            Public ReadOnly Property SopDeleteDocument As New DynamicsDictionary.SopDeleteDocumentProcedure
            Public ReadOnly Property SopDeleteLine As New DynamicsDictionary.SopDeleteLineProcedure
        End Class
        Public Shared ReadOnly Property Tables As New DynamicsTables
        Partial Public Class DynamicsTables
            Public ReadOnly Property GlAccountMstr As New DynamicsDictionary.GlAccountMstrTable
            Public ReadOnly Property GlTrxLineWork As New DynamicsDictionary.GlTrxLineWorkTable
            Public ReadOnly Property IvExtPricingPriceSheetWork As New DynamicsDictionary.IvExtPricingPriceSheetWorkTable
            Public ReadOnly Property PmDistributionWorkOpen As New DynamicsDictionary.PmDistributionWorkOpenTable
            Public ReadOnly Property SyUserObjectStore As New DynamicsDictionary.SyUserObjectStoreTable
        End Class
    End Class

    Partial Public NotInheritable Class FieldService
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New FieldServiceForms
        Partial Public Class FieldServiceForms
            Public ReadOnly Property SvcContractMaintenance As New FieldServiceDictionary.SvcContractMaintenanceForm
            Public ReadOnly Property SvcRmaUpdate As New FieldServiceDictionary.SvcRmaUpdateForm
            Public ReadOnly Property SvcRtvClose As New FieldServiceDictionary.SvcRtvCloseForm
            Public ReadOnly Property SvcRtvMaintenance As New FieldServiceDictionary.SvcRtvMaintenanceForm
            Public ReadOnly Property SvcRtvReceiving As New FieldServiceDictionary.SvcRtvReceivingForm
            Public ReadOnly Property SvcRtvShippingMultiUser As New FieldServiceDictionary.SvcRtvShippingMultiUserForm
            Public ReadOnly Property SvcSerialMaintenance As New FieldServiceDictionary.SvcSerialMaintenanceForm
            Public ReadOnly Property SvcServiceEntry As New FieldServiceDictionary.SvcServiceEntryForm
            Public ReadOnly Property SvcTransferEntry As New FieldServiceDictionary.SvcTransferEntryForm
        End Class
    End Class

    Partial Public NotInheritable Class FixedAssets
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New FixedAssetsForms
        Partial Public Class FixedAssetsForms
            Public ReadOnly Property FaBookMaintenance As New FixedAssetsDictionary.FaBookMaintenanceForm
            Public ReadOnly Property FaGeneralLookup As New FixedAssetsDictionary.FaGeneralLookupForm
            Public ReadOnly Property FaGeneralMaintenance As New FixedAssetsDictionary.FaGeneralMaintenanceForm
        End Class
    End Class

    Partial Public NotInheritable Class HumanResources
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New HumanResourcesForms
        Partial Public Class HumanResourcesForms
            Public ReadOnly Property HrApplicant As New HumanResourcesDictionary.HrApplicantForm
            Public ReadOnly Property HrApplicantCosts As New HumanResourcesDictionary.HrApplicantCostsForm
            Public ReadOnly Property HrApplicantEducation As New HumanResourcesDictionary.HrApplicantEducationForm
            Public ReadOnly Property HrApplicantHire As New HumanResourcesDictionary.HrApplicantHireForm
            Public ReadOnly Property HrApplicantInterviewAreas As New HumanResourcesDictionary.HrApplicantInterviewAreasForm
            Public ReadOnly Property HrApplicantOffer As New HumanResourcesDictionary.HrApplicantOfferForm
            Public ReadOnly Property HrDisciplineV2 As New HumanResourcesDictionary.HrDisciplineV2Form
            Public ReadOnly Property TaEmployeeMntPayType As New HumanResourcesDictionary.TaEmployeeMntPayTypeForm
            Public ReadOnly Property TaTransactionEntry As New HumanResourcesDictionary.TaTransactionEntryForm
        End Class
    End Class

    Partial Public NotInheritable Class Manufacturing
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New ManufacturingForms
        Partial Public Class ManufacturingForms
            Public ReadOnly Property GraphicalBomEdit As New ManufacturingDictionary.GraphicalBomEditForm
            Public ReadOnly Property GraphicalBomView As New ManufacturingDictionary.GraphicalBomViewForm
            Public ReadOnly Property MopComponentTrxEntry As New ManufacturingDictionary.MopComponentTrxEntryForm
            Public ReadOnly Property MopReceiptEntry As New ManufacturingDictionary.MopReceiptEntryForm
            Public ReadOnly Property MopRequirements As New ManufacturingDictionary.MopRequirementsForm
            Public ReadOnly Property MrpItem As New ManufacturingDictionary.MrpItemForm
            Public ReadOnly Property MrpWorkBench As New ManufacturingDictionary.MrpWorkBenchForm
            Public ReadOnly Property WoEntry As New ManufacturingDictionary.WoEntryForm
        End Class
    End Class

    Partial Public NotInheritable Class ProjectAccounting
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New ProjectAccountingForms
        Partial Public Class ProjectAccountingForms
            Public ReadOnly Property PaContractMaintenance As New ProjectAccountingDictionary.PaContractMaintenanceForm
            Public ReadOnly Property PaEmployeeExpenseEntry As New ProjectAccountingDictionary.PaEmployeeExpenseEntryForm
            Public ReadOnly Property PaInventoryTransferEntry As New ProjectAccountingDictionary.PaInventoryTransferEntryForm
            Public ReadOnly Property PaMiscellaneousLogEntry As New ProjectAccountingDictionary.PaMiscellaneousLogEntryForm
            Public ReadOnly Property PaProjectMaintenance As New ProjectAccountingDictionary.PaProjectMaintenanceForm
            Public ReadOnly Property PaTimesheetEntry As New ProjectAccountingDictionary.PaTimesheetEntryForm
            Public ReadOnly Property PmVendorMaintenance As New ProjectAccountingDictionary.PmVendorMaintenanceForm
            Public ReadOnly Property PmVoidPayments As New ProjectAccountingDictionary.PmVoidPaymentsForm
            Public ReadOnly Property PmVoidVouchers As New ProjectAccountingDictionary.PmVoidVouchersForm
            Public ReadOnly Property PopBatchEntry As New ProjectAccountingDictionary.PopBatchEntryForm
            Public ReadOnly Property PopInquiryInvoiceEntry As New ProjectAccountingDictionary.PopInquiryInvoiceEntryForm
            Public ReadOnly Property PopInquiryPoEntry As New ProjectAccountingDictionary.PopInquiryPoEntryForm
            Public ReadOnly Property PopInquiryPoItemDetail As New ProjectAccountingDictionary.PopInquiryPoItemDetailForm
            Public ReadOnly Property PopInquiryRecItemDetail As New ProjectAccountingDictionary.PopInquiryRecItemDetailForm
            Public ReadOnly Property PopInquiryReceivingsEntry As New ProjectAccountingDictionary.PopInquiryReceivingsEntryForm
            Public ReadOnly Property PopInvoiceEntry As New ProjectAccountingDictionary.PopInvoiceEntryForm
            Public ReadOnly Property PopPoEntry As New ProjectAccountingDictionary.PopPoEntryForm
            Public ReadOnly Property PopPoItemDetailEntry As New ProjectAccountingDictionary.PopPoItemDetailEntryForm
            Public ReadOnly Property PopReceivingsEntry As New ProjectAccountingDictionary.PopReceivingsEntryForm
            Public ReadOnly Property PorReturnsEntry As New ProjectAccountingDictionary.PorReturnsEntryForm
            Public ReadOnly Property RmBatchEntry As New ProjectAccountingDictionary.RmBatchEntryForm
            Public ReadOnly Property RmCashApply As New ProjectAccountingDictionary.RmCashApplyForm
            Public ReadOnly Property RmCashReceipts As New ProjectAccountingDictionary.RmCashReceiptsForm
            Public ReadOnly Property RmCustomerMaintenance As New ProjectAccountingDictionary.RmCustomerMaintenanceForm
            Public ReadOnly Property RmSalesEntry As New ProjectAccountingDictionary.RmSalesEntryForm
            Public ReadOnly Property UprEmployeeMnt As New ProjectAccountingDictionary.UprEmployeeMntForm
        End Class
    End Class

    Partial Public NotInheritable Class RevenueExpenseDeferrals
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New RevenueExpenseDeferralsForms
        Partial Public Class RevenueExpenseDeferralsForms
            Public ReadOnly Property PpGlPrePaymentEntry As New RevenueExpenseDeferralsDictionary.PpGlPrePaymentEntryForm
        End Class
    End Class

    Partial Public NotInheritable Class SmartList
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New SmartListForms
        Partial Public Class SmartListForms
            Public ReadOnly Property AccountLookup As New SmartListDictionary.AccountLookupForm
            Public ReadOnly Property AsiExplorer As New SmartListDictionary.AsiExplorerForm
            Public ReadOnly Property CustomerClassLookup As New SmartListDictionary.CustomerClassLookupForm
            Public ReadOnly Property CustomerLookup As New SmartListDictionary.CustomerLookupForm
            Public ReadOnly Property EmployeeClassLookup As New SmartListDictionary.EmployeeClassLookupForm
            Public ReadOnly Property IvDocumentLookup As New SmartListDictionary.IvDocumentLookupForm
            Public ReadOnly Property IvItemClassLookup As New SmartListDictionary.IvItemClassLookupForm
            Public ReadOnly Property IvItemNumberLookup As New SmartListDictionary.IvItemNumberLookupForm
            Public ReadOnly Property IvLocationLookup As New SmartListDictionary.IvLocationLookupForm
            Public ReadOnly Property SopProspectLookup As New SmartListDictionary.SopProspectLookupForm
            Public ReadOnly Property VendorClassLookup As New SmartListDictionary.VendorClassLookupForm
            Public ReadOnly Property VendorLookup As New SmartListDictionary.VendorLookupForm
            Public ReadOnly Property VoucherLookup As New SmartListDictionary.VoucherLookupForm
        End Class
    End Class

    Partial Public NotInheritable Class VelveTiaCollections
        Private Sub New()
        End Sub
        Public Shared ReadOnly Property Forms As New VelveTiaCollectionsForms
        Partial Public Class VelveTiaCollectionsForms
            Public ReadOnly Property CnCustomerNotes As New VelveTiaCollectionsDictionary.CnCustomerNotesForm
        End Class
    End Class

End Namespace
