Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    ''' <summary>
    ''' Marks the window object that matches the given window name as changed, or hands the name to
    ''' a module handler. Names that match no Case are ignored.
    ''' </summary>
    Public Shared Sub CO_ChangeWindowStatus(ByVal windowName As String)

        ' Any exception in the guard, the Replace or a Case branch is caught and dropped here. An
        ' IsChanged flag that was never set cannot be told apart from a window that did not match.
        Try
            'If you don't want to change the window status, you can set CO_AllowChangeWindowStatus to False
            If Not CO_AllowChangeWindowStatus Then
                ' Exit Sub leaves the whole method, so turning the switch off also skips the
                ' analytical accounting call after the Try block, not only the Select Case.
                Exit Sub
            End If


            ' The window name is overwritten with its stripped form, so every Case below and every
            ' module handler compares against the name without the localized text.
            ' CompareMethod.Text removes every occurrence whatever its letter case, so "Name X"
            ' and "Name x" both become "Name " if x is the localized text.
            windowName = Replace(windowName, CO_localizedText, "", , , CompareMethod.Text)

            ' Only the first Case whose value equals the name runs. Adding a window means adding
            ' its name constant and window object together, in one Case only.
            Select Case windowName

                ' Each branch below sets IsChanged on a single window object and touches no other
                ' window.
                Case CO_sWNCompanySetup
                    'Company Setup (0-90-10-010)
                    CO_tnCompanyWindow.IsChanged = True

                Case CO_sWNInternetAddress
                    'Company Contact, Website Info (0-90-20-030)
                    CO_tnInternetAddressWindow.IsChanged = True

                Case CO_sWNAccountMaintenance
                    'Account Maintenance (4-10-10-010)
                    CO_tnActMaintWindow.IsChanged = True

                Case CO_sWNGLSegment
                    'Account maintenance (4-10-10-030)
                    CO_tnGLSegmentWindow.IsChanged = True

                Case CO_sWNTransactionEntry
                    'Transaction Entry (4-30-20-010)
                    CO_tnJEWindow.IsChanged = True

                Case CO_sWNCustomerMaintenance
                    'Customer Maintenance (3-10-10-010)
                    CO_tnCustomerWindow.IsChanged = True

                Case CO_sWNCustomerInquiry
                    'Customer Inquiry (3-40-40-010)
                    CO_tnCustomerInquiryWindow.IsChanged = True


                Case CO_sWNItemInquiry
                    'Item Inquiry (5-40-40-010)
                    CO_tnItemInquiryWindow.IsChanged = True


                Case CO_sWNVendorInquiry
                    'Vendor Inquiry (2-40-40-010)
                    CO_tnVendorInquiryWindow.IsChanged = True

                Case CO_sWNEmployeeInquiry
                    'Employee Inquiry (107-40-40-010)
                    CO_tnEmployeeInquiryWindow.IsChanged = True

                Case CO_sWNCustomerAddressMaintenance
                    'Customer Location Maintenance (3-10-20-010)
                    CO_tnCustAddrWindow.IsChanged = True

                Case CO_sWNSalesProspectMaintenance
                    'Sales Prospect Maintenance (8-10-10-030)
                    'IsChanged also used when posting worldox contact to GP.
                    CO_tnProspectsWindow.IsChanged = True

                Case CO_sWNCustomerItemMaintenance
                    'Item-Customer Maintenance (3-20-10-040)
                    CO_tnCustomerItemWindow.IsChanged = True

                Case CO_sWNSalespersonMaintenance
                    'Salesperson Maintenance (8-10-20-030)
                    CO_tnSalesPersonWindow.IsChanged = True

                Case CO_sWNSalesTerritoryMaintenance
                    'Sales Territory Maintenance (8-10-30-030)
                    'IsChanged also used when posting worldox contact to GP.
                    CO_tnTerritoryWindow.IsChanged = True

                Case CO_sWNSalesTransactionEntry
                    'Sales Transaction Entry (3-30-20-010)
                    CO_tnSOPEntryWindow.IsChanged = True

                Case CO_sWNSalesSerialEntry
                    'Sales Serial Entry (3-50-40-010)
                    CO_tnSOPSerialWindow.IsChanged = True

                Case CO_sWNVendorMaintenance
                    'Vendor Maintenance (2-10-10-030)
                    CO_tnVendorWindow.IsChanged = True

                Case CO_sWNVendorAddressMaintenance
                    'Vendor Location Maintenance (2-10-20-030)
                    CO_tnVendAddrWindow.IsChanged = True

                Case CO_sWNPurchaseOrderEntry
                    'Purchase Order Entry (6-30-10-010)
                    CO_tnPOEntryWindow.IsChanged = True

                Case CO_sWNVoidOpen
                    'Void Open Apply Hist. (3-30-80-060)
                    CO_tnPMVoidOpenWindow.IsChanged = True


                Case CO_sWNVoidHistoric
                    'Void Historical Apply History (service repair only) (112-30-80-030)
                    CO_tnPMVoidHistoricWindow.IsChanged = True

                Case CO_sWNReceivingsTransactionEntry
                    'Shipment/Invoice/Returns (2-30-10-040) aka Receipts
                    'IsChanged also used when posting worldox contact to GP.
                    CO_tnReceivingsWindow.IsChanged = True

                Case CO_sWNPOPInvoices
                    'Invoices Entry (2-30-20-010)
                    'IsChanged also used when posting worldox contact to GP.
                    CO_tnPOPInvoiceWindow.IsChanged = True

                Case CO_sWNItemMaintenance
                    'Item Maintenance (5-10-10-040) 
                    CO_tnItemWindow.IsChanged = True

                Case CO_sWNBillOfMaterials
                    'Bill Of Materials Entry (5-10-50-010) 
                    CO_tnBillOfMaterialsWindow.IsChanged = True

                Case CO_sWNAssemblyEntry
                    'Assembly Entry (5-30-30-010) 
                    CO_tnAssemblyEntryWindow.IsChanged = True

                Case CO_sWNAssemblyInquiry
                    'Assembly Inquiry  (5-30-30-020) 
                    '5/31/2016 - Adding Missing Item Transaction Inquiry Windows
                    CO_tnAssemblyInquiryWindow.IsChanged = True

                Case CO_sWNItemCurrency
                    'Item Currency Maintenance (5-10-30-030)
                    CO_tnItemCurrencyWindow.IsChanged = True

                Case CO_sWNItemVendorMaintenance
                    'Item-Vendor Maintenance (5-20-10-030)
                    CO_tnItemVendorWindow.IsChanged = True

                Case CO_sWNSiteMaintenance
                    'Site Maintenance (5-10-70-010)
                    CO_tnSiteWindow.IsChanged = True

                Case CO_sWNItemResourcePlanning
                    'Item Resource Planning (5-40-10-010)
                    CO_tnItemResourcePlanningWindow.IsChanged = True

                Case CO_sWNPayablesTransactionEntry
                    'Payables Transaction Entry (2-30-10-030)
                    CO_tnPayablesWindow.IsChanged = True

                Case CO_sWNEditPayablesCheckBatch
                    'Payables Check Entry(2-30-60-010)
                    CO_tnEditPayablesCheckBatchWindow.IsChanged = True


                Case CO_sWNItemQuantitiesMaintenance
                    'Item Quantities Maintenance (5-10-60-010)
                    CO_tnItemQuantitiesWindow.IsChanged = True

                Case CO_sWNItemTransactionEntry
                    'Item Transaction Entry (5-40-10-030)
                    CO_tnInvTransactionWindow.IsChanged = True

                Case CO_sWNInvTransactionLot
                    'Item Transaction Lot Entry (5-40-10-040)
                    '12/19/2012 - Missing from v4 Port
                    CO_tnInvTransactionLotsWindow.IsChanged = True

                Case CO_sWNInvTransactionSerial
                    'Item Transaction Serial Entry (5-40-10-050)
                    '12/19/2012 - Missing from v4 Port
                    CO_tnInvTransactionSerialsWindow.IsChanged = True

                Case CO_sWNItemTransInquiry
                    'Item Transaction Inquiry (5-40-30-040)
                    '11/22/2017 - For FTS 38834
                    CO_tnInvTransInquiryWindow.IsChanged = True

                Case CO_sWNInvTransInquiryLot
                    'Item Transaction Lot Inquiry (5-40-30-060)
                    '12/19/2012 - Missing from v4 Port
                    CO_tnInvTransInquiryLotsWindow.IsChanged = True

                Case CO_sWNInvTransInquirySerial
                    'Item Transaction Serial Inquiry  (5-40-30-070)
                    '12/19/2012 - Missing from v4 Port
                    CO_tnInvTransInquirySerialsWindow.IsChanged = True

                Case CO_sWNItemTransferEntry
                    'Transfer Entry (5-40-20-010)
                    CO_tnInvTransferWindow.IsChanged = True

                Case CO_sWNInvTransferLot
                    'Transfer Lot Entry (5-40-20-040)
                    '12/19/2012 - Missing from v4 Port
                    CO_tnInvTransferLotsWindow.IsChanged = True

                Case CO_sWNInvTransferSerial
                    'Transfer Serial Entry (5-40-20-050)
                    '12/19/2012 - Missing from v4 Port
                    CO_tnInvTransferSerialsWindow.IsChanged = True

                Case CO_sWNAssemblyEntry
                    'Assembly Entry (5-30-30-010)
                    '12/19/2012 - Missing from v4 Port
                    CO_tnAssemblyEntryWindow.IsChanged = True

                Case CO_sWNSiteBinMaint
                    'Bin Maintenance(5-10-80-010)
                    CO_tnSiteBinMaintWindow.IsChanged = True

                Case CO_sWNEmployeeMaintenance
                    'Employee Maintenance (111-10-10-010)
                    CO_tnEmployeeWindow.IsChanged = True

                Case CO_sWNEmployeeDeduction
                    'Employee Deduction (111-10-10-015)
                    CO_tnEmployeeDeductionWindow.IsChanged = True

                Case CO_sWNEmployeeBenefit
                    'Employee Benefit (111-10-10-016)
                    CO_tnEmployeeBenefitWindow.IsChanged = True

                Case CO_sWNSYPaymentTerms
                    'Payment Terms Maintenance (1-20-50-010)
                    '8/9/2011 - Adde for ZenroBex Tasks
                    CO_tnSYPaymentTermsWindow.IsChanged = True

                Case CO_sWNUserSetup
                    'User Setup (1-20-10-010)
                    'IsChanged also used when posting worldox contact to GP.
                    CO_tnUserSetupWindow.IsChanged = True


                Case CO_sWNRMAEntry
                    'Return Merchandies Entry (504-10-50-010)
                    '2/16/2011 - VelveTia
                    CO_tnRMAEntryUpdateWindow.IsChanged = True


                Case CO_sWNInTransit
                    'In Transit Entry 5-40-20-030
                    '11/2/2011 - VelveTiaCollections
                    CO_tnInTransitEntryWindow.IsChanged = True


                Case CO_sWNEquipmentMaintenance
                    'Equipment Maintenance 112-10-50-010
                    '4/9/2014 - Added From V3 Work Order Setup
                    CO_tnEquipmentMaintWindow.IsChanged = True

                ' The human resources windows are only passed on to their module handler, not
                ' marked here. That handler gets the stripped name and must match it against these
                ' same constants.
                Case CO_sWNHRApplicant, _
                     CO_sWNHRDiscipline

                    '2/21/2014 - Break Out the Human Resource Additional Information by Module
                    CO_ChangeWindowStatusHumanResources(windowName)


                ' The collections window is passed to its own handler with the stripped name
                ' instead of having a flag set here.
                Case CO_sWNCollectionsMaint

                    '11/3/2011 - VelveTiaCollections
                    CO_ChangeWindowStatusCollections(windowName)

                Case CO_sWNMOEntry, _
                     CO_sWNMRPItemInquiry, _
                     CO_sWNMRPWorkbench, _
                     CO_sWNMFGBillOfMaterialsView, _
                     CO_sWNMFGBillOfMaterialsEntry, _
                     CO_sWNManufacturingComponent

                    ' Each listed manufacturing window goes to one handler, which decides what to
                    ' mark. A window added to this list and not handled there is left unchanged.
                    CO_ChangeWindowStatusManufacturing(windowName)


            End Select

        Catch ex As Exception
        End Try

        ' This runs after the Try block, so an exception thrown by CO_ChangeWindowStatusAA reaches
        ' the caller instead of being ignored. It also runs for every window name that gets this
        ' far, whether or not a Case matched. It receives the name with the localized text already
        ' removed.
        If CO_tgpAnalyticalAccounting Then
            CO_ChangeWindowStatusAA(windowName)
        End If

    End Sub

End Class
End Namespace
