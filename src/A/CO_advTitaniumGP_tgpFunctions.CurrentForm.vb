' Maps the name of a Dynamics window to the form object paired with it, opening the matching
' window's object first. The single shared function compares the passed name against a fixed set
' of window-name values, calls Open on the paired object, and then hands back the associated
' DictionaryForm value. Callers get Nothing when the name matches no case or when any step throws,
' since errors are caught and cleared rather than passed on. The function keeps no state of its
' own; each call only reads the shared objects and values named in its cases.
Imports Dynamics
Imports Dynamics.Constants
Imports Dynamics.Forms
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

#Region " Form Load Variables "

    ''' <summary>
    ''' Returns the DictionaryForm paired with CurrentWindowName, or Nothing, so callers must test
    ''' for Nothing before using the result. For example, a name equal to CO_sWNGLBatchEntry makes
    ''' the function open CO_tn_frmGLBatchEntry and return CO_TGPGLBatch_Sender. A name that equals
    ''' none of the case values opens nothing and leaves the result at Nothing.
    ''' </summary>
    Public Shared Function CO_GetCurrentForm(ByVal CurrentWindowName As String) As DictionaryForm

        ' Setting the return value up front means any path that skips an assignment hands back
        ' Nothing explicitly rather than relying on the implicit default. That covers an unmatched
        ' name and an exception thrown before the assignment.
        CO_GetCurrentForm = Nothing

        ' The whole lookup sits inside Try so that a failure while opening a window never reaches
        ' the caller; the Catch below decides what is returned then.
        Try

            ' Select Case runs only the first Case whose value equals the name, and string
            ' comparison follows the project's Option Compare setting. The order of the cases
            ' therefore decides which branch runs when two case values are equal.
            Select Case CurrentWindowName

                ' Each branch follows the same two-step pattern: open the paired object, then
                ' assign the matching sender as the function's result.
                Case CO_sWNAccountMaintenance
                    ' Open runs before the assignment, so if it throws, the next line is skipped.
                    ' The function then returns Nothing rather than a form whose window failed to
                    ' open.
                    CO_tn_frmActMaint.Open()
                    CO_GetCurrentForm = CO_TGPAccountMaintenance_Sender
                Case CO_sWNGlSeriesPost
                    CO_tn_frmGLSeriesPost.Open()
                    CO_GetCurrentForm = CO_TGPGLSeriesPost_Sender
                Case CO_sWNGLSegment
                    CO_tn_frmGLSegment.Open()
                    CO_GetCurrentForm = CO_TGPGLSegment_Sender
                Case CO_sWNGLBatchEntry
                    CO_tn_frmGLBatchEntry.Open()
                    CO_GetCurrentForm = CO_TGPGLBatch_Sender
                Case CO_sWNBillOfMaterials
                    CO_tn_frmBillofMaterials.Open()
                    CO_GetCurrentForm = CO_TGPBillOfMaterials_Sender
                Case CO_sWNAssemblyEntry
                    CO_tn_frmAssemblyEntry.Open()
                    CO_GetCurrentForm = CO_TGPAssemblyEntry_Sender
                Case CO_sWNCompanySetup
                    CO_tn_frmCompany.Open()
                    CO_GetCurrentForm = CO_TGPCompanySetup_Sender
                Case CO_sWNCustomerAddressMaintenance
                    CO_tn_frmCustAddr.Open()
                    CO_GetCurrentForm = CO_TGPCustomerAddressMaintenance_Sender
                Case CO_sWNCustomerInquiry
                    CO_tn_frmCustomerInquiry.Open()
                    CO_GetCurrentForm = CO_TGPCustomerInquiry_Sender
                Case CO_sWNCustomerInquiry
                    CO_tn_frmCustomerInquiry.Open()
                    CO_GetCurrentForm = CO_TGPCustomerItemMaintenance_Sender
                Case CO_sWNCustomerMaintenance
                    CO_tn_frmCustomer.Open()
                    CO_GetCurrentForm = CO_TGPCustomerMaintenance_Sender
                Case CO_sWNEditPayablesCheckBatch
                    CO_tn_frmEditPayablesCheckBatch.Open()
                    CO_GetCurrentForm = CO_TGPEditPayablesCheckBatch_Sender
                Case CO_sWNEmployeeMaintenance
                    CO_tn_frmEmployee.Open()
                    CO_GetCurrentForm = CO_TGPEmployeeMaintenance_Sender
                Case CO_sWNINVBatch
                    CO_tn_frmInvBatch.Open()
                    CO_GetCurrentForm = CO_TGPINVBatch_Sender
                Case CO_sWNIvSeriesPost
                    CO_tn_frmIvSeriesPost.Open()
                    CO_GetCurrentForm = CO_TGPIVSeriesPost_Sender
                Case CO_sWNRmSeriesPost
                    CO_tn_frmRmSeriesPost.Open()
                    CO_GetCurrentForm = CO_TGPRmSeriesPost_Sender
                Case CO_sWNPmSeriesPost
                    CO_tn_frmPmSeriesPost.Open()
                    CO_GetCurrentForm = CO_TGPPmSeriesPost_Sender
                Case CO_sWNInvRecon
                    CO_tn_frmInvReconcile.Open()
                    CO_GetCurrentForm = CO_TGPInvRecon_Sender
                Case CO_sWNItemMaintenance
                    CO_tn_frmItem.Open()
                    CO_GetCurrentForm = CO_TGPItemMaintenance_Sender
                Case CO_sWNItemCurrency
                    CO_tn_frmItemCurrency.Open()
                    CO_GetCurrentForm = CO_TGPItemCurrency_Sender
                Case CO_sWNItemVendorMaintenance
                    CO_tn_frmItemVendor.Open()
                    CO_GetCurrentForm = CO_TGPItemVendorMaintenance_Sender
                Case CO_sWNPriceSheetMnt
                    CO_tn_frmPriceSheetMnt.Open()
                    CO_GetCurrentForm = CO_TGPPriceSheet_Sender
                Case CO_sWNItemPriceList
                    CO_tn_frmItemPriceList.Open()
                    CO_GetCurrentForm = CO_TGPItemPriceList_Sender
                Case CO_sWNItemQuantitiesMaintenance
                    CO_tn_frmItemQuantities.Open()
                    CO_GetCurrentForm = CO_TGPItemQuantitiesMaintenance_Sender
                Case CO_sWNItemTransactionEntry
                    CO_tn_frmInvTran.Open()
                    CO_GetCurrentForm = CO_TGPItemTransactionEntry_Sender
                ' The serial and lot windows for inventory transactions and transfers each have
                ' their own case. A caller therefore gets the sender for that serial or lot window
                ' rather than the one for its parent entry window.
                Case CO_sWNInvTransactionSerial
                    CO_tnInvTransactionSerialsWindow.Open()
                    CO_GetCurrentForm = CO_TGPInvTransactionSerial_Sender
                Case CO_sWNInvTransactionLot
                    CO_tnInvTransactionLotsWindow.Open()
                    CO_GetCurrentForm = CO_TGPInvTransactionLot_Sender
                Case CO_sWNItemTransferEntry
                    CO_tn_frmInvTransfer.Open()
                    CO_GetCurrentForm = CO_TGPItemTransferEntry_Sender
                Case CO_sWNInvTransferSerial
                    CO_tnInvTransferSerialsWindow.Open()
                    CO_GetCurrentForm = CO_TGPInvTransferSerial_Sender
                Case CO_sWNInvTransferLot
                    CO_tnInvTransferLotsWindow.Open()
                    CO_GetCurrentForm = CO_TGPInvTransferLot_Sender
                Case CO_sWNPMBatch
                    CO_tn_frmPMBatch.Open()
                    CO_GetCurrentForm = CO_TGPPMBatch_Sender
                Case CO_sWNPOPInvoices
                    CO_tn_frmPOPInvoices.Open()
                    CO_GetCurrentForm = CO_TGPPOPInvoices_Sender
                Case CO_sWNPayablesTransactionEntry
                    CO_tn_frmPayables.Open()
                    CO_GetCurrentForm = CO_TGPPayablesTransactionEntry_Sender
                Case CO_sWNVoidOpen
                    CO_tn_frmPMVoidOpen.Open()
                    CO_GetCurrentForm = CO_TGPVoidOpenTrx_Sender
                Case CO_sWNVoidHistoric
                    CO_tn_frmPMVoidHistoric.Open()
                    CO_GetCurrentForm = CO_TGPVoidHistoricalTrx_Sender
                Case CO_sWNPayablesTransactionEntryDist
                    CO_tn_frmPayablesDist.Open()
                    CO_GetCurrentForm = CO_TGPPayablesTransactionEntryDist_Sender
                Case CO_sWNPayablesTransactionInq
                    CO_tn_frmPayInquiry.Open()
                    CO_GetCurrentForm = CO_TGPPayablesTransactionInq_Sender
                Case CO_sWNPriceSheetMnt
                    CO_tn_frmPriceSheetMnt.Open()
                    CO_GetCurrentForm = CO_TGPPriceSheet_Sender
                Case CO_sWNPurchaseOrderEntry
                    CO_tn_frmPOEntry.Open()
                Case CO_sWNPOPBatch
                    CO_tn_frmPOPBatch.Open()
                    CO_GetCurrentForm = CO_TGPPOPBatch_Sender
                Case CO_sWNQuickJournal
                    CO_tn_frmQuickJournal.Open()
                    CO_GetCurrentForm = CO_TGPQuickJournal_Sender
                Case CO_sWNRMBatch
                    CO_tn_frmRMBatch.Open()
                    CO_GetCurrentForm = CO_TGPRMBatch_Sender
                Case CO_sWNRMCashApply
                    CO_tn_frmRMCashApply.Open()
                    CO_GetCurrentForm = CO_TGPRMCashApply_Sender
                Case CO_sWNRecSerialTransactionEntry
                    CO_GetCurrentForm = CO_TGPRecSerialTransactionEntry_Sender
                Case CO_sWNReceivablesTransactionEntry
                    CO_tn_frmReceivables.Open()
                    CO_GetCurrentForm = CO_TGPReceivablesTransactionEntry_Sender
                Case CO_sWNReceivingsTransactionEntry
                    CO_tn_frmReceivables.Open()
                    CO_GetCurrentForm = CO_TGPReceivingsTransactionEntry_Sender
                Case CO_sWNSOPBatch
                    CO_tn_frmSOPBatch.Open()
                    CO_GetCurrentForm = CO_TGPSOPBatch_Sender
                Case CO_sWNSYPaymentTerms
                    CO_tn_frmSYPaymentTerms.Open()
                    CO_GetCurrentForm = CO_TGPSYPaymentTerms_Sender
                Case CO_sWNSalesProspectMaintenance
                    CO_tn_frmProspects.Open()
                    CO_GetCurrentForm = CO_TGPSalesProspectMaintenance_Sender
                Case CO_sWNSalesSerialEntry
                    CO_tn_frmSOPSerial.Open()
                    CO_GetCurrentForm = CO_TGPSalesSerialEntry_Sender
                Case CO_sWNSalesTerritoryMaintenance
                    CO_tn_frmTerritory.Open()
                    CO_GetCurrentForm = CO_TGPSalesTerritoryMaintenance_Sender
                Case CO_sWNSalesTransactionEntry
                    CO_tn_frmSOPEntry.Open()
                    CO_GetCurrentForm = CO_TGPSalesTransactionEntry_Sender
                Case CO_sWNSalesTransactionInquiry
                    CO_tn_frmSOPInquiry.Open()
                    CO_GetCurrentForm = CO_TGPSalesTransactionInquiry_Sender
                Case CO_sWNSalespersonMaintenance
                    CO_tn_frmSalesPerson.Open()
                    CO_GetCurrentForm = CO_TGPSalespersonMaintenance_Sender
                Case CO_sWNSiteBinMaint
                    CO_tn_frmSiteBinMaint.Open()
                    CO_GetCurrentForm = CO_TGPSiteBinMaint_Sender
                Case CO_sWNSiteMaintenance
                    CO_tn_frmSite.Open()
                    CO_GetCurrentForm = CO_TGPSiteMaintenance_Sender
                Case CO_sWNItemResourcePlanning
                    CO_tn_frmItemResourcePlanning.Open()
                    CO_GetCurrentForm = CO_TGPItemResourcePlanning_Sender
                Case CO_sWNStockCountEntry
                    CO_tn_frmStockCountEntry.Open()
                    CO_GetCurrentForm = CO_TGPStockCountEntry_Sender
                Case CO_sWNStockCountSch
                    CO_tn_frmStockCountSch.Open()
                    CO_GetCurrentForm = CO_TGPStockCountSch_Sender
                ' Journal entry inquiry and entry are distinct cases. CO_sWNJEInquiry opens
                ' CO_tn_frmJE_I and returns CO_TGPTransactionEntry_I_Sender, while the next case
                ' opens CO_tn_frmJE and returns CO_TGPTransactionEntry_Sender.
                Case CO_sWNJEInquiry
                    CO_tn_frmJE_I.Open()
                    CO_GetCurrentForm = CO_TGPTransactionEntry_I_Sender
                Case CO_sWNTransactionEntry
                    CO_tn_frmJE.Open()
                    CO_GetCurrentForm = CO_TGPTransactionEntry_Sender
                Case CO_sWNVendorAddressMaintenance
                    CO_tn_frmVendAddr.Open()
                    CO_GetCurrentForm = CO_TGPVendorAddressMaintenance_Sender
                Case CO_sWNVendorInquiry
                    CO_tn_frmVendorInquiry.Open()
                    CO_GetCurrentForm = CO_TGPVendorInquiry_Sender
                Case CO_sWNVendorMaintenance
                    CO_tn_frmVendor.Open()
                    CO_GetCurrentForm = CO_TGPVendorMaintenance_Sender
                Case CO_sWNRMAEntry
                    CO_tn_frmRMAEntryUpdate.Open()
                    CO_GetCurrentForm = CO_TGPRMAEntry_Sender
                Case CO_sWNInTransit
                    CO_tn_frmIntransitTransfer.Open()
                    CO_GetCurrentForm = CO_TGPInTransit_Sender
                ' This is the final case. A name that reaches past it matches nothing and, with no
                ' Case Else, falls through with the result still Nothing.
                Case CO_sWNUserSetup
                    CO_tn_frmUserSetup.Open()
                    CO_GetCurrentForm = CO_TGPUserSetup_Sender
            End Select


        Catch ex As Exception
            ' Err.Clear resets the Visual Basic Err object, and the exception itself is dropped
            ' without being logged or rethrown. The function then returns whatever was last
            ' assigned. That is Nothing when the throw came from an Open call, because in each
            ' branch that calls Open, the assignment comes after it.
            Err.Clear()
        Finally

        End Try
    End Function

#End Region

End Class
End Namespace
