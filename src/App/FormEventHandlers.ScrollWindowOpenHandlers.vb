' Handlers open a companion window for the record selected in a host window and pass that record's
' identifying values to OpenSpecs. The open handlers share one path. Where needed, they first
' store the sending form. They then call ShowElasticWindow with a message key and the companion
' window, optionally set GPTable1 and GPTable2, and finally build key strings from the host
' window's fields and current scroll rows. Both the companion windows and the source forms are
' shared members of DictionaryAddIn, so each handler reads whatever those forms hold when the
' event fires. OnParentWindowResolve differs: it only captures a window's parent form into
' DictionaryAddIn.CalendarList.
Option Strict Off
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' Each handler here shows its companion window first. It then sets any GPTable values on
        ''' that window, and only then calls OpenSpecs with the window, False and seven key
        ''' strings. The meaning of each key position depends on the window, and unused positions
        ''' are passed as empty strings.
        ''' </summary>
        Public Shared Sub OnPoLineScrollOpen(sender As Object, e As EventArgs)

            ' This is the only handler here that fills both GPTable slots from string table
            ' entries. The keys that follow are PO number, vendor, the current line row's item and
            ' line number, and Ord, with the last two positions left empty.
            ShowElasticWindow(DictionaryAddIn.MessageKey34, DictionaryAddIn.PoLineElastic)
            DictionaryAddIn.PoLineElastic.GPTable1 = StringTable.ReadString(780703)
            DictionaryAddIn.PoLineElastic.GPTable2 = StringTable.ReadString(780720)
            OpenSpecs(DictionaryAddIn.PoLineElastic, False, DictionaryAddIn.PurchaseOrderInquiryWindow.PoNumber.Value.ToString, DictionaryAddIn.PurchaseOrderInquiryWindow.VendorId.Value.ToString, DictionaryAddIn.PurchaseOrderInquiryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PurchaseOrderInquiryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PurchaseOrderInquiryWindow.Ord.Value.ToString, "", "")

        End Sub

        Public Shared Sub OnPopReceiptLineScrollOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.MessageKey35, DictionaryAddIn.ReceiptLineElastic)
            ' Receipt line, receipt distribution and returns share the same GPTable1 entry and a
            ' blank GPTable2. Assigning the empty string replaces whatever an earlier opening left
            ' on this shared window object.
            DictionaryAddIn.ReceiptLineElastic.GPTable1 = StringTable.ReadString(780737)
            DictionaryAddIn.ReceiptLineElastic.GPTable2 = ""
            ' Item and receipt line number come from the line scroll's current row, so they belong
            ' to whichever row was active when the event fired.
            OpenSpecs(DictionaryAddIn.ReceiptLineElastic, False, DictionaryAddIn.ReceiptLineWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceiptLineWindow.VendorId.Value.ToString, DictionaryAddIn.ReceiptLineWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceiptLineWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "", "")

        End Sub

        Public Shared Sub OnPopReceiptDistScrollOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.MessageKey52, DictionaryAddIn.ReceiptDistElastic)
            DictionaryAddIn.ReceiptDistElastic.GPTable1 = StringTable.ReadString(780737)
            DictionaryAddIn.ReceiptDistElastic.GPTable2 = ""
            ' Same key layout as the receipt line handler, read from ReceiptDistForm instead of
            ' ReceiptLineWindow.
            OpenSpecs(DictionaryAddIn.ReceiptDistElastic, False, DictionaryAddIn.ReceiptDistForm.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceiptDistForm.VendorId.Value.ToString, DictionaryAddIn.ReceiptDistForm.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceiptDistForm.LineScroll.ReceiptLineNumber.Value.ToString, "", "", "")

        End Sub

        Public Shared Sub OnPopReturnsScrollOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.MessageKey36, DictionaryAddIn.ReturnsElastic)
            DictionaryAddIn.ReturnsElastic.GPTable1 = StringTable.ReadString(780737)
            DictionaryAddIn.ReturnsElastic.GPTable2 = ""
            ' Item and line number come from ReturnsScroll rather than a LineScroll; otherwise the
            ' layout matches the receipt handlers.
            OpenSpecs(DictionaryAddIn.ReturnsElastic, False, DictionaryAddIn.ReturnsForm.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReturnsForm.VendorId.Value.ToString, DictionaryAddIn.ReturnsForm.ReturnsScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReturnsForm.ReturnsScroll.ReceiptLineNumber.Value.ToString, "", "", "")

        End Sub

        Public Shared Sub OnDistributionScrollOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.ReceiptDistributionKey, DictionaryAddIn.ReceiptDistributionElastic)
            ' No GPTable values are set here. The account goes through
            ' LookupHandlers.FormatAccountNumber instead of ToString, so the second key is the
            ' formatted account, and the sequence number takes the third position.
            OpenSpecs(DictionaryAddIn.ReceiptDistributionElastic, False, DictionaryAddIn.ReceiptDistributionWindow.ReceiptNumber.Value.ToString, LookupHandlers.FormatAccountNumber(DictionaryAddIn.ReceiptDistributionWindow.DistScroll.AccountNumber.Value), DictionaryAddIn.ReceiptDistributionWindow.DistScroll.SequenceNumber.Value.ToString, "", "", "", "")

        End Sub

        Public Shared Sub OnPopReceiptMatchScrollOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.ReceiptMatchKey, DictionaryAddIn.ReceiptMatchElastic)
            ' This handler and the match line handler fill six of the seven positions: receipt
            ' number, vendor, item, PO number, matched-to-shipment value and receipt line number.
            OpenSpecs(DictionaryAddIn.ReceiptMatchElastic, False, DictionaryAddIn.ReceiptMatchForm.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceiptMatchForm.VendorId.Value.ToString, DictionaryAddIn.ReceiptMatchForm.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceiptMatchForm.LineScroll.PoNumber.Value.ToString, DictionaryAddIn.ReceiptMatchForm.LineScroll.MatchedToShipment.Value.ToString, DictionaryAddIn.ReceiptMatchForm.LineScroll.ReceiptLineNumber.Value.ToString, "")

        End Sub

        Public Shared Sub OnPopReceiptMatchLineOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.MatchLineKey, DictionaryAddIn.MatchLineElastic)
            ' The layout is identical to the receipt match handler, but the values are read from
            ' MatchLineForm.
            OpenSpecs(DictionaryAddIn.MatchLineElastic, False, DictionaryAddIn.MatchLineForm.PopReceiptNumber.Value.ToString, DictionaryAddIn.MatchLineForm.VendorId.Value.ToString, DictionaryAddIn.MatchLineForm.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.MatchLineForm.LineScroll.PoNumber.Value.ToString, DictionaryAddIn.MatchLineForm.LineScroll.MatchedToShipment.Value.ToString, DictionaryAddIn.MatchLineForm.LineScroll.ReceiptLineNumber.Value.ToString, "")

        End Sub

        Public Shared Sub OnSerialLotSelectionOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.SerialLotSelectionKey, DictionaryAddIn.SerialLotSelectionElastic)
            ' Receipt number and line number come from the form's PopReceiptLineData rather than
            ' from a scroll. They are followed by the item, then the selected row's serial/lot
            ' number and its sequence number.
            OpenSpecs(DictionaryAddIn.SerialLotSelectionElastic, False, DictionaryAddIn.SerialLotSelectionForm.PopReceiptLineData.PopReceiptNumber.Value.ToString, DictionaryAddIn.SerialLotSelectionForm.PopReceiptLineData.ReceiptLineNumber.Value.ToString, DictionaryAddIn.SerialLotSelectionForm.ItemNumber.Value.ToString, DictionaryAddIn.SerialLotSelectionForm.SelectedScroll.SerialLotNumber.Value.ToString, DictionaryAddIn.SerialLotSelectionForm.SelectedScroll.SerialLotSeqNumber.Value.ToString, "", "")

        End Sub

        Public Shared Sub OnSerialLotEntryOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.SerialLotEntryKey, DictionaryAddIn.SerialLotEntryElastic)
            ' Same layout as serial/lot selection but without the sequence number, so only four
            ' positions are filled.
            OpenSpecs(DictionaryAddIn.SerialLotEntryElastic, False, DictionaryAddIn.SerialLotEntryForm.PopReceiptLineData.PopReceiptNumber.Value.ToString, DictionaryAddIn.SerialLotEntryForm.PopReceiptLineData.ReceiptLineNumber.Value.ToString, DictionaryAddIn.SerialLotEntryForm.ItemNumber.Value.ToString, DictionaryAddIn.SerialLotEntryForm.SelectedScroll.SerialLotNumber.Value.ToString, "", "", "")

        End Sub

        Public Shared Sub OnSerialLotScrollOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.SerialLotReturnKey, DictionaryAddIn.PopReturnSerialLot)
            ' The second position, which the receipt handlers fill with a vendor ID, is passed
            ' empty here, while item and serial/lot number still take the third and fourth
            ' positions.
            OpenSpecs(DictionaryAddIn.PopReturnSerialLot, False, DictionaryAddIn.PopLotReturn.PopReceiptNumber.Value.ToString, "", DictionaryAddIn.PopLotReturn.ItemNumber.Value.ToString, DictionaryAddIn.PopLotReturn.SerialLotScroll.SerialLotNumber.Value.ToString, "", "", "")

        End Sub

        Public Shared Sub OnDocumentTypeWindowOpen(sender As Object, e As EventArgs)

            ' The sending form is stored on DictionaryAddIn before the window is shown and the
            ' keys are read. DirectCast throws InvalidCastException if the sender is not a
            ' DictionaryForm.
            DictionaryAddIn.DocumentTypeForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.MessageKey23, DictionaryAddIn.DocumentTypeElastic)
            DictionaryAddIn.DocumentTypeElastic.GPTable1 = StringTable.ReadString(780754)
            DictionaryAddIn.DocumentTypeElastic.GPTable2 = ""
            ' Keys are the document type value, VoucherNumberWork and vendor ID, in that order.
            OpenSpecs(DictionaryAddIn.DocumentTypeElastic, False, DictionaryAddIn.DocumentTypeWindow.DocumentType.Value.ToString, DictionaryAddIn.DocumentTypeWindow.VoucherNumberWork.Value.ToString, DictionaryAddIn.DocumentTypeWindow.VendorId.Value.ToString, "", "", "", "")

        End Sub

        Public Shared Sub OnDistributionAccountOpen(sender As Object, e As EventArgs)

            DictionaryAddIn.DistributionEntryForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.MessageKey24, DictionaryAddIn.DistributionEntryElastic)
            Dim DistAcctNumber As String = LookupHandlers.FormatAccountNumber(DictionaryAddIn.DistributionEntryWindow.DistributionScroll.DistributionAccountNumber.Value)
            ' If stripping both string table entries from the formatted account and trimming
            ' leaves nothing, the scroll's AccountNumberString is used instead. For example, a
            ' formatted value made only of those entries and spaces reduces to "" and triggers the
            ' fallback.
            If (DistAcctNumber.Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(96365), "").Trim = "") Then DistAcctNumber = DictionaryAddIn.DistributionEntryWindow.DistributionScroll.AccountNumberString.Value
            ' The fourth key is read from the PmDistributionWorkOpen table buffer of
            ' PmDistributionEntryForm, not from the scroll row, so it reflects whichever record
            ' that buffer currently holds.
            OpenSpecs(DictionaryAddIn.DistributionEntryElastic, False, DictionaryAddIn.DistributionEntryWindow.DocumentType.Value.ToString, DictionaryAddIn.DistributionEntryWindow.VoucherNumber.Value.ToString, DistAcctNumber, DictionaryAddIn.PmDistributionEntryForm.Tables.PmDistributionWorkOpen.DistributionSequenceNumber.Value.ToString, "", "", "")

        End Sub

        Public Shared Sub OnVoucherDistributionOpen(sender As Object, e As EventArgs)

            DictionaryAddIn.VendorPaymApplHistQueueForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.VendorPaymApplHistQueueKey, DictionaryAddIn.VendorPaymApplHistQueueNa)
            ' Same blank-account fallback as the distribution entry handler, applied to this
            ' window's distribution scroll.
            Dim DistAcctNumber As String = LookupHandlers.FormatAccountNumber(DictionaryAddIn.VendorPaymApplHistQueue.DistributionScroll.DistributionAccountNumber.Value)
            If (DistAcctNumber.Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(96365), "").Trim = "") Then DistAcctNumber = DictionaryAddIn.VendorPaymApplHistQueue.DistributionScroll.AccountNumberString.Value
            ' This window gives a document type description rather than a type value, so it goes
            ' through ParseDocumentType first. The result is converted with CStr and passed as the
            ' first key.
            OpenSpecs(DictionaryAddIn.VendorPaymApplHistQueueNa, False, CStr(ParseDocumentType(DictionaryAddIn.VendorPaymApplHistQueue.LocalDocumentTypeDescription.Value.ToString)), DictionaryAddIn.VendorPaymApplHistQueue.VoucherNumber.Value.ToString, DistAcctNumber, DictionaryAddIn.VendorPaymApplHistQueue.DistributionScroll.DistributionSequenceNumber.Value.ToString, "", "", "")

        End Sub

        Public Shared Sub OnBatchVendorOpen(sender As Object, e As EventArgs)

            DictionaryAddIn.PayablesPaymentsLookupForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.MessageKey06, DictionaryAddIn.PayablesAccountingSelectVendor)
            ' These keys use Trim instead of ToString, so leading and trailing spaces on the batch
            ' number, vendor ID and voucher number are dropped before OpenSpecs sees them. The
            ' three values come from the header batch field, the Vendors scroll and the Debits
            ' scroll respectively.
            OpenSpecs(DictionaryAddIn.PayablesAccountingSelectVendor, False, DictionaryAddIn.PayablesPaymentsLookup.BatchNumber.Value.Trim, DictionaryAddIn.PayablesPaymentsLookup.Vendors.VendorId.Value.Trim, DictionaryAddIn.PayablesPaymentsLookup.Debits.VoucherNumber.Value.Trim, "", "", "", "")

        End Sub

        Public Shared Sub OnParentWindowResolve(sender As System.Object, e As System.EventArgs)

            Try
                ' When the sender is not a Window, TryCast yields Nothing and reading Parent then
                ' throws. Any exception is caught and ignored, which leaves CalendarList at its
                ' previous value. No companion window is shown by this handler.
                DictionaryAddIn.CalendarList = DirectCast(CObj(DirectCast(TryCast(sender, Window), DictionaryElement).Parent), Microsoft.Dexterity.Bridge.DictionaryForm)
            Catch ex As Exception
            End Try

        End Sub

        Public Shared Sub OnVoucherDocumentOpen(sender As Object, e As EventArgs)

            ShowElasticWindow(DictionaryAddIn.VoucherDocumentKey, DictionaryAddIn.VoucherDocumentElastic)
            ' Only document type and voucher number are passed; the remaining five positions are
            ' empty.
            OpenSpecs(DictionaryAddIn.VoucherDocumentElastic, False, DictionaryAddIn.VoucherDocumentWindow.DocumentType.Value.ToString, DictionaryAddIn.VoucherDocumentWindow.VoucherNumber.Value.ToString, "", "", "", "", "")

        End Sub

        Public Shared Sub OnVendorVoucherOpen(sender As Object, e As EventArgs)

            ' The sender is stored as PopTransHistVendNumForm before the keys are read. Unlike the
            ' other voucher handlers, vendor ID comes first here, followed by voucher number.
            DictionaryAddIn.PopTransHistVendNumForm = DirectCast(sender, Microsoft.Dexterity.Bridge.DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.VendorVoucherKey, DictionaryAddIn.PopTransactionHistWithId)
            OpenSpecs(DictionaryAddIn.PopTransactionHistWithId, False, DictionaryAddIn.PopTransHistVendNum.VendorId.Value.ToString, DictionaryAddIn.PopTransHistVendNum.VoucherNumber.Value.ToString, "", "", "", "", "")

        End Sub

    End Class
End Namespace
