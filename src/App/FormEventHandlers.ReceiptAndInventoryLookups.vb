' Shared event handlers that read key fields from add-in dictionary windows for purchase receipts,
' serial/lot entry, vouchers, distributions and inventory transactions. Each handler converts
' those values to strings and passes them by position, with a target form, to OpenSpecs, SaveForm
' or SaveFormData. OpenSpecs and SaveForm take the form, a False flag and seven strings, while
' SaveFormData takes the form and six strings. Slots that a screen has no value for are filled
' with empty strings, so the remaining keys keep their positions. Several handlers call ClearForm
' on the same form after SaveFormData, and the keys for SaveFormData are read before that clear.
' Nothing is held here between calls, so each handler reads the live window values when its event
' fires.
Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Builds the seven-string key from the invoice entry window: the header receipt number and
    ''' vendor, then the item, PO number, matched-to-shipment value and receipt line number from the
    ''' line scroll, with the seventh slot left empty.
    ''' </summary>
    Public Shared Sub OpenPopReceiptLine(ByVal sender As System.Object, ByVal e As System.EventArgs)
		OpenSpecs(DictionaryAddIn.PopReceiptLineForm, False, DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PaPopInvoiceEntryWindow.VendorId.Value.ToString(), DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.PoNumber.Value.ToString(), DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.MatchedToShipment.Value.ToString(), DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString(), "")
    End Sub

    ''' <summary>
    ''' Uses the same key layout as OpenPopReceiptLine but reads it from the vendor line window, so
    ''' both handlers send identically ordered strings from different screens.
    ''' </summary>
    Public Shared Sub OpenPopReceiptVendorLine(ByVal sender As System.Object, ByVal e As System.EventArgs)
		OpenSpecs(DictionaryAddIn.PopReceiptVendorLineForm, False, DictionaryAddIn.PopReceiptVendorLineWindow.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptVendorLineWindow.VendorId.Value.ToString(), DictionaryAddIn.PopReceiptVendorLineWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptVendorLineWindow.LineScroll.PoNumber.Value.ToString(), DictionaryAddIn.PopReceiptVendorLineWindow.LineScroll.MatchedToShipment.Value.ToString(), DictionaryAddIn.PopReceiptVendorLineWindow.LineScroll.ReceiptLineNumber.Value.ToString(), "")
    End Sub

    ''' <summary>
    ''' Sends six strings in this order: receipt number and receipt line number from the
    ''' PopReceiptLineData group, the item from the window, and the serial/lot number and its
    ''' sequence from the selected scroll, with the last slot empty.
    ''' </summary>
    Public Shared Sub LookupPopReceiptLine(ByVal sender As System.Object, ByVal e As System.EventArgs)
		SaveFormData(DictionaryAddIn.PopReceiptLineDetailForm, DictionaryAddIn.PopReceiptLineDetailWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.SelectedScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString(), "")
    End Sub

    ''' <summary>
    ''' Passes the same five keys as LookupPopReceiptLine, but the leading empty string that
    ''' SaveForm takes after the False flag shifts each of them one position to the right.
    ''' </summary>
    Public Shared Sub FindPopReceiptLine(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As Object = SaveForm(DictionaryAddIn.PopReceiptLineDetailForm, False, "", DictionaryAddIn.PopReceiptLineDetailWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.SelectedScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString(), "")
    End Sub

    ''' <summary>
    ''' Sends exactly the arguments FindPopReceiptLine sends, so the two handlers produce the same
    ''' call for any given window state.
    ''' </summary>
    Public Shared Sub SearchPopReceiptLine(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As Object = SaveForm(DictionaryAddIn.PopReceiptLineDetailForm, False, "", DictionaryAddIn.PopReceiptLineDetailWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.SelectedScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString(), "")
    End Sub

    ''' <summary>
    ''' Passes the same five keys as the detail lookups, but in OpenSpecs order: they begin directly
    ''' after the False flag, and the last two slots are empty.
    ''' </summary>
    Public Shared Sub OpenPopReceiptLineDetail(ByVal sender As System.Object, ByVal e As System.EventArgs)
		OpenSpecs(DictionaryAddIn.PopReceiptLineDetailForm, False, DictionaryAddIn.PopReceiptLineDetailWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.SelectedScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.PopReceiptLineDetailWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString(), "", "")
    End Sub

    ''' <summary>
    ''' Item serial variant of the receipt line lookup: it sends the receipt number, line number,
    ''' item and serial/lot number but no sequence number, so the last two of the six slots are
    ''' empty.
    ''' </summary>
    Public Shared Sub LookupPopReceiptLineByItem(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As Object = SaveFormData(DictionaryAddIn.PopReceiptItemSerialForm, DictionaryAddIn.PopReceiptItemSerialWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.SelectedScroll.SerialLotNumber.Value.ToString(), "", "")
    End Sub

    ''' <summary>
    ''' Opens the item serial form with four keys, padded with three trailing empty strings to fill
    ''' all seven OpenSpecs slots.
    ''' </summary>
    Public Shared Sub OpenPopReceiptItemSerial(ByVal sender As System.Object, ByVal e As System.EventArgs)
		OpenSpecs(DictionaryAddIn.PopReceiptItemSerialForm, False, DictionaryAddIn.PopReceiptItemSerialWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.SelectedScroll.SerialLotNumber.Value.ToString(), "", "", "")
    End Sub

    Public Shared Sub FindPopReceiptItemSerial(ByVal sender As System.Object, ByVal e As System.EventArgs)
		SaveForm(DictionaryAddIn.PopReceiptItemSerialForm, False, "", DictionaryAddIn.PopReceiptItemSerialWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.SelectedScroll.SerialLotNumber.Value.ToString(), "", "")
    End Sub

    ''' <summary>
    ''' Makes the same call as FindPopReceiptItemSerial, except that the returned object is
    ''' assigned.
    ''' </summary>
    Public Shared Sub SearchPopReceiptItemSerial(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As Object = SaveForm(DictionaryAddIn.PopReceiptItemSerialForm, False, "", DictionaryAddIn.PopReceiptItemSerialWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.ItemNumber.Value.ToString(), DictionaryAddIn.PopReceiptItemSerialWindow.SelectedScroll.SerialLotNumber.Value.ToString(), "", "")
    End Sub

    ''' <summary>
    ''' The second slot is an empty string because no receipt line is read from this window, which
    ''' keeps the item and serial/lot number in the third and fourth positions.
    ''' </summary>
    Public Shared Sub OpenSerialLotEntry(ByVal sender As System.Object, ByVal e As System.EventArgs)
		OpenSpecs(DictionaryAddIn.SerialLotEntryForm, False, DictionaryAddIn.SerialLotEntryWindow.PopReceiptNumber.Value.ToString(), "", DictionaryAddIn.SerialLotEntryWindow.ItemNumber.Value.ToString(), DictionaryAddIn.SerialLotEntryWindow.SerialLotScroll.SerialLotNumber.Value.ToString(), "", "", "")
    End Sub

    ''' <summary>
    ''' The voucher key is the document type, the working voucher number and the vendor, followed by
    ''' three empty slots.
    ''' </summary>
    Public Shared Sub ProcessVoucherLookup(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As Object = SaveFormData(DictionaryAddIn.VoucherForm, DictionaryAddIn.VoucherWindow.DocumentType.Value.ToString(), DictionaryAddIn.VoucherWindow.VoucherNumberWork.Value.ToString(), DictionaryAddIn.VoucherWindow.VendorId.Value.ToString(), "", "", "")
		' Runs after SaveFormData has already received string copies of the window values, so
		' clearing the form cannot change what was passed.
		ClearForm(DictionaryAddIn.VoucherForm)
	End Sub

    ''' <summary>
    ''' Chooses which account text to send: the formatted distribution account number, or the
    ''' window's account string when formatting yields nothing but separators and spaces.
    ''' </summary>
    Public Shared Sub ResolveDistributionAccount(ByVal sender As System.Object, ByVal e As System.EventArgs)
		Dim accountNumber As String = LookupHandlers.FormatAccountNumber(DictionaryAddIn.DistributionAccountWindow.DistributionScroll.DistributionAccountNumber.Value)
        ' Dashes and pipes are stripped only for this test. A formatted value such as "---|  "
        ' reduces to "", so AccountNumberString is used instead. A value such as "100-200" reduces
        ' to "100200", so the formatted "100-200" is sent unchanged.
        If accountNumber.Replace("-", "").Replace("|", "").Trim() = "" Then accountNumber = DictionaryAddIn.DistributionAccountWindow.DistributionScroll.AccountNumberString.Value
		' The distribution sequence number comes from the PmDistributionWorkOpen table buffer on
		' the dex form, not from a window field, so it reflects whatever record that buffer
		' currently holds.
		SaveFormData(DictionaryAddIn.DistributionAccountForm, DictionaryAddIn.DistributionAccountWindow.DocumentType.Value.ToString(), DictionaryAddIn.DistributionAccountWindow.VoucherNumber.Value.ToString(), accountNumber, DictionaryAddIn.DistributionAccountDexForm.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value.ToString(), "", "")
		ClearForm(DictionaryAddIn.DistributionAccountForm)
	End Sub

    ''' <summary>
    ''' Differs from ResolveDistributionAccount in two ways. It sends the local document type
    ''' description instead of the document type. It also passes the formatted account with no
    ''' fallback, so an account made only of separators is sent as formatted.
    ''' </summary>
    Public Shared Sub LookupDistributionSequence(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As Object = SaveFormData(DictionaryAddIn.DistributionSequenceForm, DictionaryAddIn.DistributionSequenceWindow.LocalDocumentTypeDescription.Value.ToString(), DictionaryAddIn.DistributionSequenceWindow.VoucherNumber.Value.ToString(), LookupHandlers.FormatAccountNumber(DictionaryAddIn.DistributionSequenceWindow.DistributionScroll.DistributionAccountNumber.Value), DictionaryAddIn.DistributionSequenceDexForm.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value.ToString(), "", "")
        ClearForm(DictionaryAddIn.DistributionSequenceForm)
    End Sub

    ''' <summary>
    ''' Because sender is declared as Object, sender.Visible is resolved by late binding at run
    ''' time. The save and clear run only when that property is True, and the handler does nothing
    ''' otherwise.
    ''' </summary>
    Public Shared Sub ProcessIvTransactionWhenChecked(ByVal sender As System.Object, ByVal e As System.EventArgs)
		If sender.Visible = True Then
            Dim result As Object = SaveFormData(DictionaryAddIn.IvTransactionForm, DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
			ClearForm(DictionaryAddIn.IvTransactionForm)
		End If
	End Sub

    ''' <summary>
    ''' Sends the inventory key (document type, document number, item and line sequence) and, unlike
    ''' the handlers around it, does not clear the form afterwards.
    ''' </summary>
    Public Shared Sub LookupIvTransaction(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As Object = SaveFormData(DictionaryAddIn.IvTransactionForm, DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    Public Shared Sub SaveIvTransactionIfChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
		' The save and clear happen only when the dex form reports a change, so an unchanged form
		' goes straight to OpenSpecs.
		If DictionaryAddIn.IvTransactionDexForm.IsChanged Then
            Dim result As Object = SaveFormData(DictionaryAddIn.IvTransactionForm, DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
			ClearForm(DictionaryAddIn.IvTransactionForm)
		End If
		' Reads the window keys again after the optional save and clear, so OpenSpecs receives
		' whatever those fields hold at this point rather than the strings sent to SaveFormData.
		OpenSpecs(DictionaryAddIn.IvTransactionForm, False, DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "", "")
	End Sub

    ''' <summary>
    ''' Targets the IV transaction lookup form but still reads its keys from the transaction window,
    ''' using the same leading empty string and two trailing empty slots as the other SaveForm
    ''' calls.
    ''' </summary>
    Public Shared Sub FindIvTransaction(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim result As Object = SaveForm(DictionaryAddIn.IvTransactionLookupForm, False, "", DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

    ''' <summary>
    ''' Passes the same arguments as FindIvTransaction but does not keep the return value.
    ''' </summary>
    Public Shared Sub SearchIvTransaction(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SaveForm(DictionaryAddIn.IvTransactionLookupForm, False, "", DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "")
    End Sub

End Class
End Namespace
