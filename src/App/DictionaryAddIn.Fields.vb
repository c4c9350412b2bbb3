Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class DictionaryAddIn

    ' The members below are read and set by name across the App and daltaDex files and were declared in
    ' no part of this class. Each takes the type its callers show (a host form from its Forms
    ' assignment, an extension window, a flag, a text, a menu handler); where the callers show none, it
    ' is left without an As clause, as DictionaryAddIn.StaticFields.vb does for its late-bound window fields.
    Friend Shared AccountDistributionsElastic As daltaDex.frmElastic
    Friend Shared AccountDistributionsForm
    Friend Shared AccountElasticForm
    Friend Shared AccountForm
    Friend Shared AccountGridForm As daltaDex.frmElastic
    Friend Shared AccountIqDefinition
    Friend Shared AccountIqForm
    Friend Shared AccountIqSetupKey
    Friend Shared AccountLineElasticForm
    Friend Shared AccountLineWindow
    Friend Shared AccountLookupForm
    Friend Shared AccountMaintenanceWindow
    Friend Shared AccountScrollElastic As daltaDex.frmElastic
    Friend Shared AccountScrollForm
    Friend Shared AccountScrollWindow
    Friend Shared AccountSetupDefinition
    Friend Shared AccountSetupForm
    Friend Shared AccountSetupKey
    Friend Shared AccountSetupWindow
    Friend Shared AccountsWindow
    Friend Shared AccountWindow
    Friend Shared ActiveEntryForm
    Friend Shared ActiveWindow
    Friend Shared ActiveWindowName As String
    Friend Shared AddInForm01
    Friend Shared AddInForm02
    Friend Shared AddInForm03
    Friend Shared AddInForm04
    Friend Shared AddInForm05
    Friend Shared AddInForm06
    Friend Shared AddInForm07
    Friend Shared AddInForm08
    Friend Shared AddInForm09
    Friend Shared AddInForm10
    Friend Shared AddInForm11
    Friend Shared AddInForm12
    Friend Shared AddInForm13
    Friend Shared AddInForm14
    Friend Shared AddInForm15
    Friend Shared AddInForm16
    Friend Shared AddInForm17
    Friend Shared AddInForm18
    Friend Shared AddInForm19
    Friend Shared AddInForm20
    Friend Shared AddInForm21
    Friend Shared AddInForm22
    Friend Shared AddInForm23
    Friend Shared AddInForm24
    Friend Shared AddInForm25
    Friend Shared AddInForm26
    Friend Shared AddInForm27
    Friend Shared AddInForm28
    Friend Shared AddInForm29
    Friend Shared AddInForm30
    Friend Shared AddInForm31
    Friend Shared AddInForm32
    Friend Shared AddInForm33
    Friend Shared AddInForm34
    Friend Shared AddInForm35
    Friend Shared AddInForm36
    Friend Shared AddInForm37
    Friend Shared AddInForm38
    Friend Shared AddInForm39
    Friend Shared AddInForm40
    Friend Shared AddInForm41
    Friend Shared AddInForm42
    Friend Shared AddInForm43
    Friend Shared AddInForm44
    Friend Shared AddInForm45
    Friend Shared AddInForm46
    Friend Shared AddInForm47
    Friend Shared AddInForm48
    Friend Shared AddInForm49
    Friend Shared AddInForm50
    Friend Shared AddInForm51
    Friend Shared AddInForm52
    Friend Shared AddInForm53
    Friend Shared AddInForm54
    Friend Shared AddInForm55
    Friend Shared AddInForm56
    Friend Shared AddInForm57
    Friend Shared AddInForm58
    Friend Shared AddInForm59
    Friend Shared AddInForm60
    Friend Shared AddInForm61
    Friend Shared AddInForm62
    Friend Shared AddInForm63
    Friend Shared AddInForm64
    Friend Shared AddInForm65
    Friend Shared AddInForm66
    Friend Shared AddInForm67
    Friend Shared AddInForm68
    Friend Shared AddInForm69
    Friend Shared AddInForm70
    Friend Shared AddInForm71
    Friend Shared AddInForm72
    Friend Shared AddInForm73
    Friend Shared AddInForm74
    Friend Shared AddInForm75
    Friend Shared AddInForm76
    Friend Shared AddInForm77
    Friend Shared AddInForm78
    Friend Shared AddInForm79
    Friend Shared AddInForm80
    Friend Shared AddInForm81
    Friend Shared AddInForm82
    Friend Shared AddInForm83
    Friend Shared AddInForm84
    Friend Shared AddInForm85
    Friend Shared AddInForm86
    Friend Shared AddInForm87
    Friend Shared AddInForm88
    Friend Shared AddInForm89
    Friend Shared AddInForm90
    Friend Shared AddInForm91
    Friend Shared AddInForm92
    Friend Shared AddInForm93
    Friend Shared AddInForm94
    Friend Shared AddInForm95
    Friend Shared AddInForm96
    Friend Shared AddInForm97
    Friend Shared AddressElastic As daltaDex.frmElastic
    Friend Shared AddressElasticForm
    Friend Shared AddressForm
    Friend Shared AddressMaintenanceWindow
    Friend Shared AddressMasterWindow
    Friend Shared AddressWindow
    Friend Shared AdhocVendorTable
    Friend Shared AdjustmentsSetupDefinition
    Friend Shared AdjustmentsSetupForm
    Friend Shared AllocateSetupDefinition
    Friend Shared AllocateSetupForm
    Friend Shared AllocateSetupKey
    Friend Shared AllowTopMost As Boolean
    Friend Shared AlternateItemWindow
    Friend Shared AlternateWindowName
    Friend Shared AnalysisDimensionsElastic As daltaDex.frmElastic
    Friend Shared AnalysisDimensionsForm
    Friend Shared RmCustomerAddressPromptConfirmed As Boolean
    Friend Shared RmSalespersonPromptConfirmed As Boolean
    Friend Shared RmSalesTerritoryPromptConfirmed As Boolean
    Friend Shared RmSalesEntryPromptConfirmed As Boolean
    Friend Shared PmVendorMaintenancePromptConfirmed As Boolean
    Friend Shared PmVendorInquiryPromptConfirmed As Boolean
    Friend Shared PmVendorAddressPromptConfirmed As Boolean
    Friend Shared PmTransactionEntryPromptConfirmed As Boolean
    Friend Shared PopReceivingsEntryPromptConfirmed As Boolean
    Friend Shared IvItemMaintenancePromptConfirmed As Boolean
    Friend Shared IvItemInquiryPromptConfirmed As Boolean
    Friend Shared IvLocationSetupPromptConfirmed As Boolean
    Friend Shared IvSiteBinMntPromptConfirmed As Boolean
    Friend Shared IvRpItemSiteMntPromptConfirmed As Boolean
    Friend Shared IvTransactionEntryPromptConfirmed As Boolean
    Friend Shared SopEntryPromptConfirmed As Boolean
    Friend Shared IvTransferEntryPromptConfirmed As Boolean
    Friend Shared IvBinToBinTransferEntryPromptConfirmed As Boolean
    Friend Shared IvBinToBinLotEntryPromptConfirmed As Boolean
    Friend Shared IvBinToBinSerialEntryPromptConfirmed As Boolean
    Friend Shared IvBinToBinTransferInquiryPromptConfirmed As Boolean
    Friend Shared IvBinToBinLotInquiryPromptConfirmed As Boolean
    Friend Shared IvBinToBinSerialInquiryPromptConfirmed As Boolean
    Friend Shared UprInquiryEmployeePromptConfirmed As Boolean
    Friend Shared SyCompanyOptionsPromptConfirmed As Boolean
    Friend Shared UprEmployeeMntPromptConfirmed As Boolean
    Friend Shared ApplicantElasticForm As daltaDex.frmElastic
    Friend Shared ApplicantForm As daltaDex.frmElastic
    Friend Shared ApplicantGridForm As daltaDex.frmElastic
    Friend Shared ApplicantWindow
    Friend Shared AppliedDocumentForm
    Friend Shared AppliedDocumentLookupGrid As daltaDex.frmElastic
    Friend Shared ApplyBatchesWindow
    Friend Shared ApplyFinanceChargeWindow
    Friend Shared ApplyHistoricalWindow
    Friend Shared ApplyNonDiscountableWindow
    Friend Shared ApplyOpenWindow
    Friend Shared ApplyPrepaymentWindow
    Friend Shared ApplyPurchasesBatchWindow
    Friend Shared ApplySalesPurchasesWindow
    Friend Shared AppName As String
    Friend Shared AppraisalWindow
    Friend Shared ApprovalsBatchWindow
    Friend Shared ApprovalsDocumentWindow
    Friend Shared ApprovalSetupDefinition
    Friend Shared ApprovalSetupForm
    Friend Shared ApprovalSetupKey
    Friend Shared AssetDistributionsElastic As daltaDex.frmElastic
    Friend Shared AssetDistributionsForm
    Friend Shared AssetElasticForm
    Friend Shared AssetEngineSetupDefinition
    Friend Shared AssetEngineSetupForm
    Friend Shared AssetEngineSetupKey
    Friend Shared AssetExportForm As daltaDex.frmElastic
    Friend Shared AssetGridForm As daltaDex.frmElastic
    Friend Shared AssetSetupDefinition
    Friend Shared AssetSetupForm
    Friend Shared AssetSetupKey
    Friend Shared AuditTrailWindow
    Friend Shared AuthorGridForm As daltaDex.frmElastic
    Friend Shared AuthorPageForm
    Friend Shared AutoNumberDefinition
    Friend Shared AutoNumberForm
    Friend Shared bAA
    Friend Shared BankAccountLookupForm
    Friend Shared BankEntryTitle
    Friend Shared BankEntryWindow
    Friend Shared BatchEntryTitle
    Friend Shared BatchEntryWindow
    Friend Shared BatchesSetupDefinition
    Friend Shared BatchesSetupForm
    Friend Shared BatchesSetupKey
    Friend Shared BatchTitle
    Friend Shared BatchTrimmedTitle
    Friend Shared BatchTrimmedWindow
    Friend Shared BatchVendorKey
    Friend Shared BatchWindow
    Friend Shared bColTableChanged As Boolean
    Friend Shared BenefitGridForm As daltaDex.frmElastic
    Friend Shared BenefitWindow
    Friend Shared bFA
    Friend Shared bIC
    Friend Shared bIgnoreFormClose_frmAbout As Boolean
    Friend Shared bIgnoreFormClose_frmBrowser As Boolean
    Friend Shared bIgnoreFormClose_frmCalendar As Boolean
    Friend Shared bIgnoreFormClose_frmChart As Boolean
    Friend Shared bIgnoreFormClose_frmDetail As Boolean
    Friend Shared bIgnoreFormClose_frmDialog As Boolean
    Friend Shared bIgnoreFormClose_frmEditor As Boolean
    Friend Shared bIgnoreFormClose_frmExport As Boolean
    Friend Shared bIgnoreFormClose_frmFilter As Boolean
    Friend Shared bIgnoreFormClose_frmFirst As Boolean
    Friend Shared bIgnoreFormClose_frmGrid As Boolean
    Friend Shared bIgnoreFormClose_frmHelp As Boolean
    Friend Shared bIgnoreFormClose_frmImport As Boolean
    Friend Shared bIgnoreFormClose_frmLog As Boolean
    Friend Shared bIgnoreFormClose_frmLogin As Boolean
    Friend Shared bIgnoreFormClose_frmMonitor As Boolean
    Friend Shared bIgnoreFormClose_frmNotice As Boolean
    Friend Shared bIgnoreFormClose_frmOptions As Boolean
    Friend Shared bIgnoreFormClose_frmPreview As Boolean
    Friend Shared bIgnoreFormClose_frmReport As Boolean
    Friend Shared bIgnoreFormClose_frmSearch As Boolean
    Friend Shared bIgnoreFormClose_frmSecond As Boolean
    Friend Shared bIgnoreFormClose_frmSettings As Boolean
    Friend Shared bIgnoreFormClose_frmStatus As Boolean
    Friend Shared bIgnoreFormClose_frmTask As Boolean
    Friend Shared bIgnoreFormClose_frmTool As Boolean
    Friend Shared bIgnoreFormClose_frmTree As Boolean
    Friend Shared bIgnoreFormClose_frmViewer As Boolean
    Friend Shared bIgnoreFormClose_frmWizard As Boolean
    Friend Shared BillEntryWindow
    Friend Shared BillItemWindow
    Friend Shared BillOfMaterialsForm
    Friend Shared BillOfMaterialsWindow
    Friend Shared BinGridForm As daltaDex.frmElastic
    Friend Shared BinNames As New List(Of String)
    Friend Shared BinTransferForm As daltaDex.frmElastic
    Friend Shared BinTransferGridForm As daltaDex.frmElastic
    Friend Shared BinTransferLineKey As String
    Friend Shared BinTransferLotSelect_gcRow
    Friend Shared BinTransferLotSelectFill_gcRow
    Friend Shared BinTransferLotSelectFillKey As String
    Friend Shared BinTransferLotSelectKey As String
    Friend Shared BinTransferLotWindow
    Friend Shared BinTransferPostedForm
    Friend Shared BinTransferPostedWindow
    Friend Shared BinTransferWindow
    Friend Shared BinWindow
    Friend Shared bIsFormLoaded_frmAbout As Boolean
    Friend Shared bIsFormLoaded_frmBrowser As Boolean
    Friend Shared bIsFormLoaded_frmCalendar As Boolean
    Friend Shared bIsFormLoaded_frmChart As Boolean
    Friend Shared bIsFormLoaded_frmDetail As Boolean
    Friend Shared bIsFormLoaded_frmDialog As Boolean
    Friend Shared bIsFormLoaded_frmEditor As Boolean
    Friend Shared bIsFormLoaded_frmExport As Boolean
    Friend Shared bIsFormLoaded_frmFilter As Boolean
    Friend Shared bIsFormLoaded_frmFirst As Boolean
    Friend Shared bIsFormLoaded_frmGrid As Boolean
    Friend Shared bIsFormLoaded_frmHelp As Boolean
    Friend Shared bIsFormLoaded_frmImport As Boolean
    Friend Shared bIsFormLoaded_frmLog As Boolean
    Friend Shared bIsFormLoaded_frmLogin As Boolean
    Friend Shared bIsFormLoaded_frmMonitor As Boolean
    Friend Shared bIsFormLoaded_frmNotice As Boolean
    Friend Shared bIsFormLoaded_frmOptions As Boolean
    Friend Shared bIsFormLoaded_frmPreview As Boolean
    Friend Shared bIsFormLoaded_frmReport As Boolean
    Friend Shared bIsFormLoaded_frmSearch As Boolean
    Friend Shared bIsFormLoaded_frmSecond As Boolean
    Friend Shared bIsFormLoaded_frmSettings As Boolean
    Friend Shared bIsFormLoaded_frmStatus As Boolean
    Friend Shared bIsFormLoaded_frmTask As Boolean
    Friend Shared bIsFormLoaded_frmTool As Boolean
    Friend Shared bIsFormLoaded_frmTree As Boolean
    Friend Shared bIsFormLoaded_frmViewer As Boolean
    Friend Shared bIsFormLoaded_frmWizard As Boolean
    Friend Shared bIsPolish
    Friend Shared bIsPortuguese
    Friend Shared bIsRussian
    Friend Shared bIsSpanish
    Friend Shared BlanketPurchaseOrderWindow
    Friend Shared BomAjExportForm As daltaDex.frmElastic
    Friend Shared BomAjWindow
    Friend Shared BomAkExportForm As daltaDex.frmElastic
    Friend Shared BomAkWindow
    Friend Shared BomRevisionElasticForm As daltaDex.frmElastic
    Friend Shared BomRevisionFormOpen As Boolean
    Friend Shared BomRevisionWindow
    Friend Shared BookManagementForm
    Friend Shared BreakOnAllError
    Friend Shared BreakOnNGPError
    Friend Shared BridgeEnabled
    Friend Shared bSM As Boolean
    Friend Shared BuildNumber As String
    Friend Shared BuildViewDefinition
    Friend Shared BuildViewForm
    Friend Shared BusinessFormWindow
    Friend Shared c0174d6a33e985da0069f4e351c7c21b5
    Friend Shared c032ccefb620cc17bdc6a26cad9c25705
    Friend Shared c078b97bf8b2d15e2a4c20483f1a5d741
    Friend Shared c08d95933f0d8e15a91ea48aed9ad1864
    Friend Shared c099edc868e5d7d6d56c563fedaa2887b
    Friend Shared c09c4ff05c451af9063bb6c916338f285
    Friend Shared c0d29b9c061d2771540d2891a56077d2d
    Friend Shared c0e5d0342976d9bba82eb72336930b5e5
    Friend Shared c0ee70ea1b4b1b60358c59cec52593f60
    Friend Shared c13ac42b7dfe693f8a6d80c2e4637299d
    Friend Shared c13cc720c29cb8e5d985d73976d04f03c As Boolean
    Friend Shared c147780f68c8da563439f1bdac9373f02
    Friend Shared c15f85cddf4be549a5a2a3e2cfb521560
    Friend Shared c1659ad30ddd124c88cd4119768ba7ee2
    Friend Shared c172857f6efa72516aaa984f8f035c6d4
    Friend Shared c184b674335878700664038514e38522a
    Friend Shared c1b97d7275e218b01ce446aeb5f6c15d1 As Boolean
    Friend Shared c1bc07bf7ff6887af8d511077d7d14456
    Friend Shared c1d2dea705f277d86ea0294fe1b808948
    Friend Shared c1d89eaffaec377cd84ffce8100cf8643
    Friend Shared c22515a0755831d67aa2652243e1fd7cc
    Friend Shared c226f6205af11336adfade22f5a380d43
    Friend Shared c23b6f95ffdf7c3376e273e6a881412cd
    Friend Shared c25e63990379f1922f89408cd100e0cef
    Friend Shared c264da625b2a95f1f8a80320faadc064d
    Friend Shared c26fbc827fae17ef92fe01c03e89f7c0a
    Friend Shared c298582d529b2c7f8ac73536aa3be4bc7
    Friend Shared c2cfd870db920dc5000246dc83c3f1cac
    Friend Shared c2d643ec60eeb72fd7edbc92c34783b32
    Friend Shared c31e3f8577a6c71845e439adbe8706996
    Friend Shared c327544e1637872b2825d9b9a89c90c1c
    Friend Shared c3290a61f98725c912ba9d79559ba0bec
    Friend Shared c37859db3308f9b54ffbbaa10c1431d53
    Friend Shared c43db9a747335b7e6fbe0e5ebdd71a26d
    Friend Shared c48c3567116aea8e1ba750af8d220e7e2
    Friend Shared c4a03601aa9bf3533812be6ed3e1a6188
    Friend Shared c51db8da14a138e6e8d074be4f7626e98
    Friend Shared c52818e6994c0c6d71f742fc8147346ea
    Friend Shared c57c8022bcec6071f25692eea64bc23fc
    Friend Shared c5a80d821f7ee6f9f4674f8e14388e704
    Friend Shared c5c78eec9ab88a232372837af516df7c6
    Friend Shared c5daae847290e7a68f74ff0a789fdd9c7
    Friend Shared c6303ce0b475c423a550a9f1ee20ba9b5
    Friend Shared c6785094907512ab2eef73ce5c7df7e54
    Friend Shared c6a4fe62c24fc7ef8b9ce8a70b1338172
    Friend Shared c6eefa84e5e02940b2f9827303e91dcf6
    Friend Shared c72b83fbd3ced4107a7467768e2341b61
    Friend Shared c74e876ab19ae9644158037322e98c3f7
    Friend Shared c7573b8548853337ad475805fcfc36b9c
    Friend Shared c7976aeac143ee67db794f964c7404ac3
    Friend Shared c7995b2f91d9f45b20ce8529eb556e09d
    Friend Shared c7b21bac53a7cfa74138dace5d766dc20
    Friend Shared c7ff64861fb96e8ef80883873eaba687d
    Friend Shared c82e293300e3d0f05d97f4de99daea8e5
    Friend Shared c852dc456dbdb8dec4e83926ddee1751e
    Friend Shared c89654e533d4271e4e6ce13e6b3c15711
    Friend Shared c8d05eef7d6380ca186123bb793b69f6b
    Friend Shared c97b9a411031b7c1e5961e9fde27f1b78
    Friend Shared c9867ed97bb2aedcfe250c080f11091d3
    Friend Shared c99ce5856eb702e12cce03c7adac7e7ca
    Friend Shared c9c9ff4a2379de60f5dc263ef20a0e42b
    Friend Shared c9ceee6fd21c7e00825f1e91c1298a5c0
    Friend Shared c9f52c106e75dfa10c626befeaac2c384
    Friend Shared c9f91ce2b467c1998294c1b0c351ac617
    Friend Shared c9fe228c2defe34519b86475518f2f74a
    Friend Shared ca1a596b9c9f5ac30b3724aae4530847c
    Friend Shared ca6882bbbe67da19dbc1001a622325fc2
    Friend Shared cab54c839bbaf9628a10a07d8d320e231
    Friend Shared cabb7f3a0cdb868e787269000f2b5f35a
    Friend Shared cadc5fc0f57456df07b876c32730f6627
    Friend Shared CalendarList
    Friend Shared CallingForm
    Friend Shared CapturedDictionaryForm
    Friend Shared CapturedForm
    Friend Shared CapturedPageForm
    Friend Shared CardProcessorSetupDefinition
    Friend Shared CardProcessorSetupForm
    Friend Shared CardProcessorSetupKey
    Friend Shared CardReaderSetupDefinition
    Friend Shared CashRequirementsWindow
    Friend Shared CategoryGridForm As daltaDex.frmElastic
    Friend Shared CategoryPageForm
    Friend Shared cb4c9c3e2b0cf40d3a837104233942ab2
    Friend Shared cb751e8c807091058895172f55aa50fcf
    Friend Shared cb941f7e15511fe097012e196eaa96b9b
    Friend Shared cba901794e65fd7c248f795a7a72ad95a
    Friend Shared cc0281c0f26eb11ca17b0dda785265067
    Friend Shared cc0e5c93f7daaffa1e8746159b555bd47
    Friend Shared cc2da2927eba7cd18027399fa3f491fc9
    Friend Shared cc83826c4e218dba0d297d7425377fff4
    Friend Shared cca9a96e8ff8c09f80a728a96caa40f1d
    Friend Shared ccabe74ed938077ce74667b3a22a27908
    Friend Shared cctd_Integrationinternalfields
    Friend Shared cd0513e27762d8e51f387127b3c562d5f
    Friend Shared cd1a81f2c99738dde401aad8843ce4910
    Friend Shared cd2571a5be27963d9a3b35a9dffabd179
    Friend Shared cd35ad4d66dd5d0b94cb794152c3b9a81
    Friend Shared cd39488adbc686e2b42125e1f35963840
    Friend Shared cdacec463baf493ebf51212367bbd5e8e As Boolean
    Friend Shared cde25ae091b8e2008a80dcdbfbe859f94
    Friend Shared cde2f3b0f0918ebd05bffe77552e6e929
    Friend Shared cde94313a35700c9499bea8611555c57b
    Friend Shared cdea6fe6315699ab7dd879c5a6f4b07f5
    Friend Shared cdf85a7b97f97aa237e75069bf30697ad
    Friend Shared ce58cb205405738d1fb398bbb20ad8822
    Friend Shared ce8397efa809d227af74e9a7b39fbd796
    Friend Shared cee7cd0548641d280620ff21d07e60981
    Friend Shared cef1c1d73a83aa9d3cd19611b9d1a7454
    Friend Shared cf02ba42c60f3e6b8a6c7d5b014ae0fd3
    Friend Shared cf0bc980471eb5c1fcc0a80a413f1da5e
    Friend Shared cf0f16d3e1e79fb13a613d7c31163b808
    Friend Shared cf2115ca2c656db5317f847b4f9450fcf
    Friend Shared cf2cd7acba8d34eb34af01079a821776a
    Friend Shared cfc589eeb6b8994ac615ce03abb3631c9
    Friend Shared CheckbookDistributionsElastic As daltaDex.frmElastic
    Friend Shared CheckbookDistributionsForm
    Friend Shared CheckbookTransactionForm As daltaDex.frmElastic
    Friend Shared CheckbookTransactionWindow
    Friend Shared CheckColumnDefinition
    Friend Shared CheckColumnForm
    Friend Shared CheckedLookupForm As daltaDex.frmElastic
    Friend Shared CheckSharingSetupDefinition
    Friend Shared CheckSharingSetupForm
    Friend Shared PmEditCheckBatchCompanion
    Friend Shared PmTransactionEntryZoomCompanion
    Friend Shared PmManualPaymentsZoomCompanion
    Friend Shared PopPoEntryCompanion
    Friend Shared PopInquiryPoEntryCompanion
    Friend Shared PopRequisitionEntryCompanion
    Friend Shared PopRequisitionInquiryZoomCompanion
    Friend Shared PopReceivingsEntryCompanion
    Friend Shared PopInquiryReceivingsEntryCompanion
    Friend Shared PorReturnsEntryCompanion
    Friend Shared PopLotEntryCompanion
    Friend Shared PopSerialEntryCompanion
    Friend Shared PopInquirySerialLotCompanion
    Friend Shared PopDistributionEntryCompanion
    Friend Shared PopInvoiceEntryCompanion
    Friend Shared PopInquiryInvoiceEntryCompanion
    Friend Shared IvItemInquiryCompanion
    Friend Shared IvLotNumberInquiryCompanion
    Friend Shared IvSerialNumberInquiryCompanion
    Friend Shared IvItemQtysLocsCompanion
    Friend Shared IvLocationSetupCompanion
    Friend Shared IvSiteBinMntCompanion
    Friend Shared IvRpItemSiteMntCompanion
    Friend Shared IvItemVendorsCompanion
    Friend Shared SopPriceSheetMaintenanceCompanion
    Friend Shared IvItemPriceListMntCompanion
    Friend Shared IvStockCountEntryCompanion
    Friend Shared BmBillMaintenanceCompanion
    Friend Shared CnCustomerNotesCompanion
    Friend Shared BmTrxEntryCompanion
    Friend Shared BmTrxInquiryCompanion
    Friend Shared Choice03Enabled
    Friend Shared Choice04Enabled
    Friend Shared Choice05Enabled
    Friend Shared Choice18Enabled
    Friend Shared Choice30 As String = ""
    Friend Shared Choice31 As String = ""
    Friend Shared Choice32Enabled
    Friend Shared Choice33Enabled
    Friend Shared Choice42Enabled
    Friend Shared Choice44Enabled
    Friend Shared Choice48Enabled
    Friend Shared Choice50Enabled
    Friend Shared Choice53Enabled
    Friend Shared Choice54Enabled
    Friend Shared Choice55Enabled
    Friend Shared Choice58
    Friend Shared ChoiceExtra1 As String = ""
    Friend Shared ChoiceExtra2 As String = ""
    Friend Shared ClipboardMode As String
    Friend Shared CloseBatchWindow
    Friend Shared cmbClass
    Friend Shared CmTransactionWindow
    Friend Shared CodeCustomerFormInstance
    Friend Shared CodePageForm
    Friend Shared CollectionActive
    Friend Shared CollectionsWindow
    Friend Shared CommandTimeout
    Friend Shared CompanyElastic As daltaDex.frmElastic
    Friend Shared CompanyForm
    Friend Shared CompanyName2 As String = ""
    Friend Shared CompanyRegion
    Friend Shared CompanyWindow
    Friend Shared CompletedMarker
    Friend Shared ComponentBomDictionaryForm
    Friend Shared ComponentBomElasticForm As daltaDex.frmElastic
    Friend Shared ComponentBomFormOpen As Boolean
    Friend Shared ComponentBomWindow
    Friend Shared ComponentItemGridForm As daltaDex.frmElastic
    Friend Shared ContractLookupClick As EventHandler
    Friend Shared CopyFormKey1
    Friend Shared CopyFormKey2
    Friend Shared CopyFormKey3
    Friend Shared CorrectionSetupWindow
    Friend Shared CreateBatchWindow
    Friend Shared CreatePOITrxType As Boolean
    Friend Shared CreditCardConfigurationForm
    Friend Shared CreditCardSecuritySetupDefinition
    Friend Shared CreditCardStatementDefinition
    Friend Shared CreditCardStatementForm
    Friend Shared CreditCardStatementWindow
    Friend Shared CreditCardStatementWindowDefinition
    Friend Shared CreditCardStatementWindowKey
    Friend Shared CreditCardViewerSetupDefinition
    Friend Shared CreditCardViewerSetupForm
    Friend Shared CreditorsGeneralWindow
    Friend Shared CurrentForm
    Friend Shared CurrentFormOpen As Boolean
    Friend Shared CurrentObject
    Friend Shared CurrentWindow
    Friend Shared CustomerAccountForm
    Friend Shared CustomerAccountWindow
    Friend Shared CustomerAddressMaintenanceWindow
    Friend Shared CustomerAddressWindow
    Friend Shared CustomerClassForm
    Friend Shared CustomerExportForm As daltaDex.frmElastic
    Friend Shared CustomerForm As daltaDex.frmElastic
    Friend Shared CustomerGridForm As daltaDex.frmElastic
    Friend Shared CustomerIdGenerator
    Friend Shared CustomerInquiryForm
    Friend Shared CustomerInquiryWindow
    Friend Shared CustomerItemForm As daltaDex.frmElastic
    Friend Shared CustomerItemGridForm As daltaDex.frmElastic
    Friend Shared CustomerItemMaintenanceWindow
    Friend Shared CustomerItemWindow
    Friend Shared CustomerLookupForm
    Friend Shared CustomerMaintenanceWindow
    Friend Shared CustomerNumberForm
    Friend Shared CustomerNumberLookupGrid As daltaDex.frmElastic
    Friend Shared CustomerNumberWindow
    Friend Shared CustomerWindow
    Friend Shared DatabaseForm As daltaDex.frmElastic
    Friend Shared DateGridForm As daltaDex.frmElastic
    Friend Shared DatePageForm
    Friend Shared DeductionGridForm As daltaDex.frmElastic
    Friend Shared DeductionWindow
    Friend Shared DeferredOptionEnabled As Boolean
    Friend Shared DepositColumnDefinition
    Friend Shared DepositColumnKey
    Friend Shared DepositColumnWindow
    Friend Shared DestinationWindowOpen As Boolean
    Friend Shared DetailGridForm As daltaDex.frmElastic
    Friend Shared DetailWindow
    Friend Shared DexSQLTrace
    Friend Shared DGPForm
    Friend Shared DialogCancelled As Boolean
    Friend Shared DialogSkipped As Boolean
    Friend Shared Dictionary
    Friend Shared DictionaryLookupKey
    Friend Shared DictionaryForm As DictionaryForm
    Friend Shared DimensionElasticForm
    Friend Shared DimensionGridForm As daltaDex.frmElastic
    Friend Shared DimensionSetupDefinition
    Friend Shared DimensionSetupForm
    Friend Shared DimensionSetupKey
    Friend Shared DirectElastic As daltaDex.frmElastic
    Friend Shared DirectElasticThree As daltaDex.frmElastic
    Friend Shared DirectElasticTwo As daltaDex.frmElastic
    Friend Shared DirectForm
    Friend Shared DirectFormThree
    Friend Shared DirectFormTwo
    Friend Shared DistributionAccountDexForm
    Friend Shared DistributionAccountForm As daltaDex.frmElastic
    Friend Shared DistributionAccountWindow
    Friend Shared DistributionEntryElastic As daltaDex.frmElastic
    Friend Shared DistributionEntryForm
    Friend Shared DistributionEntryWindow
    Friend Shared DistributionsColumnDefinition
    Friend Shared DistributionsColumnForm
    Friend Shared DistributionsColumnKey
    Friend Shared DistributionSequenceDexForm
    Friend Shared DistributionSequenceForm As daltaDex.frmElastic
    Friend Shared DistributionSequenceWindow
    Friend Shared DistributionSetupDefinition
    Friend Shared DistributionSetupForm
    Friend Shared DocumentForm
    Friend Shared DocumentGridForm As daltaDex.frmElastic
    Friend Shared DocumentSearchForm
    Friend Shared DocumentSearchGrid As daltaDex.frmElastic
    Friend Shared DocumentSearchWindow
    Friend Shared DocumentTypeElastic As daltaDex.frmElastic
    Friend Shared DocumentTypeForm
    Friend Shared DocumentTypeGrid As daltaDex.frmElastic
    Friend Shared DocumentTypeWindow
    Friend Shared EdiSetupKey
    Friend Shared EftColumnDefinition
    Friend Shared EftColumnForm
    Friend Shared EftInfoSetupDefinition
    Friend Shared EftInfoSetupForm
    Friend Shared EftInfoSetupKey
    Friend Shared ElapsedTime As TimeSpan
    Friend Shared ElasticForm01 As daltaDex.frmElastic
    Friend Shared ElasticForm02 As daltaDex.frmElastic
    Friend Shared ElasticForm03 As daltaDex.frmElastic
    Friend Shared ElasticForm04 As daltaDex.frmElastic
    Friend Shared ElasticForm05 As daltaDex.frmElastic
    Friend Shared ElasticForm06 As daltaDex.frmElastic
    Friend Shared ElasticForm07 As daltaDex.frmElastic
    Friend Shared ElasticForm08 As daltaDex.frmElastic
    Friend Shared ElasticForm09 As daltaDex.frmElastic
    Friend Shared ElasticForm10 As daltaDex.frmElastic
    Friend Shared ElasticForm11 As daltaDex.frmElastic
    Friend Shared ElasticForm12 As daltaDex.frmElastic
    Friend Shared ElasticForm13 As daltaDex.frmElastic
    Friend Shared ElasticForm14 As daltaDex.frmElastic
    Friend Shared ElasticForm15 As daltaDex.frmElastic
    Friend Shared ElasticForm16 As daltaDex.frmElastic
    Friend Shared ElasticForm17
    Friend Shared ElasticForm18
    Friend Shared ElasticForm19
    Friend Shared ElasticForm20
    Friend Shared ElasticForm21
    Friend Shared ElasticForm22
    Friend Shared ElasticForm23
    Friend Shared ElasticForm24
    Friend Shared ElasticForm25
    Friend Shared ElasticForm26
    Friend Shared ElasticForm27
    Friend Shared ElasticForm28
    Friend Shared ElasticForm29
    Friend Shared ElasticForm30
    Friend Shared ElasticForm31
    Friend Shared ElasticForm32
    Friend Shared ElasticForm33
    Friend Shared ElasticForm34
    Friend Shared ElasticForm35
    Friend Shared ElasticForm36
    Friend Shared ElasticForm37
    Friend Shared ElasticForm38
    Friend Shared ElasticForm39
    Friend Shared ElasticForm40
    Friend Shared ElasticForm41
    Friend Shared ElasticForm42
    Friend Shared ElasticForm43
    Friend Shared ElasticForm44
    Friend Shared ElasticForm45
    Friend Shared ElasticForm46
    Friend Shared ElasticForm47
    Friend Shared ElasticForm48
    Friend Shared ElasticForm49
    Friend Shared ElasticForm50
    Friend Shared ElasticForm51
    Friend Shared ElasticForm52
    Friend Shared ElasticForm53
    Friend Shared ElasticForm54
    Friend Shared ElasticForm55
    Friend Shared ElasticForm56
    Friend Shared ElasticForm57
    Friend Shared ElasticForm58
    Friend Shared ElasticForm59
    Friend Shared ElasticForm60
    Friend Shared ElasticForm61
    Friend Shared ElasticForm62
    Friend Shared ElasticForm63
    Friend Shared ElasticForm64
    Friend Shared ElasticForm65
    Friend Shared ElasticForm66
    Friend Shared ElasticForm67
    Friend Shared ElasticForm68
    Friend Shared ElasticForm69
    Friend Shared ElasticForm70
    Friend Shared ElasticForm71
    Friend Shared ElasticForm72
    Friend Shared ElasticForm73
    Friend Shared ElasticForm74
    Friend Shared ElasticForm75
    Friend Shared ElasticForm76
    Friend Shared ElasticForm77
    Friend Shared ElasticForm78
    Friend Shared ElasticForm79
    Friend Shared ElasticForm80
    Friend Shared ElasticForm81
    Friend Shared ElasticForm82
    Friend Shared ElasticForm83
    Friend Shared ElasticForm84
    Friend Shared ElasticForm85
    Friend Shared ElasticForm86
    Friend Shared ElasticForm87
    Friend Shared ElasticForm88
    Friend Shared ElasticForm89
    Friend Shared ElasticOpen As Boolean
    Friend Shared ElasticScreenTitle As String
    Friend Shared EmailDefault As Boolean
    Friend Shared EmailSetupDefinition
    Friend Shared EmailSetupForm
    Friend Shared EmpIdGridForm As daltaDex.frmElastic
    Friend Shared EmpIdWindow
    Friend Shared EmployeeBenefitForm As daltaDex.frmElastic
    Friend Shared EmployeeBenefitWindow
    Friend Shared EmployeeClassForm
    Friend Shared EmployeeDeductionForm As daltaDex.frmElastic
    Friend Shared EmployeeDeductionWindow
    Friend Shared EmployeeElasticForm As daltaDex.frmElastic
    Friend Shared EmployeeEntryForm As daltaDex.frmElastic
    Friend Shared EmployeeEntryWindow
    Friend Shared EmployeeForm
    Friend Shared EmployeeGridForm As daltaDex.frmElastic
    Friend Shared EmployeeIdGenerator
    Friend Shared EmployeeLookupGrid As daltaDex.frmElastic
    Friend Shared EmployeeWindow
    Friend Shared EmptyGridElastic As daltaDex.frmElastic
    Friend Shared EquipmentColumnsDefinition
    Friend Shared EquipmentColumnsKey
    Friend Shared EquipmentElastic As daltaDex.frmElastic
    Friend Shared EquipmentForm
    Friend Shared EquipmentLookupForm
    Friend Shared EventsEnabled As Boolean
    Friend Shared ExceptionsEnabled As Boolean
    Friend Shared ExpenseEntryClick As EventHandler
    Friend Shared ExpensesSetupDefinition
    Friend Shared ExpensesSetupForm
    Friend Shared ExpiryWarningShown As Boolean
    Friend Shared ExportFormTitle As String
    Friend Shared ExtendedFeaturesLicensed As Boolean
    Friend Shared ExtendedOptionEnabled As Boolean
    Friend Shared ExtraChoice1
    Friend Shared ExtraChoice2
    Friend Shared ExtraChoice3
    Friend Shared ExtraChoice4
    Friend Shared ExtraKey01
    Friend Shared ExtraScreenTitle
    Friend Shared ExtraScreenTitleEnabled
    Friend Shared Feature10Enabled As Boolean
    Friend Shared Feature12Enabled As Boolean
    Friend Shared Feature13Enabled As Boolean
    Friend Shared Feature14Enabled As Boolean
    Friend Shared Feature3Enabled As Boolean
    Friend Shared Feature4Enabled As Boolean
    Friend Shared Feature5Enabled As Boolean
    Friend Shared Feature6Enabled As Boolean
    Friend Shared Feature7Enabled As Boolean
    Friend Shared FeatureEnabled1
    Friend Shared FeatureEnabled2
    Friend Shared FeatureEnabled3
    Friend Shared FeatureEnabled4
    Friend Shared FeaturesLoaded As Boolean
    Friend Shared FieldEightForm
    Friend Shared FieldEightKey As String
    Friend Shared FieldEightParentForm
    Friend Shared FieldEightWindow As daltaDex.frmElastic
    Friend Shared FieldElevenForm
    Friend Shared FieldElevenKey As String
    Friend Shared FieldElevenWindow As daltaDex.frmElastic
    Friend Shared FieldFifteenForm
    Friend Shared FieldFifteenWindow As daltaDex.frmElastic
    Friend Shared FieldFiveElastic As daltaDex.frmElastic
    Friend Shared FieldFiveForm
    Friend Shared FieldFiveKey As String
    Friend Shared FieldFiveParentForm
    Friend Shared FieldFiveWindow As daltaDex.frmElastic
    Friend Shared FieldFourElastic As daltaDex.frmElastic
    Friend Shared FieldFourForm
    Friend Shared FieldFourKey As String
    Friend Shared FieldFourParentForm
    Friend Shared FieldFourteenForm
    Friend Shared FieldFourteenKey As String
    Friend Shared FieldFourteenWindow As daltaDex.frmElastic
    Friend Shared FieldFourWindow As daltaDex.frmElastic
    Friend Shared FieldNineElastic As daltaDex.frmElastic
    Friend Shared FieldNineForm
    Friend Shared FieldNineKey As String
    Friend Shared FieldNineParentForm
    Friend Shared FieldNineWindow As daltaDex.frmElastic
    Friend Shared FieldOneElastic As daltaDex.frmElastic
    Friend Shared FieldOneForm
    Friend Shared FieldOneParentForm
    Friend Shared FieldOneWindow As daltaDex.frmElastic
    Friend Shared FieldSevenElastic As daltaDex.frmElastic
    Friend Shared FieldSevenForm
    Friend Shared FieldSevenParentForm
    Friend Shared FieldSevenWindow As daltaDex.frmElastic
    Friend Shared FieldSixElastic As daltaDex.frmElastic
    Friend Shared FieldSixForm
    Friend Shared FieldSixParentForm
    Friend Shared FieldSixWindow As daltaDex.frmElastic
    Friend Shared FieldTenForm
    Friend Shared FieldTenKey As String
    Friend Shared FieldTenWindow As daltaDex.frmElastic
    Friend Shared FieldThirteenForm
    Friend Shared FieldThirteenKey As String
    Friend Shared FieldThirteenWindow As daltaDex.frmElastic
    Friend Shared FieldThreeElastic As daltaDex.frmElastic
    Friend Shared FieldThreeForm
    Friend Shared FieldThreeParentForm
    Friend Shared FieldThreeWindow As daltaDex.frmElastic
    Friend Shared FieldTwelveForm
    Friend Shared FieldTwelveWindow As daltaDex.frmElastic
    Friend Shared FieldTwoElastic As daltaDex.frmElastic
    Friend Shared FieldTwoForm
    Friend Shared FieldTwoParentForm
    Friend Shared FieldTwoWindow As daltaDex.frmElastic
    Friend Shared FifthDialogCancelled As Boolean
    Friend Shared FifthModuleEnabled As Boolean
    Friend Shared FifthOwnerForm As daltaDex.frmElastic
    Friend Shared FifthParentElastic As daltaDex.frmElastic
    Friend Shared FifthParentForm
    Friend Shared FifthParentKey As String
    Friend Shared FifthWindowCloseSkipped As Boolean
    Friend Shared FifthWindowForm
    Friend Shared FifthWindowOpen As Boolean
    Friend Shared FileIconIndex
    Friend Shared FillSelectionAltForm
    Friend Shared FillSelectionAltWindow
    Friend Shared FillSelectionForm
    Friend Shared FillSelectionWindow
    Friend Shared FindWindowHandle
    Friend Shared FirstDialogCancelled As Boolean
    Friend Shared FirstGrid As daltaDex.frmElastic
    Friend Shared FirstGridOpen As Boolean
    Friend Shared FirstModuleEnabled
    Friend Shared FirstOwnerForm As daltaDex.frmElastic
    Friend Shared FirstWindowCloseSkipped As Boolean
    Friend Shared FirstWindowForm
    Friend Shared FirstWindowOpen As Boolean
    Friend Shared FixedAssetsActive
    Friend Shared FixedAssetsForm
    Friend Shared Flag01 As Boolean
    Friend Shared Flag02 As Boolean
    Friend Shared Flag03 As Boolean
    Friend Shared Flag04 As Boolean
    Friend Shared Flag05 As Boolean
    Friend Shared Flag06 As Boolean
    Friend Shared Flag07 As Boolean
    Friend Shared Flag08 As Boolean
    Friend Shared Flag09 As Boolean
    Friend Shared Flag10 As Boolean
    Friend Shared Flag11 As Boolean
    Friend Shared Flag12 As Boolean
    Friend Shared Flag13 As Boolean
    Friend Shared Flag14 As Boolean
    Friend Shared Flag15 As Boolean
    Friend Shared Flag16 As Boolean
    Friend Shared Flag17 As Boolean
    Friend Shared Flag18 As Boolean
    Friend Shared Flag19 As Boolean
    Friend Shared Flag20 As Boolean
    Friend Shared Flag21 As Boolean
    Friend Shared Flag22 As Boolean
    Friend Shared Flag23 As Boolean
    Friend Shared Flag24 As Boolean
    Friend Shared Flag25 As Boolean
    Friend Shared Flag26 As Boolean
    Friend Shared Flag27 As Boolean
    Friend Shared Flag28 As Boolean
    Friend Shared Flag29 As Boolean
    Friend Shared Flag30 As Boolean
    Friend Shared Flag31 As Boolean
    Friend Shared Flag32 As Boolean
    Friend Shared Flag33 As Boolean
    Friend Shared Flag34 As Boolean
    Friend Shared Flag35 As Boolean
    Friend Shared Flag36 As Boolean
    Friend Shared Flag37 As Boolean
    Friend Shared Flag38 As Boolean
    Friend Shared Flag39 As Boolean
    Friend Shared Flag40 As Boolean
    Friend Shared Flag41 As Boolean
    Friend Shared Flag42 As Boolean
    Friend Shared Flag43 As Boolean
    Friend Shared Flag44 As Boolean
    Friend Shared Flag45 As Boolean
    Friend Shared Flag46 As Boolean
    Friend Shared Flag47 As Boolean
    Friend Shared Flag48 As Boolean
    Friend Shared Flag49 As Boolean
    Friend Shared Flag50 As Boolean
    Friend Shared Flag51 As Boolean
    Friend Shared Flag52 As Boolean
    Friend Shared Flag53 As Boolean
    Friend Shared Flag54 As Boolean
    Friend Shared Flag55 As Boolean
    Friend Shared Flag56 As Boolean
    Friend Shared Flag57 As Boolean
    Friend Shared Flag58 As Boolean
    Friend Shared Flag59 As Boolean
    Friend Shared Flag60 As Boolean
    Friend Shared Flag61 As Boolean
    Friend Shared Flag62 As Boolean
    Friend Shared Flag63 As Boolean
    Friend Shared Flag64 As Boolean
    Friend Shared Flag65 As Boolean
    Friend Shared Flag66 As Boolean
    Friend Shared Flag67 As Boolean
    Friend Shared Flag68 As Boolean
    Friend Shared Flag69 As Boolean
    Friend Shared Flag70 As Boolean
    Friend Shared Flag71 As Boolean
    Friend Shared Flag72 As Boolean
    Friend Shared Flag73 As Boolean
    Friend Shared Flag74 As Boolean
    Friend Shared Flag75 As Boolean
    Friend Shared Flag76 As Boolean
    Friend Shared Flag77 As Boolean
    Friend Shared fmParentWindow
    Friend Shared FolderBrowserDefinition
    Friend Shared FolderBrowserForm
    Friend Shared FolderBrowserKey
    Friend Shared form_BinTransfer_gcRow
    Friend Shared form_IvTransactionInquiry_gcRow
    Friend Shared form_IvTransfer_gcRow
    Friend Shared form_PmVoucher_gcRow
    Friend Shared form_PmVoucher_gcRow2
    Friend Shared form_SopTransactionInquiry_gcRow
    Friend Shared FormBoxesWindow
    Friend Shared FormChangesText As String
    Friend Shared FormulaSetupDefinition
    Friend Shared FormulaSetupKey
    Friend Shared FormulaSetupWindow
    Friend Shared FourthDialogCancelled As Boolean
    Friend Shared FourthGrid
    Friend Shared FourthGridOpen As Boolean
    Friend Shared FourthModuleEnabled As Boolean
    Friend Shared FourthOwnerForm As daltaDex.frmElastic
    Friend Shared FourthParentElastic As daltaDex.frmElastic
    Friend Shared FourthParentForm
    Friend Shared FourthParentKey As String
    Friend Shared FourthWindowCloseSkipped As Boolean
    Friend Shared FourthWindowForm
    Friend Shared FourthWindowOpen As Boolean
    Friend Shared FreightSetupDefinition
    Friend Shared FreightSetupForm
    Friend Shared FreightSetupKey
    Friend Shared frmAbout
    Friend Shared frmAdjustAP
    Friend Shared frmARClass
    Friend Shared frmARCLASSBROWSELookup
    Friend Shared frmAttachments As daltaDex.frmElastic
    Friend Shared frmBrowser
    Friend Shared frmButtonBox As daltaDex.frmElastic
    Friend Shared frmCA_Trx_BankToTrx
    Friend Shared frmCalendar
    Friend Shared frmChart
    Friend Shared frmCM_AdjacentVoid
    Friend Shared frmCM_EditCard
    Friend Shared frmCM_NewCard
    Friend Shared frmCM_Trx_CashPayments
    Friend Shared frmCM_Trx_CashReceipts
    Friend Shared frmCM_Trx_CheckPayments
    Friend Shared frmCriteria As daltaDex.frmElastic
    Friend Shared frmDetail
    Friend Shared frmDialog
    Friend Shared frmEditor
    Friend Shared frmEmployeeClass
    Friend Shared frmExport
    Friend Shared frmFA_Maintenance
    Friend Shared frmFilter
    Friend Shared frmFirst
    Friend Shared frmGenericList As daltaDex.frmElastic
    Friend Shared frmGL_Trx_GeneralJournal
    Friend Shared frmGL_Trx_Periodic
    Friend Shared frmGrid
    Friend Shared frmHelp
    Friend Shared frmImageViewer As daltaDex.frmElastic
    Friend Shared frmImport
    Friend Shared frmInventoryAdjustments
    Friend Shared frmItemClass
    Friend Shared frmIVLOCATION
    Friend Shared frmJob_Adj
    Friend Shared frmLargeTextBox As daltaDex.frmElastic
    Friend Shared frmLog
    Friend Shared frmLogin
    Friend Shared frmLookupCustomer
    Friend Shared frmLookupCustomerClass
    Friend Shared frmLookupEmployeeClass
    Friend Shared frmLookupItem
    Friend Shared frmLookupItemClass
    Friend Shared frmLookupLocation
    Friend Shared frmLookupPo
    Friend Shared frmLookupProspect
    Friend Shared frmLookupVendor
    Friend Shared frmLookupVendorClass
    Friend Shared frmModal15 As daltaDex.frmElastic
    Friend Shared frmModal16 As daltaDex.frmElastic
    Friend Shared frmModal17 As daltaDex.frmElastic
    Friend Shared frmModal18 As daltaDex.frmElastic
    Friend Shared frmModal19 As daltaDex.frmElastic
    Friend Shared frmModal20 As daltaDex.frmElastic
    Friend Shared frmModal21 As daltaDex.frmElastic
    Friend Shared frmModal22 As daltaDex.frmElastic
    Friend Shared frmModal23 As daltaDex.frmElastic
    Friend Shared frmMonitor
    Friend Shared frmMultiLineTextBox As daltaDex.frmElastic
    Friend Shared frmNotes As daltaDex.frmElastic
    Friend Shared frmNotice
    Friend Shared frmOptions
    Friend Shared frmPA_Adjustment
    Friend Shared frmPA_Adjustment_Voucher
    Friend Shared frmPA_Billing_Work
    Friend Shared frmPA_Forecast
    Friend Shared frmPM_Voucher
    Friend Shared frmPreview
    Friend Shared frmReport
    Friend Shared frmSearch
    Friend Shared frmSearchBox As daltaDex.frmElastic
    Friend Shared frmSecond
    Friend Shared frmSettings
    Friend Shared frmSO_Fulfillment_New
    Friend Shared frmStatus
    Friend Shared frmTask
    Friend Shared frmTaskList As daltaDex.frmElastic
    Friend Shared frmTCBox As daltaDex.frmElastic
    Friend Shared frmTextBox As daltaDex.frmElastic
    Friend Shared frmTool
    Friend Shared frmTree
    Friend Shared frmVendorClass
    Friend Shared frmViewer
    Friend Shared frmWebBrowser As daltaDex.frmElastic
    Friend Shared frmWizard
    Friend Shared GeneralSetupDefinition
    Friend Shared GeneralSetupForm
    Friend Shared GeoCodeSetupDefinition
    Friend Shared GeoCodeSetupForm
    Friend Shared gIsUpdate As Boolean
    Friend Shared GlBatchTitle
    Friend Shared GlBatchWindow
    Friend Shared GlEntryDisplayWindow
    Friend Shared GlobalViewBatchForm
    Friend Shared GlobalViewSetupDefinition
    Friend Shared GlobalViewSetupKey
    Friend Shared GlTransactionWindow
    Friend Shared Gold As Boolean
    Friend Shared GoodsSetupDefinition
    Friend Shared GoodsSetupKey
    Friend Shared GoodsSetupWindow
    Friend Shared GPCompanyInstance As DynamicsDictionary.CommandSystemForm = Dynamics.Forms.CommandSystem
    Friend Shared gpPasteTimeout
    Friend Shared GpWindow
    Friend Shared GraphicalBomEditForm As Microsoft.Dexterity.Applications.ManufacturingDictionary.GraphicalBomEditForm
    Friend Shared GraphicalBomEditMenuHandler As EventHandler
    Friend Shared GraphicalBomViewForm As Microsoft.Dexterity.Applications.ManufacturingDictionary.GraphicalBomViewForm
    Friend Shared GraphicalBomViewMenuHandler As EventHandler
    Friend Shared GridEnabled As Boolean
    Friend Shared GroupBEnabled As Boolean
    Friend Shared GroupBForm1
    Friend Shared GroupBForm2
    Friend Shared GroupBForm3
    Friend Shared GroupBForm4
    Friend Shared GroupBForm5
    Friend Shared GroupBForm6
    Friend Shared GroupCEnabled As Boolean
    Friend Shared GroupCForm1
    Friend Shared GroupCForm2
    Friend Shared GroupCForm3
    Friend Shared GroupCForm4
    Friend Shared GroupDEnabled As Boolean
    Friend Shared GroupDForm1
    Friend Shared GroupDForm2
    Friend Shared GroupDForm3
    Friend Shared GroupDForm4
    Friend Shared GroupDForm5
    Friend Shared GroupDForm6
    Friend Shared GroupDForm7
    Friend Shared GroupDForm8
    Friend Shared GroupDForm9
    Friend Shared gstrStickDataTable As String = ""
    Friend Shared gTemplateAddMulti As Boolean
    Friend Shared gTemplateAllAccount As Boolean
    Friend Shared gTemplateIncludeExchange As Boolean
    Friend Shared gTemplateIncludeUserDef As Boolean
    Friend Shared gTitaniumDBExists As Boolean
    Friend Shared gTitaniumGPActivated As Boolean
    Friend Shared HasModuleB
    Friend Shared HasModuleC
    Friend Shared HasModuleD As Boolean
    Friend Shared HasModuleE As Boolean
    Friend Shared HasModuleF As Boolean
    Friend Shared HeaderKey As String
    Friend Shared HistDistributionWindow
    Friend Shared HistoricalSetupWindow
    Friend Shared HistoryDictionaryForm
    Friend Shared HistoryForm
    Friend Shared HistoryFormKey
    Friend Shared HostWindow
    Friend Shared HrApplicantCostsForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.HrApplicantCostsForm
    Friend Shared HrApplicantEducationForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.HrApplicantEducationForm
    Friend Shared HrApplicantForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.HrApplicantForm
    Friend Shared HrApplicantHireForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.HrApplicantHireForm
    Friend Shared HrApplicantInterviewAreasForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.HrApplicantInterviewAreasForm
    Friend Shared HrApplicantOfferForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.HrApplicantOfferForm
    Friend Shared hrApptrk As EventHandler
    Friend Shared HrDisciplineForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.HrDisciplineV2Form
    Friend Shared hrDiscipln As EventHandler
    Friend Shared ImportWindow
    Friend Shared IncludeBlock1
    Friend Shared IncludeBlock2
    Friend Shared IncludeBlock3
    Friend Shared IncludeBlock4
    Friend Shared IncludeDetail As Boolean
    Friend Shared IncludeExtended As Boolean
    Friend Shared IncludeNotes As Boolean
    Friend Shared IncludeOption1
    Friend Shared IncludeOption2
    Friend Shared IncludeOption3
    Friend Shared IncludeOption4
    Friend Shared IncludeSecondary
    Friend Shared IncludeTertiary
    Friend Shared InquiryWindow
    Friend Shared InternetAddressGridForm As daltaDex.frmElastic
    Friend Shared InternetAddressWindow
    Friend Shared InventoryDocNumber As String
    Friend Shared InventoryDocType As String
    Friend Shared InventoryDocumentLinesKey
    Friend Shared InventoryDocumentNumberWindow
    Friend Shared InventoryDocumentWindow
    Friend Shared InventoryEntryWindow
    Friend Shared InventoryLotInquiryKey
    Friend Shared InventorySerialInquiryKey
    Friend Shared InventoryTransferClick As EventHandler
    Friend Shared InventoryTransferWindow
    Friend Shared InvoiceElastic As daltaDex.frmElastic
    Friend Shared InvoiceForm
    Friend Shared InvoiceLookupWindow
    Friend Shared InvoiceSetupDefinition
    Friend Shared InvoiceSetupForm
    Friend Shared IsBlocked As Boolean
    Friend Shared IsBusy As Boolean
    Friend Shared IsExecutingSql As Boolean
    Friend Shared IsImporting As Boolean
    Friend Shared IsLocked As Boolean
    Friend Shared IsOffline As Boolean
    Friend Shared PmEditCheckBatchCompanionOpen As Boolean
    Friend Shared PmTransactionEntryZoomCompanionOpen As Boolean
    Friend Shared PmManualPaymentsZoomCompanionOpen As Boolean
    Friend Shared PopPoEntryCompanionOpen As Boolean
    Friend Shared PopInquiryPoEntryCompanionOpen As Boolean
    Friend Shared PopRequisitionEntryCompanionOpen As Boolean
    Friend Shared PopRequisitionInquiryZoomCompanionOpen As Boolean
    Friend Shared PopReceivingsEntryCompanionOpen As Boolean
    Friend Shared PopInquiryReceivingsEntryCompanionOpen As Boolean
    Friend Shared PorReturnsEntryCompanionOpen As Boolean
    Friend Shared PopLotEntryCompanionOpen As Boolean
    Friend Shared PopSerialEntryCompanionOpen As Boolean
    Friend Shared PopInquirySerialLotCompanionOpen As Boolean
    Friend Shared PopDistributionEntryCompanionOpen As Boolean
    Friend Shared PopInvoiceEntryCompanionOpen As Boolean
    Friend Shared PopInquiryInvoiceEntryCompanionOpen As Boolean
    Friend Shared IvItemInquiryCompanionOpen As Boolean
    Friend Shared IvLotNumberInquiryCompanionOpen As Boolean
    Friend Shared IvSerialNumberInquiryCompanionOpen As Boolean
    Friend Shared IvItemQtysLocsCompanionOpen As Boolean
    Friend Shared IvLocationSetupCompanionOpen As Boolean
    Friend Shared IvItemMaintenanceCompanionOpen As Boolean
    Friend Shared IvSiteBinMntCompanionOpen As Boolean
    Friend Shared IvRpItemSiteMntCompanionOpen As Boolean
    Friend Shared IvItemVendorsCompanionOpen As Boolean
    Friend Shared SopPriceSheetMaintenanceCompanionOpen As Boolean
    Friend Shared IvItemPriceListMntCompanionOpen As Boolean
    Friend Shared IvStockCountEntryCompanionOpen As Boolean
    Friend Shared BmBillMaintenanceCompanionOpen As Boolean
    Friend Shared CnCustomerNotesCompanionOpen As Boolean
    Friend Shared BmTrxEntryCompanionOpen As Boolean
    Friend Shared BmTrxInquiryCompanionOpen As Boolean
    Friend Shared ItemAnExportForm As daltaDex.frmElastic
    Friend Shared ItemAnWindow
    Friend Shared ItemAoExportForm As daltaDex.frmElastic
    Friend Shared ItemAoWindow
    Friend Shared ItemBuyerElastic As daltaDex.frmElastic
    Friend Shared ItemBuyerLookupForm
    Friend Shared ItemBuyerWindow
    Friend Shared ItemClassForm
    Friend Shared ItemCopyElastic As daltaDex.frmElastic
    Friend Shared ItemCopyForm
    Friend Shared ItemCopyWindow
    Friend Shared ItemDetailWindow
    Friend Shared ItemElastic As daltaDex.frmElastic
    Friend Shared ItemExtended As Boolean
    Friend Shared ItemForm
    Friend Shared ItemIdGenerator
    Friend Shared ItemLocationElastic As daltaDex.frmElastic
    Friend Shared ItemLocationForm As daltaDex.frmElastic
    Friend Shared ItemLocationGridForm
    Friend Shared ItemLocationWindow
    Friend Shared ItemLookupGrid As daltaDex.frmElastic
    Friend Shared ItemLotForm
    Friend Shared ItemLotWindow
    Friend Shared ItemMaintColumnDefinition
    Friend Shared ItemMaintColumnForm
    Friend Shared ItemMaintenanceWindow
    Friend Shared ItemSerialForm
    Friend Shared ItemSerialWindow
    Friend Shared ItemSetupDefinition
    Friend Shared ItemSetupForm
    Friend Shared ItemSetupKey
    Friend Shared ItemTable
    Friend Shared ItemTransactionWindow
    Friend Shared ItemWindow
    Friend Shared IvDocumentKey
    Friend Shared IvItemNumberLookupForm
    Friend Shared IvLocWithSerialsList_gcRow
    Friend Shared IvLocWithSerialsListKey As String
    Friend Shared IvLotEntryWindow
    Friend Shared IvLotInquiryWindow
    Friend Shared IvLotSelectionKey
    Friend Shared IvReceiptGridForm As daltaDex.frmElastic
    Friend Shared IvReceiptWindow
    Friend Shared IvSerialEntryWindow
    Friend Shared IvSerialInquiryWindow
    Friend Shared IvSerialSelectionKey
    Friend Shared IvTransactionDexForm
    Friend Shared IvTransactionEntryWindow
    Friend Shared IvTransactionForm As daltaDex.frmElastic
    Friend Shared IvTransactionGridForm As daltaDex.frmElastic
    Friend Shared IvTransactionInquirySerialsList_gcRow
    Friend Shared IvTransactionInquirySerialsListKey As String
    Friend Shared IvTransactionInquiryWindow
    Friend Shared IvTransactionLookupForm As daltaDex.frmElastic
    Friend Shared IvTransactionSerialsListInquirySerial_gcRow
    Friend Shared IvTransactionSerialsListInquirySerialKey As String
    Friend Shared IvTransactionWindow
    Friend Shared IvTransferDetailForm As daltaDex.frmElastic
    Friend Shared IvTransferEntryWindow
    Friend Shared IvTransferForm As daltaDex.frmElastic
    Friend Shared IvTransferHistoryForm As daltaDex.frmElastic
    Friend Shared IvTransferLocationSelect_gcRow
    Friend Shared IvTransferLocationSelectKey As String
    Friend Shared IvTransferSerialLotWindow
    Friend Shared IvTransferSerialsSelect_gcRow
    Friend Shared IvTransferSerialsSelectKey As String
    Friend Shared IvTransferWindow
    Friend Shared JournalElasticForm As daltaDex.frmElastic
    Friend Shared JournalEntryBatchWindow
    Friend Shared JournalEntryElastic As daltaDex.frmElastic
    Friend Shared JournalEntryForm
    Friend Shared JournalEntryGridForm As daltaDex.frmElastic
    Friend Shared JournalEntryWindow
    Friend Shared JournalGridForm As daltaDex.frmElastic
    Friend Shared LabelingEnabled
    Friend Shared LabelsKeyA
    Friend Shared LabelsKeyB
    Friend Shared LabelsWindow1
    Friend Shared LabelsWindow2
    Friend Shared LabelsWindow3
    Friend Shared LabelsWindow4
    Friend Shared LabelsWindow5
    Friend Shared LanguageGridForm As daltaDex.frmElastic
    Friend Shared LanguagePageForm
    Friend Shared LastCustomerNumber
    Friend Shared LayoutSetupDefinition
    Friend Shared LayoutSetupForm
    Friend Shared LayoutSetupKey
    Friend Shared LinkedKeys As String = ""
    Friend Shared LinkedTables As String = ""
    Friend Shared LinkingSetupDefinition
    Friend Shared LinkingSetupForm
    Friend Shared local_dict_BinTransferLine_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_BinTransferLotSelect_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_BinTransferLotSelectFill_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_IvLocWithSerialsList_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_IvTransactionInquirySerialsList_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_IvTransactionLineInquiry_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_IvTransactionSerialsListInquirySerial_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_IvTransferLineEntry_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_IvTransferLocationSelect_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_IvTransferSerialsSelect_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_PmVoucher_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_PmVoucher_gcRow2 As daltaDex.frmElastic
    Friend Shared local_dict_SerialLotsSelect_gcRow As daltaDex.frmElastic
    Friend Shared local_dict_SopTransactionLineInquiry_gcRow As daltaDex.frmElastic
    Friend Shared LocalFillForm As daltaDex.frmElastic
    Friend Shared LocalFillWindow
    Friend Shared LocationBinForm As daltaDex.frmElastic
    Friend Shared LocationBinGridForm As daltaDex.frmElastic
    Friend Shared LocationBinWindow
    Friend Shared LocationForm As daltaDex.frmElastic
    Friend Shared LocationGridForm As daltaDex.frmElastic
    Friend Shared LocationLookupForm
    Friend Shared LocationMaintenanceWindow
    Friend Shared LocationWindow
    Friend Shared LookupBrowseKey
    Friend Shared LookupDialog
    Friend Shared LookupDialogOpen As Boolean
    Friend Shared LookupForm
    Friend Shared LookupSearchKey
    Friend Shared LookupSelectKey
    Friend Shared LookupTitle As String
    Friend Shared LookupWindow
    Friend Shared LotEntryForm
    Friend Shared LotEntryGridForm As daltaDex.frmElastic
    Friend Shared LotEntryKey As String
    Friend Shared LotEntryWindow
    Friend Shared LotGridForm As daltaDex.frmElastic
    Friend Shared LotInquiryForm
    Friend Shared LotInquiryWindow
    Friend Shared LotLookupGrid As daltaDex.frmElastic
    Friend Shared LotSelectionForm As daltaDex.frmElastic
    Friend Shared LotSelectionScrollForm
    Friend Shared LotSelectionScrollWindow
    Friend Shared LotSelectionWindow
    Friend Shared MainForm
    Friend Shared MainGridForm As daltaDex.frmElastic
    Friend Shared ManufactureOrderElastic As daltaDex.frmElastic
    Friend Shared ManufactureOrderElasticForm
    Friend Shared ManufactureOrderExportForm As daltaDex.frmElastic
    Friend Shared ManufactureOrderExtended As Boolean
    Friend Shared ManufactureOrderForm
    Friend Shared ManufactureOrderFormOpen As Boolean
    Friend Shared ManufactureOrderWindow
    Friend Shared ManufacturingEnabled As Boolean
    Friend Shared ManufacturingPicklistWindow
    Friend Shared MasterForm
    Friend Shared MasterLookupForm As daltaDex.frmElastic
    Friend Shared MatchDocumentDetailWindow
    Friend Shared MatchLineElastic As daltaDex.frmElastic
    Friend Shared MatchLineForm
    Friend Shared MatchLineKey As String
    Friend Shared MessageId As String
    Friend Shared MessageKey01Enabled
    Friend Shared MessageKey02Enabled
    Friend Shared MessageKey03Enabled
    Friend Shared MessageKey04Enabled
    Friend Shared MessageKey05Enabled
    Friend Shared MessageKey06Enabled
    Friend Shared MessageKey07Enabled
    Friend Shared MessageKey08Enabled
    Friend Shared MessageKey09Enabled
    Friend Shared MessageKey10Enabled
    Friend Shared MessageKey11Enabled
    Friend Shared MessageKey12Enabled
    Friend Shared MessageKey13Enabled
    Friend Shared MessageKey14Enabled
    Friend Shared MessageKey15Enabled
    Friend Shared MessageKey16Enabled
    Friend Shared MessageKey17Enabled
    Friend Shared MessageKey18Enabled
    Friend Shared MessageKey19Enabled
    Friend Shared MessageKey20Enabled
    Friend Shared MessageKey22Enabled
    Friend Shared MessageKey23Enabled
    Friend Shared MessageKey24Enabled
    Friend Shared MessageKey29Enabled
    Friend Shared MessageKey30Enabled
    Friend Shared MessageKey31Enabled
    Friend Shared MessageKey32Enabled
    Friend Shared MessageKey33Enabled
    Friend Shared MessageKey37Enabled
    Friend Shared MessageKey38Enabled
    Friend Shared MessageKey39Enabled
    Friend Shared MessageKey40Enabled
    Friend Shared MessageKey41Enabled
    Friend Shared MessageKey42Enabled
    Friend Shared MessageKey43Enabled
    Friend Shared MessageKey44Enabled
    Friend Shared MessageKey45Enabled
    Friend Shared MessageKey46Enabled
    Friend Shared MessageKey47Enabled
    Friend Shared MessageKey48Enabled
    Friend Shared MessageKey49Enabled
    Friend Shared MessageKey50Enabled
    Friend Shared MessageKey51Enabled
    Friend Shared Messages As String
    Friend Shared MessageSuffix As String
    Friend Shared MessageWindow
    Friend Shared MiscLogEntryClick As EventHandler
    Friend Shared ModalDialogFlag As Boolean
    Friend Shared ModuleEnabled3
    Friend Shared ModuleEnabled6
    Friend Shared ModuleFourActive
    Friend Shared ModuleOneActive
    Friend Shared ModuleThreeActive
    Friend Shared ModuleTwoActive
    Friend Shared MopComponentTrxEntryForm As Microsoft.Dexterity.Applications.ManufacturingDictionary.MopComponentTrxEntryForm
    Friend Shared MopReceiptEntryForm As Microsoft.Dexterity.Applications.ManufacturingDictionary.MopReceiptEntryForm
    Friend Shared MopRequirementsForm As Microsoft.Dexterity.Applications.ManufacturingDictionary.MopRequirementsForm
    Friend Shared MopRequirementsMenuHandler As EventHandler
    Friend Shared mRecordToRead
    Friend Shared MrpItemForm As Microsoft.Dexterity.Applications.ManufacturingDictionary.MrpItemForm
    Friend Shared MrpItemMenuHandler As EventHandler
    Friend Shared MrpWorkBenchForm As Microsoft.Dexterity.Applications.ManufacturingDictionary.MrpWorkBenchForm
    Friend Shared MrpWorkBenchMenuHandler As EventHandler
    Friend Shared myWinformName As String
    Friend Shared NameGridForm As daltaDex.frmElastic
    Friend Shared NamePageForm
    Friend Shared NextIdEnabled
    Friend Shared NextIdFormKey
    Friend Shared NotesDictionaryForm
    Friend Shared NotesGridForm As daltaDex.frmElastic
    Friend Shared NotesPageForm
    Friend Shared OnetimeAddressEntryWindow
    Friend Shared OnetimeFormWindow
    Friend Shared OpenDistributionsWindow
    Friend Shared OpenDocumentQueryWindow
    Friend Shared OpenEntrySplitWindow
    Friend Shared OptionDialogOpen As Boolean
    Friend Shared OptionFlag10
    Friend Shared OptionFlag3
    Friend Shared OptionFlag4
    Friend Shared OptionFlag5
    Friend Shared OptionFlag6
    Friend Shared OptionFlag7
    Friend Shared OptionFlagA
    Friend Shared OptionFlagB
    Friend Shared OptionFlagC
    Friend Shared OptionFlagD
    Friend Shared OrderToCashDefinition
    Friend Shared OrderToCashFaxDefinition
    Friend Shared OrderToCashFaxForm
    Friend Shared OrderToCashFaxKey
    Friend Shared OrderToCashForm
    Friend Shared OrderToCashKey
    Friend Shared OrderToCashSetupDefinition
    Friend Shared OrderToCashSetupForm
    Friend Shared OwnerGridForm As daltaDex.frmElastic
    Friend Shared OwnerPageForm
    Friend Shared PaContractCopyElastic As daltaDex.frmElastic
    Friend Shared PaContractCopyExtended As Boolean
    Friend Shared PaContractCopyWindow
    Friend Shared PaContractElastic As daltaDex.frmElastic
    Friend Shared PaContractExtended As Boolean
    Friend Shared PaContractGridForm As daltaDex.frmElastic
    Friend Shared PaContractLookupForm
    Friend Shared PaContractMaintenanceForm As Microsoft.Dexterity.Applications.ProjectAccountingDictionary.PaContractMaintenanceForm
    Friend Shared PaContractWindow
    Friend Shared PaEmplExpense
    Friend Shared PaEmployeeExpenseEntryForm As Microsoft.Dexterity.Applications.ProjectAccountingDictionary.PaEmployeeExpenseEntryForm
    Friend Shared PaInventoryTransferEntryForm As Microsoft.Dexterity.Applications.ProjectAccountingDictionary.PaInventoryTransferEntryForm
    Friend Shared PaMiscellaneousLogEntryForm As Microsoft.Dexterity.Applications.ProjectAccountingDictionary.PaMiscellaneousLogEntryForm
    Friend Shared PanelsEnabled As Boolean
    Friend Shared PaProjectGridForm As daltaDex.frmElastic
    Friend Shared PaProjectLookupForm
    Friend Shared PaProjectMaintenanceForm As Microsoft.Dexterity.Applications.ProjectAccountingDictionary.PaProjectMaintenanceForm
    Friend Shared PaProjectWindow
    Friend Shared ParentDictionaryForm
    Friend Shared ParentForm01
    Friend Shared ParentForm02
    Friend Shared IvTransactionSerialNumbersParentForm
    Friend Shared ParentForm04
    Friend Shared ParentForm05
    Friend Shared ParentForm06
    Friend Shared ParentForm07
    Friend Shared ParentForm08
    Friend Shared ParentForm09
    Friend Shared IvBinToBinTransferEntryParentForm
    Friend Shared ParentForm11
    Friend Shared PaPopInvoiceEntryParentForm
    Friend Shared ParentForm13
    Friend Shared RmSalespersonParentForm
    Friend Shared IvLocationSetupParentForm
    Friend Shared ParentForm16
    Friend Shared IvItemMaintenanceParentForm
    Friend Shared PasswordEnabled
    Friend Shared PasteData
    Friend Shared PaTimesheetEntryForm As Microsoft.Dexterity.Applications.ProjectAccountingDictionary.PaTimesheetEntryForm
    Friend Shared PayablesAccountingSelectVendor As daltaDex.frmElastic
    Friend Shared PayablesBatchesDefinition
    Friend Shared PayablesBatchesForm
    Friend Shared PayablesColumnDefinition
    Friend Shared PayablesColumnForm
    Friend Shared PayablesColumnKey
    Friend Shared PayablesDistributionWindow
    Friend Shared PayablesEntryWindow
    Friend Shared PayablesFileKey
    Friend Shared PayablesPaymentsLookup
    Friend Shared PayablesPaymentsLookupForm
    Friend Shared PayablesToProcessWindow
    Friend Shared PayablesTrxGridForm As daltaDex.frmElastic
    Friend Shared PayablesTrxWindow
    Friend Shared PaymentAmountsColumnDefinition
    Friend Shared PaymentAmountsColumnForm
    Friend Shared PaymentDocumentForm
    Friend Shared PaymentDocumentWindow
    Friend Shared PaymentEntrySplitWindow
    Friend Shared PaymentEntryWindow
    Friend Shared PaymentInquiryKey
    Friend Shared PaymentInquiryWindow
    Friend Shared PaymentMaintenanceDefinition
    Friend Shared PaymentMaintenanceForm
    Friend Shared PaymentTermsForm As daltaDex.frmElastic
    Friend Shared PaymentTermsGridForm As daltaDex.frmElastic
    Friend Shared PaymentTermsWindow
    Friend Shared PaymentUseTypeDefinition
    Friend Shared PaymentUseTypeForm
    Friend Shared PaymentWindow
    Friend Shared PayrollEntryTable
    Friend Shared PayrollSystemSetupDefinition
    Friend Shared PayrollSystemSetupForm
    Friend Shared PendingExtendName As String
    Friend Shared PickingWindow
    Friend Shared PicklistDictionaryForm
    Friend Shared PicklistElasticForm As daltaDex.frmElastic
    Friend Shared PicklistExportForm As daltaDex.frmElastic
    Friend Shared PicklistFormOpen As Boolean
    Friend Shared PicklistWindow
    Friend Shared PmBatchWindow
    Friend Shared PmDistributionEntryForm
    Friend Shared PmDistributionForm
    Friend Shared PmDistributionKey
    Friend Shared PmDistributionWindow
    Friend Shared PmTransactionEntryWindow
    Friend Shared PoActionFlag As Boolean
    Friend Shared PoDistributionKey
    Friend Shared PoElastic As daltaDex.frmElastic
    Friend Shared PoEntryForm
    Friend Shared PoEntryWindow
    Friend Shared PoForm
    Friend Shared PoGridForm As daltaDex.frmElastic
    Friend Shared PoLineElastic As daltaDex.frmElastic
    Friend Shared PoLineForm As daltaDex.frmElastic
    Friend Shared PoLineWindow
    Friend Shared PopHeaderElastic As daltaDex.frmElastic
    Friend Shared PopHeaderForm
    Friend Shared PopInquiryInvoiceEntryForm2 As Microsoft.Dexterity.Applications.ProjectAccountingDictionary.PopInquiryInvoiceEntryForm
    Friend Shared PopLotReturn
    Friend Shared PopReceiptItemSerialForm As daltaDex.frmElastic
    Friend Shared PopReceiptItemSerialWindow
    Friend Shared PopReceiptKey
    Friend Shared PopReceiptLineDetailForm As daltaDex.frmElastic
    Friend Shared PopReceiptLineDetailWindow
    Friend Shared PopReceiptLineForm
    Friend Shared PopReceiptLineKey
    Friend Shared PopReceiptVendorLineForm
    Friend Shared PopReceiptVendorLineWindow
    Friend Shared PopReceiptWindow
    Friend Shared PopReceivingsForm
    Friend Shared PopReceivingsWindow
    Friend Shared PopRequisitionElastic As daltaDex.frmElastic
    Friend Shared PopRequisitionLineElastic As daltaDex.frmElastic
    Friend Shared PopRequisitionLineWindow
    Friend Shared PopRequisitionWindow
    Friend Shared PopReturnSerialLot As daltaDex.frmElastic
    Friend Shared PopSerialLotWindow
    Friend Shared PopTransactionHistWithId As daltaDex.frmElastic
    Friend Shared PopTransHistVendNum
    Friend Shared PopTransHistVendNumForm
    Friend Shared PostedPayablesWindow
    Friend Shared POTypeIsInvoice As Boolean
    Friend Shared PpDocumentElastic As daltaDex.frmElastic
    Friend Shared PpDocumentForm
    Friend Shared PpDocumentLookupForm
    Friend Shared PrePaymentExportForm As daltaDex.frmElastic
    Friend Shared PreviewForm As ExportOptions
    Friend Shared PreviewHandled As Boolean
    Friend Shared PriceListDefinition
    Friend Shared PriceListElastic As daltaDex.frmElastic
    Friend Shared PriceListForm
    Friend Shared PriceListGridForm
    Friend Shared PriceListKey As String
    Friend Shared PriceListWindow
    Friend Shared PriceMethodSetupDefinition
    Friend Shared PriceMethodSetupForm
    Friend Shared PriceMethodSetupKey
    Friend Shared PriceSheetElastic As daltaDex.frmElastic
    Friend Shared PriceSheetGridForm
    Friend Shared PriceSheetKey As String
    Friend Shared PriceSheetWindow
    Friend Shared PrimaryDistributionForm
    Friend Shared PrintReportTimeoutSeconds
    Friend Shared ProductTitle
    Friend Shared ProjectAccountingActive As Boolean
    Friend Shared ProjectAccountingInstalled As Boolean
    Friend Shared ProjectAuditSetupDefinition
    Friend Shared ProjectAuditSetupForm
    Friend Shared ProjectLookupClick As EventHandler
    Friend Shared ProspectForm
    Friend Shared ProspectGridForm As daltaDex.frmElastic
    Friend Shared ProspectIdGenerator
    Friend Shared ProspectLookupGrid As daltaDex.frmElastic
    Friend Shared ProspectMaintenanceWindow
    Friend Shared ProspectWindow
    Friend Shared ProxyForm32
    Friend Shared ProxyWindow01
    Friend Shared ProxyWindow02
    Friend Shared ProxyWindow03
    Friend Shared ProxyWindow04
    Friend Shared ProxyWindow05
    Friend Shared ProxyWindow06
    Friend Shared ProxyWindow07
    Friend Shared ProxyWindow08
    Friend Shared ProxyWindow09
    Friend Shared ProxyWindow10
    Friend Shared ProxyWindow11
    Friend Shared ProxyWindow12
    Friend Shared ProxyWindow13
    Friend Shared ProxyWindow14
    Friend Shared ProxyWindow15
    Friend Shared ProxyWindow17
    Friend Shared ProxyWindow18
    Friend Shared ProxyWindow19
    Friend Shared ProxyWindow20
    Friend Shared ProxyWindow21
    Friend Shared ProxyWindow23
    Friend Shared ProxyWindow24
    Friend Shared ProxyWindow25
    Friend Shared ProxyWindow26
    Friend Shared ProxyWindow27
    Friend Shared ProxyWindow28
    Friend Shared ProxyWindow29
    Friend Shared ProxyWindow30
    Friend Shared ProxyWindow31
    Friend Shared ProxyWindow33
    Friend Shared ProxyWindow35
    Friend Shared ProxyWindow36
    Friend Shared ProxyWindow37
    Friend Shared ProxyWindow38
    Friend Shared ProxyWindow39
    Friend Shared ProxyWindow40
    Friend Shared ProxyWindow41
    Friend Shared ProxyWindow42
    Friend Shared ProxyWindow43
    Friend Shared ProxyWindow44
    Friend Shared ProxyWindow45
    Friend Shared ProxyWindow46
    Friend Shared ProxyWindow47
    Friend Shared ProxyWindow49
    Friend Shared ProxyWindow50
    Friend Shared ProxyWindow51
    Friend Shared ProxyWindow52
    Friend Shared ProxyWindow53
    Friend Shared ProxyWindow54
    Friend Shared ProxyWindow55
    Friend Shared ProxyWindow56
    Friend Shared ProxyWindow57
    Friend Shared pteclaimsCLK As EventHandler
    Friend Shared PurchaseOrderColumnDefinition
    Friend Shared PurchaseOrderColumnForm
    Friend Shared PurchaseOrderColumnKey
    Friend Shared PurchaseOrderEntry
    Friend Shared PurchaseOrderEntryForm
    Friend Shared PurchaseOrderEntryWindow
    Friend Shared PurchaseOrderItems_RM00202
    Friend Shared PurchaseOrderLineForm
    Friend Shared PurchaseOrderLineWindow
    Friend Shared PurchaseOrderWindow
    Friend Shared PurchaseRequisitionWindow
    Friend Shared PurchasingWindow
    Friend Shared QueryTimeout
    Friend Shared RawVariableTable As New DataTable
    Friend Shared ReceiptDistElastic As daltaDex.frmElastic
    Friend Shared ReceiptDistForm
    Friend Shared ReceiptDistributionElastic As daltaDex.frmElastic
    Friend Shared ReceiptDistributionForm
    Friend Shared ReceiptDistributionKey As String
    Friend Shared ReceiptDistributionWindow
    Friend Shared ReceiptElastic As daltaDex.frmElastic
    Friend Shared ReceiptEntryForm
    Friend Shared ReceiptEntryWindow
    Friend Shared ReceiptForm
    Friend Shared ReceiptLineElastic As daltaDex.frmElastic
    Friend Shared ReceiptLineForm
    Friend Shared ReceiptLineWindow
    Friend Shared ReceiptMatchElastic As daltaDex.frmElastic
    Friend Shared ReceiptMatchForm
    Friend Shared ReceiptMatchKey As String
    Friend Shared ReceiptMatchLineForm As daltaDex.frmElastic
    Friend Shared ReceiptReturnForm
    Friend Shared ReceiptReturnWindow
    Friend Shared ReceivableColumnDefinition
    Friend Shared ReceivableColumnForm
    Friend Shared ReceivableColumnKey
    Friend Shared ReceivableDocumentForm
    Friend Shared ReceivableDocumentWindow
    Friend Shared ReceivableEntryForm
    Friend Shared ReceivableEntryWindow
    Friend Shared ReceivableGlobalSetupDefinition
    Friend Shared ReceivableGlobalSetupForm
    Friend Shared ReceivablesEntryWindow
    Friend Shared ReceivablesGeneralWindow
    Friend Shared ReceivablesManagementActive
    Friend Shared ReceivablesTitle
    Friend Shared ReceivablesTrxGridForm As daltaDex.frmElastic
    Friend Shared ReceivablesTrxWindow
    Friend Shared ReceivingEntryWindow
    Friend Shared ReceivingsEntryProxy
    Friend Shared ReceivingsEntryWindow
    Friend Shared ReceivingsWindow
    ''' <summary>The kind of record a settings object is read for (BuildReport reads licence rows).</summary>
    Friend Enum RecordKind
        Commodity = 0
    End Enum
    ''' <summary>A record's status as AddInSettings.Status gives it; None is a record with no fault.</summary>
    Friend Enum RecordStatus
        None = 0
    End Enum
    Friend Shared ReferencedForm
    Friend Shared RegionGridForm As daltaDex.frmElastic
    Friend Shared RegionPageForm
    Friend Shared RelatedGroupsDictionaryForm
    Friend Shared RelatedGroupsForm
    Friend Shared RememberEnabled
    Friend Shared ReopenDialogCancelled As Boolean
    Friend Shared ReportBrowserDefinition
    Friend Shared ReportBrowserForm
    Friend Shared ReportBrowserKey
    Friend Shared RequisitionEntryForm
    Friend Shared RequisitionEntryWindow
    Friend Shared RequisitionLineForm As daltaDex.frmElastic
    Friend Shared RequisitionLineWindow
    Friend Shared ReturnDocumentLookupForm
    Friend Shared ReturnLineForm As daltaDex.frmElastic
    Friend Shared ReturnLineWindow
    Friend Shared ReturnsElastic As daltaDex.frmElastic
    Friend Shared ReturnsEntryWindow
    Friend Shared ReturnsForm
    Friend Shared ReverseBatchWindow
    Friend Shared RmaEntryElastic As daltaDex.frmElastic
    Friend Shared RmaEntryForm
    Friend Shared RmAppliedDocumentScroll
    Friend Shared RmaUpdateDefinition
    Friend Shared RmDocumentWindow
    Friend Shared RtvCloseDefinition
    Friend Shared RtvCloseKey
    Friend Shared RtvClosingElastic As daltaDex.frmElastic
    Friend Shared RtvClosingForm
    Friend Shared RtvItemLookupForm
    Friend Shared RtvLineDetailForm
    Friend Shared RtvLineVendorForm
    Friend Shared RtvLookupForm
    Friend Shared RtvMaintenanceDefinition
    Friend Shared RtvMaintenanceElastic As daltaDex.frmElastic
    Friend Shared RtvReceivingDefinition
    Friend Shared RtvReceivingKey
    Friend Shared RtvShippingElastic As daltaDex.frmElastic
    Friend Shared RtvShippingForm
    Friend Shared RtvShippingKey As String
    Friend Shared RtvShippingMultiUserDefinition
    Friend Shared RtvShippingMultiUserKey
    Friend Shared SalesBatchTitle
    Friend Shared SalesBatchWindow
    Friend Shared SalesOrderWindow
    Friend Shared SalespeopleSetupDefinition
    Friend Shared SalespeopleSetupForm
    Friend Shared SalespersonForm As daltaDex.frmElastic
    Friend Shared SalespersonGridForm As daltaDex.frmElastic
    Friend Shared SalespersonMaintenanceWindow
    Friend Shared SalespersonWindow
    Friend Shared SalesQuoteWindow
    Friend Shared SalesTerritoryForm As daltaDex.frmElastic
    Friend Shared SalesTerritoryGridForm As daltaDex.frmElastic
    Friend Shared SalesTerritoryMaintenanceWindow
    Friend Shared SalesTerritoryWindow
    Friend Shared SaveFailed As Boolean
    Friend Shared ScannerEnabled As Boolean
    Friend Shared ScreenTitleExpectedDate
    Friend Shared ScreenTitleExtra
    Friend Shared ScreenTitleExtraA
    Friend Shared ScreenTitleExtraB
    Friend Shared ScreenTitleExtraC
    Friend Shared ScreenTitleIndexCEnabled
    Friend Shared ScreenTitleKey05 As String
    Friend Shared ScreenTitleKey06 As String
    Friend Shared ScreenTitleMainEnabled
    Friend Shared ScreenTitleOrderB
    Friend Shared ScreenTitleOther
    Friend Shared ScreenTitleProcBEnabled
    Friend Shared ScreenTitleProcCEnabled
    Friend Shared ScreenTitleProcD
    Friend Shared ScreenTitleSkipAdEnabled
    Friend Shared ScreenTitleSkipAeEnabled
    Friend Shared ScreenTitleSkipAhEnabled
    Friend Shared ScreenTitleSkipAmEnabled
    Friend Shared ScreenTitleSkipAtEnabled
    Friend Shared ScreenTitleSkipAuEnabled
    Friend Shared ScreenTitleSkipBfEnabled
    Friend Shared ScreenTitleSkipREnabled
    Friend Shared ScreenTitleSkipSEnabled
    Friend Shared ScreenTitleSkipTEnabled
    Friend Shared ScreenTitleSkipUEnabled
    Friend Shared SecondaryDistributionForm
    Friend Shared SecondaryDistributionGrid As daltaDex.frmElastic
    Friend Shared SecondaryDistributionKey As String
    Friend Shared SecondaryForm
    Friend Shared SecondaryRequisitionLineForm As daltaDex.frmElastic
    Friend Shared SecondaryRequisitionWindow
    Friend Shared SecondGrid
    Friend Shared SecondGridOpen As Boolean
    Friend Shared SecondModuleEnabled
    Friend Shared SecondOwnerForm As daltaDex.frmElastic
    Friend Shared SecondWindowCloseSkipped As Boolean
    Friend Shared SecondWindowForm
    Friend Shared SecondWindowOpen As Boolean
    Friend Shared SegmentDistributionsElastic As daltaDex.frmElastic
    Friend Shared SegmentDistributionsForm
    Friend Shared SegmentElasticForm
    Friend Shared SegmentWindow
    Friend Shared SelectedDate
    Friend Shared SelectedDateText
    Friend Shared SelectWindowSetupDefinition
    Friend Shared SelectWindowSetupForm
    Friend Shared SerialEntryForm
    Friend Shared SerialEntryKey As String
    Friend Shared SerialGridForm As daltaDex.frmElastic
    Friend Shared SerialInquiryForm
    Friend Shared SerialInquiryWindow
    Friend Shared SerialLookupGrid As daltaDex.frmElastic
    Friend Shared SerialLotDetailForm
    Friend Shared SerialLotEntryElastic As daltaDex.frmElastic
    Friend Shared SerialLotEntryForm
    Friend Shared SerialLotEntryKey As String
    Friend Shared SerialLotEntryWindow
    Friend Shared SerialLotGridForm
    Friend Shared SerialLotMessageKey
    Friend Shared SerialLotReturnKey As String
    Friend Shared SerialLotSelectionElastic As daltaDex.frmElastic
    Friend Shared SerialLotSelectionForm
    Friend Shared SerialLotSelectionKey As String
    Friend Shared SerialLotsSelect_gcRow
    Friend Shared SerialLotsSelectKey As String
    Friend Shared SerialLotWindow
    Friend Shared SerialNumberGridForm As daltaDex.frmElastic
    Friend Shared SerialNumbersSelectedForm
    Friend Shared SerialNumbersSelectedWindow
    Friend Shared SerialNumberWindow
    Friend Shared SessionLogText As String
    Friend Shared SharedKeys As String = ""
    Friend Shared SharedSections As String = ""
    Friend Shared ShippingCheckEnabled As Boolean
    Friend Shared ShortlistedVendorTable
    Friend Shared ShowExpiryWarning As Boolean
    Friend Shared ShowVoid As Boolean
    Friend Shared si
    Friend Shared SixthDialogCancelled As Boolean
    Friend Shared SixthGrid As daltaDex.frmElastic
    Friend Shared SixthGridOpen As Boolean
    Friend Shared SixthModuleEnabled As Boolean
    Friend Shared SixthOwnerForm As daltaDex.frmElastic
    Friend Shared SkipBomRevisionClose As Boolean
    Friend Shared SkipPmEditCheckBatchClose As Boolean
    Friend Shared SkipPmTransactionEntryZoomClose As Boolean
    Friend Shared SkipPmManualPaymentsZoomClose As Boolean
    Friend Shared SkipPopPoEntryClose As Boolean
    Friend Shared SkipPopInquiryPoEntryClose As Boolean
    Friend Shared SkipPopRequisitionEntryClose As Boolean
    Friend Shared SkipPopRequisitionInquiryZoomClose As Boolean
    Friend Shared SkipPopReceivingsEntryClose As Boolean
    Friend Shared SkipPopInquiryReceivingsEntryClose As Boolean
    Friend Shared SkipPorReturnsEntryClose As Boolean
    Friend Shared SkipPopLotEntryClose As Boolean
    Friend Shared SkipPopSerialEntryClose As Boolean
    Friend Shared SkipPopInquirySerialLotClose As Boolean
    Friend Shared SkipPopDistributionEntryClose As Boolean
    Friend Shared SkipIvSerialNumberInquiryClose As Boolean
    Friend Shared SkipIvItemQtysLocsClose As Boolean
    Friend Shared SkipIvLocationSetupClose As Boolean
    Friend Shared SkipIvItemMaintenanceClose As Boolean
    Friend Shared SkipIvSiteBinMntClose As Boolean
    Friend Shared SkipIvRpItemSiteMntClose As Boolean
    Friend Shared SkipIvItemVendorsClose As Boolean
    Friend Shared SkipSopPriceSheetMaintenanceClose As Boolean
    Friend Shared SkipIvItemPriceListMntClose As Boolean
    Friend Shared SkipIvStockCountEntryClose As Boolean
    Friend Shared SkipBmBillMaintenanceClose As Boolean
    Friend Shared SkipCnCustomerNotesClose As Boolean
    Friend Shared SkipBmTrxEntryClose As Boolean
    Friend Shared SkipBmTrxInquiryClose As Boolean
    Friend Shared SkipComponentBomClose As Boolean
    Friend Shared SkipCurrentFormClose As Boolean
    Friend Shared SkipDatabase As Boolean
    Friend Shared SkipItemClose As Boolean
    Friend Shared SkipLookupDialogClose As Boolean
    Friend Shared SkipManufactureOrderClose As Boolean
    Friend Shared SkipPaContractClose As Boolean
    Friend Shared SkipPaContractCopyClose As Boolean
    Friend Shared SkipPicklistClose As Boolean
    Friend Shared SkipTransferDialogClose As Boolean
    Friend Shared SkipTriggers As Boolean
    Friend Shared SkipVendorDialogClose As Boolean
    Friend Shared SmartListShortcutDefinition
    Friend Shared SmartListShortcutForm
    Friend Shared SmartSetupDefinition
    Friend Shared SmartSetupForm
    Friend Shared SmartSetupKey
    Friend Shared SolutionCheckState
    Friend Shared SopByTypeWindow
    Friend Shared SopChangesPending As Boolean
    Friend Shared SopCustomerGridForm
    Friend Shared SopCustomerWindow
    Friend Shared SopDetailElastic As daltaDex.frmElastic
    Friend Shared SopDetailForm
    Friend Shared SopDictionaryForm
    Friend Shared SopDocumentWindow
    Friend Shared SopEntryWindow
    Friend Shared SopGridForm
    Friend Shared SopHeaderElastic As daltaDex.frmElastic
    Friend Shared SopHeaderForm
    Friend Shared SopLineElastic As daltaDex.frmElastic
    Friend Shared SopLineForm
    Friend Shared SopLineGridElastic As daltaDex.frmElastic
    Friend Shared SopProspectLookupForm
    Friend Shared SopSummaryElastic As daltaDex.frmElastic
    Friend Shared SopSummaryWindow
    Friend Shared SourceAddressWindow
    Friend Shared SourceGridForm As daltaDex.frmElastic
    Friend Shared SourcePageForm
    Friend Shared SplitTransactionKey
    Friend Shared SQlCnv2000 As Boolean
    Friend Shared SqlCommandTimeout
    Friend Shared SqlPasteTimeout
    Friend Shared StatusGridForm As daltaDex.frmElastic
    Friend Shared StatusMessage As String
    Friend Shared StatusPageForm
    Friend Shared StatusText As String
    Friend Shared StatusValue As String
    Friend Shared StepNumber As String
    Friend Shared StockCountAltWindow
    Friend Shared StockCountForm As daltaDex.frmElastic
    Friend Shared StockCountGridForm As daltaDex.frmElastic
    Friend Shared StockCountTable
    Friend Shared StockCountTitle
    Friend Shared StockCountWindow
    Friend Shared SubAccountsDefinition
    Friend Shared SubAccountsForm
    Friend Shared SubAccountsKey
    Friend Shared SummaryWindow
    Friend Shared SkipGlAccountMaintenanceClose As Boolean
    Friend Shared SkipGlSegmentMaintenanceClose As Boolean
    Friend Shared SkipGlTransactionEntryClose As Boolean
    Friend Shared SkipGlBusinessFormEntryClose As Boolean
    Friend Shared SuppressClose05 As Boolean
    Friend Shared SkipRmSalesInquiryClose As Boolean
    Friend Shared SkipCmTransactionEntryClose As Boolean
    Friend Shared SkipGlJournalEntryInquiryClose As Boolean
    Friend Shared SkipGlZoomHistoryTransactionsClose As Boolean
    Friend Shared SkipRmCustomerMaintenanceClose As Boolean
    Friend Shared SkipRmCustomerInquiryClose As Boolean
    Friend Shared SkipRmCustomerAddressClose As Boolean
    Friend Shared SkipSopCustomerItemMntClose As Boolean
    Friend Shared SkipSopProspectMaintenanceClose As Boolean
    Friend Shared SkipRmSalespersonClose As Boolean
    Friend Shared SkipRmSalesTerritoryClose As Boolean
    Friend Shared SkipSopLotEntryClose As Boolean
    Friend Shared SkipSopSerialEntryClose As Boolean
    Friend Shared SkipSopInquiryClose As Boolean
    Friend Shared SkipRmSalesEntryClose As Boolean
    Friend Shared SkipSvcTransferEntryClose As Boolean
    Friend Shared SkipSopEntryClose As Boolean
    Friend Shared SkipPmVendorInquiryClose As Boolean
    Friend Shared SkipPmVendorAddressClose As Boolean
    Friend Shared SuppressClose28 As Boolean
    Friend Shared SkipPmTransactionEntryClose As Boolean
    Friend Shared SkipPmTransactionEntryDistributionClose As Boolean
    Friend Shared SkipPmDistributionZoomClose As Boolean
    Friend Shared SuppressLicenseForm As Boolean
    Friend Shared SyncSetupDefinition
    Friend Shared SyncSetupForm
    Friend Shared SyncSetupKey
    Friend Shared SystemOptionsDefinition
    Friend Shared SystemOptionsForm
    Friend Shared T76 As String
    Friend Shared T77 As String
    Friend Shared TabsEnabled As Boolean
    Friend Shared TaEmployeeMntPayTypeForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.TaEmployeeMntPayTypeForm
    Friend Shared TagGridForm As daltaDex.frmElastic
    Friend Shared TagPageForm
    Friend Shared TargetAddressWindow
    Friend Shared TargetWindow
    Friend Shared TaTransactionEntryForm As Microsoft.Dexterity.Applications.HumanResourcesDictionary.TaTransactionEntryForm
    Friend Shared TerritorySetupDefinition
    Friend Shared TerritorySetupForm
    Friend Shared TerritorySetupKey
    Friend Shared TertiaryDistributionForm
    Friend Shared TertiaryDistributionGrid As daltaDex.frmElastic
    Friend Shared TGPScriptVersion As String
    Friend Shared ThemeSetupDefinition
    Friend Shared ThemeSetupForm
    Friend Shared ThirdDialogCancelled As Boolean
    Friend Shared ThirdGrid
    Friend Shared ThirdGridOpen As Boolean
    Friend Shared ThirdModuleEnabled As Boolean
    Friend Shared ThirdOwnerForm As daltaDex.frmElastic
    Friend Shared ThirdWindowCloseSkipped As Boolean
    Friend Shared ThirdWindowForm
    Friend Shared ThirdWindowOpen As Boolean
    Friend Shared TimesheetEntryClick As EventHandler
    Friend Shared TimeTrackingActive As Boolean
    Friend Shared TimingLog As String
    Friend Shared TitleEntityControlDefinition
    Friend Shared TitleEntityControlForm
    Friend Shared TitleEntityControlKey
    Friend Shared TitleEntityDefinition
    Friend Shared TitleEntityForm
    Friend Shared TitleGridForm As daltaDex.frmElastic
    Friend Shared TitleListDefinition
    Friend Shared TitleListForm
    Friend Shared TitleListKey
    Friend Shared TitlePageForm
    Friend Shared TitleSetupDefinition
    Friend Shared TitleSetupForm
    Friend Shared TMOPREMOVECOMP As EventHandler
    Friend Shared TransactionEntry
    Friend Shared TransactionEntryWindow
    Friend Shared TransactionLinesElastic As daltaDex.frmElastic
    Friend Shared TransactionLinesForm
    Friend Shared TransactionLinesWindow
    Friend Shared TransactionSequenceElastic As daltaDex.frmElastic
    Friend Shared TransactionSequenceForm
    Friend Shared TransactionSequenceWindow
    Friend Shared TransactionsInquiryKey
    Friend Shared TransactionsInquiryWindow
    Friend Shared TransferDialog
    Friend Shared TransferDialogOpen As Boolean
    Friend Shared TransferEntryDefinition
    Friend Shared TransferEntryElastic As daltaDex.frmElastic
    Friend Shared TransferForm
    Friend Shared TransferLinesKey
    Friend Shared TransferLookupGrid As daltaDex.frmElastic
    Friend Shared TransferLookupTitle As String
    Friend Shared TransferOrderDocumentId As String
    Friend Shared TransferWindow
    Friend Shared TransNumberSetupDefinition
    Friend Shared TransNumberSetupForm
    Friend Shared TransNumberSetupKey
    Friend Shared TrxDimensionExportForm As daltaDex.frmElastic
    Friend Shared TrxEntryWindow
    Friend Shared TrxInquiryForm
    Friend Shared TrxInquiryGridForm As daltaDex.frmElastic
    Friend Shared TrxInquiryWindow
    Friend Shared TrxItemLookupForm
    Friend Shared TrxLineGridForm As daltaDex.frmElastic
    Friend Shared TrxLinkDefinition
    Friend Shared TrxLinkForm
    Friend Shared TrxLinkKey
    Friend Shared TrxWindow
    Friend Shared tvWindowsStatus
    Friend Shared TxtSaveLogs As Boolean
    Friend Shared UdfMaintenanceDefinition
    Friend Shared UdfMaintenanceForm
    Friend Shared UdfMaintenanceKey
    Friend Shared UsedInParsingStoredProcedureOnly As Boolean
    Friend Shared UserAddressWindow
    Friend Shared UserDefinedListsDefinition
    Friend Shared UserDefinedListsForm
    Friend Shared UserDefinedSetupDefinition
    Friend Shared UserDefinedSetupForm
    Friend Shared UserDefinedSetupKey
    Friend Shared UserFieldsDefinition
    Friend Shared UserFieldsForm
    Friend Shared UserForm As daltaDex.frmElastic
    Friend Shared UserGridForm As daltaDex.frmElastic
    Friend Shared UserType As String
    Friend Shared UserWindow
    Friend Shared UserWindowParentForm
    Friend Shared UseScanner As Boolean
    Friend Shared VendorAccountLookupWindow
    Friend Shared VendorAddressForm As daltaDex.frmElastic
    Friend Shared VendorAddressMaintenanceWindow
    Friend Shared VendorAddressTable
    Friend Shared VendorAddressWindow
    Friend Shared VendorClassForm
    Friend Shared VendorDialog
    Friend Shared VendorDialogOpen As Boolean
    Friend Shared VendorForm
    Friend Shared VendorGlobalSetupDefinition
    Friend Shared VendorGlobalSetupForm
    Friend Shared VendorGlobalSetupKey
    Friend Shared VendorIdGenerator
    Friend Shared VendorItemElastic As daltaDex.frmElastic
    Friend Shared VendorItemGridForm As daltaDex.frmElastic
    Friend Shared VendorItemWindow
    Friend Shared VendorLookupForm
    Friend Shared VendorLookupGrid As daltaDex.frmElastic
    Friend Shared VendorMaintenanceWindow
    Friend Shared VendorPaymApplHistQueue
    Friend Shared VendorPaymApplHistQueueForm
    Friend Shared VendorPaymApplHistQueueKey As String
    Friend Shared VendorPaymApplHistQueueNa As daltaDex.frmElastic
    Friend Shared VendorSetupDefinition
    Friend Shared VendorSetupForm
    Friend Shared VendorSharingSetupWindow
    Friend Shared VendorTransactionForm
    Friend Shared VendorTransactionWindow
    Friend Shared VendorVoucherKey As String
    Friend Shared VendorVoucherWindow
    Friend Shared VendorWindow
    Friend Shared VerboseLog
    Friend Shared VersionGridForm As daltaDex.frmElastic
    Friend Shared VersionPageForm
    Friend Shared VI_Vendor_Item_Number
    Friend Shared VoidBatchesOptionWindow
    Friend Shared VoidBatchesWindow
    Friend Shared VoidDocumentSetupWindow
    Friend Shared VoidPaidSetupWindow
    Friend Shared VoidUnreleasedSetupWindow
    Friend Shared VoucherDocumentElastic As daltaDex.frmElastic
    Friend Shared VoucherDocumentKey As String
    Friend Shared VoucherDocumentWindow
    Friend Shared VoucherForm As daltaDex.frmElastic
    Friend Shared VoucherInquiryKey
    Friend Shared VoucherInquiryWindow
    Friend Shared VoucherKey
    Friend Shared VoucherWindow
    Friend Shared GlAccountMaintenanceCompanion
    Friend Shared GlAccountMaintenanceCompanionOpen As Boolean
    Friend Shared GlSegmentMaintenanceCompanion
    Friend Shared GlSegmentMaintenanceCompanionOpen As Boolean
    Friend Shared GlTransactionEntryCompanion
    Friend Shared GlTransactionEntryCompanionOpen As Boolean
    Friend Shared GlBusinessFormEntryCompanion
    Friend Shared GlBusinessFormEntryCompanionOpen As Boolean
    Friend Shared Window05
    Friend Shared Window05Open As Boolean
    Friend Shared CmTransactionEntryCompanion
    Friend Shared CmTransactionEntryCompanionOpen As Boolean
    Friend Shared GlJournalEntryInquiryCompanion
    Friend Shared GlJournalEntryInquiryCompanionOpen As Boolean
    Friend Shared GlZoomHistoryTransactionsCompanion
    Friend Shared GlZoomHistoryTransactionsCompanionOpen As Boolean
    Friend Shared RmCustomerMaintenanceCompanion
    Friend Shared RmCustomerMaintenanceCompanionOpen As Boolean
    Friend Shared RmCustomerInquiryCompanion
    Friend Shared RmCustomerInquiryCompanionOpen As Boolean
    Friend Shared RmCustomerAddressCompanion
    Friend Shared RmCustomerAddressCompanionOpen As Boolean
    Friend Shared SopProspectMaintenanceCompanion
    Friend Shared SopProspectMaintenanceCompanionOpen As Boolean
    Friend Shared RmSalespersonCompanion
    Friend Shared RmSalespersonCompanionOpen As Boolean
    Friend Shared RmSalesTerritoryCompanion
    Friend Shared RmSalesTerritoryCompanionOpen As Boolean
    Friend Shared SopLotEntryCompanion
    Friend Shared SopLotEntryCompanionOpen As Boolean
    Friend Shared SopSerialEntryCompanion
    Friend Shared SopSerialEntryCompanionOpen As Boolean
    Friend Shared SopInquiryCompanion
    Friend Shared SopInquiryCompanionOpen As Boolean
    Friend Shared RmSalesEntryCompanion
    Friend Shared RmSalesEntryCompanionOpen As Boolean
    Friend Shared SvcTransferEntryCompanion
    Friend Shared SvcTransferEntryCompanionOpen As Boolean
    Friend Shared PmVendorInquiryCompanion As daltaDex.frmElastic
    Friend Shared PmVendorInquiryCompanionOpen As Boolean
    Friend Shared PmVendorAddressCompanion
    Friend Shared PmVendorAddressCompanionOpen As Boolean
    Friend Shared Window28 As daltaDex.frmElastic
    Friend Shared Window28Open As Boolean
    Friend Shared PmTransactionEntryCompanion
    Friend Shared PmTransactionEntryCompanionOpen As Boolean
    Friend Shared window_BinTransfer
    Friend Shared window_IvTransactionInquiry
    Friend Shared window_IvTransfer
    Friend Shared window_PmVoucherPayment
    Friend Shared window_PmVoucherTransactions
    Friend Shared window_SopIvTransactionInquiry
    Friend Shared WindowKey26 As String
    Friend Shared wnDexWindow
    Friend Shared WoEntryForm As Microsoft.Dexterity.Applications.ManufacturingDictionary.WoEntryForm
    Friend Shared WoEntryMenuHandler As EventHandler

    Friend Shared AccountElastic As daltaDex.frmElastic
    Friend Shared BenefitElastic As daltaDex.frmElastic
    Friend Shared BinElastic As daltaDex.frmElastic
    Friend Shared BinTransferElastic As daltaDex.frmElastic
    Friend Shared BinTransferLotElastic As daltaDex.frmElastic
    Friend Shared BinTransferSerialElastic As daltaDex.frmElastic
    Friend Shared BinTransferSerialWindow
    Friend Shared CheckBatchElastic As daltaDex.frmElastic
    Friend Shared CheckBatchWindow
    Friend Shared CheckbookTrxElastic As daltaDex.frmElastic
    Friend Shared CheckbookTrxWindow
    Friend Shared CustomerInquiryElastic As daltaDex.frmElastic
    Friend Shared CustomerItemElastic As daltaDex.frmElastic
    Friend Shared DeductionElastic As daltaDex.frmElastic
    Friend Shared EmployeeElastic As daltaDex.frmElastic
    Friend Shared EmployeeInquiryElastic As daltaDex.frmElastic
    Friend Shared EmployeeMaintenanceWindow
    Friend Shared InventoryInquiryElastic As daltaDex.frmElastic
    Friend Shared InventoryInquiryWindow
    Friend Shared InventoryLotInquiryElastic As daltaDex.frmElastic
    Friend Shared InventoryLotInquiryWindow
    Friend Shared InventorySerialInquiryElastic As daltaDex.frmElastic
    Friend Shared InventorySerialInquiryWindow
    Friend Shared InventoryTransferElastic As daltaDex.frmElastic
    Friend Shared InventoryTransferLotElastic As daltaDex.frmElastic
    Friend Shared InventoryTransferLotWindow
    Friend Shared InventoryTransferSerialElastic As daltaDex.frmElastic
    Friend Shared InventoryTransferSerialWindow
    Friend Shared InventoryTrxElastic As daltaDex.frmElastic
    Friend Shared InventoryTrxLotElastic As daltaDex.frmElastic
    Friend Shared InventoryTrxLotWindow
    Friend Shared InventoryTrxSerialElastic As daltaDex.frmElastic
    Friend Shared InventoryTrxSerialWindow
    Friend Shared InventoryTrxWindow
    Friend Shared ItemInquiryWindow
    Friend Shared ItemProfileForm As daltaDex.frmElastic
    Friend Shared ItemQuantityElastic As daltaDex.frmElastic
    Friend Shared ItemQuantityWindow
    Friend Shared ItemSiteElastic As daltaDex.frmElastic
    Friend Shared ItemSiteWindow
    Friend Shared ItemVendorElastic As daltaDex.frmElastic
    Friend Shared ItemVendorWindow
    Friend Shared JournalAccountElastic As daltaDex.frmElastic
    Friend Shared JournalAccountWindow
    Friend Shared JournalHistoryElastic As daltaDex.frmElastic
    Friend Shared JournalHistoryWindow
    Friend Shared JournalInquiryElastic As daltaDex.frmElastic
    Friend Shared JournalInquiryWindow
    Friend Shared ListElastic As daltaDex.frmElastic
    Friend Shared LotInquiryElastic As daltaDex.frmElastic
    Friend Shared LotQtyAvailForm
    Friend Shared PayablesDistributionElastic As daltaDex.frmElastic
    Friend Shared PayablesDistributionForm
    Friend Shared PayablesInquiryDistributionElastic As daltaDex.frmElastic
    Friend Shared PayablesInquiryDistributionWindow
    Friend Shared PayablesPaymentElastic As daltaDex.frmElastic
    Friend Shared PayablesPaymentWindow
    Friend Shared PayablesVoucherElastic As daltaDex.frmElastic
    Friend Shared PaymentTermsElastic As daltaDex.frmElastic
    Friend Shared ProspectElastic As daltaDex.frmElastic
    Friend Shared PurchaseOrderElastic As daltaDex.frmElastic
    Friend Shared PurchaseOrderInquiryElastic As daltaDex.frmElastic
    Friend Shared PurchaseOrderInquiryWindow
    Friend Shared ReceiptInquiryElastic As daltaDex.frmElastic
    Friend Shared ReceiptInquiryWindow
    Friend Shared ReceiptLotElastic As daltaDex.frmElastic
    Friend Shared ReceiptLotInquiryElastic As daltaDex.frmElastic
    Friend Shared ReceiptLotInquiryWindow
    Friend Shared ReceiptLotWindow
    Friend Shared ReceiptSerialElastic As daltaDex.frmElastic
    Friend Shared ReceiptSerialWindow
    Friend Shared ReceiptWindow
    Friend Shared ReceivablesEntryElastic As daltaDex.frmElastic
    Friend Shared ReceivablesInquiryElastic As daltaDex.frmElastic
    Friend Shared ReceivablesInquiryWindow
    Friend Shared RequisitionElastic As daltaDex.frmElastic
    Friend Shared RequisitionInquiryElastic As daltaDex.frmElastic
    Friend Shared RequisitionInquiryWindow
    Friend Shared RequisitionWindow
    Friend Shared ReturnElastic As daltaDex.frmElastic
    Friend Shared ReturnWindow
    Friend Shared RmaElastic As daltaDex.frmElastic
    Friend Shared RtvElastic As daltaDex.frmElastic
    Friend Shared RtvReceivingElastic As daltaDex.frmElastic
    Friend Shared SalesDocumentElastic As daltaDex.frmElastic
    Friend Shared SalesDocumentWindow
    Friend Shared SalesInquiryElastic As daltaDex.frmElastic
    Friend Shared SalesInquiryWindow
    Friend Shared SalesLotElastic As daltaDex.frmElastic
    Friend Shared SalesLotEntryKey
    Friend Shared SalesLotEntryWindow
    Friend Shared SalespersonElastic As daltaDex.frmElastic
    Friend Shared SegmentElastic As daltaDex.frmElastic
    Friend Shared SerialInquiryElastic As daltaDex.frmElastic
    Friend Shared SiteElastic As daltaDex.frmElastic
    Friend Shared SiteWindow
    Friend Shared StockCountElastic As daltaDex.frmElastic
    Friend Shared TerritoryElastic As daltaDex.frmElastic
    Friend Shared TerritoryWindow
    Friend Shared TransactionElastic As daltaDex.frmElastic
    Friend Shared TransactionInquiryElastic As daltaDex.frmElastic
    Friend Shared TransactionInquiryWindow
    Friend Shared TransactionWindow
    Friend Shared TransferElastic As daltaDex.frmElastic
    Friend Shared UserElastic As daltaDex.frmElastic
    Friend Shared VendorElastic As daltaDex.frmElastic
    Friend Shared VendorInquiryWindow
    Friend Shared mLotQtyAvailTz
    ''' <summary>Writes one line to the trace listeners: the text, under its category and level.</summary>
    Friend Shared Function WriteTrace(ByVal message As String, ByVal category As String, ByVal level As String) As Boolean
        Try
            Trace.WriteLine(Now.ToString() & " " & level & " " & message, category)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>The handle of the top-level window with this title, IntPtr.Zero when there is none.</summary>
    Friend Shared Function FindWindowByTitle(ByVal title As String) As IntPtr
        Try
            Return FindWindow(Nothing, title)
        Catch ex As Exception
            Return IntPtr.Zero
        End Try
    End Function

    ''' <summary>The handle of the host window an extension window docks beside, found by its title.</summary>
    Friend Shared Function GetParentForm(ByVal screenTitle As String) As IntPtr
        Return FindWindowByTitle(screenTitle)
    End Function

    ''' <summary>Keeps the title of the host window whose extension window was shown last.</summary>
    Friend Shared Sub RememberElasticForm(ByVal screenTitle As String)
        LastElasticTitle = screenTitle
    End Sub

    Friend Shared LastElasticTitle As String = ""

    ''' <summary>A setting's text with surrounding blanks removed; Nothing gives an empty string.</summary>
    Friend Shared Function ConvertSetting(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Trim()
    End Function

    ''' <summary>Marks the work order window changed, as the other Mark*WindowChanged routines do for theirs.</summary>
    Public Shared Sub MarkWorkFormWindowChanged(windowName As String)
        Try
            If Not IsReloading Then Exit Sub
            windowName = Replace(windowName, StringTable.ReadString(110276), "")
            Select Case windowName
                Case Choice48
                    WoEntryWindow.IsChanged = True
            End Select
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
