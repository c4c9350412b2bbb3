Namespace A
' Members of the add-in class that the other parts of A read: the shared constants and flags, the
' hidden-text lookups, the logging call, the company switch and CO_TurnOnTitanium, which registers
' the menu handlers the ...Handler fields hold.
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    Public Shared CO_DestinationCompany As String = ""
    Public Shared CO_EnabledCopyPasteT As String = ""
    Public Shared CO_False As Boolean = False
    Public Shared CO_IHUI As Integer = 0
    Public Shared CO_ITIME As Integer = 0
    Public Shared CO_MacroLineDateType As String = ""
    Public Shared CO_MacroLineFieldName As String = ""
    Public Shared CO_MacroLineFinalType As String = ""
    Public Shared CO_MacroLineTextType As String = ""
    Public Shared CO_MsgCloseSitemaint As String = ""
    Public Shared CO_MsgCloseWindow As String = ""
    Public Shared CO_MsgDistributing As String = ""
    Public Shared CO_MsgEnableSelect As String = ""
    Public Shared CO_MsgExcelTemplate As String = ""
    Public Shared CO_MsgFreeWindow As String = ""
    Public Shared CO_MsgNotDeterminedColumn As String = ""
    Public Shared CO_MsgNotTitaniumGP As String = ""
    Public Shared CO_MsgPasteErrorMsg As String = ""
    Public Shared CO_MsgSiteNonTemplate As String = ""
    Public Shared CO_MsgSitePasted As String = ""
    Public Shared CO_MsgTitaniumConnector As String = ""
    Public Shared CO_MsgYouHaveToLogin As String = ""
    Public Shared CO_Null As String = ""
    Public Shared CO_SQLsp As String = ""
    Public Shared CO_StartUp As String = ""
    Public Shared CO_True As Boolean = True
    Public Shared CO_adv_GPCHECKMULTIBIN As String = ""
    Public Shared CO_adv_GPGetSegments As String = ""
    Public Shared CO_adv_ITMTBLE As String = ""
    Public Shared CO_adv_ITMTBLE2 As String = ""
    Public Shared CO_adv_MAINLENGTH As String = ""
    Public Shared CO_adv_TEXTBOX As String = "TextBox"
    Public Shared CO_adv_TGPPURCHASEORDERENTRY As String = ""
    Public Shared CO_adv_TGPPURCHASEREQUISITIONENTRY As String = ""
    Public Shared CO_adv_TGPRECEIVINGSTRANSACTIONENTRY As String = ""
    Public Shared CO_adv_TGPSALESTRANSACTIONENTRY As String = ""
    Public Shared CO_adv_TGPTRANSACTIONENTRY As String = ""
    Public Shared CO_adv_VALIDATEMESSAGE As String = "TitaniumGP Validate"
    Public Shared CO_bUseFormSecurity As Integer = 0
    Public Shared CO_bln_Navigate_Restriction_Array As Boolean = False
    Public Shared CO_bln_Scrollable_Array As Boolean = False
    Public Shared CO_buttonOK As Integer = 0
    Public Shared CO_cDB As String = ""
    Public Shared CO_cMsgReg As String = ""
    Public Shared CO_cMsgTitle As String = ""
    Public Shared CO_cwAddress1 As String = ""
    Public Shared CO_cwAddress2 As String = ""
    Public Shared CO_cwAddress3 As String = ""
    Public Shared CO_cwCity As String = ""
    Public Shared CO_cwCommentID1 As String = ""
    Public Shared CO_cwCommentID2 As String = ""
    Public Shared CO_cwContact As String = ""
    Public Shared CO_cwCountry As String = ""
    Public Shared CO_cwDescription As String = ""
    Public Shared CO_cwFax As String = ""
    Public Shared CO_cwID As String = ""
    Public Shared CO_cwPhone1 As String = ""
    Public Shared CO_cwPhone2 As String = ""
    Public Shared CO_cwPhone3 As String = ""
    Public Shared CO_cwSiteField16 As String = ""
    Public Shared CO_cwSiteField17 As String = ""
    Public Shared CO_cwSiteField18 As String = ""
    Public Shared CO_cwSiteField19 As String = ""
    Public Shared CO_cwSiteField20 As String = ""
    Public Shared CO_cwSiteField21 As String = ""
    Public Shared CO_cwSiteField22 As String = ""
    Public Shared CO_cwSiteField23 As String = ""
    Public Shared CO_cwSiteField24 As String = ""
    Public Shared CO_cwSiteField25 As String = ""
    Public Shared CO_cwSiteField26 As String = ""
    Public Shared CO_cwSiteField27 As String = ""
    Public Shared CO_cwSiteField28 As String = ""
    Public Shared CO_cwSiteField29 As String = ""
    Public Shared CO_cwSiteField30 As String = ""
    Public Shared CO_cwState As String = ""
    Public Shared CO_cwZIP As String = ""
    Public Shared CO_fEmptyCHR As Integer = 0
    Public Shared CO_fNoImage As Integer = 0
    Public Shared CO_fNofArrowCHR As Integer = 0
    Public Shared CO_fOneCHR As Integer = 1
    Public Shared CO_fPMode2 As Boolean = False
    Public Shared CO_fStbOK As Integer = 0
    Public Shared CO_fTwoCHR As Integer = 2
    Public Shared CO_fYES As Boolean = True
    Public Shared CO_flCity As String = ""
    Public Shared CO_flCommentID1 As String = ""
    Public Shared CO_flCommentID2 As String = ""
    Public Shared CO_flContactPerson As String = ""
    Public Shared CO_flCountry As String = ""
    Public Shared CO_flFax As String = ""
    Public Shared CO_flSiteAddress1 As String = ""
    Public Shared CO_flSiteAddress2 As String = ""
    Public Shared CO_flSiteAddress3 As String = ""
    Public Shared CO_flSiteDescription As String = ""
    Public Shared CO_flSiteField16 As String = ""
    Public Shared CO_flSiteField17 As String = ""
    Public Shared CO_flSiteField18 As String = ""
    Public Shared CO_flSiteField19 As String = ""
    Public Shared CO_flSiteField20 As String = ""
    Public Shared CO_flSiteField21 As String = ""
    Public Shared CO_flSiteField22 As String = ""
    Public Shared CO_flSiteField23 As String = ""
    Public Shared CO_flSiteField24 As String = ""
    Public Shared CO_flSiteField25 As String = ""
    Public Shared CO_flSiteField26 As String = ""
    Public Shared CO_flSiteField27 As String = ""
    Public Shared CO_flSiteField28 As String = ""
    Public Shared CO_flSiteField29 As String = ""
    Public Shared CO_flSiteField30 As String = ""
    Public Shared CO_flSiteID As String = ""
    Public Shared CO_flState As String = ""
    Public Shared CO_flTelephone1 As String = ""
    Public Shared CO_flTelephone2 As String = ""
    Public Shared CO_flTelephone3 As String = ""
    Public Shared CO_flZip As String = ""
    Public Shared CO_iGranted As String = "True"
    Public Shared CO_iUseTitaniumSecurity As Integer = 0
    Public Shared CO_localizedText As String = ""
    Public Shared CO_mainPort As Integer = 0
    Public Shared CO_messagestyleno As Integer = 0
    Public Shared CO_nWindow As Boolean = True
    Public Shared CO_sElasticCaptionExtender As String = " - TitaniumGP"
    Public Shared CO_sGPWNCompanySetup As String = ""
    Public Shared CO_sGPWNCustomerAddressMaintenance As String = ""
    Public Shared CO_sGPWNEmployeeMaintenance As String = ""
    Public Shared CO_sGPWNItemMaintenance As String = ""
    Public Shared CO_sGPWNMOEntry As String = ""
    Public Shared CO_sGPWNPayablesTransactionEntry As String = ""
    Public Shared CO_sGPWNQuickJournal As String = ""
    Public Shared CO_sGPWNRMAEntry As String = ""
    Public Shared CO_sGPWNSYPaymentTerms As String = ""
    Public Shared CO_sSpaceChar As String = " "
    Public Shared CO_sWNCustomerAddressMaintenance_T As String = ""
    Public Shared CO_sWNCustomerItemMaintenance_T As String = ""
    Public Shared CO_sWNCustomerMaintenance_T As String = ""
    Public Shared CO_sWNCustomerMaintenance_T2 As String = ""
    Public Shared CO_sWNECustAddrId As String = ""
    Public Shared CO_sWNECustomerId As String = ""
    Public Shared CO_sWNEEmployeeId As String = ""
    Public Shared CO_sWNEEquipId As String = ""
    Public Shared CO_sWNERMAEntry As String = ""
    Public Shared CO_sWNEUserId As String = ""
    Public Shared CO_sWNEVendAddrId As String = ""
    Public Shared CO_sWNEVendorId As String = ""
    Public Shared CO_slBTN_ As String = "BTN_"
    Public Shared CO_slFilePICs As String = ""
    Public Shared CO_slLBL As String = "LBL"
    Public Shared CO_slLogin As String = "Login"
    Public Shared CO_slMessage As String = "Message"
    Public Shared CO_slPanel As String = "Panel"
    Public Shared CO_slSourcePICs As String = ""
    Public Shared CO_slSplitContainer As String = "SplitContainer"
    Public Shared CO_spParamMessage As String = ""
    Public Shared CO_spSiteMaintenancePaste As String = ""
    Public Shared CO_sqlDateClose As String = ""
    Public Shared CO_sqlDateFormat As String = ""
    Public Shared CO_sqlDateOpen As String = ""
    Public Shared CO_sqlEmptyValue As String = "NULL"
    Public Shared CO_sqlPasteBegin As String = ""
    Public Shared CO_sqlPasteEnd As String = ""
    Public Shared CO_sqlPasteReset As String = ""
    Public Shared CO_sqlPasteSetup As String = ""
    Public Shared CO_sqlQuote As String = "'"
    Public Shared CO_sqlRowEnd As String = ""
    Public Shared CO_sqlSiteInsertInto As String = ""
    Public Shared CO_sqlSiteResult As String = ""
    Public Shared CO_sqlSiteTempColumns As String = ""
    Public Shared CO_sqlSiteTempTable As String = ""
    Public Shared CO_sqlValues As String = ""
    Public Shared CO_tgpConfiguration As String = "TitaniumGP Configuration"
    Public Shared CO_tgpError As String = "Error: "
    Public Shared CO_tgpFalse As Boolean = False
    Public Shared CO_tgpMessagesSendRecieveMessages As String = ""
    Public Shared CO_tgpTGP As String = "TitaniumGP"
    Public Shared CO_tgpTGPCalendar As String = ""
    Public Shared CO_tgpTitaniumURL As String = ""
    Public Shared CO_tgpTitaniumwindowList As String = "TitaniumGP Windows"
    Public Shared CO_tgpTrue As Boolean = True
    Public Shared CO_tnMenuOperations As String = "Operations"
    Public Shared CO_tnPaste As String = "Paste"
    Public Shared CO_tnRibbonMenuEdit As String = "Edit"
    Public Shared CO_tnRibbonMenuExtensions As String = "Extensions"
    Public Shared CO_tyAmount As String = ""
    Public Shared CO_tyDate As String = ""
    Public Shared CO_tyString As String = ""
    Public Shared CO_vDelimiter As String = ""
    Public Shared CO_xmlWebServiceSender As String = ""
    Public Shared SWNotice As String = ""
    Public Shared TheStaticText As String = ""
    Public Shared mAcct_Entry_pr_AcctCategory As String = ""
    Public Shared mAcct_Entry_pr_AcctNum As String = ""
    Public Shared mAcct_Entry_pr_AcctNumDesc As String = ""
    Public Shared mAcct_Entry_pr_AcctOfficial As String = ""
    Public Shared mAcct_Entry_pr_AcctSegDesc As String = ""
    Public Shared mAcct_Entry_pr_AcctSum As String = ""
    Public Shared mAcct_Entry_pr_AcctSumDesc As String = ""
    Public Shared mAcct_Entry_pr_Active As String = ""
    Public Shared mAcct_Entry_pr_AllowMultCurrTrans As String = ""
    Public Shared mAcct_Entry_pr_AutoConsolidation As String = ""
    Public Shared mAcct_Entry_pr_Class As String = ""
    Public Shared mAcct_Entry_pr_ClassDesc As String = ""
    Public Shared mAcct_Entry_pr_CorpOrFidDesc As String = ""
    Public Shared mAcct_Entry_pr_CorpOrFidTotal As String = ""
    Public Shared mAcct_Entry_pr_CorporateOrFiduciary As String = ""
    Public Shared mAcct_Entry_pr_CreateHC As String = ""
    Public Shared mAcct_Entry_pr_DefaultCurr As String = ""
    Public Shared mAcct_Entry_pr_DefaultCurrID As String = ""
    Public Shared mAcct_Entry_pr_FinType As String = ""
    Public Shared mAcct_Entry_pr_FinTypeDesc As String = ""
    Public Shared mAcct_Entry_pr_IncDecBV As String = ""
    Public Shared mAcct_Entry_pr_NewPostingStatus As String = ""
    Public Shared mAcct_Entry_pr_PostToRetEarnAcct As String = ""
    Public Shared mAcct_Entry_pr_PostToRetEarnAcctNum As String = ""
    Public Shared mAcct_Entry_pr_PostingStatus As String = ""
    Public Shared mAcct_Entry_pr_RevPostingStatus As String = ""
    Public Shared mAcct_Entry_pr_Rounding As String = ""
    Public Shared mAcct_Entry_pr_TypeDesc As String = ""
    Public Shared mAcct_Entry_pr_TypeNum As String = ""
    Public Shared mAcct_Entry_pr_TypeOfAcct As String = ""
    Public Shared mAcct_Entry_pr_TypeOfAcctDesc As String = ""
    Public Shared mAcct_Entry_pr_Units As String = ""
    Public Shared rCancel As Integer = 0
    Public Shared rFalse As Integer = 0
    Public Shared rLargeFont As Integer = 0
    Public Shared rNotRegistered As String = ""
    Public Shared rRed As Integer = 0
    Public Shared rTrue As Integer = 1
    Public Shared rYes As Integer = 0
    Public Shared sWindowType As String = ""
    Public Shared WNAssemblyEntry As String = ""
    Public Shared WNAssemblyInquiry As String = ""
    Public Shared WNBillOfMaterials As String = ""
    Public Shared WNCompanySetup As String = ""
    Public Shared WNCustomerAddressMaintenance As String = ""
    Public Shared WNCustomerInquiry As String = ""
    Public Shared WNCustomerItemMaintenance As String = ""
    Public Shared WNCustomerMaintenance As String = ""
    Public Shared WNDeferrals As String = ""
    Public Shared WNEditPayablesCheckBatch As String = ""
    Public Shared WNEmployeeBenefit As String = ""
    Public Shared WNEmployeeDeduction As String = ""
    Public Shared WNEmployeeInquiry As String = ""
    Public Shared WNEmployeeMaintenance As String = ""
    Public Shared WNEquipmentMaintenance As String = ""
    Public Shared WNInTransit As String = ""
    Public Shared WNInternetAddress As String = ""
    Public Shared WNItemCurrency As String = ""
    Public Shared WNItemInquiry As String = ""
    Public Shared WNItemMaintenance As String = ""
    Public Shared WNItemQuantitiesMaintenance As String = ""
    Public Shared WNItemResourcePlanning As String = ""
    Public Shared WNItemTransInquiry As String = ""
    Public Shared WNItemTransactionEntry As String = ""
    Public Shared WNItemTransferEntry As String = ""
    Public Shared WNItemVendorMaintenance As String = ""
    Public Shared WNPMManualPayment As String = ""
    Public Shared WNPOInquiry As String = ""
    Public Shared WNPORequisition As String = ""
    Public Shared WNPayablesTransactionEntry As String = ""
    Public Shared WNPayablesTransactionEntryDist As String = ""
    Public Shared WNPayrollTransactionEntry As String = ""
    Public Shared WNPurchaseOrderEntry As String = ""
    Public Shared WNRMAEntry As String = ""
    Public Shared WNReceivingsTransactionEntry As String = ""
    Public Shared WNSYPaymentTerms As String = ""
    Public Shared WNSalesProspectMaintenance As String = ""
    Public Shared WNSalesTerritoryMaintenance As String = ""
    Public Shared WNSalesTransactionEntry As String = ""
    Public Shared WNSalespersonMaintenance As String = ""
    Public Shared WNSiteMaintenance As String = ""
    Public Shared WNTransactionEntry As String = ""
    Public Shared WNVendorAddressMaintenance As String = ""
    Public Shared WNVendorInquiry As String = ""
    Public Shared WNVendorMaintenance As String = ""
    Public Shared WNVoidHistoric As String = ""
    Public Shared WNVoidOpen As String = ""

    Public Shared CO_iCommandTimeout As Integer = 0
    Public Shared CO_iCriticalError As Integer = 0
    Public Shared CO_iShowErrorYN As Integer = 0
    Public Shared CO_isTrue As Boolean = True
    Public Shared CO_MAINSystemDatabase As String = ""
    Public Shared CO_MateriaSystemDatabase As String = ""
    Public Shared CO_SplitWindow As Integer = 0
    Public Shared CO_IntegrationFactory As Object

    ' The message type frmProperties passes to CO_advMessage for its informative errors. In this
    ' class, and where it is imported, the name also hides Microsoft.VisualBasic's Err, so the
    ' object carries on Err's Clear and Number.
    Public Shared ReadOnly ERR As New CO_ErrMessageType

    Public NotInheritable Class CO_ErrMessageType
        Public Sub Clear()
            Information.Err.Clear()
        End Sub

        Public Property Number As Integer
            Get
                Return Information.Err.Number
            End Get
            Set(ByVal value As Integer)
                Information.Err.Number = value
            End Set
        End Property

        Public Shared Widening Operator CType(ByVal CO_e As CO_ErrMessageType) As String
            Return "ERR"
        End Operator
    End Class
    Friend Shared ReadOnly tgpt As New CO_advTitaniumGP_tgptText

    ' Set once CO_TurnOnTitanium has registered its handlers, so a later company switch does not
    ' register every menu item a second time.
    Private Shared CO_TitaniumTurnedOn As Boolean

    Public Enum CO_SHGFI
        CO_SHGFI_ICON = &H100
        CO_SHGFI_DISPLAYNAME = &H200
    End Enum

    ' Button sets of CO_advTitaniumGP_frmInputMessage (3 = Yes, No, Cancel) and the DialogResult that
    ' CO_advInput returns.
    Public Enum CO_EnumInputType
        DEXCL_TASK_ACTION_DECISION_BUTTON = 3
    End Enum

    Public Enum CO_EnumInputDefaultButton
        DEXCL_BUTTON_YES = DialogResult.Yes
    End Enum

    Public Enum CO_EnumMessageReturn
        DEXCL_MSG_RETURN_YES = DialogResult.Yes
    End Enum

    Public Class CO_tmAppName
        Public Shared AppShortName As String = "TitaniumGP"
    End Class

    ''' <summary>
    ''' The user signed in to the host.
    ''' </summary>
    Public Shared ReadOnly Property CO_UserID As String
        Get
            Return Microsoft.Dexterity.Applications.Dynamics.Globals.UserId.Value.Trim
        End Get
    End Property

    ''' <summary>
    ''' Text from the add-in's hidden string table, which the project does not hold.
    ''' </summary>
    Public Shared Function CO_advresourceString(ByVal CO_iId As Integer) As String
        Return CO_advTitaniumGP_HiddenText.CO_Marker(CO_iId.ToString)
    End Function

    Public Shared Function VDECompanyNameFromUser(ByVal CO_sKey As String) As String
        Return CO_advTitaniumGP_HiddenText.CO_Marker(CO_sKey)
    End Function

    ''' <summary>
    ''' A flag of the hidden table, read back (like the hidden numbers) as its own id: nonzero.
    ''' </summary>
    Public Shared Function advtgpZoomToWindow(ByVal CO_iId As Integer) As Boolean
        Return CO_iId <> 0
    End Function

    ''' <summary>
    ''' Writes one log line (action, source, event, message) to the trace listeners, and to the
    ''' debug window while debugging is on.
    ''' </summary>
    Public Shared Sub CO_advLogging(ByVal CO_sAction As String, Optional ByVal CO_sSource As String = "", Optional ByVal CO_sEvent As String = "", Optional ByVal CO_sMessage As String = "")
        Dim CO_sLine As String = Now.ToString("s") & " | " & CO_sAction & " | " & CO_sSource & " | " & CO_sEvent & " | " & CO_sMessage
        Trace.WriteLine(CO_sLine, "TitaniumGP")
        If CO_DebugEnabled Then CO_DebugWindow(CO_sLine, CO_sSource, CO_sAction)
    End Sub

    ''' <summary>
    ''' Reports an exception a handler caught, with where it happened, in the add-in's log.
    ''' </summary>
    Public Shared Sub CO_PublishException(ByVal CO_sArea As String, ByVal CO_sSource As String, ByVal CO_sKind As String, ByVal CO_ex As Exception, ByVal ParamArray CO_options() As Object)
        ExceptionHandling.HandleException(CO_ex, CO_sArea, CO_sSource, CO_sKind)
    End Sub

    ''' <summary>
    ''' The host raised a company switch: the shared connections follow the new company and its
    ''' installation, licence and module switches are checked again.
    ''' </summary>
    Public Shared Sub CO_ChangeCompany()
        CO_sConnOpen(False)
        CO_VerifyInstallation()
    End Sub

    ' A module switch as the Control Desk saves it through CO_tgpSaveConfig: the row of the company's
    ' TGPsystemConfig with the key as its code and no module; "TRUE" turns the module on. A switch
    ' that cannot be read is off.
    Private Shared Function CO_ModuleSwitch(ByVal CO_sKey As String) As Boolean
        Try
            If CO_sConn Is Nothing OrElse CO_sConn.State <> ConnectionState.Open Then Return False
            Using CO_cmd As New SqlClient.SqlCommand("SELECT [varTGPsystemConfigField] FROM [dbo].[TGPsystemConfig] WHERE [varTGPsystemConfigCode] = @Code AND [varTGPsystemConfigModule] = @Module", CO_sConn)
                CO_cmd.Parameters.AddWithValue("@Code", CO_sKey)
                CO_cmd.Parameters.AddWithValue("@Module", "")
                Dim CO_oValue As Object = CO_cmd.ExecuteScalar()
                Return CO_oValue IsNot Nothing AndAlso Not IsDBNull(CO_oValue) AndAlso CO_oValue.ToString.Trim.ToUpper = "TRUE"
            End Using
        Catch ex As Exception
            ExceptionHandling.HandleException(ex, CO_sKey)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Turns on the add-in once the licence check in CO_VerifyInstallation has passed: reads the
    ''' module switches the Control Desk saves, registers the menu handlers of the features that are
    ''' enabled on the host forms, turns on the modules and the notification icon, and starts the
    ''' timers that CO_TurnOffTitanium stops.
    ''' </summary>
    Public Shared Sub CO_TurnOnTitanium()
        Try
            CO_sConnOpen(False)
            CO_InterceptMessages = CO_ModuleSwitch("3365454")
            CO_tgpAnalyticalAccounting = CO_ModuleSwitch("DYNAMICSAP")
            CO_tgpProjectAccounting = CO_ModuleSwitch("DYNAMICSAF")
            CO_tgpCollections = CO_ModuleSwitch("3365483")
            CO_tgpManufacturing = CO_ModuleSwitch("GPADVANCEDHR")
            CO_tgpFixedAssets = CO_ModuleSwitch("DYNAMICSFAM")
            CO_tgpHumanResources = CO_ModuleSwitch("DYNAMICSAFS")
            CO_tgpFieldService = CO_ModuleSwitch("DYNAMICSSERVICES")
            CO_tgpRevenueExpenseDeferrals = CO_ModuleSwitch("DYNAMICSRMC")

            If CO_TitaniumTurnedOn Then Exit Sub
            CO_TitaniumTurnedOn = True

            If CO_EnabledCopyPaste And CO_rFeatureCopyPaste Then
                CO_tnActMaint_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ActMaintPaste)
                CO_tn_frmActMaint.AddMenuHandler(CO_tnActMaint_PasteHandler, "Paste", "Edit")
                CO_tnBillOfMaterials_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_BillOfMaterialsPaste)
                CO_tn_frmBillofMaterials.AddMenuHandler(CO_tnBillOfMaterials_PasteHandler, "Paste", "Edit")
                CO_tnCustAddr_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_CustomerAddressPaste)
                CO_tn_frmCustAddr.AddMenuHandler(CO_tnCustAddr_PasteHandler, "Paste", "Edit")
                CO_tnEmployeeBenefit_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_EmployeeBenefitPaste)
                CO_tn_frmEmployeeBenefit.AddMenuHandler(CO_tnEmployeeBenefit_PasteHandler, "Paste", "Edit")
                CO_tnEmployeeDeduction_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_EmployeeDeductionPaste)
                CO_tn_frmEmployeeDeduction.AddMenuHandler(CO_tnEmployeeDeduction_PasteHandler, "Paste", "Edit")
                CO_tnEmployeePayCode_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_EmployeePayCodePaste)
                CO_tn_frmEmployeePayCode.AddMenuHandler(CO_tnEmployeePayCode_PasteHandler, "Paste", "Edit")
                CO_tnInvTransaction_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_InvTransactionEntryPaste)
                CO_tn_frmInvTran.AddMenuHandler(CO_tnInvTransaction_PasteHandler, "Paste", "Edit")
                CO_tnInvTransfer_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_InvTransferEntryPaste)
                CO_tn_frmInvTransfer.AddMenuHandler(CO_tnInvTransfer_PasteHandler, "Paste", "Edit")
                CO_tnItemCurrency_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ItemCurrencyPaste)
                CO_tn_frmItemCurrency.AddMenuHandler(CO_tnItemCurrency_PasteHandler, "Paste", "Edit")
                CO_tnItemClass_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ItemClassPaste)
                CO_tn_frmItemClass.AddMenuHandler(CO_tnItemClass_PasteHandler, "Paste", "Edit")
                CO_tnItemMaint_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ItemMaintPaste)
                CO_tn_frmItem.AddMenuHandler(CO_tnItemMaint_PasteHandler, "Paste", "Edit")
                CO_tnItemPriceList_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ItemPriceListPaste)
                CO_tn_frmItemPriceList.AddMenuHandler(CO_tnItemPriceList_PasteHandler, "Paste", "Edit")
                CO_tnItemQuantities_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ItemQuantitiesPaste)
                CO_tn_frmItemQuantities.AddMenuHandler(CO_tnItemQuantities_PasteHandler, "Paste", "Edit")
                CO_tnItemVendor_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ItemVendorPaste)
                CO_tn_frmItemVendor.AddMenuHandler(CO_tnItemVendor_PasteHandler, "Paste", "Edit")
                CO_tnIvBinToBinTransfer_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_InvBinToBinTransferPaste)
                CO_tn_frmIvBinToBinTransfer.AddMenuHandler(CO_tnIvBinToBinTransfer_PasteHandler, "Paste", "Edit")
                CO_tnJE_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_JEntryPaste)
                CO_tn_frmJE.AddMenuHandler(CO_tnJE_PasteHandler, "Paste", "Edit")
                CO_tnPOPInvoices_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_POPInvoicesPaste)
                CO_tn_frmPOPInvoices.AddMenuHandler(CO_tnPOPInvoices_PasteHandler, "Paste", "Edit")
                CO_tnPayrollTransactionEntry_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_PayrollTransactionEntryPaste)
                CO_tn_frmPayrollTransactionEntry.AddMenuHandler(CO_tnPayrollTransactionEntry_PasteHandler, "Paste", "Edit")
                CO_tnPriceSheet_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_PriceSheetPaste)
                CO_tn_frmPriceSheetMnt.AddMenuHandler(CO_tnPriceSheet_PasteHandler, "Paste", "Edit")
                CO_tnProspects_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ProspectsPaste)
                CO_tn_frmProspects.AddMenuHandler(CO_tnProspects_PasteHandler, "Paste", "Edit")
                CO_tnRMCashReceipts_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_RMCashReceiptsPaste)
                CO_tn_frmRMCashReceipts.AddMenuHandler(CO_tnRMCashReceipts_PasteHandler, "Paste", "Edit")
                CO_tnReceivables_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ReceivablesPaste)
                CO_tn_frmReceivables.AddMenuHandler(CO_tnReceivables_PasteHandler, "Paste", "Edit")
                CO_tnReceivings_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_ReceivingsEntryPaste)
                CO_tn_frmReceivings.AddMenuHandler(CO_tnReceivings_PasteHandler, "Paste", "Edit")
                CO_tnSalesPerson_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_SalesPersonPaste)
                CO_tn_frmSalesPerson.AddMenuHandler(CO_tnSalesPerson_PasteHandler, "Paste", "Edit")
                CO_tnSalesTerritory_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_SalesTerritoryPaste)
                CO_tn_frmTerritory.AddMenuHandler(CO_tnSalesTerritory_PasteHandler, "Paste", "Edit")
                CO_tnSiteBinMaint_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_SiteBinMaintPaste)
                CO_tn_frmSiteBinMaint.AddMenuHandler(CO_tnSiteBinMaint_PasteHandler, "Paste", "Edit")
                CO_tnSiteMaint_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_SiteMaintPaste)
                CO_tn_frmSite.AddMenuHandler(CO_tnSiteMaint_PasteHandler, "Paste", "Edit")
                CO_tnVendorAddress_PasteHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpPaste.CO_VendorAddressPaste)
                CO_tn_frmVendAddr.AddMenuHandler(CO_tnVendorAddress_PasteHandler, "Paste", "Edit")
                CO_tnPriceSheet_FindHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpFunctions.CO_PriceSheetFind)
                CO_tn_frmPriceSheetMnt.AddMenuHandler(CO_tnPriceSheet_FindHandler, "Find", "Edit")
            End If

            If CO_EnabledCopy Then
                CO_tnBillofMaterials_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_BillOfMaterialsGridView)
                CO_tn_frmBillofMaterials.AddMenuHandler(CO_tnBillofMaterials_GridHandler, "Copy", "Edit")
                CO_tnInvTransaction_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_ITGridView)
                CO_tn_frmInvTran.AddMenuHandler(CO_tnInvTransaction_GridHandler, "Copy", "Edit")
                CO_tnInvTransfer_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_IXGridView)
                CO_tn_frmInvTransfer.AddMenuHandler(CO_tnInvTransfer_GridHandler, "Copy", "Edit")
                CO_tnItemPriceList_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_PriceListGridView)
                CO_tn_frmItemPriceList.AddMenuHandler(CO_tnItemPriceList_GridHandler, "Copy", "Edit")
                CO_tnJE_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_JEGridView)
                CO_tn_frmJE.AddMenuHandler(CO_tnJE_GridHandler, "Copy", "Edit")
                CO_tnJE_I_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_JE_I_GridView)
                CO_tn_frmJE_I.AddMenuHandler(CO_tnJE_I_GridHandler, "Copy", "Edit")
                CO_tnPMBatch_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_PMBatchGridView)
                CO_tn_frmPMBatch.AddMenuHandler(CO_tnPMBatch_GridHandler, "Copy", "Edit")
                CO_tnPOPInvoices_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_POPInvoiceGridView)
                CO_tn_frmPOPInvoices.AddMenuHandler(CO_tnPOPInvoices_GridHandler, "Copy", "Edit")
                CO_tnPOP_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_POPGridView)
                CO_tn_frmPOEntry.AddMenuHandler(CO_tnPOP_GridHandler, "Copy", "Edit")
                CO_tnQuickJournal_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_QuickJournalGridView)
                CO_tn_frmQuickJournal.AddMenuHandler(CO_tnQuickJournal_GridHandler, "Copy", "Edit")
                CO_tnRMBatch_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_RMBatchGridView)
                CO_tn_frmRMBatch.AddMenuHandler(CO_tnRMBatch_GridHandler, "Copy", "Edit")
                CO_tnReceivings_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_RVGridView)
                CO_tn_frmReceivings.AddMenuHandler(CO_tnReceivings_GridHandler, "Copy", "Edit")
                CO_tnSOPInq_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_SOPInqGridView)
                CO_tn_frmSOPInquiry.AddMenuHandler(CO_tnSOPInq_GridHandler, "Copy", "Edit")
                CO_tnSOP_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_SOPGridView)
                CO_tn_frmSOPEntry.AddMenuHandler(CO_tnSOP_GridHandler, "Copy", "Edit")
                CO_tnStockCountEntry_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_StockCountEntryGridView)
                CO_tn_frmStockCountEntry.AddMenuHandler(CO_tnStockCountEntry_GridHandler, "Copy", "Edit")
                CO_tnStockCountSch_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_StockCountSchGridView)
                CO_tn_frmStockCountSch.AddMenuHandler(CO_tnStockCountSch_GridHandler, "Copy", "Edit")
                CO_tn_PriceSheet_GridHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpCopy.CO_SOPPriceSheetGridView)
                CO_tn_frmPriceSheetMnt.AddMenuHandler(CO_tn_PriceSheet_GridHandler, "Copy", "Edit")
            End If

            If CO_EnabledElastic Then
                CO_tnAccountLookup_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_AccountLookupOperations)
                CO_AccountLookupForm.AddMenuHandler(CO_tnAccountLookup_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnAM_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ActMaintOperations)
                CO_tn_frmActMaint.AddMenuHandler(CO_tnAM_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnApplySalesDoc_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ApplySalesDocumentOperations)
                CO_tn_frmRMCashApply.AddMenuHandler(CO_tnApplySalesDoc_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnAssemblyEntry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_AssemblyEntryOperations)
                CO_tn_frmAssemblyEntry.AddMenuHandler(CO_tnAssemblyEntry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnAssemblyInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_AssemblyInquiryOperations)
                CO_tn_frmAssemblyInquiry.AddMenuHandler(CO_tnAssemblyInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnBillofMaterials_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_BillOfMaterialsOperations)
                CO_tn_frmBillofMaterials.AddMenuHandler(CO_tnBillofMaterials_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnCompany_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CompanyOperations)
                CO_tn_frmCompany.AddMenuHandler(CO_tnCompany_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnCustAddr_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CustAddrOperations)
                CO_tn_frmCustAddr.AddMenuHandler(CO_tnCustAddr_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnCustomerInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CustomerInquiryOperations)
                CO_tn_frmCustomerInquiry.AddMenuHandler(CO_tnCustomerInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnCustomerItem_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CustomerItemOperations)
                CO_tn_frmCustomerItem.AddMenuHandler(CO_tnCustomerItem_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnCustomer_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CustomerOperations)
                CO_tn_frmCustomer.AddMenuHandler(CO_tnCustomer_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnEditPayablesCheckBatch_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_EditPayablesCheckBatchOperations)
                CO_tn_frmEditPayablesCheckBatch.AddMenuHandler(CO_tnEditPayablesCheckBatch_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnEmployeeBenefit_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_EmployeeBenefitOperations)
                CO_tn_frmEmployeeBenefit.AddMenuHandler(CO_tnEmployeeBenefit_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnEmployeeDeduction_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_EmployeeDeductionOperations)
                CO_tn_frmEmployeeDeduction.AddMenuHandler(CO_tnEmployeeDeduction_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnEmployeeInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_EmployeeInquiryOperations)
                CO_tn_frmEmployeeInquiry.AddMenuHandler(CO_tnEmployeeInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnEmployee_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_EmployeeOperations)
                CO_tn_frmEmployee.AddMenuHandler(CO_tnEmployee_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnGLBatch_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_GLBatchOperations)
                CO_tn_frmGLBatchEntry.AddMenuHandler(CO_tnGLBatch_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnGLSegment_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_GLSegmentOperations)
                CO_tn_frmGLSegment.AddMenuHandler(CO_tnGLSegment_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnInternetAddress_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_InternetAddressOperations)
                CO_tn_frmInternetAddress.AddMenuHandler(CO_tnInternetAddress_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnInvTranInq_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_InvTransInqOperations)
                CO_tn_frmInvTranInq.AddMenuHandler(CO_tnInvTranInq_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnInvTran_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_InvTransactionOperations)
                CO_tn_frmInvTran.AddMenuHandler(CO_tnInvTran_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnInvTransfer_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_InvTransferOperations)
                CO_tn_frmInvTransfer.AddMenuHandler(CO_tnInvTransfer_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnItemInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ItemInquiryOperations)
                CO_tn_frmitemInquiry.AddMenuHandler(CO_tnItemInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnItemQuantities_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ItemQuantitiesOperations)
                CO_tn_frmItemQuantities.AddMenuHandler(CO_tnItemQuantities_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnItemResourcePlanning_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ItemResourcePlanningOperations)
                CO_tn_frmItemResourcePlanning.AddMenuHandler(CO_tnItemResourcePlanning_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnItemVendor_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ItemVendorOperations)
                CO_tn_frmItemVendor.AddMenuHandler(CO_tnItemVendor_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnItem_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ItemOperations)
                CO_tn_frmItem.AddMenuHandler(CO_tnItem_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnJE_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_JEOperations)
                CO_tn_frmJE.AddMenuHandler(CO_tnJE_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnJE_I_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_JE_I_Operations)
                CO_tn_frmJE_I.AddMenuHandler(CO_tnJE_I_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnLotNumberInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_LotNumberInquiryOperations)
                CO_tn_frmLotNumberInquiry.AddMenuHandler(CO_tnLotNumberInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPOEntry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_POEntryOperations)
                CO_tn_frmPOEntry.AddMenuHandler(CO_tnPOEntry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPOInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_POInquiryOperations)
                CO_tn_frmPOInquiry.AddMenuHandler(CO_tnPOInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPOPDistributionEntry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_POPDistributionEntryOperations)
                CO_tn_frmPOPDistributionEntry.AddMenuHandler(CO_tnPOPDistributionEntry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPOPInvoice_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_POPInvoiceOperations)
                CO_tn_frmPOPInvoices.AddMenuHandler(CO_tnPOPInvoice_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPayInq_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_PayInqOperations)
                CO_tn_frmPayInquiry.AddMenuHandler(CO_tnPayInq_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPayablesDist_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_PayablesDistOperations)
                CO_tn_frmPayablesDist.AddMenuHandler(CO_tnPayablesDist_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPayables_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_PayablesOperations)
                CO_tn_frmPayables.AddMenuHandler(CO_tnPayables_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPoInquirySerialLot_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_POInquirySerialLotOperations)
                CO_tn_frmPOInquirySerialLot.AddMenuHandler(CO_tnPoInquirySerialLot_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPopLot_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_POPLotOperations)
                CO_tn_frmPopLot.AddMenuHandler(CO_tnPopLot_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPopSerial_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_POPSerialOperations)
                CO_tn_frmPopSerial.AddMenuHandler(CO_tnPopSerial_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPriceList_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPriceListOperations)
                CO_tn_frmItemPriceList.AddMenuHandler(CO_tnPriceList_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnPriceSheet_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPriceSheetOperations)
                CO_tn_frmPriceSheetMnt.AddMenuHandler(CO_tnPriceSheet_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnProspects_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ProspectOperations)
                CO_tn_frmProspects.AddMenuHandler(CO_tnProspects_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnReceivablesInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ReceivablesInquiryOperations)
                CO_tn_frmReceivablesInquiry.AddMenuHandler(CO_tnReceivablesInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnReceivables_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ReceivablesOperations)
                CO_tn_frmReceivables.AddMenuHandler(CO_tnReceivables_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnReceivings_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ReceivingsOperations)
                CO_tn_frmReceivings.AddMenuHandler(CO_tnReceivings_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnSOPEntry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_SOPEntryOperations)
                CO_tn_frmSOPEntry.AddMenuHandler(CO_tnSOPEntry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnSOPInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_SOPInquiryOperations)
                CO_tn_frmSOPInquiry.AddMenuHandler(CO_tnSOPInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnSYPaymentTerms_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_SyPaymentTermsOperations)
                CO_tn_frmSYPaymentTerms.AddMenuHandler(CO_tnSYPaymentTerms_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnSalesPerson_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_SalesPersonOperations)
                CO_tn_frmSalesPerson.AddMenuHandler(CO_tnSalesPerson_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnSerialNumberInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_SerialNumberInquiryOperations)
                CO_tn_frmSerialNumberInquiry.AddMenuHandler(CO_tnSerialNumberInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnSiteBinMaint_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_SiteBinOperations)
                CO_tn_frmSiteBinMaint.AddMenuHandler(CO_tnSiteBinMaint_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnSite_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_SiteOperations)
                CO_tn_frmSite.AddMenuHandler(CO_tnSite_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnTerritory_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TerritoryOperations)
                CO_tn_frmTerritory.AddMenuHandler(CO_tnTerritory_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnUserSetup_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_UserSetupOperations)
                CO_tn_frmUserSetup.AddMenuHandler(CO_tnUserSetup_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnVendAddr_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_VendorAddressOperations)
                CO_tn_frmVendAddr.AddMenuHandler(CO_tnVendAddr_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnVendorInquiry_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_VendorInquiryOperations)
                CO_tn_frmVendorInquiry.AddMenuHandler(CO_tnVendorInquiry_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnVendor_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_VendorOperations)
                CO_tn_frmVendor.AddMenuHandler(CO_tnVendor_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnVoidHistoric_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_PMVoidHistoricOperations)
                CO_tn_frmPMVoidHistoric.AddMenuHandler(CO_tnVoidHistoric_ExtHandler, "Extension Maintenance", "Utilities")
                CO_tnVoidOpen_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_PMVoidOpenOperations)
                CO_tn_frmPMVoidOpen.AddMenuHandler(CO_tnVoidOpen_ExtHandler, "Extension Maintenance", "Utilities")

                ' The extension windows follow their host window: each opens and closes with it, shows the
                ' custom fields of the record its key fields name, saves them with the record, and hears the
                ' host's prompts, activations and deletes.
                ' Account lookup
                AddHandler CO_AccountLookupWindow.LocalAccountNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_AccountLookup_DisplayRecord
                AddHandler CO_AccountLookupWindow.AccountScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_AccountLookup_DisplayLineRecord
                AddHandler CO_AccountLookupWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseAccountLookupExtensionWindow
                ' Account Maintenance
                AddHandler CO_tnActMaintWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnActMaint_OpenElastic
                AddHandler CO_tnActMaintWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseActMaintExtensionWindow
                AddHandler CO_tnActMaintWindow.AccountNumberCs.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnActMaint_DisplayRecord
                AddHandler CO_tnActMaintWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnActMaint_BeforeDialog
                AddHandler CO_tnActMaintWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnActMaint_AfterDialog
                ' Apply Sales Documents
                AddHandler CO_tnRMCashApplyWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnApplySalesDoc_OpenElastic
                AddHandler CO_tnRMCashApplyWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseApplySalesDocExtensionWindow
                AddHandler CO_tnRMCashApplyWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnApplySalesDoc_DisplayRecord
                AddHandler CO_tnRMCashApplyWindow.DocumentNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnApplySalesDoc_DisplayRecord
                AddHandler CO_tnRMCashApplyWindow.RmAppliedDocumentScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnApplySalesDoc_DisplayRecord
                ' Assembly Entry
                AddHandler CO_tnAssemblyEntryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAssemblyEntry_OpenElastic
                AddHandler CO_tnAssemblyEntryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseAssemblyEntryExtensionWindow
                AddHandler CO_tnAssemblyEntryWindow.TrxId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAssemblyEntry_DisplayRecord
                AddHandler CO_tnAssemblyEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAssemblyEntry_DisplayRecord
                ' Assembly Inquiry
                AddHandler CO_tnAssemblyInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAssemblyInquiry_OpenElastic
                AddHandler CO_tnAssemblyInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseAssemblyInquiryExtensionWindow
                AddHandler CO_tnAssemblyInquiryWindow.TrxId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAssemblyInquiry_DisplayRecord
                AddHandler CO_tnAssemblyInquiryWindow.BmTrxInquiryScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnAssemblyInquiry_DisplayRecord
                ' Bill of Materials
                AddHandler CO_tnBillOfMaterialsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnBillOfMaterials_OpenElastic
                AddHandler CO_tnBillOfMaterialsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseBillOfMaterialsExtensionWindow
                AddHandler CO_tnBillOfMaterialsWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnBillOfMaterials_DisplayRecord
                AddHandler CO_tnBillOfMaterialsWindow.BmBillMaintenanceCompEntry.ComponentItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnBillOfMaterials_DisplayRecord
                ' Company
                AddHandler CO_tnCompanyWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCompany_DisplayRecord
                AddHandler CO_tnCompanyWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseCompanyExtensionWindow
                AddHandler CO_tnCompanyWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCompany_AfterDialog
                AddHandler CO_tnCompanyWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCompany_Save
                AddHandler CO_tnCompanyWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCompanySetup_Save
                ' Customer Address
                AddHandler CO_tnCustAddrWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustAddr_OpenElastic
                AddHandler CO_tnCustAddrWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseCustAddrExtensionWindow
                AddHandler CO_tnCustAddrWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustAddr_DisplayRecord
                AddHandler CO_tnCustAddrWindow.AddressCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustAddr_DisplayRecord
                AddHandler CO_tnCustAddrWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustAddr_BeforeDialog
                AddHandler CO_tnCustAddrWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustAddr_AfterDialog
                AddHandler CO_tnCustAddrWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustAddr_Save
                ' Customer Inquiry
                AddHandler CO_tnCustomerInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerInquiry_OpenElastic
                AddHandler CO_tnCustomerInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseCustomerInquiryExtensionWindow
                AddHandler CO_tnCustomerInquiryWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerInquiry_Active
                AddHandler CO_tnCustomerInquiryWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerInquiry_DisplayRecord
                AddHandler CO_tnCustomerInquiryWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerInquiry_BeforeDialog
                AddHandler CO_tnCustomerInquiryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerInquiry_AfterDialog
                ' Customer Items
                AddHandler CO_tnCustomerItemWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerItem_OpenElastic
                AddHandler CO_tnCustomerItemWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseCustomerItemExtensionWindow
                AddHandler CO_tnCustomerItemWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerItem_DisplayRecord
                AddHandler CO_tnCustomerItemWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerItem_DisplayRecord
                AddHandler CO_tnCustomerItemWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerItem_BeforeDialog
                AddHandler CO_tnCustomerItemWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerItem_AfterDialog
                AddHandler CO_tnCustomerItemWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomerItem_Save
                ' Customer Maintenance
                AddHandler CO_tnCustomerWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomer_OpenElastic
                AddHandler CO_tnCustomerWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseCustomerExtensionWindow
                AddHandler CO_tnCustomerWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomer_DisplayRecord
                AddHandler CO_tnCustomerWindow.DeleteButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomer_DeleteRecord
                AddHandler CO_tnCustomerWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomer_BeforeDialog
                AddHandler CO_tnCustomerWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomer_AfterDialog
                AddHandler CO_tnCustomerWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnCustomer_Save
                ' Payables Check Batch
                AddHandler CO_tnEditPayablesCheckBatchWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEditPayablesCheckBatch_OpenElastic
                AddHandler CO_tnEditPayablesCheckBatchWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseEditPayablesCheckBatchWindow
                AddHandler CO_tnEditPayablesCheckBatchWindow.BatchNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEditPayablesCheckBatch_DisplayRecord
                AddHandler CO_tnEditPayablesCheckBatchWindow.Vendors.VendorId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEditPayablesCheckBatch_DisplayRecord
                AddHandler CO_tnEditPayablesCheckBatchWindow.Debits.VoucherNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEditPayablesCheckBatch_DisplayRecord
                ' Employee Benefit
                AddHandler CO_tnEmployeeBenefitWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeBenefit_OpenElastic
                AddHandler CO_tnEmployeeBenefitWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseEmployeeBenefitExtensionWindow
                AddHandler CO_tnEmployeeBenefitWindow.EmployeeId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeBenefit_DisplayRecord
                AddHandler CO_tnEmployeeBenefitWindow.Benefit.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeBenefit_DisplayRecord
                AddHandler CO_tnEmployeeBenefitWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeBenefit_Save
                ' Employee Deduction
                AddHandler CO_tnEmployeeDeductionWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeDeduction_OpenElastic
                AddHandler CO_tnEmployeeDeductionWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseEmployeeDeductionExtensionWindow
                AddHandler CO_tnEmployeeDeductionWindow.EmployeeId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeDeduction_DisplayRecord
                AddHandler CO_tnEmployeeDeductionWindow.Deduction.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeDeduction_DisplayRecord
                AddHandler CO_tnEmployeeDeductionWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeDeduction_Save
                ' Employee Inquiry
                AddHandler CO_tnEmployeeInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeInquiry_OpenElastic
                AddHandler CO_tnEmployeeInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseEmployeeInquiryExtensionWindow
                AddHandler CO_tnEmployeeInquiryWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeInquiry_Active
                AddHandler CO_tnEmployeeInquiryWindow.EmployeeId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeInquiry_DisplayRecord
                AddHandler CO_tnEmployeeInquiryWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeInquiry_BeforeDialog
                AddHandler CO_tnEmployeeInquiryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployeeInquiry_AfterDialog
                ' Employee Maintenance
                AddHandler CO_tnEmployeeWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployee_OpenElastic
                AddHandler CO_tnEmployeeWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseEmployeeExtensionWindow
                AddHandler CO_tnEmployeeWindow.EmployeeId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployee_DisplayRecord
                AddHandler CO_tnEmployeeWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployee_BeforeDialog
                AddHandler CO_tnEmployeeWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployee_AfterDialog
                AddHandler CO_tnEmployeeWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnEmployee_Save
                ' Account Segment
                AddHandler CO_tnGLSegmentWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnGLSegment_OpenElastic
                AddHandler CO_tnGLSegmentWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseGLSegmentExtensionWindow
                AddHandler CO_tnGLSegmentWindow.SegmentNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnGLSegment_DisplayRecord
                AddHandler CO_tnGLSegmentWindow.SegmentId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnGLSegment_DisplayRecord
                AddHandler CO_tnGLSegmentWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnGLSegment_BeforeDialog
                AddHandler CO_tnGLSegmentWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnGLSegment_AfterDialog
                ' Internet Information
                AddHandler CO_tnInternetAddressWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInternetAddressExtensionWindow
                AddHandler CO_tnInternetAddressWindow.LocalMasterType.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInternetAddress_DisplayRecord
                AddHandler CO_tnInternetAddressWindow.MasterId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInternetAddress_DisplayRecord
                AddHandler CO_tnInternetAddressWindow.AddressCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInternetAddress_DisplayRecord
                AddHandler CO_tnInternetAddressWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInternetAddress_Save
                ' Inventory Batch
                AddHandler CO_tnInvBatchWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvBatch_OpenElastic
                AddHandler CO_tnInvBatchWindow.BatchNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvBatch_DisplayRecord
                AddHandler CO_tnInvBatchWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvBatch_BeforeDialog
                ' Item Transaction Entry
                AddHandler CO_tnInvTransactionWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTran_OpenElastic
                AddHandler CO_tnInvTransactionWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTranExtensionWindow
                AddHandler CO_tnInvTransactionWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvtran_Focus
                AddHandler CO_tnInvTransactionWindow.IvDocumentNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTran_DisplayRecord
                AddHandler CO_tnInvTransactionWindow.IvTransactionScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTran_DisplayRecord
                AddHandler CO_tnInvTransactionWindow.IvTransactionScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTran_Line_Update
                AddHandler CO_tnInvTransactionWindow.IvTransactionScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTran_Line_Change
                AddHandler CO_tnInvTransactionWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTran_BeforeDialog
                AddHandler CO_tnInvTransactionWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTran_AfterDialog
                AddHandler CO_tnInvTransactionWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTran_Save
                AddHandler CO_tnInvTransactionLotsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactionLots_OpenElastic
                AddHandler CO_tnInvTransactionLotsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTransactionLotsWindow
                AddHandler CO_tnInvTransactionLotsWindow.IvTransactionLotSelected.SerialLotNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactionLots_DisplayRecord
                AddHandler CO_tnInvTransactionLotsWindow.RemoveButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactions_LotsRemoveOne
                AddHandler CO_tnInvTransactionLotsWindow.RemoveAllButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactions_LotsRemoveAll
                AddHandler CO_tnInvTransactionSerialsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactionSerials_OpenElastic
                AddHandler CO_tnInvTransactionSerialsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTransactionSerialsWindow
                AddHandler CO_tnInvTransactionSerialsWindow.LocalSerialNumbersSelected.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactionSerials_DisplayRecord
                AddHandler CO_tnInvTransactionSerialsWindow.RemoveButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactions_SerialsRemoveOne
                AddHandler CO_tnInvTransactionSerialsWindow.RemoveAllButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactions_SerialsRemoveAll
                ' Item Transaction Inquiry
                AddHandler CO_tnInvTransInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTranInq_OpenElastic
                AddHandler CO_tnInvTransInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTranInquiryExtensionWindow
                AddHandler CO_tnInvTransInquiryWindow.DocumentNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTranInq_DisplayRecord
                AddHandler CO_tnInvTransInquiryWindow.IvTransactionScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTranInq_DisplayRecord
                AddHandler CO_tnInvTransInquiryLotsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactionInqLots_OpenElastic
                AddHandler CO_tnInvTransInquiryLotsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTransactionInquiryLotsWindow
                AddHandler CO_tnInvTransInquiryLotsWindow.IvTransactionInquiryLotsScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactionInqLots_DisplayRecord
                AddHandler CO_tnInvTransInquirySerialsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactionInqSerials_OpenElastic
                AddHandler CO_tnInvTransInquirySerialsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTransactionInquirySerialsWindow
                AddHandler CO_tnInvTransInquirySerialsWindow.IvTransactionInquirySerialsScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransactionInqSerials_DisplayRecord
                ' Item Transfer Entry
                AddHandler CO_tnInvTransferWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvXfer_OpenElastic
                AddHandler CO_tnInvTransferWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTransferExtensionWindow
                AddHandler CO_tnInvTransferWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvXfer_Focus
                AddHandler CO_tnInvTransferWindow.IvDocumentNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvXfer_DisplayRecord
                AddHandler CO_tnInvTransferWindow.IvTransferScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvXfer_DisplayRecord
                AddHandler CO_tnInvTransferWindow.IvTransferScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransfer_Line_Update
                AddHandler CO_tnInvTransferWindow.IvTransferScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransfer_Line_Change
                AddHandler CO_tnInvTransferWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvXfer_BeforeDialog
                AddHandler CO_tnInvTransferWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvXfer_AfterDialog
                AddHandler CO_tnInvTransferWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvXfer_Save
                AddHandler CO_tnInvTransferLotsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransferLots_OpenElastic
                AddHandler CO_tnInvTransferLotsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTransferLotsWindow
                AddHandler CO_tnInvTransferLotsWindow.IvTransferSelected.SerialLotNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransferLots_DisplayRecord
                AddHandler CO_tnInvTransferLotsWindow.RemoveButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransfers_LotsRemoveOne
                AddHandler CO_tnInvTransferLotsWindow.RemoveAllButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransfers_LotsRemoveAll
                AddHandler CO_tnInvTransferSerialsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransferSerials_OpenElastic
                AddHandler CO_tnInvTransferSerialsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseInvTransferSerialsWindow
                AddHandler CO_tnInvTransferSerialsWindow.LocalSerialNumbersSelected.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransferSerials_DisplayRecord
                AddHandler CO_tnInvTransferSerialsWindow.RemoveButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransfers_SerialsRemoveOne
                AddHandler CO_tnInvTransferSerialsWindow.RemoveAllButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnInvTransfers_SerialsRemoveAll
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Procedures.IvDeleteLineItem.InvokeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPDeleteElasticRecord_IvLineDelete
                ' Bin Transfer
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinTransferEntry.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_IvBinToBin_OpenElastic
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinTransferEntry.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBin_BeforeDialog
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinTransferEntry.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBin_AfterDialog
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinLotEntry.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_IvBinToBinLots_OpenElastic
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinLotEntry.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinLot_BeforeDialog
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinLotEntry.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinLot_AfterDialog
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinSerialEntry.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_IvBinToBinSerials_OpenElastic
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinSerialEntry.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinSerial_BeforeDialog
                AddHandler CO_tn_frmIvBinToBinTransfer.IvBinToBinSerialEntry.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinSerial_AfterDialog
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinToBinTransferInquiry.IvBinToBinTransferInquiry.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_IvBinToBinInquiry_OpenElastic
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinToBinTransferInquiry.IvBinToBinTransferInquiry.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinInquiry_BeforeDialog
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinToBinTransferInquiry.IvBinToBinTransferInquiry.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinInquiry_AfterDialog
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinToBinTransferInquiry.IvBinToBinLotInquiry.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinLotInquiry_BeforeDialog
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinToBinTransferInquiry.IvBinToBinLotInquiry.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinLotInquiry_AfterDialog
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinToBinTransferInquiry.IvBinToBinSerialInquiry.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinSerialInquiry_BeforeDialog
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.IvBinToBinTransferInquiry.IvBinToBinSerialInquiry.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnIvBinToBinSerialInquiry_AfterDialog
                ' Item Maintenance
                AddHandler CO_tnItemWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseItemExtensionWindow
                AddHandler CO_tnItemWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItem_DisplayRecord
                AddHandler CO_tnItemWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItem_Save
                AddHandler CO_tnItemWindow.ClearButton.ClickAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItem_Clear
                AddHandler CO_tnItemWindow.DeleteButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItem_DeleteRecord
                AddHandler CO_tnItemWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItem_BeforeDialog
                AddHandler CO_tnItemWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItem_AfterDialog
                ' Item Currency
                AddHandler CO_tnItemCurrencyWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseItemCurrencyExtensionWindow
                ' Item Inquiry
                AddHandler CO_tnItemInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemInquiry_OpenElastic
                AddHandler CO_tnItemInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseItemInquiryExtensionWindow
                AddHandler CO_tnItemInquiryWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemInquiry_Active
                AddHandler CO_tnItemInquiryWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemInquiry_DisplayRecord
                AddHandler CO_tnItemInquiryWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemInquiry_BeforeDialog
                AddHandler CO_tnItemInquiryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemInquiry_AfterDialog
                ' Item Price List
                AddHandler CO_tnItemPriceListWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseItemPriceListExtensionWindow
                AddHandler CO_tnItemPriceListWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPriceList_DisplayRecord
                AddHandler CO_tnItemPriceListWindow.PriceListScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPriceList_DisplayRecord
                ' Item Quantities
                AddHandler CO_tnItemQuantitiesWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseItemQuantitiesExtensionWindow
                AddHandler CO_tnItemQuantitiesWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemQuantities_Itemnumber_Change
                AddHandler CO_tnItemQuantitiesWindow.LocationCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemQuantities_LocationCode_Change
                AddHandler CO_tnItemQuantitiesWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemQuantities_Save
                ' Item Resource Planning
                AddHandler CO_tnItemResourcePlanningWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemResourcePlanning_OpenElastic
                AddHandler CO_tnItemResourcePlanningWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseItemResourcePlanningExtensionWindow
                AddHandler CO_tnItemResourcePlanningWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemResourcePlanning_DisplayRecord
                AddHandler CO_tnItemResourcePlanningWindow.LocationCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemResourcePlanning_DisplayRecord
                AddHandler CO_tnItemResourcePlanningWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemResourcePlanning_BeforeDialog
                AddHandler CO_tnItemResourcePlanningWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemResourcePlanning_AfterDialog
                ' Item Vendors
                AddHandler CO_tnItemVendorWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseItemVendorExtensionWindow
                AddHandler CO_tnItemVendorWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemVendor_Change
                AddHandler CO_tnItemVendorWindow.VendorId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemVendor_Change
                AddHandler CO_tnItemVendorWindow.DeleteButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnItemVendor_Delete
                ' Transaction Entry
                AddHandler CO_tnJEWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_OpenElastic
                AddHandler CO_tnJEWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseJEExtensionWindow
                AddHandler CO_tnJEWindow.JournalEntry.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_DisplayRecordHdr
                AddHandler CO_tnJEWindow.TransactionScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_DisplayRecord
                AddHandler CO_tnJEWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_SaveRecordHdr
                AddHandler CO_tnJEWindow.TransactionScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_SaveRecordDet
                AddHandler CO_tnJEWindow.ClearButton.ClickAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_ClearRecord
                AddHandler CO_tnJEWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJEWindow_BeforeDialog
                AddHandler CO_tnJEWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJEWindow_AfterDialog
                ' Journal Entry Inquiry
                AddHandler CO_tnJE_I_Window.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_I_OpenElastic
                AddHandler CO_tnJE_I_Window.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseJE_I_ExtensionWindow
                AddHandler CO_tnJE_I_Window.JournalEntry.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_I_DisplayRecordHdr
                AddHandler CO_tnJE_I_Window.TransactionScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_I_DisplayRecord
                AddHandler CO_tnJE_I_Window.ClearButton.ClickAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnJE_I_ClearRecord
                ' Lot Number Inquiry
                AddHandler CO_tnLotNumberInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnLotNumberInquiry_OpenElastic
                AddHandler CO_tnLotNumberInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseLotNumberInquiryExtensionWindow
                AddHandler CO_tnLotNumberInquiryWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnLotNumberInquiry_DisplayRecord
                AddHandler CO_tnLotNumberInquiryWindow.IvLotNumberInquiryScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnLotNumberInquiry_DisplayRecord
                ' Void Historical Payables
                AddHandler CO_tnPMVoidHistoricWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePMVoidHistoricExtensionWindow
                AddHandler CO_tnPMVoidHistoricWindow.PaymentScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPMVoidHistoric_DisplayRecord
                AddHandler CO_tnPMVoidHistoricWindow.PaymentScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVoidHistoric_DisplayRecord
                ' Void Open Payables
                AddHandler CO_tnPMVoidOpenWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePMVoidOpenExtensionWindow
                AddHandler CO_tnPMVoidOpenWindow.TransactionsScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPMVoidOpen_DisplayRecord
                AddHandler CO_tnPMVoidOpenWindow.TransactionsScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPMVoidOpen_DisplayRecord1
                AddHandler CO_tnPMVoidOpenWindow.TransactionsScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVoidOpen_DisplayRecord
                ' Purchase Order Entry
                AddHandler CO_tnPOEntryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOEntry_OpenElastic
                AddHandler CO_tnPOEntryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePOEntryExtensionWindow
                AddHandler CO_tnPOEntryWindow.PoNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOEntry_DisplayRecord
                AddHandler CO_tnPOEntryWindow.LineScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOEntry_DisplayRecord
                AddHandler CO_tnPOEntryWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOEntry_Save
                AddHandler CO_tnPOEntryWindow.LineScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOEntry_Line_Update
                AddHandler CO_tnPOEntryWindow.LineScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOEntry_Line_Change
                AddHandler CO_tnPOEntryWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOEntry_BeforeDialog
                AddHandler CO_tnPOEntryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOEntry_AfterDialog
                AddHandler CO_tnPOEntryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOLineEntry_AfterDialog
                AddHandler CO_tnPOEntryWindow.DeleteButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPDeleteElasticRecord_PODelete
                AddHandler CO_tnPOEntryWindow.LocalActionsButton.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPPODeleteElasticRecord_ActionButton
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.PopPoLine.Functions.DelForPo.InvokeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPDeleteElasticRecord_POLineDelete
                ' Purchase Order Inquiry
                AddHandler CO_tnPOPInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePOInquiryExtensionWindow
                AddHandler CO_tnPOPInquiryWindow.PoNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOInquiry_DisplayRecord
                AddHandler CO_tnPOPInquiryWindow.LineScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOInquiry_DisplayRecord
                AddHandler CO_tnPOInquirySerialLotWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOInquirySerialLotWindow_OpenElastic
                AddHandler CO_tnPOInquirySerialLotWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePOInquirySerialLotExtensionWindow
                AddHandler CO_tnPOInquirySerialLotWindow.SerialLotScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOInquirySerialLot_Line_Change
                ' Purchasing Distribution Entry
                AddHandler CO_tnPOPDistributionEntryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPDistributionEntry_OpenElastic
                AddHandler CO_tnPOPDistributionEntryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePOPDistributionEntryExtensionWindow
                AddHandler CO_tnPOPDistributionEntryWindow.ReceiptNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPDistributionEntry_DisplayRecord
                AddHandler CO_tnPOPDistributionEntryWindow.DistScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPDistributionEntry_DisplayRecord
                ' Purchasing Invoice Entry
                AddHandler CO_tnPOPInvoiceWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPInvoices_OpenElastic
                AddHandler CO_tnPOPInvoiceWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePOPInvoiceExtensionWindow
                AddHandler CO_tnPOPInvoiceWindow.PopReceiptNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPInvoices_DisplayRecord
                AddHandler CO_tnPOPInvoiceWindow.LineScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPInvoices_DisplayRecord
                AddHandler CO_tnPOPInvoiceWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPInvoices_Save
                AddHandler CO_tnPOPInvoiceWindow.LineScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPInvoices_Line_Update
                AddHandler CO_tnPOPInvoiceWindow.LineScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPInvoices_Line_Change
                AddHandler CO_tnPOPInvoiceWindow.LineScroll.LineDeleteBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPInvoices_Line_Delete
                ' Purchasing Lot and Serial Number Entry
                AddHandler CO_tnPOPLotWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPLotWindow_OpenElastic
                AddHandler CO_tnPOPLotWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseRecLotExtensionWindow
                AddHandler CO_tnPOPLotWindow.SelectedScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRecLot_Line_Update
                AddHandler CO_tnPOPLotWindow.SelectedScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRecLot_Line_Change
                AddHandler CO_tnPOPLotWindow.RemoveButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPLotWindow_LotsRemoveOne
                AddHandler CO_tnPOPLotWindow.RemoveAllButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPLotWindow_LotsRemoveAll
                AddHandler CO_tnPopSerialWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPOPSerialWindow_OpenElastic
                AddHandler CO_tnPopSerialWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseRecSerialExtensionWindow
                AddHandler CO_tnPopSerialWindow.SelectedScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRecSerial_DisplayRecord
                AddHandler CO_tnPopSerialWindow.SelectedScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRecSerial_Line_Update
                AddHandler CO_tnPopSerialWindow.SelectedScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnRecSerial_Line_Change
                AddHandler CO_tnPopSerialWindow.RemoveButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPopSerialWindow_LotsRemoveOne
                AddHandler CO_tnPopSerialWindow.RemoveAllButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPopSerialWindow_LotsRemoveAll
                ' Payables Transaction Entry
                AddHandler CO_tnPayablesWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePayablesExtensionWindow
                AddHandler CO_tnPayablesWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayables_PullFocus
                AddHandler CO_tnPayablesWindow.VoucherNumberWork.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayables_DisplayRecord
                AddHandler CO_tnPayablesWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayables_Save
                AddHandler CO_tnPayablesWindow.DeleteButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayables_DeleteRecord
                AddHandler CO_tnPayablesWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayables_BeforeDialog
                AddHandler CO_tnPayablesWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayables_AfterDialog
                AddHandler CO_tnPayablesDistWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePayablesDistExtensionWindow
                AddHandler CO_tnPayablesDistWindow.VoucherNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayablesDist_DisplayRecord
                AddHandler CO_tnPayablesDistWindow.DistributionScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayablesDist_DisplayRecord
                AddHandler CO_tnPayablesDistWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayablesDist_SaveRecord
                AddHandler CO_tnPayablesDistWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayablesDist_BeforeDialog
                ' Payables Transaction Inquiry
                AddHandler CO_tnPayInqWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayInq_OpenElastic
                AddHandler CO_tnPayInqWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePayablesInqExtensionWindow
                AddHandler CO_tnPayInqWindow.VoucherNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPayInq_DisplayRecord
                ' Price Sheet
                AddHandler CO_tnPriceSheetWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_ClosePriceSheetExtensionWindow
                AddHandler CO_tnPriceSheetWindow.PriceSheetId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPriceSheet_DisplayRecord
                AddHandler CO_tnPriceSheetWindow.PriceSheetScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnPriceSheet_DisplayRecord
                ' Prospect Maintenance
                AddHandler CO_tnProspectsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnProspects_OpenElastic
                AddHandler CO_tnProspectsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseProspectsExtensionWindow
                AddHandler CO_tnProspectsWindow.ProspectId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnProspects_DisplayRecord
                AddHandler CO_tnProspectsWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnProspects_BeforeDialog
                AddHandler CO_tnProspectsWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnProspects_AfterDialog
                AddHandler CO_tnProspectsWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnProspects_Save
                ' Receivables Transaction Entry
                AddHandler CO_tnReceivablesWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseReceivablesExtensionWindow
                AddHandler CO_tnReceivablesWindow.RmDocumentNumberWork.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivables_DisplayRecord
                AddHandler CO_tnReceivablesWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivables_AfterDialog
                AddHandler CO_tnReceivablesWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivables_Save
                AddHandler CO_tnReceivablesInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseReceivablesInquiryExtensionWindow
                ' Receivings Transaction Entry
                AddHandler CO_tnReceivingsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_OpenElastic
                AddHandler CO_tnReceivingsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseReceivingsExtensionWindow
                AddHandler CO_tnReceivingsWindow.PopReceiptNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_DisplayRecord
                AddHandler CO_tnReceivingsWindow.LineScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_DisplayRecord
                AddHandler CO_tnReceivingsWindow.DeleteButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_DeleteRecord
                AddHandler CO_tnReceivingsWindow.LineScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_Line_Update
                AddHandler CO_tnReceivingsWindow.LineScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_Line_Change
                AddHandler CO_tnReceivingsWindow.LineScroll.LineDeleteBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_Line_Delete
                AddHandler CO_tnReceivingsWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_BeforeDialog
                AddHandler CO_tnReceivingsWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnReceivings_AfterDialog
                ' Sales Transaction Entry
                AddHandler CO_tnSOPEntryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_OpenElastic
                AddHandler CO_tnSOPEntryWindow.CloseBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_CancelClose
                AddHandler CO_tnSOPEntryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseSOPEntryExtensionWindow
                AddHandler CO_tnSOPEntryWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_Active
                AddHandler CO_tnSOPEntryWindow.SopNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_SopNumber_Change
                AddHandler CO_tnSOPEntryWindow.CustomerNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_CustomerNumber_Change
                AddHandler CO_tnSOPEntryWindow.LineScroll.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_ItemNumber_Change
                AddHandler CO_tnSOPEntryWindow.LineScroll.LineChangeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_Line_Update
                AddHandler CO_tnSOPEntryWindow.LineScroll.LineChangeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_Line_Change
                AddHandler CO_tnSOPEntryWindow.LineScroll.LineLeaveAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_LineLeave
                AddHandler CO_tnSOPEntryWindow.LineScroll.LineDeleteAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_LineDelete
                AddHandler CO_tnSOPEntryWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_BeforeDialog
                AddHandler CO_tnSOPEntryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_AfterDialog
                AddHandler CO_tnSOPEntryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_AfterModalDialog
                AddHandler CO_tnSOPEntryWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPEntry_Save
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Procedures.SopDeleteDocument.InvokeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPDeleteElasticRecord_SopDocDelete
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Procedures.SopDeleteLine.InvokeBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPDeleteElasticRecord_SopLineDelete
                AddHandler CO_tnSOPBatchWindow.CloseBeforeOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPBatch_Cancel
                AddHandler CO_tnSOPSerialWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseSOPSerialExtensionWindow
                ' Sales Transaction Inquiry
                AddHandler CO_tnSOPInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPInquiry_OpenElastic
                AddHandler CO_tnSOPInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseSOPInquiryExtensionWindow
                AddHandler CO_tnSOPInquiryWindow.SopNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSOPInquiry_SopNumber_Change
                ' Salesperson
                AddHandler CO_tnSalesPersonWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSalesPerson_OpenElastic
                AddHandler CO_tnSalesPersonWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseSalesPersonExtensionWindow
                AddHandler CO_tnSalesPersonWindow.SalespersonId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSalesPerson_DisplayRecord
                AddHandler CO_tnSalesPersonWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSalesPerson_BeforeDialog
                AddHandler CO_tnSalesPersonWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSalesPerson_AfterDialog
                AddHandler CO_tnSalesPersonWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSalesPerson_Save
                ' Serial Number Inquiry
                AddHandler CO_tnSerialNumberInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSerialNumberInquiry_OpenElastic
                AddHandler CO_tnSerialNumberInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseSerialNumberInquiryExtensionWindow
                AddHandler CO_tnSerialNumberInquiryWindow.ItemNumber.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSerialNumberInquiry_DisplayRecord
                AddHandler CO_tnSerialNumberInquiryWindow.IvSerialNumberInquiryScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSerialNumberInquiry_DisplayRecord
                ' Site Maintenance
                AddHandler CO_tnSiteWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSite_OpenElastic
                AddHandler CO_tnSiteWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseSiteExtensionWindow
                AddHandler CO_tnSiteWindow.LocationCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSite_Location_Change
                AddHandler CO_tnSiteWindow.LocationCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSite_DisplayRecord
                AddHandler CO_tnSiteWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSite_BeforeDialog
                AddHandler CO_tnSiteWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSite_AfterDialog
                AddHandler CO_tnSiteWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSite_Save
                ' Site Bin Maintenance
                AddHandler CO_tnSiteBinMaintWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseSiteBinMaintExtensionWindow
                AddHandler CO_tnSiteBinMaintWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSiteBinMaint_Focus
                AddHandler CO_tnSiteBinMaintWindow.LocationCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSiteBinMaint_Location_Change
                AddHandler CO_tnSiteBinMaintWindow.LineScroll.LineEnterAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSiteBinMaint_DisplayRecord
                AddHandler CO_tnSiteBinMaintWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSiteBinMaint_Save
                AddHandler CO_tnSiteBinMaintWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSiteBinMaint_BeforeDialog
                AddHandler CO_tnSiteBinMaintWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSiteBinMaint_AfterDialog
                ' Payment Terms
                AddHandler CO_tnSYPaymentTermsWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSyPaymentTerms_OpenElastic
                AddHandler CO_tnSYPaymentTermsWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseSYPaymentTermsExtensionWindow
                AddHandler CO_tnSYPaymentTermsWindow.PaymentTermsId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSyPaymentTerms_DisplayRecord
                AddHandler CO_tnSYPaymentTermsWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnSyPaymentTerms_Save
                ' Sales Territory
                AddHandler CO_tnTerritoryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnTerritory_OpenElastic
                AddHandler CO_tnTerritoryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseTerritoryExtensionWindow
                AddHandler CO_tnTerritoryWindow.SalesTerritory.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnTerritory_DisplayRecord
                AddHandler CO_tnTerritoryWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnTerritory_BeforeDialog
                AddHandler CO_tnTerritoryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnTerritory_AfterDialog
                AddHandler CO_tnTerritoryWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnTerritory_Save
                ' User Setup
                AddHandler CO_tnUserSetupWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnUserSetup_OpenElastic
                AddHandler CO_tnUserSetupWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseUserSetupExtensionWindow
                AddHandler CO_tnUserSetupWindow.UserId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnUserSetup_DisplayRecord
                AddHandler CO_tnUserSetupWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnUserSetup_Save
                ' Vendor Address
                AddHandler CO_tnVendAddrWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendAddr_OpenElastic
                AddHandler CO_tnVendAddrWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseVendAddrExtensionWindow
                AddHandler CO_tnVendAddrWindow.VendorId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendAddr_DisplayRecord
                AddHandler CO_tnVendAddrWindow.AddressCode.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendAddr_DisplayRecord
                AddHandler CO_tnVendAddrWindow.ClearButton.ClickAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendAddr_ClearRecord
                AddHandler CO_tnVendAddrWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendAddr_BeforeDialog
                AddHandler CO_tnVendAddrWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendAddr_AfterDialog
                AddHandler CO_tnVendAddrWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendAddr_Save
                ' Vendor Inquiry
                AddHandler CO_tnVendorInquiryWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendorInquiry_OpenElastic
                AddHandler CO_tnVendorInquiryWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseVendorInquiryExtensionWindow
                AddHandler CO_tnVendorInquiryWindow.ActivateAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendorInquiry_Active
                AddHandler CO_tnVendorInquiryWindow.VendorId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendorInquiry_DisplayRecord
                AddHandler CO_tnVendorInquiryWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendorInquiry_BeforeDialog
                AddHandler CO_tnVendorInquiryWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendorInquiry_AfterDialog
                ' Vendor Maintenance
                AddHandler CO_tnVendorWindow.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendor_OpenElastic
                AddHandler CO_tnVendorWindow.CloseAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_CloseVendorExtensionWindow
                AddHandler CO_tnVendorWindow.VendorId.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendor_DisplayRecord
                AddHandler CO_tnVendorWindow.ClearButton.ClickAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendor_ClearRecord
                AddHandler CO_tnVendorWindow.BeforeModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendor_BeforeDialog
                AddHandler CO_tnVendorWindow.AfterModalDialog, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendor_AfterDialog
                AddHandler CO_tnVendorWindow.SaveRecord.Change, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_tnVendor_Save
                ' Series posting windows
                AddHandler CO_tn_frmGLSeriesPost.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPGLSeriesPost_OpenAfterOriginal
                AddHandler CO_tn_frmIvSeriesPost.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPIVSeriesPost_OpenAfterOriginal
                AddHandler CO_tn_frmRmSeriesPost.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPRmSeriesPost_OpenAfterOriginal
                AddHandler CO_tn_frmPmSeriesPost.OpenAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPPmSeriesPost_OpenAfterOriginal
                ' A removed record
                AddHandler Microsoft.Dexterity.Applications.Dynamics.Procedures.AddRecordDeletedRecord.InvokeAfterOriginal, AddressOf CO_advTitaniumGP_tgpElasticWindows.CO_TGPDeleteElasticRecord
            End If

            If CO_EnabledSaveToExcel Then
                CO_SOPEntryExcelHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpSaveToExcel.CO_SOPEntryExcel)
                CO_tn_frmSOPEntry.AddMenuHandler(CO_SOPEntryExcelHandler, "Save to Excel", "File")
                CO_JEExcelHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpSaveToExcel.CO_JEEntryExcel)
                CO_tn_frmJE.AddMenuHandler(CO_JEExcelHandler, "Save to Excel", "File")
                CO_POExcelHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpSaveToExcel.CO_POExcel)
                CO_tn_frmPOEntry.AddMenuHandler(CO_POExcelHandler, "Save to Excel", "File")
                CO_ReceivingsExcelHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpSaveToExcel.CO_ReceivingsExcel)
                CO_tn_frmReceivings.AddMenuHandler(CO_ReceivingsExcelHandler, "Save to Excel", "File")
                CO_InventoryTransactionExcelHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpSaveToExcel.CO_InventoryTransactionExcel)
                CO_tn_frmInvTran.AddMenuHandler(CO_InventoryTransactionExcelHandler, "Save to Excel", "File")
                CO_InventoryTransferExcelHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpSaveToExcel.CO_InventoryTransferExcel)
                CO_tn_frmInvTransfer.AddMenuHandler(CO_InventoryTransferExcelHandler, "Save to Excel", "File")
            End If

            If CO_EnabledNextID Then
                CO_tnNextCustID_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpNextID.CO_NextCustID)
                CO_tn_frmCustomer.AddMenuHandler(CO_tnNextCustID_ExtHandler, "Next ID", "Utilities")
                CO_tnNextEmplID_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpNextID.CO_NextEmplID)
                CO_tn_frmEmployee.AddMenuHandler(CO_tnNextEmplID_ExtHandler, "Next ID", "Utilities")
                CO_tnNextItemID_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpNextID.CO_NextItemID)
                CO_tn_frmItem.AddMenuHandler(CO_tnNextItemID_ExtHandler, "Next ID", "Utilities")
                CO_tnNextProspectID_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpNextID.CO_NextProspectID)
                CO_tn_frmProspects.AddMenuHandler(CO_tnNextProspectID_ExtHandler, "Next ID", "Utilities")
                CO_tnNextVendorID_ExtHandler = New EventHandler(AddressOf CO_advTitaniumGP_tgpNextID.CO_NextVendorID)
                CO_tn_frmVendor.AddMenuHandler(CO_tnNextVendorID_ExtHandler, "Next ID", "Utilities")
            End If

            CO_TurnOnCollections()
            CO_TurnOnFixedAssets()
            CO_TurnOnAnalyticalAccounting()
            CO_TurnOnManufacturing()
            CO_TurnOnNotification()
            CO_TurnOnFieldService()
            CO_TurnOnRevenueExpenseDeferrals()
            CO_TurnOnProjectAccounting()
            If CO_tgpHumanResources Then CO_TurnOnHumanResources()
            If CO_EnabledRemoteControl And CO_rFeatureTGPRemoteControl Then
                Try
                    CO_advTitaniumGP_TGPRemote.CO_TurnOnRemoteControl()
                    AddHandler CO_tmrTGPCommand.Tick, AddressOf CO_tmrTGPCommand_Tick
                    AddHandler CO_tmrDayClose.Tick, AddressOf CO_tmrDayClose_Tick
                    CO_tmrTGPCommand.Enabled = True
                    CO_tmrDayClose.Enabled = True
                Catch ex As TypeInitializationException
                    ' Where the platform has no user32 the remote-control class can't load (its
                    ' shared CO_hShellWindow reads the shell window): its timers stay off and the
                    ' turn-on goes on.
                    ExceptionHandling.HandleException(ex, "CO_TurnOnRemoteControl")
                End Try
            End If
            AddHandler CO_tmrDayChange.Tick, AddressOf CO_tmrDayChange_Tick
            AddHandler CO_tmrTGPCheckUpdates.Tick, AddressOf CO_tmrTGPCheckUpdates_Tick
            CO_tmrDayChange.Enabled = True
            CO_tmrTGPCheckUpdates.Enabled = True
            ' The session lock, the host's error messages and its closing, and the Select buttons of
            ' the lookups the extension windows open.
            AddHandler Microsoft.Win32.SystemEvents.SessionSwitch, AddressOf CO_checkLockUnlock
            AddHandler CO_tnSyErrorMessage.OpenBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_tnSyErrorCapture
            AddHandler Microsoft.Dexterity.Applications.Dynamics.Forms.MainMenu.CloseBeforeOriginal, AddressOf CO_ClearTGPBeforeClose
            AddHandler CO_CustomerLookupForm.CustomerLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_CustomerSelectButton_ClickBeforeOriginal
            AddHandler Microsoft.Dexterity.Applications.SmartList.Forms.IvDocumentLookup.IvDocumentLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_IVDocumentSelectButton_ClickBeforeOriginal
            AddHandler Microsoft.Dexterity.Applications.SmartList.Forms.IvItemNumberLookup.IvItemNumberLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_ItemSelectButton_ClickBeforeOriginal
            AddHandler Microsoft.Dexterity.Applications.SmartList.Forms.VendorLookup.VendorLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_VendorSelectButton_ClickBeforeOriginal
            AddHandler Microsoft.Dexterity.Applications.SmartList.Forms.SopProspectLookup.SopProspectLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_ProspectSelectButton_ClickBeforeOriginal
            AddHandler CO_VoucherLookupForm.VoucherLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_VoucherSelectButton_ClickBeforeOriginal
            AddHandler Microsoft.Dexterity.Applications.SmartList.Forms.IvLocationLookup.IvLocationLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_SiteSelectButton_ClickBeforeOriginal
            AddHandler CO_CustomerClassLookupForm.ClassLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_CustomerClassSelectButton_ClickBeforeOriginal
            AddHandler CO_EmployeeClassLookupForm.EmployeeClassLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_EmployeeClassSelectButton_ClickBeforeOriginal
            AddHandler CO_VendorClassLookupForm.VendorClassLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_VendorClassSelectButton_ClickBeforeOriginal
            AddHandler CO_ItemClassLookupForm.IvItemClassLookup.SelectButton.ClickBeforeOriginal, AddressOf CO_advTitaniumGP_tgpFunctions.CO_ItemClassSelectButton_ClickBeforeOriginal

        Catch ex As Exception
            MessageBox.Show("TitaniumGP, turn on error: " + ex.Message, CO_tgpTGP)
        End Try
    End Sub

End Class
End Namespace
