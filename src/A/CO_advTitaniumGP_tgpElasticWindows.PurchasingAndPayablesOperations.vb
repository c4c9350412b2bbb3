' Event handlers for purchasing, payables and inventory transaction windows attach an extension
' form to the active window and show the record that matches the keys currently on that window.
' Each handler calls CO_ExtendWindow with a window name and an extension form. Some handlers then
' set the form's CO_GPTable1 and CO_GPTable2 table names. Each then calls CO_DisplayRecord with
' CO_Zoom_RowId and six key strings read from the window, filling unused slots with empty strings.
' Several handlers first store their sender, cast to a DictionaryForm, in a shared field, and
' every handler logs any exception and rethrows it.
Imports Microsoft.VisualBasic
Imports Dialog = Microsoft.Dexterity.Bridge
Imports Dynamics = Microsoft.Dexterity.Applications
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

   ''' <summary>
   ''' Keys go in this order: PO number, vendor, the current scroll row's item number and line
   ''' number, then Ord, with the sixth slot empty. Table names are assigned after CO_ExtendWindow
   ''' and before CO_DisplayRecord, so they are already set when the record is displayed.
   ''' </summary>
   Public Shared Sub CO_POEntryOperations(ByVal e As Object, ByVal g As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNPurchaseOrderEntry, CO_fExtPOEntry)

         CO_fExtPOEntry.CO_GPTable1 = CO_tngPurchaseOrderHeaderWork
         CO_fExtPOEntry.CO_GPTable2 = CO_tngPurchaseOrderLineWork

         CO_DisplayRecord(CO_fExtPOEntry, CO_Zoom_RowId, CO_tnPOEntryWindow.PoNumber.Value.ToString, _
             CO_tnPOEntryWindow.VendorId.Value.ToString, CO_tnPOEntryWindow.LineScroll.ItemNumber.Value.ToString, _
             CO_tnPOEntryWindow.LineScroll.LineNumber.Value.ToString, CO_tnPOEntryWindow.Ord.Value.ToString, "")
      Catch ex As Exception
         ' The bare Throw rethrows the same exception with its original stack trace after logging,
         ' so the caller still sees the failure.
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, e, g)
         Throw
      End Try
   End Sub
   ''' <summary>
   ''' Same sequence and the same two work tables as the PO entry handler, but every key comes from
   ''' the inquiry window.
   ''' </summary>
   Public Shared Sub CO_POInquiryOperations(ByVal e As Object, ByVal g As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNPOInquiry, CO_fExtPOInquiry)

         CO_fExtPOInquiry.CO_GPTable1 = CO_tngPurchaseOrderHeaderWork
         CO_fExtPOInquiry.CO_GPTable2 = CO_tngPurchaseOrderLineWork

         CO_DisplayRecord(CO_fExtPOInquiry, CO_Zoom_RowId, CO_tnPOPInquiryWindow.PoNumber.Value.ToString, _
             CO_tnPOPInquiryWindow.VendorId.Value.ToString, CO_tnPOPInquiryWindow.LineScroll.ItemNumber.Value.ToString, _
             CO_tnPOPInquiryWindow.LineScroll.LineNumber.Value.ToString, CO_tnPOPInquiryWindow.Ord.Value.ToString, "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, e, g)
         Throw
      End Try
   End Sub

   Public Shared Sub CO_ReceivingsOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNReceivingsTransactionEntry, CO_fExtRecTran)
         CO_fExtRecTran.CO_GPTable1 = CO_tngPopReceiptWork
         ' An empty second table name replaces any name left on this form, so only the receipt
         ' work table is named.
         CO_fExtRecTran.CO_GPTable2 = ""
         ' Keys: receipt number, vendor, item number and receipt line number of the current scroll
         ' row; the last two slots are empty.
         CO_DisplayRecord(CO_fExtRecTran, CO_Zoom_RowId, CO_tnReceivingsWindow.PopReceiptNumber.Value.ToString, _
             CO_tnReceivingsWindow.VendorId.Value.ToString, CO_tnReceivingsWindow.LineScroll.ItemNumber.Value.ToString, _
             CO_tnReceivingsWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub

   Public Shared Sub CO_POPDistributionEntryOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNPOPDistributionEntry, CO_fExtPOPDistEntry)
         ' No table names are set here, so the form keeps whatever CO_GPTable1 and CO_GPTable2 it
         ' already held. The account goes through CO_CompositeToAccount rather than ToString
         ' because the scroll holds it as a composite value.
         CO_DisplayRecord(CO_fExtPOPDistEntry, CO_Zoom_RowId, _
             CO_tnPOPDistributionEntryWindow.ReceiptNumber.Value.ToString, _
             CO_CompositeToAccount(CO_tnPOPDistributionEntryWindow.DistScroll.AccountNumber.Value), _
             CO_tnPOPDistributionEntryWindow.DistScroll.SequenceNumber.Value.ToString, "", "", "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub

   Public Shared Sub CO_POPInvoiceOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNPOPInvoices, CO_fExtPOPInvoice)
         ' This handler fills all six slots: receipt number, vendor, then the scroll row's item
         ' number, PO number, matched-to-shipment value and receipt line number.
         CO_DisplayRecord(CO_fExtPOPInvoice, CO_Zoom_RowId, CO_tnPOPInvoiceWindow.PopReceiptNumber.Value.ToString, _
                          CO_tnPOPInvoiceWindow.VendorId.Value.ToString, CO_tnPOPInvoiceWindow.LineScroll.ItemNumber.Value.ToString, _
                          CO_tnPOPInvoiceWindow.LineScroll.PoNumber.Value.ToString, CO_tnPOPInvoiceWindow.LineScroll.MatchedToShipment.Value.ToString, _
                          CO_tnPOPInvoiceWindow.LineScroll.ReceiptLineNumber.Value.ToString)
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub

   Public Shared Sub CO_POPSerialOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNRecSerialTransactionEntry, CO_fExtRecSerial)
         ' Unlike the receivings handler, the receipt number and receipt line number come first,
         ' from the receipt line data, followed by the item number and the selected serial/lot
         ' number and its sequence number.
         CO_DisplayRecord(CO_fExtRecSerial, CO_Zoom_RowId, CO_tnPopSerialWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString, _
                          CO_tnPopSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString, _
                          CO_tnPopSerialWindow.ItemNumber.Value.ToString, CO_tnPopSerialWindow.SelectedScroll.SerialLotNumber.Value.ToString, _
                          CO_tnPopSerialWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString, "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub


   Public Shared Sub CO_POPLotOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNRecLotTransactionEntry, CO_fExtRecLot)
         ' Same key layout as the serial handler, but the sequence slot is empty, so lot records
         ' are matched without a sequence number.
         CO_DisplayRecord(CO_fExtRecLot, CO_Zoom_RowId, CO_tnPOPLotWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString, _
                          CO_tnPOPLotWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString, _
                          CO_tnPOPLotWindow.ItemNumber.Value.ToString, CO_tnPOPLotWindow.SelectedScroll.SerialLotNumber.Value.ToString, "", "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub


   Public Shared Sub CO_POInquirySerialLotOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNPOInquirySerialLot, CO_fExtPOInquirySerialLot)
         ' The second slot is left empty, so the item number sits in the third slot and the
         ' serial/lot number in the fourth, matching the receipt-then-item order of the serial and
         ' lot handlers.
         CO_DisplayRecord(CO_fExtPOInquirySerialLot, CO_Zoom_RowId, CO_tnPOInquirySerialLotWindow.PopReceiptNumber.Value.ToString, _
                        "", CO_tnPOInquirySerialLotWindow.ItemNumber.Value.ToString, CO_tnPOInquirySerialLotWindow.SerialLotScroll.SerialLotNumber.Value.ToString, _
                        "", "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub


   Public Shared Sub CO_PayablesOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         ' CType throws InvalidCastException if sender is not a DictionaryForm. That happens
         ' before the window is extended and is logged and rethrown by the Catch below. The cast
         ' sender stays in the shared field after the handler returns.
         CO_TGPPayablesTransactionEntry_Sender = CType(sender, Dialog.DictionaryForm)
         CO_ExtendWindow(CO_sWNPayablesTransactionEntry, CO_fExtPayables)

         CO_fExtPayables.CO_GPTable1 = CO_tngPayablesWork
         CO_fExtPayables.CO_GPTable2 = ""
            ' Document type is the first key here, followed by the working voucher number and
            ' vendor, unlike the purchasing handlers, which start with a document number.
            CO_DisplayRecord(CO_fExtPayables, CO_Zoom_RowId, CO_tnPayablesWindow.DocumentType.Value.ToString, _
                             CO_tnPayablesWindow.VoucherNumberWork.Value.ToString, CO_tnPayablesWindow.VendorId.Value.ToString, _
                             "", "", "")

      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub
   Public Shared Sub CO_PayablesDistOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_TGPPayablesTransactionEntryDist_Sender = CType(sender, Dialog.DictionaryForm)
         CO_ExtendWindow(CO_sWNPayablesTransactionEntryDist, CO_fExtPayablesDist)

         ' The sequence number is read from the form's PmDistributionWorkOpen table buffer, not
         ' from the scroll row, so it reflects whatever record that buffer currently holds. The
         ' account is converted from its composite value.
         CO_DisplayRecord(CO_fExtPayablesDist, CO_Zoom_RowId, CO_tnPayablesDistWindow.DocumentType.Value.ToString, _
                          CO_tnPayablesDistWindow.VoucherNumber.Value.ToString, CO_CompositeToAccount(CO_tnPayablesDistWindow.DistributionScroll.DistributionAccountNumber.Value), _
                          CO_tn_frmPayablesDist.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value.ToString, "", "")

      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub

   Public Shared Sub CO_EditPayablesCheckBatchOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNEditPayablesCheckBatch, CO_fExtEditPayablesCheckBatch)
         ' These keys use Trim instead of ToString, so trailing spaces in the batch number, vendor
         ' and voucher are dropped before they reach CO_DisplayRecord.
         CO_DisplayRecord(CO_fExtEditPayablesCheckBatch, CO_Zoom_RowId, _
                          CO_tnEditPayablesCheckBatchWindow.BatchNumber.value.Trim, _
                          CO_tnEditPayablesCheckBatchWindow.Vendors.VendorId.value.Trim, _
                          CO_tnEditPayablesCheckBatchWindow.Debits.VoucherNumber.value.Trim, _
                          "", "", "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub
   Public Shared Sub CO_PayInqOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_ExtendWindow(CO_sWNPayablesTransactionInq, CO_fExtPayInq)
         ' Only document type and voucher number are passed. This handler sets no table names and
         ' stores no sender.
         CO_DisplayRecord(CO_fExtPayInq, CO_Zoom_RowId, _
                          CO_tnPayInqWindow.DocumentType.Value.ToString, _
                          CO_tnPayInqWindow.VoucherNumber.Value.ToString, "", "", "", "")

      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub


   Public Shared Sub CO_PMVoidHistoricOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         ' All three keys come from the current payment scroll row, including the vendor.
         CO_TGPVoidHistoricalTrx_Sender = CType(sender, Dialog.DictionaryForm)
         CO_ExtendWindow(CO_sWNVoidHistoric, CO_fExtVoidHistoryTransactions)
         CO_DisplayRecord(CO_fExtVoidHistoryTransactions, CO_Zoom_RowId, _
                          CO_tnPMVoidHistoricWindow.PaymentScroll.DocumentNumber.Value.ToString, _
                          CO_tnPMVoidHistoricWindow.PaymentScroll.VoucherNumber.Value.ToString, _
                          CO_tnPMVoidHistoricWindow.PaymentScroll.VendorId.Value.ToString(), "", "", "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub
   Public Shared Sub CO_PMVoidOpenOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_TGPVoidOpenTrx_Sender = CType(sender, Dialog.DictionaryForm)
         CO_ExtendWindow(CO_sWNVoidOpen, CO_fExtVoidOpenTransactions)
         ' Document and voucher numbers come from the scroll row, but the vendor is read from the
         ' window header, unlike the historic void handler.
         CO_DisplayRecord(CO_fExtVoidOpenTransactions, CO_Zoom_RowId, _
                          CO_tnPMVoidOpenWindow.TransactionsScroll.DocumentNumber.Value.ToString, _
                          CO_tnPMVoidOpenWindow.TransactionsScroll.VoucherNumber.Value.ToString, _
                          CO_tnPMVoidOpenWindow.VendorId.Value.ToString(), "", "", "")
      Catch ex As Exception
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub
   Public Shared Sub CO_InvTransactionOperations(ByVal sender As Object, ByVal e As System.EventArgs)
      Try
         CO_TGPItemTransactionEntry_Sender = CType(sender, Dialog.DictionaryForm)
         ' The lots window is tested first. If both the lots and serials windows are open, the lot
         ' branch runs and the serial extension is not applied. If neither is open, the item
         ' transaction window itself is extended.
         If CO_tnInvTransactionLotsWindow.IsOpen Then
            CO_ExtendWindow(CO_sWNInvTransactionLot, CO_fExtInvTransactionLot)
            ' The first four keys are shared by all three branches: document type, document
            ' number, and the scroll row's item number and line sequence number. The lot branch
            ' adds the selected lot number and its sequence number.
            CO_DisplayRecord(CO_fExtInvTransactionLot, CO_Zoom_RowId, _
                             CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, _
                             CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, _
                             CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), _
                             CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), _
                             CO_tnInvTransactionLotsWindow.IvTransactionLotSelected.SerialLotNumber.Value.ToString(), CO_tnInvTransactionLotsWindow.IvTransactionLotSelected.SerialLotSeqNumber.Value.ToString)
         ElseIf CO_tnInvTransactionSerialsWindow.IsOpen Then
            ' The serial branch passes LocalSerialsSelected.Value directly, without ToString, and
            ' leaves the sixth slot empty.
            CO_ExtendWindow(CO_sWNInvTransactionSerial, CO_fExtInvTransactionSerial)
            CO_DisplayRecord(CO_fExtInvTransactionSerial, CO_Zoom_RowId, _
                             CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, _
                             CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, _
                             CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), _
                             CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), _
                             CO_tnInvTransactionSerialsWindow.LocalSerialsSelected.Value, "")
         Else
            ' Only this fallback branch sets table names: the item transaction work table and the
            ' serial/lot work table. The lot and serial extension forms keep whatever names they
            ' already had.
            CO_ExtendWindow(CO_sWNItemTransactionEntry, CO_fExtInvTransaction)
            CO_fExtInvTransaction.CO_GPTable1 = CO_tngItemTransactionWork
            CO_fExtInvTransaction.CO_GPTable2 = CO_tngSerialLotWork
            CO_DisplayRecord(CO_fExtInvTransaction, CO_Zoom_RowId, _
                             CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, _
                             CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, _
                             CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), _
                             CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
         End If
      Catch ex As Exception
         ' Logging receives the original sender and event arguments, so a failed cast or display
         ' is recorded with its event context before the rethrow.
         Call CO_ErrorHandling.CO_LogErrorMessage(ex, sender, e)
         Throw
      End Try
   End Sub

End Class
End Namespace
