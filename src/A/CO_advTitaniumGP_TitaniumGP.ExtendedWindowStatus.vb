' Marks a window as extended by setting one shared flag on the class, chosen by the window's name.
' The method strips sWindowType from the name it is given, matches what remains against a list of
' window-name constants, and sets the one corresponding flag. This method only sets flags and
' never clears them, so a window stays marked until other code resets its flag. An error during
' matching is swallowed, while an error while stripping the name is logged and rethrown.
Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP


    ''' <summary>
    ''' Shared, so it works on class-level state without needing an instance. A name that matches no
    ''' constant leaves every flag as it was, and the method returns normally.
    ''' </summary>
    Public Shared Sub CO_ChangeWindowsExtendedStatus(ByVal windowName As String)

        ' Holds an exception swallowed by the inner Catch below. It stays Nothing unless that
        ' Catch runs, and it is passed to the logger as the inner exception.
        Dim innerExp As Exception = Nothing

        Try
            ' Removes every occurrence of sWindowType so that a name carrying that text compares
            ' equal to the bare constant. For example, a name built as CO_sWNCompanySetup followed
            ' by sWindowType becomes CO_sWNCompanySetup and takes the first branch. Because the
            ' parameter is ByVal, the caller's variable is left unchanged.
            windowName = Replace(windowName, sWindowType, "")

            ' The inner Try stops any exception from the matching from reaching the outer handler,
            ' so such an exception is neither logged nor rethrown and the caller sees a normal
            ' return.
            Try
                ' Only the first Case whose constant equals the name runs. If two constants share a
                ' value, or one is listed twice, later branches for it are never reached.
                Select Case windowName

                    Case CO_sWNCompanySetup
                        ' Each comparison is between a literal and itself, so it always evaluates
                        ' to True. The number has no effect on the value stored, and every branch
                        ' written in this style stores True.
                        CO_IsCompanySetupExtended = (2 = 2)
                    Case CO_sWNInternetAddress
                        CO_IsInternetAddressExtended = (3 = 3)
                    Case CO_sWNAccountMaintenance
                        CO_IsAccountMaintenanceExtended = (6 = 6)
                    Case CO_sWNGLSegment
                        CO_IsGlSegmentExtended = (7 = 7)
                    Case CO_sWNTransactionEntry
                        CO_IsTransactionEntryExtended = (8 = 8)
                    Case CO_sWNJEInquiry
                        CO_IsTransactionEntry_I_Extended = (9 = 9)
                    Case CO_sWNCustomerMaintenance
                        CO_IsCustomerMaintenanceExtended = (19 = 19)
                    Case CO_sWNCustomerInquiry
                        CO_IsCustomerInquiryExtended = (20 = 20)
                    Case CO_sWNItemInquiry
                        CO_IsItemInquiryExtended = (21 = 21)
                    Case CO_sWNVendorInquiry
                        CO_IsVendorInquiryExtended = (22 = 22)
                    Case CO_sWNEmployeeInquiry
                        CO_IsEmployeeInquiryExtended = (23 = 23)
                    Case CO_sWNCustomerAddressMaintenance
                        CO_IsCustomerAddressMaintenanceExtended = (24 = 24)
                    Case CO_sWNSalesProspectMaintenance
                        CO_IsSalesProspectMaintenanceExtended = (50 = 50)
                    Case CO_sWNCustomerItemMaintenance
                        CO_IsCustomerItemMaintenanceExtended = (51 = 51)
                    Case CO_sWNSalespersonMaintenance
                        CO_IsSalespersonMaintenanceExtended = (52 = 52)
                    Case CO_sWNSalesTerritoryMaintenance
                        CO_IsSalesTerritoryMaintenanceExtended = (53 = 53)
                    Case CO_sWNSalesTransactionEntry
                        CO_IsSalesTransactionEntryExtended = (54 = 54)
                    Case CO_sWNSalesSerialEntry
                        CO_IsSalesSerialEntryExtended = (55 = 55)
                    Case CO_sWNVendorMaintenance
                        CO_IsVendorMaintenanceExtended = (77 = 77)
                    Case CO_sWNVendorAddressMaintenance
                        CO_IsVendorAddressMaintenanceExtended = (78 = 78)
                    Case CO_sWNPurchaseOrderEntry
                        CO_IsPurchaseOrderEntryExtended = (90 = 90)
                    Case CO_sWNPOInquiry
                        CO_IsPOInquiryExtended = (91 = 91)
                    Case CO_sWNVoidOpen
                        CO_IsPMVoidOpenExtended = (92 = 92)
                    Case CO_sWNVoidHistoric
                        CO_IsPMVoidHistoricExtended = (93 = 93)
                    Case CO_sWNItemMaintenance
                        CO_IsItemMaintenanceExtended = (100 = 100)
                    Case CO_sWNBillOfMaterials
                        CO_IsBillOfMaterialsExtended = (104 = 104)
                    Case CO_sWNAssemblyEntry
                        CO_IsAssemblyEntryExtended = (108 = 108)
                    Case CO_sWNAssemblyInquiry
                        CO_IsAssemblyInquiryExtended = (109 = 109)
                    Case CO_sWNItemCurrency
                        CO_IsItemCurrencyExtended = (112 = 112)
                    Case CO_sWNItemVendorMaintenance
                        CO_IsItemVendorMaintenanceExtended = (128 = 128)
                    Case CO_sWNSiteMaintenance
                        CO_IsSiteMaintenanceExtended = (129 = 129)
                    Case CO_sWNItemResourcePlanning
                        CO_IsItemResourcePlanningExtended = (133 = 133)
                    Case CO_sWNPayablesTransactionEntry
                        CO_IsPayablesTransactionEntryExtended = (153 = 153)
                    Case CO_sWNPayablesTransactionEntryDist
                        CO_IsPayablesTransactionEntryDistExtended = (15301 = 15301)
                    Case CO_sWNEditPayablesCheckBatch
                        CO_IsEditPayablesCheckBatchExtended = (152 = 152)
                    Case CO_sWNItemQuantitiesMaintenance
                        CO_IsItemQuantitiesMaintenanceExtended = (17801 = 17801)
                    Case CO_sWNCollectionsMaint
                        CO_IsCollectionsMaintExtended = (1100 = 1100)
                    Case CO_sWNItemTransactionEntry
                        CO_IsItemTransactionEntryExtended = (419 = 419)
                    Case CO_sWNInvTransactionLot
                        CO_isItemTransactionLotsExtended = (4191 = 4191)
                    Case CO_sWNInvTransactionSerial
                        CO_isItemTransactionSerialsExtended = (4192 = 4192)
                    Case CO_sWNItemTransInquiry
                        CO_IsItemTransactionInquiryExtended = (42 = 42)
                    Case CO_sWNInvTransInquiryLot
                        CO_isItemTransactionInquiryLotsExtended = (421 = 421)
                    Case CO_sWNInvTransInquirySerial
                        CO_isItemTransactionInquirySerialsExtended = (422 = 422)
                    Case CO_sWNItemTransferEntry
                        CO_IsItemTransferEntryExtended = (67 = 67)
                    Case CO_sWNInvTransferLot
                        CO_isItemTransferLotsExtended = (671 = 671)
                    Case CO_sWNInvTransferSerial
                        CO_isItemTransferSerialsExtended = (672 = 672)
                    Case CO_sWNAssemblyEntry
                        CO_IsAssemblyEntryExtended = (108 = 108)
                    Case CO_sWNEmployeeMaintenance
                        CO_IsEmployeeMaintenanceExtended = (5 = 5)
                    Case CO_sWNEmployeeDeduction
                        CO_IsEmployeeDeductionExtended = (18 = 18)
                    Case CO_sWNEmployeeBenefit
                        CO_IsEmployeeBenefitExtended = (27 = 27)
                    Case CO_sWNSYPaymentTerms
                        CO_isSYPaymentTermsExtended = (190 = 190)
                    Case CO_sWNUserSetup
                        CO_IsUserSetupExtended = (193 = 193)
                    Case CO_sWNRMAEntry
                        CO_IsRMAEntryExtended = (680 = 680)
                    Case CO_sWNInTransit
                        CO_IsInTransitExtended = (140 = 140)
                    Case CO_sWNEquipmentMaintenance
                        ' Several branches from here on assign an Integer instead of a comparison,
                        ' so the result depends on the field's declared type. If the field is
                        ' Boolean, implicit conversion turns any nonzero value, such as 261000,
                        ' into True; if it is numeric, the number itself is stored.
                        CO_IsEquipmentMaintExtended = 261000
                    Case CO_sWNDeferrals
                        CO_IsDeferralsExtended = (256 = 256)
                    Case CO_sWNMOEntry
                        CO_IsMOEntryExtended = 21311

                    Case CO_sWNMRPItemInquiry
                        CO_IsMRPItemInquiryExtended = 214510

                    Case CO_sWNMRPWorkbench
                        CO_IsMRPWorkbenchExtended = 214501

                    Case CO_sWNMFGBillOfMaterialsView
                        CO_ISMFGBOMViewExtended = 21301

                        '' MFG BILL OF MATERIALS ENTRY SCREEN TRACKING (START)
                    Case CO_sWNMFGBillOfMaterialsEntry
                        ' The marker comments around this branch bound it only as text. This last
                        ' Case needs no exit statement, because a VB Select Case never falls
                        ' through to the next branch.
                        CO_IsMFGBOMEntryExtended = 21302
                        '' MFG BILL OF MATERIALS ENTRY SCREEN TRACKING (END)

                End Select

            Catch innerExp
            End Try

        Catch exp As Exception
            ' This is reached only when the Replace step throws, since the inner Catch takes
            ' everything from the Select. At this point windowName holds the name as passed in.
            GPLogExceptions(exp, windowName, innerExp)
            ' Throw without an argument rethrows the same exception with its original stack trace,
            ' so logging here does not hide the failure from the caller.
            Throw

        End Try

    End Sub

End Class
End Namespace
