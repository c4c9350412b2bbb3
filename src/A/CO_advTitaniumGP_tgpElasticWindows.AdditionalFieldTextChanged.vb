' Responds to a text change in a control nested inside an elastic form by marking that form, and
' the shared window object that matches it, as changed. The handler climbs the sender's Parent
' chain to find the CO_advTitaniumGP_frmElastic instance, sets its changed flag and shows its
' changed label. It then maps the form's screen title to one window object on
' CO_advTitaniumGP_TitaniumGP and sets that object's IsChanged. Collections, manufacturing and
' analytical accounting screens go to separate helper methods only when their module flag is on,
' and every exception inside the Try is swallowed.
Imports Dynamics
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Bridge.SqlTypeConversion
Imports System.Net.Mail
Imports System.Drawing.Printing
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Both parameters are untyped event arguments, so e is the sender and is used late-bound: its
    ''' Parent chain is resolved at run time, and no type is checked at compile time.
    ''' </summary>
    Public Shared Sub CO_AdditionalField_TextChanged(ByVal e As Object, ByVal g As System.EventArgs)
        Dim ec As CO_advTitaniumGP_frmElastic
        Dim curObject As Object
        Dim FormName As String
        ec = Nothing
        ' Any nonzero CO_AllowChangeWindowStatus turns the handler off completely, so nothing is
        ' marked and no flag is touched. Only zero lets a text change mark the form.
        If CO_advTitaniumGP_TitaniumGP.CO_AllowChangeWindowStatus <> 0 Then
            Exit Sub
        End If
        Try
            ' The form is expected five levels above the sender, or four when there is no fifth
            ' ancestor. If a layer is added or removed between the control and the form, this walk
            ' has to change with it.
            curObject = Nothing
            If Not e.Parent.Parent.Parent.Parent.Parent Is Nothing Then
                ' When a fifth ancestor exists but is not an elastic form, curObject stays
                ' Nothing. The GetType call below then throws, and the Catch silently ends the
                ' handler with nothing marked.
                If TypeOf e.Parent.Parent.Parent.Parent.Parent Is CO_advTitaniumGP_frmElastic Then
                    curObject = e.Parent.Parent.Parent.Parent.Parent
                End If
            Else
                ' Whichever way this type-name test goes, the fourth ancestor is taken. Whether it
                ' really is an elastic form is settled only by the conversion to ec below.
                If e.Parent.Parent.Parent.Parent.GetType().ToString().Contains("CO_advtitaniumgp_tgpelasticwindows+co_advtitaniumgp_frmelastic") Then
                    curObject = e.Parent.Parent.Parent.Parent
                Else
                    curObject = e.Parent.Parent.Parent.Parent
                End If
            End If
            System.Diagnostics.Debug.Print(curObject.GetType().ToString())
            Dim bDebug As Boolean
            ' CO_DebugWindow is passed the handler name, the found container's type name and the
            ' module name.
            bDebug = CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("CO_AdditionaField_TextChanged", curObject.GetType().ToString, "tgpElasticWindows")
            ' This is a late-bound conversion. If the container is not a
            ' CO_advTitaniumGP_frmElastic, it throws before any flag is set, and the Catch ends
            ' the handler.
            ec = curObject
            ' Replace strips every "CollectionST_" in the title, not only a leading one. For
            ' example, a title of "CollectionST_" followed by a window name yields the bare window
            ' name, so collection-prefixed screens fall into the same cases as the plain ones.
            FormName = Replace(ec.CO_pScreenTitle, "CollectionST_", "")
            ' The form-level flag and label are set before the window lookup. So even a title that
            ' matches no case still leaves the form marked as changed.
            ec.CO_AmIChanged = True
            ec.CO_lblChanged.Visible = True


            ' The case values are shared members compared in order, and the first match wins. If
            ' two of them hold the same name, only the earlier window object is flagged.
            Select Case FormName
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCompanySetup
                    CO_advTitaniumGP_TitaniumGP.CO_tnCompanyWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInternetAddress
                    CO_advTitaniumGP_TitaniumGP.CO_tnInternetAddressWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAccountMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnActMaintWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNGLSegment
                    CO_advTitaniumGP_TitaniumGP.CO_tnGLSegmentWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerInquiry
                    CO_advTitaniumGP_TitaniumGP.CO_tnCustomerInquiryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemInquiry
                    CO_advTitaniumGP_TitaniumGP.CO_tnItemInquiryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNLotNumberInquiry
                    CO_advTitaniumGP_TitaniumGP.CO_tnLotNumberInquiryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSerialNumberInquiry
                    CO_advTitaniumGP_TitaniumGP.CO_tnSerialNumberInquiryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorInquiry
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendorInquiryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeInquiry
                    CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeInquiryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerAddressMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesProspectMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnProspectsWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCustomerItemMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnCustomerItemWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalespersonMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnSalesPersonWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTerritoryMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnTerritoryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSalesSerialEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnSOPSerialWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNVendorAddressMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPurchaseOrderEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNReceivingsTransactionEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPOPInvoices
                    CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnItemWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNBillOfMaterials
                    CO_advTitaniumGP_TitaniumGP.CO_tnBillOfMaterialsWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyEntryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAssemblyInquiry
                    CO_advTitaniumGP_TitaniumGP.CO_tnAssemblyInquiryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemCurrency
                    CO_advTitaniumGP_TitaniumGP.CO_tnItemCurrencyWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnItemVendorWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPriceSheetMnt
                    CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemPriceList
                    CO_advTitaniumGP_TitaniumGP.CO_tnItemPriceListWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnSiteWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemResourcePlanning
                    CO_advTitaniumGP_TitaniumGP.CO_tnItemResourcePlanningWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNPayablesTransactionEntryDist
                    CO_advTitaniumGP_TitaniumGP.CO_tnPayablesDistWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEditPayablesCheckBatch
                    CO_advTitaniumGP_TitaniumGP.CO_tnEditPayablesCheckBatchWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemQuantitiesMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransferEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransferWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSiteBinMaint
                    CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeDeduction
                    CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeDeductionWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEmployeeBenefit
                    CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeBenefitWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNSYPaymentTerms
                    CO_advTitaniumGP_TitaniumGP.CO_tnSYPaymentTermsWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNUserSetup
                    CO_advTitaniumGP_TitaniumGP.CO_tnUserSetupWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNRMAEntry
                    CO_advTitaniumGP_TitaniumGP.CO_tnRMAEntryUpdateWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNInTransit
                    CO_advTitaniumGP_TitaniumGP.CO_tnInTransitEntryWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance
                    CO_advTitaniumGP_TitaniumGP.CO_tnEquipmentMaintWindow.IsChanged = True
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNCollectionsMaint
                    ' The collections screen is handled only when CO_tgpCollections is on. Its
                    ' helper receives the stripped FormName rather than the raw title.
                    If CO_advTitaniumGP_TitaniumGP.CO_tgpCollections Then
                        CO_AdditionalField_TextChangedCollections(FormName)
                    End If
                ' These five manufacturing screens share one helper, which receives FormName so it
                ' can tell them apart. Nothing happens for them unless CO_tgpManufacturing is on.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNMOEntry, _
                     CO_advTitaniumGP_TitaniumGP.CO_sWNMRPItemInquiry, _
                     CO_advTitaniumGP_TitaniumGP.CO_sWNMRPWorkbench, _
                     CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsView, _
                     CO_advTitaniumGP_TitaniumGP.CO_sWNMFGBillOfMaterialsEntry
                    If CO_advTitaniumGP_TitaniumGP.CO_tgpManufacturing Then
                        CO_AdditionalField_TextChangedMFG(FormName)
                    End If
                ' Analytical accounting transaction dimension screens are delegated only when
                ' CO_tgpAnalyticalAccounting is on.
                Case CO_advTitaniumGP_TitaniumGP.CO_sWNAATrxDimCodeMnt
                    If CO_advTitaniumGP_TitaniumGP.CO_tgpAnalyticalAccounting Then
                        CO_AdditionalField_TextChangedAA(FormName)
                    End If
                ' A title matching none of the cases flags no window object. The form itself has
                ' already been marked as changed above.
                Case Else
            End Select
        Catch e1 As Exception
        End Try
    End Sub

End Class
End Namespace
