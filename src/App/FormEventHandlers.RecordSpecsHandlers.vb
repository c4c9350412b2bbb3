' Event handlers that read the key fields of the record currently shown in a DictionaryAddIn
' window and hand them, with a target form object, to OpenSpecs (Show handlers) or SaveForm
' (Select handlers). Every call passes seven text key slots after a Boolean flag, and slots a
' record does not need are filled with empty strings. SaveForm calls put an extra empty string
' first, so their record keys start one slot later than in OpenSpecs calls. Values are read from
' the window when the event fires, so each handler depends on its window currently holding the
' record and, for scroll fields, the selected row.
Namespace App
Partial Friend Class FormEventHandlers


    ''' <summary>
    ''' Keys the journal entry form on the journal entry number alone and leaves the other six slots
    ''' empty.
    ''' </summary>
    Public Shared Sub ShowJournalEntry(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.JournalEntryForm, False, DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString, "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Targets JournalEntryElastic rather than JournalEntryForm and adds the selected row's account
    ''' and sequence number. The account is formatted first and then passed through
    ''' GetSqlColumnText, the same two-step treatment the checkbook handlers use.
    ''' </summary>
    Public Shared Sub ShowTransactionDetail(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.JournalEntryElastic, False, DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString, LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(DictionaryAddIn.JournalEntryWindow.TransactionScroll.AccountNumber.Value)), DictionaryAddIn.JournalEntryWindow.TransactionScroll.SequenceNumber.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Keys are checkbook, transaction number, distribution account and distribution sequence. The
    ''' sequence is read from the field itself, not its Value, and goes through CInt before CStr, so
    ''' the text never carries a fractional part.
    ''' </summary>
    Public Shared Sub ShowCheckbookTransaction(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.CheckbookTransactionForm, False, DictionaryAddIn.CheckbookTransactionWindow.CheckbookId.Value.ToString, DictionaryAddIn.CheckbookTransactionWindow.CmTrxNumber.Value.ToString, LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(DictionaryAddIn.CheckbookTransactionWindow.CmTrxDistributions.AccountNumber.Value)), CStr(CInt(DictionaryAddIn.CheckbookTransactionWindow.CmTrxDistributions.DistributionSequenceNumber)), "", "", "")
    End Sub

    ''' <summary>
    ''' Passes the same four keys as ShowCheckbookTransaction, but to SaveForm with True and behind
    ''' SaveForm's leading empty slot. The checkbook id therefore sits in the second text slot here
    ''' and in the first one in OpenSpecs.
    ''' </summary>
    Public Shared Sub SelectCheckbookTransaction(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim checkbookTransactionSaved As Object = SaveForm(DictionaryAddIn.CheckbookTransactionForm, True, "", DictionaryAddIn.CheckbookTransactionWindow.CheckbookId.Value.ToString, DictionaryAddIn.CheckbookTransactionWindow.CmTrxNumber.Value.ToString, LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(DictionaryAddIn.CheckbookTransactionWindow.CmTrxDistributions.AccountNumber.Value)), CStr(CInt(DictionaryAddIn.CheckbookTransactionWindow.CmTrxDistributions.DistributionSequenceNumber)), "", "")
    End Sub

    ''' <summary>
    ''' Customers use FirstGridForm, the same form SelectCustomer saves against, so both rely on the
    ''' customer number as the only key.
    ''' </summary>
    Public Shared Sub ShowCustomer(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.FirstGridForm, False, DictionaryAddIn.CustomerWindow.CustomerNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Unlike the checkbook and receipt saves, this passes False as the flag, with the customer
    ''' number behind SaveForm's leading empty slot.
    ''' </summary>
    Public Shared Sub SelectCustomer(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim customerSaved As Object = SaveForm(DictionaryAddIn.FirstGridForm, False, "", DictionaryAddIn.CustomerWindow.CustomerNumber.Value.ToString, "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Only the item number is used as a key.
    ''' </summary>
    Public Shared Sub ShowItem(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ItemForm, False, DictionaryAddIn.ItemWindow.ItemNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Only the lot number from the scroll row is trimmed, so any padding on the item number or
    ''' location code is passed through unchanged.
    ''' </summary>
    Public Shared Sub ShowItemLot(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ItemLotForm, False, DictionaryAddIn.ItemLotWindow.ItemNumber.Value.ToString, DictionaryAddIn.ItemLotWindow.LocationCode.Value.ToString, DictionaryAddIn.ItemLotWindow.IvLotNumberInquiryScroll.LotNumber.Value.ToString.Trim, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Neither key is trimmed here, unlike the lot handler above.
    ''' </summary>
    Public Shared Sub ShowItemSerial(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ItemSerialForm, False, DictionaryAddIn.ItemSerialWindow.ItemNumber.Value.ToString, DictionaryAddIn.ItemSerialWindow.IvSerialNumberInquiryScroll.SerialNumber.Value.ToString, "", "", "", "", "")
    End Sub

    Public Shared Sub ShowVendor(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.VendorForm, False, DictionaryAddIn.VendorWindow.VendorId.Value.ToString, "", "", "", "", "", "")
    End Sub

    Public Shared Sub ShowEmployee(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.EmployeeForm, False, DictionaryAddIn.EmployeeWindow.EmployeeId.Value.ToString, "", "", "", "", "", "")
    End Sub

    Public Shared Sub ShowCustomerAccount(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.CustomerAccountForm, False, DictionaryAddIn.CustomerAccountWindow.CustomerNumber.Value.ToString, "", "", "", "", "", "")
    End Sub

    Public Shared Sub ShowProspect(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ProspectForm, False, DictionaryAddIn.ProspectWindow.ProspectId.Value.ToString, "", "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Document type is converted with ToString before trimming. Document number and customer
    ''' number are trimmed straight from Value, so these handlers expect those fields to hold text.
    ''' </summary>
    Public Shared Sub ShowReceivableDocument(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ReceivableDocumentForm, False, DictionaryAddIn.ReceivableDocumentWindow.RmDocumentTypeAll.Value.ToString.Trim, DictionaryAddIn.ReceivableDocumentWindow.RmDocumentNumberWork.Value.Trim, DictionaryAddIn.ReceivableDocumentWindow.CustomerNumber.Value.Trim, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Same three keys as ShowReceivableDocument, read from the entry window and its DocumentNumber
    ''' field instead of RmDocumentNumberWork.
    ''' </summary>
    Public Shared Sub ShowReceivableDocumentEntry(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ReceivableEntryForm, False, DictionaryAddIn.ReceivableEntryWindow.RmDocumentTypeAll.Value.ToString.Trim, DictionaryAddIn.ReceivableEntryWindow.DocumentNumber.Value.Trim, DictionaryAddIn.ReceivableEntryWindow.CustomerNumber.Value.Trim, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Puts the customer number first, ahead of the document numbers, unlike the receivable
    ''' handlers where the document type leads. The third key is the applied document chosen in the
    ''' scroll row.
    ''' </summary>
    Public Shared Sub ShowAppliedDocument(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.AppliedDocumentForm, False, DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.Value.Trim, DictionaryAddIn.PaRmApplyDocumentWindow.DocumentNumber.Value.Trim, DictionaryAddIn.PaRmApplyDocumentWindow.RmAppliedDocumentScroll.DocumentNumber.Value.Trim, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Requisition number, then the selected row's item and line number, then the window's Ord
    ''' value as the fourth key.
    ''' </summary>
    Public Shared Sub ShowRequisitionLine(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.RequisitionLineForm, False, DictionaryAddIn.RequisitionLineWindow.PopRequisitionNumber.Value.ToString, DictionaryAddIn.RequisitionLineWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.RequisitionLineWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.RequisitionLineWindow.Ord.Value.ToString, "", "", "")
    End Sub

    ''' <summary>
    ''' Mirrors ShowRequisitionLine against the requisition entry window and form.
    ''' </summary>
    Public Shared Sub ShowRequisitionLineEntry(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.RequisitionEntryForm, False, DictionaryAddIn.RequisitionEntryWindow.PopRequisitionNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.Ord.Value.ToString, "", "", "")
    End Sub

    ''' <summary>
    ''' Uses five keys: PO number, vendor, the selected row's item and line number, and Ord. Vendor
    ''' comes between the PO and the line fields.
    ''' </summary>
    Public Shared Sub ShowPurchaseOrderLine(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.PurchaseOrderLineForm, False, DictionaryAddIn.PurchaseOrderLineWindow.PoNumber.Value.ToString, DictionaryAddIn.PurchaseOrderLineWindow.VendorId.Value.ToString, DictionaryAddIn.PurchaseOrderLineWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PurchaseOrderLineWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PurchaseOrderLineWindow.Ord.Value.ToString, "", "")
    End Sub

    ''' <summary>
    ''' Mirrors ShowPurchaseOrderLine against the entry window and form.
    ''' </summary>
    Public Shared Sub ShowPurchaseOrderLineEntry(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.PurchaseOrderEntryForm, False, DictionaryAddIn.PurchaseOrderEntryWindow.PoNumber.Value.ToString, DictionaryAddIn.PurchaseOrderEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PurchaseOrderEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PurchaseOrderEntryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PurchaseOrderEntryWindow.Ord.Value.ToString, "", "")
    End Sub

    ''' <summary>
    ''' All three keys come from the selected payment row, in the order document, voucher and
    ''' vendor.
    ''' </summary>
    Public Shared Sub ShowPaymentDocument(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.PaymentDocumentForm, False, DictionaryAddIn.PaymentDocumentWindow.PaymentScroll.DocumentNumber.Value.ToString, DictionaryAddIn.PaymentDocumentWindow.PaymentScroll.VoucherNumber.Value.ToString, DictionaryAddIn.PaymentDocumentWindow.PaymentScroll.VendorId.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Same document, voucher and vendor order as the payment handler, taken from the transactions
    ''' scroll row.
    ''' </summary>
    Public Shared Sub ShowVendorTransaction(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.VendorTransactionForm, False, DictionaryAddIn.VendorTransactionWindow.TransactionsScroll.DocumentNumber.Value.ToString, DictionaryAddIn.VendorTransactionWindow.TransactionsScroll.VoucherNumber.Value.ToString, DictionaryAddIn.VendorTransactionWindow.TransactionsScroll.VendorId.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Receipt number and vendor come from the window, and item and receipt line number from the
    ''' selected row.
    ''' </summary>
    Public Shared Sub ShowReceiptLine(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ReceiptLineForm, False, DictionaryAddIn.ReceiptLineWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceiptLineWindow.VendorId.Value.ToString, DictionaryAddIn.ReceiptLineWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceiptLineWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "", "")
    End Sub

    ''' <summary>
    ''' Mirrors ShowReceiptLine against the receipt entry window and form.
    ''' </summary>
    Public Shared Sub ShowReceiptLineEntry(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ReceiptEntryForm, False, DictionaryAddIn.ReceiptEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceiptEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReceiptEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceiptEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "", "")
    End Sub

    ''' <summary>
    ''' Saves against ReceiptLineForm with True, keyed only by the receipt number in the slot after
    ''' SaveForm's leading empty string.
    ''' </summary>
    Public Shared Sub SelectReceipt(ByVal sender As Object, ByVal e As System.EventArgs)
        SaveForm(DictionaryAddIn.ReceiptLineForm, True, "", DictionaryAddIn.ReceiptLineWindow.PopReceiptNumber.Value.ToString, "", "", "", "", "")
    End Sub

    Public Shared Sub ShowReturnLine(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ReturnLineForm, False, DictionaryAddIn.ReturnLineWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReturnLineWindow.VendorId.Value.ToString, DictionaryAddIn.ReturnLineWindow.ReturnsScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReturnLineWindow.ReturnsScroll.ReceiptLineNumber.Value.ToString, "", "", "")
    End Sub

    ''' <summary>
    ''' Reads its key from the form's Key1 instead of from a window field.
    ''' </summary>
    Public Shared Sub SelectReturnKey(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Stays empty when the form or its Key1 is Nothing, so SaveForm is still called but with
        ' an empty key.
        Dim keyText As String = ""
        If DictionaryAddIn.ReturnLineForm IsNot Nothing AndAlso DictionaryAddIn.ReturnLineForm.Key1 IsNot Nothing Then
            keyText = DictionaryAddIn.ReturnLineForm.Key1.ToString
        End If
        SaveForm(DictionaryAddIn.ReturnLineForm, False, "", keyText, "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Formats the account number but does not pass it through GetSqlColumnText, unlike the journal
    ''' and checkbook handlers.
    ''' </summary>
    Public Shared Sub ShowReceiptDistribution(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ReceiptDistributionForm, False, DictionaryAddIn.ReceiptDistributionWindow.ReceiptNumber.Value.ToString, LookupHandlers.FormatAccountNumber(DictionaryAddIn.ReceiptDistributionWindow.DistScroll.AccountNumber.Value), DictionaryAddIn.ReceiptDistributionWindow.DistScroll.SequenceNumber.Value.ToString, "", "", "", "")
    End Sub

    ''' <summary>
    ''' Reads from PaPopInvoiceEntryWindow, not a receipt window, and fills six key slots, more than
    ''' any other handler here. Receipt and vendor come from the window, and item, PO number, the
    ''' matched-to-shipment value and receipt line number come from the selected row.
    ''' </summary>
    Public Shared Sub ShowReceiptMatch(ByVal sender As Object, ByVal e As System.EventArgs)
        OpenSpecs(DictionaryAddIn.ReceiptMatchForm, False, DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.PoNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.MatchedToShipment.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString, "")
    End Sub

End Class
End Namespace
