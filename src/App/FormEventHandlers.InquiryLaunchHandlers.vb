' Event handlers read key values from the current header or selected scroll row of an add-in
' window and pass them to OpenSpecs, with a DictionaryAddIn key and False as the first two
' arguments. After those two arguments, each OpenSpecs call passes seven values, with unused
' trailing slots padded with empty strings, so what a slot holds depends on the key sent with it.
' Several handlers first write LookupTitle from the string table, and some also write
' LookupResult, into shared DictionaryAddIn state before the call. Window values are read when the
' event fires, so they reflect the row selected at that moment.
Namespace App
Partial Friend Class FormEventHandlers
    ''' <summary>
    ''' Passes the receipt number and vendor from the receipt header, then four values from the
    ''' current LineScroll row: item, PO number, the matched-to-shipment value and receipt line
    ''' number.
    ''' </summary>
    Shared Sub LaunchPopReceiptLookup(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.PopReceiptKey, False, DictionaryAddIn.PopReceiptWindow.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptWindow.VendorId.Value.ToString(), DictionaryAddIn.PopReceiptWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptWindow.LineScroll.PoNumber.Value.ToString(), DictionaryAddIn.PopReceiptWindow.LineScroll.MatchedToShipment.Value.ToString(), DictionaryAddIn.PopReceiptWindow.LineScroll.ReceiptLineNumber.Value.ToString(), "")
    End Sub

    ''' <summary>
    ''' Draws from three places on the serial/lot window: receipt and line number from
    ''' PopReceiptLineData, the item from the window itself, and lot number and sequence from the
    ''' selected scroll row.
    ''' </summary>
    Shared Sub LaunchPopReceiptLineLookup(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.PopReceiptLineKey, False, DictionaryAddIn.PopSerialLotWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopSerialLotWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopSerialLotWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopSerialLotWindow.SelectedScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.PopSerialLotWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString(), "", "")
    End Sub

    ''' <summary>
    ''' Passes document, voucher and vendor from the current transactions scroll row, the same
    ''' arguments as LaunchTransactionsInquiry.
    ''' </summary>
    Shared Sub LaunchTransactionsScrollInquiry(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.TransactionsInquiryKey, False, DictionaryAddIn.TransactionsInquiryWindow.TransactionsScroll.DocumentNumber.Value.ToString(), DictionaryAddIn.TransactionsInquiryWindow.TransactionsScroll.VoucherNumber.Value.ToString(), DictionaryAddIn.TransactionsInquiryWindow.TransactionsScroll.VendorId.Value.ToString(), "", "", "", "")
    End Sub

    ''' <summary>
    ''' Combines the transaction entry header and scroll row with the selected lot on
    ''' IvLotEntryWindow. Only the two lot values are trimmed, so surrounding spaces are removed
    ''' from those slots alone.
    ''' </summary>
    Shared Sub LaunchIvLotSelection(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.IvLotSelectionKey, False, DictionaryAddIn.IvTransactionEntryWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionEntryWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionEntryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvLotEntryWindow.IvTransactionLotSelected.SerialLotNumber.Value.ToString.Trim(), DictionaryAddIn.IvLotEntryWindow.IvTransactionLotSelected.SerialLotSeqNumber.Value.ToString.Trim(), "", "")
    End Sub

    ''' <summary>
    ''' Fills four slots: the three transaction entry values plus the trimmed selected serial
    ''' number, with the last three slots empty.
    ''' </summary>
    Shared Sub LaunchIvSerialSelection(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.IvSerialSelectionKey, False, DictionaryAddIn.IvTransactionEntryWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionEntryWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionEntryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvSerialEntryWindow.LocalSerialNumbersSelected.Value.ToString.Trim(), "", "", "")
    End Sub

    Shared Sub LaunchInventoryDocumentLines(ByVal sender As Object, ByVal e As EventArgs)
        ' Title and result are stored before OpenSpecs runs, so code that reads them during that
        ' call sees the new values. Unlike the voucher handlers, the document number is stored
        ' here without trimming.
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781411)
        DictionaryAddIn.LookupResult = DictionaryAddIn.IvTransactionInquiryWindow.DocumentNumber.Value.ToString
        OpenSpecs(DictionaryAddIn.InventoryDocumentLinesKey, False, DictionaryAddIn.IvTransactionInquiryWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.DocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "", "")
    End Sub

    ''' <summary>
    ''' Reads the header and line from the transaction inquiry window and the lot number and
    ''' sequence from the current row of a second window, the lot inquiry scroll.
    ''' </summary>
    Shared Sub LaunchInventoryLotInquiry(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.InventoryLotInquiryKey, False, DictionaryAddIn.IvTransactionInquiryWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.DocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), DictionaryAddIn.IvLotInquiryWindow.IvTransactionInquiryLotsScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.IvLotInquiryWindow.IvTransactionInquiryLotsScroll.SerialLotSeqNumber.Value.ToString(), "")
    End Sub

    Shared Sub LaunchInventorySerialInquiry(ByVal sender As Object, ByVal e As EventArgs)
        ' The serial number slot receives Value directly, without ToString, while every other
        ' window value is converted to text.
        OpenSpecs(DictionaryAddIn.InventorySerialInquiryKey, False, DictionaryAddIn.IvTransactionInquiryWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.DocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionInquiryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), DictionaryAddIn.IvSerialInquiryWindow.IvTransactionInquirySerialsScroll.SerialLotNumber.Value, "", "")
    End Sub

    Shared Sub LaunchVoucherLookup(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781284)
        ' LookupResult holds the trimmed voucher number, but OpenSpecs below receives it
        ' untrimmed.
        DictionaryAddIn.LookupResult = DictionaryAddIn.PmTransactionEntryWindow.VoucherNumberWork.Value.ToString.Trim
        OpenSpecs(DictionaryAddIn.VoucherKey, False, DictionaryAddIn.PmTransactionEntryWindow.DocumentType.Value.ToString(), DictionaryAddIn.PmTransactionEntryWindow.VoucherNumberWork.Value.ToString(), DictionaryAddIn.PmTransactionEntryWindow.VendorId.Value.ToString(), "", "", "", "")
    End Sub

    ''' <summary>
    ''' Stores the same title string and trimmed voucher as LaunchVoucherLookup, then calls
    ''' SaveFormByName twice with identical values and only the key changed.
    ''' </summary>
    Shared Sub LaunchVoucherDistributionLookup(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781284)
        DictionaryAddIn.LookupResult = DictionaryAddIn.PmTransactionEntryWindow.VoucherNumberWork.Value.ToString.Trim
        ' SaveFormByName takes an empty third argument before the document type and voucher
        ' number, so its argument slots differ from those of OpenSpecs. The voucher key is
        ' evaluated before the distribution key.
        Dim result As Object = SaveFormByName(DictionaryAddIn.VoucherKey, False, "", DictionaryAddIn.PmTransactionEntryWindow.DocumentType.Value.ToString(), DictionaryAddIn.PmTransactionEntryWindow.VoucherNumberWork.Value.ToString(), "", "", "", "")
        SaveFormByName(DictionaryAddIn.PmDistributionKey, False, "", DictionaryAddIn.PmTransactionEntryWindow.DocumentType.Value.ToString(), DictionaryAddIn.PmTransactionEntryWindow.VoucherNumberWork.Value.ToString(), "", "", "", "")
    End Sub

    Shared Sub LaunchVendorVoucherInquiry(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.VendorVoucherKey, False, DictionaryAddIn.VendorVoucherWindow.VendorId.Value.ToString(), DictionaryAddIn.VendorVoucherWindow.VoucherNumber.Value.ToString(), "", "", "", "", "")
    End Sub

    Shared Sub LaunchPaymentInquiry(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.PaymentInquiryKey, False, DictionaryAddIn.PaymentInquiryWindow.PaymentScroll.DocumentNumber.Value.ToString(), DictionaryAddIn.PaymentInquiryWindow.PaymentScroll.VoucherNumber.Value.ToString(), DictionaryAddIn.PaymentInquiryWindow.PaymentScroll.VendorId.Value.ToString(), "", "", "", "")
    End Sub

    Shared Sub LaunchTransactionsInquiry(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.TransactionsInquiryKey, False, DictionaryAddIn.TransactionsInquiryWindow.TransactionsScroll.DocumentNumber.Value.ToString(), DictionaryAddIn.TransactionsInquiryWindow.TransactionsScroll.VoucherNumber.Value.ToString(), DictionaryAddIn.TransactionsInquiryWindow.TransactionsScroll.VendorId.Value.ToString(), "", "", "", "")
    End Sub

    Shared Sub LaunchPmDistributionLookup(ByVal sender As Object, ByVal e As EventArgs)
        ' If removing the two string-table texts and surrounding whitespace leaves nothing, the
        ' formatted number is replaced by the row's raw AccountNumberString. For example, an empty
        ' formatted value stays "" after both Replace calls, so the raw string is used.
        Dim accountNumber As String = LookupHandlers.FormatAccountNumber(DictionaryAddIn.PmDistributionWindow.DistributionScroll.DistributionAccountNumber.Value)
        If accountNumber.Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(96365), "").Trim = "" Then
            accountNumber = DictionaryAddIn.PmDistributionWindow.DistributionScroll.AccountNumberString.Value
        End If
        ' The fourth slot comes from the PmDistributionWorkOpen table buffer on the form, not from
        ' the scroll row.
        OpenSpecs(DictionaryAddIn.PmDistributionKey, False, DictionaryAddIn.PmDistributionWindow.DocumentType.Value.ToString(), DictionaryAddIn.PmDistributionWindow.VoucherNumber.Value.ToString(), accountNumber, DictionaryAddIn.PmDistributionForm.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value.ToString(), "", "", "")
    End Sub

    Shared Sub LaunchPayablesFileLookup(ByVal sender As Object, ByVal e As EventArgs)
        ' Uses the same fallback rule as LaunchPmDistributionLookup, applied to the payables
        ' distribution window's scroll row.
        Dim accountNumber As String = LookupHandlers.FormatAccountNumber(DictionaryAddIn.PayablesDistributionWindow.DistributionScroll.DistributionAccountNumber.Value)
        If accountNumber.Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(96365), "").Trim = "" Then
            accountNumber = DictionaryAddIn.PayablesDistributionWindow.DistributionScroll.AccountNumberString.Value
        End If
        ' Only the file type goes through ParseDocumentType. Voucher and account are passed as they
        ' stand.
        OpenSpecs(DictionaryAddIn.PayablesFileKey, False, ParseDocumentType(DictionaryAddIn.PayablesDistributionWindow.PayablesFileType.Value.ToString()), DictionaryAddIn.PayablesDistributionWindow.VoucherNumber.Value.ToString(), accountNumber, "", "", "", "")
    End Sub

    ''' <summary>
    ''' All values here are trimmed. They come from the batch header, the Vendors scroll and the
    ''' Debits scroll, and the trimmed batch number is also kept as LookupResult.
    ''' </summary>
    Shared Sub LaunchBatchVendorLookup(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781311)
        DictionaryAddIn.LookupResult = DictionaryAddIn.PmBatchWindow.BatchNumber.Value.Trim
        OpenSpecs(DictionaryAddIn.BatchVendorKey, False, DictionaryAddIn.PmBatchWindow.BatchNumber.Value.Trim(), DictionaryAddIn.PmBatchWindow.Vendors.VendorId.Value.Trim(), DictionaryAddIn.PmBatchWindow.Debits.VoucherNumber.Value.Trim(), "", "", "", "")
    End Sub

    ''' <summary>
    ''' Fills only two slots, document type and voucher number, and leaves the other five empty.
    ''' </summary>
    Shared Sub LaunchVoucherInquiry(ByVal sender As Object, ByVal e As EventArgs)
        OpenSpecs(DictionaryAddIn.VoucherInquiryKey, False, DictionaryAddIn.VoucherInquiryWindow.DocumentType.Value.ToString(), DictionaryAddIn.VoucherInquiryWindow.VoucherNumber.Value.ToString(), "", "", "", "", "")
    End Sub

    ''' <summary>
    ''' Sets only the title. LookupResult is left as an earlier handler stored it.
    ''' </summary>
    Shared Sub SetLookupStatus(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781356)
    End Sub

    ''' <summary>
    ''' Like SetLookupStatus, it changes the title only, with a different string-table entry.
    ''' </summary>
    Shared Sub SetSecondaryStatus(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781371)
    End Sub

    ''' <summary>
    ''' Changes the title only, again leaving LookupResult unchanged.
    ''' </summary>
    Shared Sub SetTertiaryStatus(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781386)
    End Sub

    Shared Sub LaunchIvDocumentInquiry(ByVal sender As Object, ByVal e As EventArgs)
        ' Uses the same string-table entry as SetLookupStatus. The untrimmed document number
        ' becomes LookupResult.
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781356)
        DictionaryAddIn.LookupResult = DictionaryAddIn.IvTransactionEntryWindow.IvDocumentNumber.Value.ToString
        OpenSpecs(DictionaryAddIn.IvDocumentKey, False, DictionaryAddIn.IvTransactionEntryWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionEntryWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionEntryWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionEntryWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "", "")
    End Sub

    Shared Sub LaunchTransferLines(ByVal sender As Object, ByVal e As EventArgs)
        ' Uses the same title entry as SetSecondaryStatus. LookupResult is not set, so it keeps
        ' whatever an earlier handler stored.
        DictionaryAddIn.LookupTitle = StringTable.ReadString(781371)
        OpenSpecs(DictionaryAddIn.TransferLinesKey, False, DictionaryAddIn.IvTransferEntryWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransferEntryWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransferEntryWindow.IvTransferScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransferEntryWindow.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "", "")
    End Sub

End Class
End Namespace
