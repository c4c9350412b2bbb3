' Mirrors the key values of Dynamics GP payables, inventory, site-bin and employee windows into
' matching extension records when their events fire. Each handler reads key fields from a window
' or its current scroll line and converts them to strings. It passes them, with a flag derived
' from the extension's CO_InSourceGp value, to the shared CO_DisplayRecord or CO_DeleteRecord
' routine, and fills unused key slots with empty strings. Several handlers first record the active
' window and document in the shared CO_LastWindowUsed and CO_LastDocumentUsed fields, so later
' readers see whichever handler set them last. Every exception goes to CO_ManageError; the focus
' handlers and the inventory batch handler then rethrow it, while the rest stop it there.
Imports Dynamics = Microsoft.Dexterity.Applications
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

        ''' <summary>
        ''' Runs when a payables transaction is deleted. It records the window and voucher, then
        ''' deletes the header extension record and the distribution extension record, using
        ''' document type and voucher number as keys.
        ''' </summary>
        Public Shared Sub CO_tnPayables_DeleteRecord(ByVal e As Object, ByVal g As System.EventArgs)
            Try
                CO_LastWindowUsed = WINDOW_Purchases_Transactions
                ' The stored voucher is trimmed, while the keys passed to CO_DeleteRecord below
                ' use the plain ToString text.
                CO_LastDocumentUsed = CO_tnPayablesWindow.VoucherNumberWork.Value.ToString.Trim

                '\\Delete records from CO_Payables
                CO_DeleteRecord(CO_fExtPayables, CO_fExtPayables.CO_InSourceGp.Value <> 0, "", CO_tnPayablesWindow.DocumentType.Value.ToString, CO_tnPayablesWindow.VoucherNumberWork.Value.ToString, "", "", "", "")
                ' Repeats the delete on the distribution extension with the same document type and
                ' voucher, so both extension records keyed to this voucher are targeted.
                Dim VarRecordDeleted As Object = CO_DeleteRecord(CO_fExtPayablesDist, CO_fExtPayablesDist.CO_InSourceGp.Value <> 0, "", CO_tnPayablesWindow.DocumentType.Value.ToString, CO_tnPayablesWindow.VoucherNumberWork.Value.ToString, "", "", "", "")

            Catch myException As Exception

                ' The exception does not leave this handler. If the first delete throws, the
                ' distribution delete is never reached.
                CO_ManageError(myException, e, g)

            End Try
        End Sub

        ''' <summary>
        ''' Keys the distribution extension by document type, voucher, account and distribution
        ''' sequence. Unlike the entry handler, it leaves the last window and document fields
        ''' unchanged.
        ''' </summary>
        Public Shared Sub CO_tnPayablesDist_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                ' The account comes from CO_CompositeToAccount applied to the scroll line's
                ' account composite. The sequence number is read from the form's
                ' PmDistributionWorkOpen table buffer rather than from the window, so it reflects
                ' whichever row that buffer currently holds.
                CO_DisplayRecord(CO_fExtPayablesDist, CO_fExtPayablesDist.CO_InSourceGp.Value <> 0, CO_tnPayablesDistWindow.DocumentType.Value.ToString, CO_tnPayablesDistWindow.VoucherNumber.Value.ToString, CO_CompositeToAccount(CO_tnPayablesDistWindow.DistributionScroll.DistributionAccountNumber.Value), CO_tn_frmPayablesDist.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value.ToString, "", "")
            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Checkbook batch keys are batch, vendor and voucher, all trimmed. The batch is also
        ''' stored as the last document used.
        ''' </summary>
        Public Shared Sub CO_tnEditPayablesCheckBatch_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_LastWindowUsed = WINDOW_Edit_Payables_Checkbook_Transaction
                CO_LastDocumentUsed = CO_tnEditPayablesCheckBatchWindow.BatchNumber.Value.Trim
                CO_DisplayRecord(CO_fExtEditPayablesCheckBatch, CO_fExtEditPayablesCheckBatch.CO_InSourceGp.Value <> 0, CO_tnEditPayablesCheckBatchWindow.BatchNumber.Value.Trim, CO_tnEditPayablesCheckBatchWindow.Vendors.VendorId.Value.Trim, CO_tnEditPayablesCheckBatchWindow.Debits.VoucherNumber.Value.Trim, "", "", "")

            Catch myException As Exception

                CO_ManageError(myException, sender, e)

            End Try
        End Sub

        ''' <summary>
        ''' Inquiry view keys on document type and voucher number only, and it does not change the
        ''' last window or document fields.
        ''' </summary>
        Public Shared Sub CO_tnPayInq_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtPayInq, CO_fExtPayInq.CO_InSourceGp.Value <> 0, CO_tnPayInqWindow.DocumentType.Value.ToString, CO_tnPayInqWindow.VoucherNumber.Value.ToString, "", "", "", "")

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Void history keys come from the current payment scroll line in the order document
        ''' number, voucher number, vendor. The open-void handlers below use the same order from
        ''' their transactions scroll.
        ''' </summary>
        Public Shared Sub CO_tnPMVoidHistoric_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtVoidHistoryTransactions, CO_fExtVoidHistoryTransactions.CO_InSourceGp.Value <> 0, CO_tnPMVoidHistoricWindow.PaymentScroll.DocumentNumber.Value.ToString, CO_tnPMVoidHistoricWindow.PaymentScroll.VoucherNumber.Value.ToString, CO_tnPMVoidHistoricWindow.PaymentScroll.VendorId.Value.ToString, "", "", "")

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        Public Shared Sub CO_tnPMVoidOpen_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtVoidOpenTransactions, CO_fExtVoidOpenTransactions.CO_InSourceGp.Value <> 0, CO_tnPMVoidOpenWindow.TransactionsScroll.DocumentNumber.Value.ToString, CO_tnPMVoidOpenWindow.TransactionsScroll.VoucherNumber.Value.ToString, CO_tnPMVoidOpenWindow.TransactionsScroll.VendorId.Value.ToString, "", "", "")

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Same call and keys as CO_tnPMVoidOpen_DisplayRecord, so either handler gives an
        ''' identical result for the same scroll line.
        ''' </summary>
        Public Shared Sub CO_tnPMVoidOpen_DisplayRecord1(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                CO_DisplayRecord(CO_fExtVoidOpenTransactions, CO_fExtVoidOpenTransactions.CO_InSourceGp.Value <> 0, CO_tnPMVoidOpenWindow.TransactionsScroll.DocumentNumber.Value.ToString, CO_tnPMVoidOpenWindow.TransactionsScroll.VoucherNumber.Value.ToString, CO_tnPMVoidOpenWindow.TransactionsScroll.VendorId.Value.ToString, "", "", "")

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Focus handlers only set CO_LastWindowUsed. Unlike most display handlers, they rethrow
        ''' after CO_ManageError, so a failure reaches the code that raised the event.
        ''' </summary>
        Public Shared Sub CO_tnInvtran_Focus(ByVal sender As Object, ByVal e As System.EventArgs)

            Try
                CO_LastWindowUsed = WINDOW_Inventory_transactions_by_Item_entry

            Catch myException As Exception

                CO_ManageError(myException, sender, e)
                ' Throw without an argument rethrows the same exception and keeps its original
                ' stack trace.
                Throw

            End Try

        End Sub

        Public Shared Sub CO_tnInvXfer_Focus(ByVal sender As Object, ByVal e As System.EventArgs)

            Try
                CO_LastWindowUsed = WINDOW_Inventory_transactions_by_tranfers_entry

            Catch myException As Exception

                CO_ManageError(myException, sender, e)
                Throw

            End Try

        End Sub

        Public Shared Sub CO_tnSiteBinMaint_Focus(ByVal sender As Object, ByVal e As System.EventArgs)

            Try
                CO_LastWindowUsed = WINDOW_Site_Bin_Maintenance

            Catch myException As Exception

                CO_ManageError(myException, sender, e)
                Throw

            End Try

        End Sub

        ''' <summary>
        ''' Item-entry lines are keyed by document type, document number, item and line sequence
        ''' number, so each scroll line maps to its own extension record.
        ''' </summary>
        Public Shared Sub CO_tnInvTran_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_LastWindowUsed = WINDOW_Inventory_transactions_by_Item_entry
                CO_LastDocumentUsed = CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString
                CO_DisplayRecord(CO_fExtInvTransaction, CO_fExtInvTransaction.CO_InSourceGp.Value <> 0, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "")

            Catch myException As Exception

                CO_ManageError(myException, sender, e)

            End Try

        End Sub

        ''' <summary>
        ''' Lot records combine the parent window's document and current item with the selected lot
        ''' number and lot sequence from the lots window, both trimmed. No line sequence number is
        ''' passed here, unlike the transfer and inquiry lot handlers.
        ''' </summary>
        Public Shared Sub CO_tnInvTransactionLots_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtInvTransactionLot, CO_fExtInvTransactionLot.CO_InSourceGp.Value <> 0, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionLotsWindow.IvTransactionLotSelected.SerialLotNumber.Value.ToString.Trim, CO_tnInvTransactionLotsWindow.IvTransactionLotSelected.SerialLotSeqNumber.Value.ToString.Trim, "")

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Serial records use the selected serial number, trimmed, as the fourth key after document
        ''' type, document number and item.
        ''' </summary>
        Public Shared Sub CO_tnInvTransactionSerials_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtInvTransactionSerial, CO_fExtInvTransactionSerial.CO_InSourceGp.Value <> 0, CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionSerialsWindow.LocalSerialNumbersSelected.Value.ToString.Trim, "", "")

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Inquiry keys follow the entry keys but take the document number from DocumentNumber
        ''' instead of IvDocumentNumber.
        ''' </summary>
        Public Shared Sub CO_tnInvTranInq_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_LastWindowUsed = WINDOW_Inventory_transactions_by_Item_inquiry
                CO_LastDocumentUsed = CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString ''At this time the key is IvDocumentType and not the Document Number
                CO_DisplayRecord(CO_fExtInvTransInq, CO_fExtInvTransInq.CO_InSourceGp.Value <> 0, CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString, CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, "", "")

            Catch myException As Exception

                CO_ManageError(myException, sender, e)

            End Try

        End Sub

        ''' <summary>
        ''' Inquiry lot keys include the line sequence number. This pushes the lot number and lot
        ''' sequence into the fifth and sixth slots, so all six key strings are filled.
        ''' </summary>
        Public Shared Sub CO_tnInvTransactionInqLots_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtInvTransInquiryLot, CO_fExtInvTransInquiryLot.CO_InSourceGp.Value <> 0, CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString, CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, CO_tnInvTransInquiryLotsWindow.IvTransactionInquiryLotsScroll.SerialLotNumber.Value.ToString, CO_tnInvTransInquiryLotsWindow.IvTransactionInquiryLotsScroll.SerialLotSeqNumber.Value.ToString)

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' The serial number here is passed as its Value without ToString or Trim, and it sits in
        ''' the fifth slot after the line sequence number.
        ''' </summary>
        Public Shared Sub CO_tnInvTransactionInqSerials_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtInvTransInquirySerial, CO_fExtInvTransInquirySerial.CO_InSourceGp.Value <> 0, CO_tnInvTransInquiryWindow.IvDocumentType.Value.ToString, CO_tnInvTransInquiryWindow.DocumentNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString, CO_tnInvTransInquirySerialsWindow.IvTransactionInquirySerialsScroll.SerialLotNumber.Value, "")

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Transfers set the last window but not the last document, unlike item entry.
        ''' </summary>
        Public Shared Sub CO_tnInvXfer_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_LastWindowUsed = WINDOW_Inventory_transactions_by_tranfers_entry
                CO_DisplayRecord(CO_fExtInvTransfer, CO_fExtInvTransfer.CO_InSourceGp.Value <> 0, CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, "", "")

            Catch myException As Exception

                CO_ManageError(myException, sender, e)

            End Try

        End Sub

        ''' <summary>
        ''' Transfer lot keys use all six slots: document type, number, item, line sequence, then
        ''' the trimmed lot number and lot sequence.
        ''' </summary>
        Public Shared Sub CO_tnInvTransferLots_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtInvTransferLot, CO_fExtInvTransferLot.CO_InSourceGp.Value <> 0, CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString, CO_tnInvTransferLotsWindow.IvTransferSelected.SerialLotNumber.Value.ToString.Trim, CO_tnInvTransferLotsWindow.IvTransferSelected.SerialLotSeqNumber.Value.ToString.Trim)

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Transfer serials skip the line sequence number, so the trimmed serial number takes the
        ''' fourth slot, as in item-entry serials.
        ''' </summary>
        Public Shared Sub CO_tnInvTransferSerials_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtInvTransferSerial, CO_fExtInvTransferSerial.CO_InSourceGp.Value <> 0, CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferSerialsWindow.LocalSerialNumbersSelected.Value.ToString.Trim, "", "")

            Catch myException As Exception
                CO_ManageError(myException, sender, e)
            End Try
        End Sub

        ''' <summary>
        ''' Site-bin records are keyed by the trimmed LocationCode and the trimmed bin of the
        ''' current scroll line. Both values are trimmed without ToString, since they are read
        ''' directly as text.
        ''' </summary>
        Public Shared Sub CO_tnSiteBinMaint_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_LastWindowUsed = WINDOW_Site_Bin_Maintenance
                CO_DisplayRecord(CO_fExtSiteBinMaint, CO_fExtSiteBinMaint.CO_InSourceGp.Value <> 0, CO_tnSiteBinMaintWindow.LocationCode.Value.Trim, CO_tnSiteBinMaintWindow.LineScroll.Bin.Value.Trim, "", "", "", "")

            Catch myException As Exception

                CO_ManageError(myException, sender, e)

            End Try

        End Sub


        ''' <summary>
        ''' This handler only records the batch entry window as last used and calls no display
        ''' routine. Errors are rethrown as in the focus handlers.
        ''' </summary>
        Public Shared Sub CO_tnInvBatch_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try

                CO_LastWindowUsed = WINDOW_Inventory_transaction_batch_entry

            Catch myException As Exception

                CO_ManageError(myException, sender, e)
                Throw

            End Try
        End Sub

        ''' <summary>
        ''' The employee extension is keyed by employee ID alone, with the other five slots empty.
        ''' </summary>
        Public Shared Sub CO_tnEmployee_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtEmployee, CO_fExtEmployee.CO_InSourceGp.Value <> 0, CO_tnEmployeeWindow.EmployeeId.Value.ToString, "", "", "", "", "")

            Catch myException As Exception

                CO_ManageError(myException, sender, e)

            End Try

        End Sub

        ''' <summary>
        ''' Deduction records are keyed by employee ID and deduction code, in that order.
        ''' </summary>
        Public Shared Sub CO_tnEmployeeDeduction_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtEmployeeDeduction, CO_fExtEmployeeDeduction.CO_InSourceGp.Value <> 0, CO_tnEmployeeDeductionWindow.EmployeeId.Value.ToString, CO_tnEmployeeDeductionWindow.Deduction.Value.ToString, "", "", "", "")
            Catch myException As Exception

                CO_ManageError(myException, sender, e)

            End Try

        End Sub

        ''' <summary>
        ''' Benefit records add the benefit code to the employee ID as the second key.
        ''' </summary>
        Public Shared Sub CO_tnEmployeeBenefit_DisplayRecord(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                CO_DisplayRecord(CO_fExtEmployeeBenefit, CO_fExtEmployeeBenefit.CO_InSourceGp.Value <> 0, CO_tnEmployeeBenefitWindow.EmployeeId.Value.ToString, CO_tnEmployeeBenefitWindow.Benefit.Value.ToString, "", "", "", "")
            Catch myException As Exception

                CO_ManageError(myException, sender, e)

            End Try

        End Sub

 End Class
End Namespace
