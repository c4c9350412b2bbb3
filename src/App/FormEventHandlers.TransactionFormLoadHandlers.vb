' Handles the load events of the payables voucher, inventory inquiry, sales inventory inquiry,
' inventory transfer and bin transfer forms. Each handler first stores the loaded form in a shared
' field on DictionaryAddIn. It then chooses a local dictionary context and passes it to
' ShowElasticWindow with a message key, and then to OpenSpecs with key strings read from the
' window's current fields. Where a handler has several branches, it checks the open sub-windows in
' a fixed order, the first open one wins, and the line-level context is used only when none is
' open.
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers
    Public Shared Sub PaymentFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
        ' DirectCast throws if sender is not a DictionaryForm, and then neither ShowElasticWindow
        ' nor OpenSpecs runs for this load.
        DictionaryAddIn.form_PmVoucher_gcRow2 = DirectCast(sender, DictionaryForm)
        ' ShowElasticWindow always runs before OpenSpecs and both get the same context object, so
        ' a branch that switches context must change both calls together.
        ShowElasticWindow(DictionaryAddIn.MessageKey26, DictionaryAddIn.local_dict_PmVoucher_gcRow2)
        ' OpenSpecs always takes seven key strings after the False flag. Slots this screen
        ' does not use are passed as empty strings so the later keys stay in their positions.
        OpenSpecs(DictionaryAddIn.local_dict_PmVoucher_gcRow2, False, DictionaryAddIn.window_PmVoucherPayment.PaymentScroll.DocumentNumber.Value.ToString(), _
            DictionaryAddIn.window_PmVoucherPayment.PaymentScroll.VoucherNumber.Value.ToString(), DictionaryAddIn.window_PmVoucherPayment.PaymentScroll.VendorId.Value.ToString(), "", "", "", "")
        Return
    End Sub
    Public Shared Sub TransactionsFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
        DictionaryAddIn.form_PmVoucher_gcRow = DirectCast(sender, DictionaryForm)
        ShowElasticWindow(DictionaryAddIn.MessageKey27, DictionaryAddIn.local_dict_PmVoucher_gcRow)
        ' Unlike the payment handler, the vendor key comes from the window itself, not from the
        ' scroll row, while the document and voucher numbers still come from the current scroll
        ' line.
        OpenSpecs(DictionaryAddIn.local_dict_PmVoucher_gcRow, False, DictionaryAddIn.window_PmVoucherTransactions.TransactionsScroll.DocumentNumber.Value.ToString(), _
            DictionaryAddIn.window_PmVoucherTransactions.TransactionsScroll.VoucherNumber.Value.ToString(), DictionaryAddIn.window_PmVoucherTransactions.VendorId.Value.ToString(), "", "", "", "")
        Return
    End Sub
    Public Shared Sub InventoryTransactionFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
        DictionaryAddIn.form_IvTransactionInquiry_gcRow = DirectCast(sender, DictionaryForm)
        ' The serial/lot list is tested before the serial-lot select window, so when both are open
        ' only the list's context and keys are used and the handler returns before the second
        ' test.
        If DictionaryAddIn.IvLocWithSerialsList_gcRow.IsOpen Then
            ShowElasticWindow(DictionaryAddIn.IvLocWithSerialsListKey, DictionaryAddIn.local_dict_IvLocWithSerialsList_gcRow)
            ' The first four keys are the document type, the document number, and the item and
            ' line sequence of the current scroll row. These are followed by the selected lot's
            ' serial/lot number and its sequence, which leaves the seventh slot empty.
            OpenSpecs(DictionaryAddIn.local_dict_IvLocWithSerialsList_gcRow, False, DictionaryAddIn.window_IvTransactionInquiry.IvDocumentType.Value.ToString(), _
                DictionaryAddIn.window_IvTransactionInquiry.IvDocumentNumber.Value.ToString(), DictionaryAddIn.window_IvTransactionInquiry.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_IvTransactionInquiry.IvTransactionScroll.LineSeqNumber.Value.ToString(), DictionaryAddIn.IvLocWithSerialsList_gcRow.IvTransactionLotSelected.SerialLotNumber.Value.ToString(), DictionaryAddIn.IvLocWithSerialsList_gcRow.IvTransactionLotSelected.SerialLotSeqNumber.Value.ToString(), "")
            Return
        End If

        If DictionaryAddIn.SerialLotsSelect_gcRow.IsOpen Then
            ShowElasticWindow(DictionaryAddIn.SerialLotsSelectKey, DictionaryAddIn.local_dict_SerialLotsSelect_gcRow)
            ' The selected-serials value goes into the fifth slot through CStr rather than
            ' ToString, and slots six and seven stay empty.
            OpenSpecs(DictionaryAddIn.local_dict_SerialLotsSelect_gcRow, False, DictionaryAddIn.window_IvTransactionInquiry.IvDocumentType.Value.ToString(), _
                DictionaryAddIn.window_IvTransactionInquiry.IvDocumentNumber.Value.ToString(), DictionaryAddIn.window_IvTransactionInquiry.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_IvTransactionInquiry.IvTransactionScroll.LineSeqNumber.Value.ToString(), CStr(DictionaryAddIn.SerialLotsSelect_gcRow.LocalSerialsSelected.Value), "", "")
            Return
        End If

        ' This is reached only when neither sub-window is open, so the line-level inquiry context
        ' receives the four line keys and three empty slots.
        ShowElasticWindow(DictionaryAddIn.MessageKey20, DictionaryAddIn.local_dict_IvTransactionLineInquiry_gcRow)
        ' Both table strings are set on the context after ShowElasticWindow and before OpenSpecs,
        ' so OpenSpecs sees them. The same two string-table entries are read in each line-level
        ' branch that sets them.
        DictionaryAddIn.local_dict_IvTransactionLineInquiry_gcRow.GPTable1 = StringTable.ReadString(780769)
        DictionaryAddIn.local_dict_IvTransactionLineInquiry_gcRow.GPTable2 = StringTable.ReadString(780784)
        OpenSpecs(DictionaryAddIn.local_dict_IvTransactionLineInquiry_gcRow, False, DictionaryAddIn.window_IvTransactionInquiry.IvDocumentType.Value.ToString(), _
            DictionaryAddIn.window_IvTransactionInquiry.IvDocumentNumber.Value.ToString(), DictionaryAddIn.window_IvTransactionInquiry.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_IvTransactionInquiry.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "", "")
        Return
    End Sub
    Public Shared Sub TransactionInquiryFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
        DictionaryAddIn.form_SopTransactionInquiry_gcRow = DirectCast(sender, DictionaryForm)
        ' This follows the same order as the inventory inquiry handler, but the document number is
        ' read from DocumentNumber on the sales inquiry window, not from IvDocumentNumber.
        If DictionaryAddIn.IvTransactionInquirySerialsList_gcRow.IsOpen Then
            ShowElasticWindow(DictionaryAddIn.IvTransactionInquirySerialsListKey, DictionaryAddIn.local_dict_IvTransactionInquirySerialsList_gcRow)
            OpenSpecs(DictionaryAddIn.local_dict_IvTransactionInquirySerialsList_gcRow, False, DictionaryAddIn.window_SopIvTransactionInquiry.IvDocumentType.Value.ToString(), _
                DictionaryAddIn.window_SopIvTransactionInquiry.DocumentNumber.Value.ToString(), DictionaryAddIn.window_SopIvTransactionInquiry.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_SopIvTransactionInquiry.IvTransactionScroll.LineSeqNumber.Value.ToString(), DictionaryAddIn.IvTransactionInquirySerialsList_gcRow.IvTransactionInquiryLotsScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.IvTransactionInquirySerialsList_gcRow.IvTransactionInquiryLotsScroll.SerialLotSeqNumber.Value.ToString(), "")
            Return
        End If

        If DictionaryAddIn.IvTransactionSerialsListInquirySerial_gcRow.IsOpen Then
            ShowElasticWindow(DictionaryAddIn.IvTransactionSerialsListInquirySerialKey, DictionaryAddIn.local_dict_IvTransactionSerialsListInquirySerial_gcRow)
            ' Here the serial number field's value is passed as it stands, and only one serial key
            ' is sent, so slots six and seven are empty.
            OpenSpecs(DictionaryAddIn.local_dict_IvTransactionSerialsListInquirySerial_gcRow, False, DictionaryAddIn.window_SopIvTransactionInquiry.IvDocumentType.Value.ToString(), _
                DictionaryAddIn.window_SopIvTransactionInquiry.DocumentNumber.Value.ToString(), DictionaryAddIn.window_SopIvTransactionInquiry.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_SopIvTransactionInquiry.IvTransactionScroll.LineSeqNumber.Value.ToString(), DictionaryAddIn.IvTransactionSerialsListInquirySerial_gcRow.IvTransactionInquirySerialsScroll.SerialLotNumber.Value, "", "")
            Return
        End If

        ShowElasticWindow(DictionaryAddIn.MessageKey21, DictionaryAddIn.local_dict_SopTransactionLineInquiry_gcRow)
        DictionaryAddIn.local_dict_SopTransactionLineInquiry_gcRow.GPTable1 = StringTable.ReadString(780769)
        DictionaryAddIn.local_dict_SopTransactionLineInquiry_gcRow.GPTable2 = StringTable.ReadString(780784)
        ' The keys match the sub-window branches above for the first four slots, so all three
        ' contexts in this handler share the same document and line identity.
        OpenSpecs(DictionaryAddIn.local_dict_SopTransactionLineInquiry_gcRow, False, DictionaryAddIn.window_SopIvTransactionInquiry.IvDocumentType.Value.ToString(), _
            DictionaryAddIn.window_SopIvTransactionInquiry.DocumentNumber.Value.ToString(), DictionaryAddIn.window_SopIvTransactionInquiry.IvTransactionScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_SopIvTransactionInquiry.IvTransactionScroll.LineSeqNumber.Value.ToString(), "", "", "")
        Return
    End Sub
    Public Shared Sub TransferFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
        ' A failed cast is caught and discarded. In that case form_IvTransfer_gcRow keeps whatever
        ' it held before, and the handler still goes on to check the sub-windows.
        Try
            DictionaryAddIn.form_IvTransfer_gcRow = DirectCast(sender, DictionaryForm)
        Catch ex As Exception
        End Try
        If DictionaryAddIn.IvTransferLocationSelect_gcRow.IsOpen Then
            ShowElasticWindow(DictionaryAddIn.IvTransferLocationSelectKey, DictionaryAddIn.local_dict_IvTransferLocationSelect_gcRow)
            ' The serial/lot number and its sequence are trimmed, so surrounding spaces from the
            ' field values do not become part of the keys OpenSpecs receives.
            OpenSpecs(DictionaryAddIn.local_dict_IvTransferLocationSelect_gcRow, False, DictionaryAddIn.window_IvTransfer.IvDocumentType.Value.ToString(), _
                DictionaryAddIn.window_IvTransfer.IvDocumentNumber.Value.ToString(), DictionaryAddIn.window_IvTransfer.IvTransferScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_IvTransfer.IvTransferScroll.LineSeqNumber.Value.ToString(), DictionaryAddIn.IvTransferLocationSelect_gcRow.IvTransferSelected.SerialLotNumber.Value.ToString().Trim(), DictionaryAddIn.IvTransferLocationSelect_gcRow.IvTransferSelected.SerialLotSeqNumber.Value.ToString().Trim(), "")
            Return
        End If

        If DictionaryAddIn.IvTransferSerialsSelect_gcRow.IsOpen Then
            ShowElasticWindow(DictionaryAddIn.IvTransferSerialsSelectKey, DictionaryAddIn.local_dict_IvTransferSerialsSelect_gcRow)
            ' The selected-serials value is also trimmed, and it fills only the fifth slot.
            OpenSpecs(DictionaryAddIn.local_dict_IvTransferSerialsSelect_gcRow, False, DictionaryAddIn.window_IvTransfer.IvDocumentType.Value.ToString(), _
                DictionaryAddIn.window_IvTransfer.IvDocumentNumber.Value.ToString(), DictionaryAddIn.window_IvTransfer.IvTransferScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_IvTransfer.IvTransferScroll.LineSeqNumber.Value.ToString(), DictionaryAddIn.IvTransferSerialsSelect_gcRow.LocalSerialsSelected.Value.ToString().Trim(), "", "")
            Return
        End If

        ShowElasticWindow(DictionaryAddIn.MessageKey22, DictionaryAddIn.local_dict_IvTransferLineEntry_gcRow)
        ' As in the other line-level branches, the table strings must be set before OpenSpecs
        ' runs.
        DictionaryAddIn.local_dict_IvTransferLineEntry_gcRow.GPTable1 = StringTable.ReadString(780769)
        DictionaryAddIn.local_dict_IvTransferLineEntry_gcRow.GPTable2 = StringTable.ReadString(780784)
        OpenSpecs(DictionaryAddIn.local_dict_IvTransferLineEntry_gcRow, False, DictionaryAddIn.window_IvTransfer.IvDocumentType.Value.ToString(), _
            DictionaryAddIn.window_IvTransfer.IvDocumentNumber.Value.ToString(), DictionaryAddIn.window_IvTransfer.IvTransferScroll.ItemNumber.Value.ToString(), DictionaryAddIn.window_IvTransfer.IvTransferScroll.LineSeqNumber.Value.ToString(), "", "", "")
        Return
    End Sub
    Public Shared Sub BinTransferFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            ' The stored form is not sender itself. A property, whose name is read from the string
            ' table, is fetched from sender through late binding and then cast. Any failure in
            ' that lookup or cast is swallowed, which leaves form_BinTransfer_gcRow unchanged.
            DictionaryAddIn.form_BinTransfer_gcRow = DirectCast(CallByName(sender, StringTable.ReadString(114215), CallType.Get), DictionaryForm)
        Catch ex As Exception

        End Try

        If DictionaryAddIn.BinTransferLotSelect_gcRow.IsOpen Then
            ShowElasticWindow(DictionaryAddIn.BinTransferLotSelectKey, DictionaryAddIn.local_dict_BinTransferLotSelect_gcRow)

            ' Only the document number comes from the main bin transfer window. The item, lot
            ' number, sequence, from-bin and to-bin come from the lot-select window, and of those
            ' the sequence is the only one that is not trimmed.
            OpenSpecs(DictionaryAddIn.local_dict_BinTransferLotSelect_gcRow, False, DictionaryAddIn.window_BinTransfer.BinTransferDocumentNumber.Value.ToString(), _
                DictionaryAddIn.BinTransferLotSelect_gcRow.ItemNumber.Value.ToString(), DictionaryAddIn.BinTransferLotSelect_gcRow.SelLotScroll.SerialLotNumber.Value.ToString.Trim(), DictionaryAddIn.BinTransferLotSelect_gcRow.SelLotScroll.SequenceNumber.Value.ToString, DictionaryAddIn.BinTransferLotSelect_gcRow.LocalFromBin.Value.ToString.Trim(), DictionaryAddIn.BinTransferLotSelect_gcRow.LocalToBin.Value.ToString.Trim(), "")

            Return
        End If

        If DictionaryAddIn.BinTransferLotSelectFill_gcRow.IsOpen Then
            ShowElasticWindow(DictionaryAddIn.BinTransferLotSelectFillKey, DictionaryAddIn.local_dict_BinTransferLotSelectFill_gcRow)
            ' The fill window sends just three keys: the document number, the item, and the value
            ' of its fill scroll, with the last four slots empty.
            OpenSpecs(DictionaryAddIn.local_dict_BinTransferLotSelectFill_gcRow, False, DictionaryAddIn.window_BinTransfer.BinTransferDocumentNumber.Value.ToString(), _
                DictionaryAddIn.BinTransferLotSelectFill_gcRow.ItemNumber.Value.ToString(), DictionaryAddIn.BinTransferLotSelectFill_gcRow.LocalFillSelScroll.Value.ToString(), "", "", "", "")
            Return
        End If

        ' Unlike the other line-level branches, this one sets no table strings. Its five keys
        ' (document, item, location, from-bin, to-bin) are all read untrimmed from the main
        ' window.
        ShowElasticWindow(DictionaryAddIn.BinTransferLineKey, DictionaryAddIn.local_dict_BinTransferLine_gcRow)
        OpenSpecs(DictionaryAddIn.local_dict_BinTransferLine_gcRow, False, DictionaryAddIn.window_BinTransfer.BinTransferDocumentNumber.Value.ToString(), _
            DictionaryAddIn.window_BinTransfer.ItemNumber.Value.ToString(), DictionaryAddIn.window_BinTransfer.LocationCode.Value.ToString(), DictionaryAddIn.window_BinTransfer.LocalFromBin.Value.ToString(), DictionaryAddIn.window_BinTransfer.LocalToBin.Value.ToString(), "", "")
        Return
    End Sub
End Class
End Namespace
