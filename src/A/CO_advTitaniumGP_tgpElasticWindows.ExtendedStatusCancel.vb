' Clears the "extended" flag of one window, chosen by its name. The name first has each ChrW(182)
' turned into a carriage return. It is then matched against the CO_sWN window-name constants, and
' the shared Boolean paired with the matching case is set to False. A name that matches no case
' changes nothing. Errors raised while matching are held in ex and not rethrown. Any other error
' goes to CO_Error with both exceptions and is then rethrown.
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows


#Region "Window Extended Properties"





    ''' <summary>
    ''' Takes the window name by value, so the character replacement below changes only this local
    ''' copy and never the caller's variable. The method only ever sets flags to False; nothing here
    ''' sets any flag to True.
    ''' </summary>
    Public Shared Sub CO_CancelWindowsExtendedStatus(ByVal CO_sWindowName As String)

        ' Declared outside both Try blocks so that the inner Catch can store into it and the outer
        ' handler can pass it on. If the outer handler runs because the Replace call failed, the
        ' inner block never started and ex is still Nothing.
        Dim ex As Exception

        Try


            ' Maps every ChrW(182) to ChrW(13) before matching, so a name passed with that
            ' character can equal a constant that holds a carriage return. For example, "Sales" &
            ' ChrW(182) & "Entry" becomes "Sales" & ChrW(13) & "Entry".
            CO_sWindowName = Replace(CO_sWindowName, ChrW(182), ChrW(13))
            ' Any exception thrown inside this block lands in the bare Catch ex below. It is kept
            ' in ex and not rethrown, so the method returns normally and the outer handler does
            ' not run for it.
            Try
                ' Select Case runs only the first Case whose value equals the name. If two
                ' constants ever held the same text, only the earlier flag would be cleared. At
                ' most one flag changes per call.
                Select Case CO_sWindowName
                    Case CO_sWNCompanySetup
                        CO_IsCompanySetupExtended = False
                    Case CO_sWNInternetAddress
                        CO_IsInternetAddressExtended = False
                    Case CO_sWNAccountMaintenance
                        CO_IsAccountMaintenanceExtended = False
                    Case CO_sWNGLSegment
                        CO_IsGlSegmentExtended = False
                    Case CO_sWNTransactionEntry
                        CO_IsTransactionEntryExtended = False
                    Case CO_sWNJEInquiry
                        CO_IsTransactionEntry_I_Extended = False
                    Case CO_sWNCustomerMaintenance
                        CO_IsCustomerMaintenanceExtended = False
                    Case CO_sWNCustomerInquiry
                        CO_IsCustomerInquiryExtended = False
                    Case CO_sWNItemInquiry
                        CO_IsItemInquiryExtended = False
                    Case CO_sWNLotNumberInquiry
                        CO_IsLotNumberInquiryExtended = False
                    Case CO_sWNSerialNumberInquiry
                        CO_IsSerialNumberInquiryExtended = False
                    Case CO_sWNVendorInquiry
                        CO_IsVendorInquiryExtended = False
                    Case CO_sWNEmployeeInquiry
                        CO_IsEmployeeInquiryExtended = False
                    Case CO_sWNCustomerAddressMaintenance
                        CO_IsCustomerAddressMaintenanceExtended = False
                    Case CO_sWNSalesProspectMaintenance
                        CO_IsSalesProspectMaintenanceExtended = False
                    Case CO_sWNCustomerItemMaintenance
                        CO_IsCustomerItemMaintenanceExtended = False
                    Case CO_sWNSalespersonMaintenance
                        CO_IsSalespersonMaintenanceExtended = False
                    Case CO_sWNSalesTerritoryMaintenance
                        CO_IsSalesTerritoryMaintenanceExtended = False
                    Case CO_sWNSalesTransactionEntry
                        CO_IsSalesTransactionEntryExtended = False
                    Case CO_sWNSalesSerialEntry
                        CO_IsSalesSerialEntryExtended = False
                    Case CO_sWNVendorMaintenance
                        CO_IsVendorMaintenanceExtended = False
                    Case CO_sWNVendorAddressMaintenance
                        CO_IsVendorAddressMaintenanceExtended = False
                    Case CO_sWNPORequisition
                        CO_IsPORequisitionExtended = False
                    Case CO_sWNPORequisitionInquiry
                        CO_IsPORequisitionInquiryExtended = False
                    Case CO_sWNPurchaseOrderEntry
                        CO_IsPurchaseOrderEntryExtended = False
                    Case CO_sWNItemMaintenance
                        CO_IsItemMaintenanceExtended = False
                    Case CO_sWNBillOfMaterials
                        CO_IsBillOfMaterialsExtended = False
                    Case CO_sWNAssemblyEntry
                        CO_IsAssemblyEntryExtended = False
                    Case CO_sWNAssemblyInquiry
                        CO_IsAssemblyInquiryExtended = False
                    Case CO_sWNItemCurrency
                        CO_IsItemCurrencyExtended = False
                    Case CO_sWNItemVendorMaintenance
                        CO_IsItemVendorMaintenanceExtended = False
                    Case CO_sWNPriceSheetMnt
                        CO_IsPriceSheetExtended = False
                    Case CO_sWNItemPriceList
                        CO_IsItemPriceListExtended = False
                    Case CO_sWNSiteMaintenance
                        CO_IsSiteMaintenanceExtended = False
                    Case CO_sWNItemResourcePlanning
                        CO_IsItemResourcePlanningExtended = False
                    Case CO_sWNPayablesTransactionEntry
                        CO_IsPayablesTransactionEntryExtended = False
                    Case CO_sWNPayablesTransactionEntryDist
                        CO_IsPayablesTransactionEntryDistExtended = False
                    Case CO_sWNEditPayablesCheckBatch
                        CO_IsEditPayablesCheckBatchExtended = False
                    Case CO_sWNItemQuantitiesMaintenance
                        CO_IsItemQuantitiesMaintenanceExtended = False
                    Case CO_sWNCollectionsMaint
                        CO_IsCollectionsMaintExtended = False
                    Case CO_sWNItemTransactionEntry
                        CO_IsItemTransactionEntryExtended = False
                    ' The lot window for item transactions shares CO_isItemTransactionLotsExtended
                    ' with the transaction-inquiry lot case further down. Cancelling either window
                    ' name clears the same flag.
                    Case CO_sWNInvTransactionLot
                        CO_isItemTransactionLotsExtended = False
                    ' In the same way, this serial case and the inquiry serial case both clear
                    ' CO_isItemTransactionSerialsExtended.
                    Case CO_sWNInvTransactionSerial
                        CO_isItemTransactionSerialsExtended = False
                    Case CO_sWNItemTransInquiry
                        CO_IsItemTransactionInquiryExtended = False
                    ' Clears the same flag as the CO_sWNInvTransactionLot case. A name equal to
                    ' both constants would never reach this line, because the earlier case wins.
                    Case CO_sWNInvTransInquiryLot
                        CO_isItemTransactionLotsExtended = False
                    Case CO_sWNInvTransInquirySerial
                        CO_isItemTransactionSerialsExtended = False
                    Case CO_sWNItemTransferEntry
                        CO_IsItemTransferEntryExtended = False
                    Case CO_sWNInvTransferLot
                        CO_isItemTransferLotsExtended = False
                    Case CO_sWNInvTransferSerial
                        CO_isItemTransferSerialsExtended = False
                    ' The bin-to-bin entry, lot and serial windows each have their own flag.
                    ' Cancelling the entry window leaves the lot and serial flags as they are.
                    Case CO_sWNIvBinToBinTransfer
                        CO_IsIvBintoBinEntryExtended = False
                    Case CO_sWNIvBinToBinLot
                        CO_isIvBintoBinLotsExtended = False
                    Case CO_sWNIvBinToBinSerial
                        CO_isIvBinToBinSerialsExtended = False
                    Case CO_sWNEmployeeMaintenance
                        CO_IsEmployeeMaintenanceExtended = False
                    Case CO_sWNEmployeeDeduction
                        CO_IsEmployeeDeductionExtended = False
                    Case CO_sWNEmployeeBenefit
                        CO_IsEmployeeBenefitExtended = False
                    Case CO_sWNSYPaymentTerms
                        CO_isSYPaymentTermsExtended = False
                    Case CO_sWNUserSetup
                        CO_IsUserSetupExtended = False
                    Case CO_sWNRMAEntry
                        CO_IsRMAEntryExtended = False
                    Case CO_sWNEquipmentMaintenance
                        CO_IsEquipmentMaintExtended = False
                    Case CO_sWNDeferrals
                        CO_IsDeferralsExtended = False
                    Case CO_sWNInTransit
                        CO_IsInTransitExtended = False
                    Case CO_sWNMOEntry
                        CO_IsMOEntryExtended = False
                    Case CO_sWNMRPItemInquiry
                        CO_IsMRPItemInquiryExtended = False
                    Case CO_sWNMRPWorkbench
                        CO_IsMRPWorkbenchExtended = False
                    ' The bill-of-materials view and entry windows each clear their own flag,
                    ' CO_ISMFGBOMViewExtended and CO_IsMFGBOMEntryExtended. Cancelling one leaves
                    ' the other set.
                    Case CO_sWNMFGBillOfMaterialsView
                        CO_ISMFGBOMViewExtended = False
                    Case CO_sWNMFGBillOfMaterialsEntry
                        CO_IsMFGBOMEntryExtended = False
                End Select
            Catch ex

            End Try

        Catch ex2 As Exception
            ' Receives the outer exception, the window name after the ChrW(182) replacement (not
            ' as the caller passed it), and ex. Here ex is Nothing unless the inner Catch stored
            ' something earlier.
            CO_Error(ex2, CO_sWindowName, ex)
            ' A bare Throw rethrows ex2 with its original stack trace, so the caller still sees
            ' the failure after it has been reported.
            Throw
        End Try

    End Sub

#End Region

End Class
End Namespace
