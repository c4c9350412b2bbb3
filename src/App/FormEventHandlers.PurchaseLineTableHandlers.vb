' Event handlers that copy the key fields of the current purchasing line into a line form. The
' lines come from purchase order, requisition, receiving, returns, receipt distribution and
' invoice-match windows. Each handler reads header values and the selected scroll row from a
' window on DictionaryAddIn, turns them into strings and passes them by position, with the
' matching form, to SaveFormData, OpenSpecs or SaveForm. Execute handlers save, and some then
' clear the form. Validate handlers open specs for the same keys, and Lookup handlers go through
' SaveForm. A few handlers first read a property, whose name is stored in the string table, from
' the calling table and act only when it is True.
Namespace App
    Partial Friend Class FormEventHandlers
        ''' <summary>
        ''' Saves the selected purchase order line, then clears the PO line form. The (Object,
        ''' EventArgs) signature lets it be attached as an event handler, and both parameters are
        ''' ignored here.
        ''' </summary>
        Public Shared Sub ExecutePoLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            ' SaveFormData takes the form and six key strings: here PO number, vendor, item, line
            ' number and Ord, with the sixth slot empty.
            Call SaveFormData(DictionaryAddIn.PoLineForm, DictionaryAddIn.PoEntryWindow.PoNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PoEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.Ord.Value.ToString, "")
            ' Clearing runs only after the save call has already been given the window values.
            Call ClearForm(DictionaryAddIn.PoLineForm)
        End Sub
        ''' <summary>
        ''' Requisition version of the save: no vendor is passed, and the form is not cleared
        ''' afterward.
        ''' </summary>
        Public Shared Sub ExecuteRequisitionLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            ' Keys are requisition number, item, line number and Ord, so the last two slots are
            ' empty strings.
            Call SaveFormData(DictionaryAddIn.RequisitionLineForm, DictionaryAddIn.RequisitionEntryWindow.PopRequisitionNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.Ord.Value.ToString, "", "")
        End Sub
        Public Shared Sub ValidateRequisitionLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            ' OpenSpecs takes the form, a False flag, then seven key strings. Unused
            ' trailing slots are padded with empty strings.
            Call OpenSpecs(DictionaryAddIn.RequisitionLineForm, False, DictionaryAddIn.RequisitionEntryWindow.PopRequisitionNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.RequisitionEntryWindow.Ord.Value.ToString, "", "", "")
        End Sub
        ''' <summary>
        ''' Same key layout as ExecuteRequisitionLine, read from the secondary requisition window
        ''' into its own form.
        ''' </summary>
        Public Shared Sub ExecuteSecondaryRequisitionLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call SaveFormData(DictionaryAddIn.SecondaryRequisitionLineForm, DictionaryAddIn.SecondaryRequisitionWindow.PopRequisitionNumber.Value.ToString, DictionaryAddIn.SecondaryRequisitionWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.SecondaryRequisitionWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.SecondaryRequisitionWindow.Ord.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' The key order matches what ExecuteSecondaryRequisitionLine saves, so a change to one
        ''' should be mirrored in the other.
        ''' </summary>
        Public Shared Sub ValidateSecondaryRequisitionLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call OpenSpecs(DictionaryAddIn.SecondaryRequisitionLineForm, False, DictionaryAddIn.SecondaryRequisitionWindow.PopRequisitionNumber.Value.ToString, DictionaryAddIn.SecondaryRequisitionWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.SecondaryRequisitionWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.SecondaryRequisitionWindow.Ord.Value.ToString, "", "", "")
        End Sub
        ''' <summary>
        ''' Passes exactly the keys ExecutePoLine does but skips ClearForm, so the PO line form
        ''' keeps its contents after the save.
        ''' </summary>
        Public Shared Sub ExecutePoLineWithResult(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call SaveFormData(DictionaryAddIn.PoLineForm, DictionaryAddIn.PoEntryWindow.PoNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PoEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.Ord.Value.ToString, "")
        End Sub
        ''' <summary>
        ''' Five keys are filled (PO number, vendor, item, line number, Ord) and two slots are left
        ''' empty, in the same order used when saving the PO line.
        ''' </summary>
        Public Shared Sub ValidatePoLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call OpenSpecs(DictionaryAddIn.PoLineForm, False, DictionaryAddIn.PoEntryWindow.PoNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PoEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.Ord.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' Saves and clears the return line only when the calling table's string-table-named
        ''' property reads True.
        ''' </summary>
        Public Shared Sub ExecuteReturnLineOnCheck(ByVal callingTable As Object, ByVal args As System.EventArgs)
            ' Any exception, whether from the late-bound property read or from the save, is
            ' swallowed, so the handler returns without saving, clearing or reporting anything.
            Try
                ' CallByName reads the named property from callingTable at run time; if the value
                ' is not True, for example False, nothing happens.
                If CallByName(callingTable, StringTable.ReadString(111830), CallType.Get) = True Then
                    ' Return keys come from ReturnsScroll rather than LineScroll: receipt number,
                    ' vendor, item and receipt line number, with two empty slots.
                    Call SaveFormData(DictionaryAddIn.ReturnLineForm, DictionaryAddIn.ReturnsEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.ReturnsScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.ReturnsScroll.ReceiptLineNumber.Value.ToString, "", "")
                    Call ClearForm(DictionaryAddIn.ReturnLineForm)
                End If
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Receipt counterpart of ExecuteReturnLineOnCheck, with the same property test and the
        ''' same silent catch.
        ''' </summary>
        Public Shared Sub ExecuteReceiptLineOnCheck(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Try
                If CallByName(callingTable, StringTable.ReadString(111830), CallType.Get) = True Then
                    Call SaveFormData(DictionaryAddIn.ReceiptLineForm, DictionaryAddIn.ReceivingEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "")
                    Call ClearForm(DictionaryAddIn.ReceiptLineForm)
                End If
            Catch ex As Exception
            End Try
        End Sub
        ''' <summary>
        ''' Guarded by the same property test as the OnCheck handlers, but without Try/Catch, so an
        ''' error from the property read or the save reaches the caller.
        ''' </summary>
        Public Shared Sub ExecuteReceiptDistribution(ByVal callingTable As Object, ByVal args As System.EventArgs)
            If CallByName(callingTable, StringTable.ReadString(111830), CallType.Get) = True Then
                ' The account number is the only key not converted with ToString; it goes through
                ' LookupHandlers.FormatAccountNumber. The keys are receipt number, formatted
                ' account and sequence number, followed by three empty slots.
                Call SaveFormData(DictionaryAddIn.ReceiptDistributionForm, DictionaryAddIn.ReceiptDistributionWindow.ReceiptNumber.Value.ToString, LookupHandlers.FormatAccountNumber(DictionaryAddIn.ReceiptDistributionWindow.DistScroll.AccountNumber.Value), DictionaryAddIn.ReceiptDistributionWindow.DistScroll.SequenceNumber.Value.ToString, "", "", "")
                Call ClearForm(DictionaryAddIn.ReceiptDistributionForm)
            End If
        End Sub
        ''' <summary>
        ''' Invoice-match save that uses all six key slots and clears the form afterward.
        ''' </summary>
        Public Shared Sub ExecuteReceiptMatch(ByVal callingTable As Object, ByVal args As System.EventArgs)
            ' Key order: receipt number, vendor, item, PO number, matched-to-shipment value,
            ' receipt line number.
            Call SaveFormData(DictionaryAddIn.ReceiptMatchLineForm, DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.PoNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.MatchedToShipment.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString)
            Call ClearForm(DictionaryAddIn.ReceiptMatchLineForm)
        End Sub
        ''' <summary>
        ''' Unconditional form of ExecuteReceiptLineOnCheck: same keys, but no property test and no
        ''' clearing.
        ''' </summary>
        Public Shared Sub ExecuteReceiptLineCheck(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call SaveFormData(DictionaryAddIn.ReceiptLineForm, DictionaryAddIn.ReceivingEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' Receipt line keys follow the order ExecuteReceiptLineCheck saves, with three trailing
        ''' empty slots.
        ''' </summary>
        Public Shared Sub ValidateReceiptLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call OpenSpecs(DictionaryAddIn.ReceiptLineForm, False, DictionaryAddIn.ReceivingEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "", "")
        End Sub
        ''' <summary>
        ''' SaveForm takes the form, a False flag and seven strings. In every handler here the first
        ''' string is empty and the rest hold the keys, padded with empty strings: here receipt
        ''' number, vendor, item and receipt line number, then two empty slots.
        ''' </summary>
        Public Shared Sub LookupReceiptLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call SaveForm(DictionaryAddIn.ReceiptLineForm, False, "", DictionaryAddIn.ReceivingEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceivingEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' Uses the separate receipt-return window and form, not the returns entry pair used by the
        ''' return line handlers.
        ''' </summary>
        Public Shared Sub ValidateReceiptReturn(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call OpenSpecs(DictionaryAddIn.ReceiptReturnForm, False, DictionaryAddIn.ReceiptReturnWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReceiptReturnWindow.VendorId.Value.ToString, DictionaryAddIn.ReceiptReturnWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReceiptReturnWindow.LineScroll.ReceiptLineNumber.Value.ToString, "", "", "")
        End Sub
        ''' <summary>
        ''' Saves the returns line without the property test and clearing that
        ''' ExecuteReturnLineOnCheck applies.
        ''' </summary>
        Public Shared Sub ExecuteReturnLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call SaveFormData(DictionaryAddIn.ReturnLineForm, DictionaryAddIn.ReturnsEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.ReturnsScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.ReturnsScroll.ReceiptLineNumber.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' Same four return keys as the save, padded to seven slots.
        ''' </summary>
        Public Shared Sub ValidateReturnLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call OpenSpecs(DictionaryAddIn.ReturnLineForm, False, DictionaryAddIn.ReturnsEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.ReturnsScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.ReturnsScroll.ReceiptLineNumber.Value.ToString, "", "", "")
        End Sub
        ''' <summary>
        ''' Same SaveForm layout as LookupReceiptLine, reading the return keys from ReturnsScroll.
        ''' </summary>
        Public Shared Sub LookupReturnLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call SaveForm(DictionaryAddIn.ReturnLineForm, False, "", DictionaryAddIn.ReturnsEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.VendorId.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.ReturnsScroll.ItemNumber.Value.ToString, DictionaryAddIn.ReturnsEntryWindow.ReturnsScroll.ReceiptLineNumber.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' Same six keys as ExecuteReceiptMatch, but the match form is not cleared afterward.
        ''' </summary>
        Public Shared Sub ExecuteReceiptMatchLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call SaveFormData(DictionaryAddIn.ReceiptMatchLineForm, DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.PoNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.MatchedToShipment.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString)
        End Sub
        ''' <summary>
        ''' Fills all six key slots after the False flag and empty string, so no padding is left:
        ''' receipt, vendor, item, PO number, matched-to-shipment and receipt line number.
        ''' </summary>
        Public Shared Sub LookupReceiptMatchLine(ByVal callingTable As Object, ByVal args As System.EventArgs)
            Call SaveForm(DictionaryAddIn.ReceiptMatchLineForm, False, "", DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.PoNumber.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.MatchedToShipment.Value.ToString, DictionaryAddIn.PaPopInvoiceEntryWindow.LineScroll.ReceiptLineNumber.Value.ToString)
        End Sub
    End Class
End Namespace
