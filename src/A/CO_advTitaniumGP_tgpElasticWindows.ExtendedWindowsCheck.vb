' Answers, for a window name, whether that window is marked as extended, by mapping the name onto
' one flag exposed by CO_advTitaniumGP_TitaniumGP. CO_IsWindowsExtended first rewrites the name by
' replacing CO_sFLEOWindowsPrefix. It then matches the result against that class's window-name
' constants in a single Select Case and copies the matching flag into the result. Names with no
' matching constant, and any exception raised while a flag is read, yield False. The function
' keeps no state of its own, so each answer reflects whatever those flag members return at the
' moment of the call and can change between calls.
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Extended Windows"
        ''' <summary>
        ''' Shared, so callers use it without an instance. The parameter is ByVal, so the rewrite of
        ''' p_sWindowName below changes only the local copy and leaves the caller's string as
        ''' passed. Only an exact match of the rewritten name selects a flag; a name that still
        ''' differs from every constant in any character falls through to Case Else.
        ''' </summary>
        Public Shared Function CO_IsWindowsExtended(ByVal p_sWindowName As String) As Boolean

            ' Result holder; it is overwritten only when a Case branch finishes reading its flag,
            ' so it is the fallback for both unmatched names and caught exceptions.
            Dim l_bAns As Boolean
            Dim l_ex As Exception

            ' Set before the Try so that an exception thrown in any Case branch leaves False as
            ' the returned value rather than an unassigned or partial result.
            l_bAns = False

            ' Replace runs outside the Try, so an exception raised here reaches the caller instead
            ' of being swallowed. Because start and count are left at their defaults, every
            ' occurrence of CO_sFLEOWindowsPrefix is replaced, not only a leading one, using the
            ' comparison mode given by CO_vbBinaryCompare.
            p_sWindowName = Replace(p_sWindowName, CO_sFLEOWindowsPrefix, CO_sEmptyString, , , CO_vbBinaryCompare)
            ' The Try covers only the dispatch. Any exception thrown while one of the CO_Is
            ' members is evaluated ends the Select with l_bAns still at its initial False.
            Try
                ' Cases are tested top to bottom and the first equal constant wins; if two
                ' constants share a value, only the earlier Case's flag is ever read. Each Case
                ' pairs one window-name constant with the flag for the same window. Supporting
                ' another window therefore means adding one line here naming both members from
                ' CO_advTitaniumGP_TitaniumGP.
                Select Case p_sWindowName
                    ' Worked case: when the rewritten name equals CO_sWNCompanySetup, this branch
                    ' runs and reads CO_IsCompanySetupExtended. That value, True or False, is what
                    ' the function returns.
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsCompanySetupExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsInternetAddressExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsAccountMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsGlSegmentExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsTransactionEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNJEInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsTransactionEntry_I_Extended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsCustomerMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsCustomerInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsLotNumberInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsSerialNumberInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsVendorInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsCustomerAddressMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsSalesProspectMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsCustomerItemMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsSalespersonMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsSalesTerritoryMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsSalesTransactionEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsSalesSerialEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsVendorMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsVendorAddressMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPORequisition : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsPORequisitionExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPORequisitionInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsPORequisitionInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsPurchaseOrderEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOInquirySerialLot : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsPOInquirySerialLotExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsPurchaseOrderEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsBillOfMaterialsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsAssemblyEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsAssemblyInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemCurrencyExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemVendorMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsPriceSheetExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemPriceListExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsSiteMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemResourcePlanningExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsPayablesTransactionEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsPayablesTransactionEntryDistExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsEditPayablesCheckBatchExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemQuantitiesMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsCollectionsMaintExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemTransactionEntryExtended
                    ' Visual Basic identifiers are case-insensitive, so the lower-case CO_is
                    ' spelling used here and in several later lines binds to the member of
                    ' CO_advTitaniumGP_TitaniumGP regardless of how its declaration is
                    ' capitalised.
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionLot : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_isItemTransactionLotsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransactionSerial : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_isItemTransactionSerialsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemTransactionInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsItemTransferEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferLot : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_isItemTransferLotsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNInvTransferSerial : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_isItemTransferSerialsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinTransfer : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsIvBintoBinEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinLot : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_isIvBintoBinLotsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinSerial : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_isIvBinToBinSerialsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeMaintenanceExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeDeductionExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsEmployeeBenefitExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_isSYPaymentTermsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsUserSetupExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsRMAEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsInTransitExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsEquipmentMaintExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNDeferrals : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsDeferralsExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsMOEntryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsMRPItemInquiryExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsMRPWorkbenchExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsMFGBOMViewExtended
                    Case CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry : l_bAns = CO_advTitaniumGP_TitaniumGP.CO_IsMFGBOMEntryExtended
                    ' (0 <> 0) evaluates to False, so any name not listed above returns False;
                    ' this only restates the value assigned before the Try.
                    Case Else : l_bAns = (0 <> 0)
                End Select

            Catch l_ex

            End Try

            ' Single exit point: the value is the matched flag, or False for an unmatched name or
            ' a swallowed exception, so a False result does not tell the caller which of these
            ' cases occurred.
            Return l_bAns

        End Function
#End Region

    End Class
End Namespace
