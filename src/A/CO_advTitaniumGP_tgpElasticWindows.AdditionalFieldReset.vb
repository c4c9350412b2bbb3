' Marks one of many shared window-tracking objects as changed when extra fields are reset on a
' window, choosing the object from the name of the window that raised the event. The window's
' dictionary ID is read from the event sender and matched against window-name constants in
' CO_advTitaniumGP_TitaniumGP, and each constant is tied to one shared window object. Whichever
' object matches gets its IsChanged set to the same shared CO_nWindow value. The name then goes to
' the Collections, AA, MFG and HR reset routines, each gated by its own shared flag. The method
' keeps no state of its own, so its result depends on shared members set up elsewhere before the
' event fires.
Imports Microsoft.Dexterity.Bridge
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Handles a reset of a window's extra fields. It flags the matching window as changed, then
    ''' hands the window name to each enabled add-on module. Any exception is caught and written to
    ''' the trace log, and a failure at any step skips every later step, including the module calls.
    ''' </summary>
    Public Shared Sub CO_AdditionalField_Reset(ByVal e As Object, ByVal g As EventArgs)
        ' Declared outside the Try so the name is in scope for the Select and for every module
        ' call that follows.
        Dim l_sWindowName As String
        Try
            ' Because e is typed Object, the EventTarget.ParentWindow.DictionaryID chain is
            ' resolved by late binding at run time. A sender without these members raises an
            ' exception, which lands in the Catch below before any window is flagged.
            l_sWindowName = Replace(e.EventTarget.ParentWindow.DictionaryID, "", "")
            ' Matching is plain string equality under the file's Option Compare setting, and only
            ' the first equal Case runs. No Case Else exists, so an unknown window name changes
            ' nothing here but still reaches the module calls below.
            Select Case l_sWindowName
                'Microsoft GP Windows
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup : CO_advTitaniumGP_TitaniumGP.CO_tnCompanyWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                ' This one Case is written over two lines rather than with a colon, but it behaves
                ' exactly like the others.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress
                    CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                ' If two constants ever held the same text, only the earlier Case would run and
                ' the later window object would never be flagged. For example, an identical value
                ' in CO_sWNGLSegment would shadow nothing, but it would itself be shadowed by
                ' CO_sWNAccountMaintenance.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnActMaintWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment : CO_advTitaniumGP_TitaniumGP.CO_tnGLSegmentWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry : CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry : CO_advTitaniumGP_TitaniumGP.CO_tnCustomerInquiryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry : CO_advTitaniumGP_TitaniumGP.CO_tnItemInquiryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry : CO_advTitaniumGP_TitaniumGP.CO_tnLotNumberInquiryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry : CO_advTitaniumGP_TitaniumGP.CO_tnSerialNumberInquiryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry : CO_advTitaniumGP_TitaniumGP.CO_tnVendorInquiryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry : CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeInquiryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnProspectsWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction : CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeDeductionWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit : CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeBenefitWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnSalesPersonWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnTerritoryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                ' Sales transaction entry and its serial entry window are listed as separate
                ' names, so a reset on one does not flag the other.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry : CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry : CO_advTitaniumGP_TitaniumGP.CO_tnSOPSerialWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry : CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry : CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices : CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials : CO_advTitaniumGP_TitaniumGP.CO_tnBillOfMaterialsWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry : CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyInquiry : CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyInquiryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency : CO_advTitaniumGP_TitaniumGP.CO_tnItemCurrencyWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnItemVendorWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt : CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList : CO_advTitaniumGP_TitaniumGP.CO_tnItemPriceListWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnSiteWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning : CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry : CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch : CO_advTitaniumGP_TitaniumGP.CO_tnEditPayablesCheckBatchWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry : CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry : CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint : CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms : CO_advTitaniumGP_TitaniumGP.CO_tnSYPaymentTermsWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup : CO_advTitaniumGP_TitaniumGP.CO_tnUserSetupWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                ' The RMA entry name maps to an object named for entry and update, so that object
                ' is flagged however the window is being used.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry : CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit : CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
                ' Last GP window in the list. Any name after this point is left for the module
                ' routines below to handle.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance : CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.IsChanged = CO_advTitaniumGP_TitaniumGP.CO_nWindow
            End Select
            'Dexterity Windows 
            If (CO_advTitaniumGP_TitaniumGP.CO_tgpCollections) Then
                ' The flags are tested one after another, not as alternatives, so several routines
                ' can run for one event, always in the order Collections, AA, MFG, HR. Each
                ' routine gets the raw window name whether or not a Case above matched it.
                CO_AdditionalField_ResetCollections(l_sWindowName)
            End If
            If (CO_advTitaniumGP_TitaniumGP.CO_tgpAnalyticalAccounting) Then
                ' Runs only when the AA flag is set, and only if the Collections call above
                ' returned without throwing.
                CO_AdditionalField_ResetAA(l_sWindowName)
            End If
            If (CO_advTitaniumGP_TitaniumGP.CO_tgpManufacturing) Then
                ' Any exception thrown by MFG stops HR from being called for this event.
                CO_AdditionalField_ResetMFG(l_sWindowName)
            End If
            If (CO_advTitaniumGP_TitaniumGP.CO_tgpHumanResources) Then
                ' Last of the routines, so it is skipped whenever any earlier step throws.
                CO_AdditionalField_ResetHR(l_sWindowName)
            End If
        Catch vError As Exception
            ' The exception is only written to the trace listeners and is not rethrown, so the
            ' caller sees a normal return. Any IsChanged flag already set before the failure stays
            ' set.
            System.Diagnostics.Trace.WriteLine(vError.ToString())
        End Try
    End Sub

End Class
End Namespace
