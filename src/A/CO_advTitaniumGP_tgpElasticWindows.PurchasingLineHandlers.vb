' Event handlers for the purchasing, receiving, serial and lot, inquiry and payables windows read
' key fields from the current window or scroll row and convert them to strings. They pass those
' strings, together with a shared extension form object, to CO_UpdateRecord, CO_DisplayRecord or
' CO_DeleteRecord. The keys are positional, and each form gets the same key order in its update,
' display and delete calls, with unused positions passed as empty strings. Save handlers also
' clear their form after updating, and two of them act only on the tnKeyWinDwnOkButton event while
' the form and its data block are visible. Every handler reports a failure through CO_OnError and
' then rethrows it.
Imports Microsoft.Dexterity.Applications
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Shows the extension record for the current PO entry line, keyed in order by PO number,
    ''' vendor, item number, line number and the window's Ord value, with the sixth key left blank.
    ''' </summary>
    Public Shared Sub CO_tnPOEntry_Line_Change( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            ' The flag is True, so the record is displayed whether or not the extension data
            ' block is visible; the receivings, serial and lot handlers pass IsDataBlockVisible
            ' instead.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry, _
                True, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoNumber.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.VendorId.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.LineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.Ord.Value), _
                "")
        Catch ex As Exception
            ' CO_OnError gets the exception and both event arguments. The bare Throw that follows
            ' rethrows the same exception with its stack trace, so the caller still sees the
            ' failure. Every handler below ends the same way.
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves the receiving line's extension record using four keys: receipt number, vendor, item
    ''' number and receipt line number. Each value goes through CStr, so a line number of 16384 is
    ''' passed as "16384". The last two positions are blank, matching the line update, change and
    ''' delete handlers for this form.
    ''' </summary>
    Public Shared Sub CO_tnReceivings_Save( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            ' The inner catch only rethrows, so an exception from the update or the clear still
            ' reaches the outer catch and is reported once through CO_OnError.
            Try
            ' Nothing is saved unless the event name equals tnKeyWinDwnOkButton and the form and
            ' its data block are both visible. VB's And evaluates all three operands before
            ' combining them.
            If (e.EventName = Dynamics.Constants.tnKeyWinDwnOkButton) And (CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran.IsDataBlockVisible) And (CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran.IsVisible) Then
                'Start Standard Save
                ' Make sure that the Form is visible
                CO_UpdateRecord( _
                        CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran, _
                        CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.value), _
                        CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorId.value), _
                        CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ItemNumber.Value), _
                        CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ReceiptLineNumber.Value), _
                        "", _
                        "")
                ' The form is cleared only after CO_UpdateRecord returns. If the update throws,
                ' the clear is skipped and the catch handles the error.
                CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran)
            End If
            Catch ex As Exception
                Throw
            End Try
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves the distribution line's extension record keyed by receipt number, then the scroll's
    ''' account number, then its sequence number, with the remaining three positions blank.
    ''' </summary>
    Public Shared Sub CO_tnPOPDistributionEntry_Save( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            ' Uses the same gate as the receivings save: the tnKeyWinDwnOkButton event, with both
            ' the form's data block and the form visible.
            If (e.EventName = Dynamics.Constants.tnKeyWinDwnOkButton) And (CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry.IsDataBlockVisible) And (CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry.IsVisible) Then
                Dim bGoodSave As Object
                'Start Standard Save
                ' Make sure that the Form is visible
                bGoodSave = CO_UpdateRecord( _
                        CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry, _
                        CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPDistributionEntryWindow.ReceiptNumber.value), _
                        CO_advTitaniumGP_tgpFunctions.CO_CompositeToAccount(CO_advTitaniumGP_TitaniumGP.CO_tnPOPDistributionEntryWindow.DistScroll.AccountNumber.Value), _
                        CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPDistributionEntryWindow.DistScroll.SequenceNumber.Value), _
                        "", _
                        "", _
                        "")
                ' Runs only inside the gate and only after a successful update, so the form keeps
                ' its contents on any other event.
                CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry)
            End If
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Unlike the receivings and distribution saves, this save has no event or visibility check, so
    ''' it updates and clears on every call. All six key positions are filled: receipt number,
    ''' vendor, item, PO number, matched-to-shipment value and receipt line number.
    ''' </summary>
    Public Shared Sub CO_tnPOPInvoices_Save( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_UpdateRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorId.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.PoNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.MatchedToShipment.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ReceiptLineNumber.Value))
            ' The clear follows the update, so a failed update leaves the form as it was.
            CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice)
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Writes the same four receiving keys as the save handler, but with no event gate and without
    ''' clearing the form afterwards, so the form's contents stay in place for the current line.
    ''' </summary>
    Public Shared Sub CO_tnReceivings_Line_Update( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_UpdateRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorId.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ReceiptLineNumber.Value), _
                "", _
                "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Passes the data block's visibility as the display flag, where the PO entry and invoice line
    ''' changes pass True.
    ''' </summary>
    Public Shared Sub CO_tnReceivings_Line_Change( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            'Extended Info DataBlock must be visable.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran, _
                (CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran.IsDataBlockVisible), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorId.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ReceiptLineNumber.Value), _
                 "", "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The visibility flag is the data block's state, as in the line change. The keys after the
    ''' blank modify key match the update and display calls for this form.
    ''' </summary>
    Public Shared Sub CO_tnReceivings_Line_Delete( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            ' Delete takes the modify key number (blank) before the keys of update and display.
            CO_DeleteRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran, _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran.IsDataBlockVisible, _
                "", _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorId.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ReceiptLineNumber.Value), _
                 "", "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Uses the invoice save's six-key order, but without clearing the form, so the line's data
    ''' remains after the update.
    ''' </summary>
    Public Shared Sub CO_tnPOPInvoices_Line_Update( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_UpdateRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorId.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.PoNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.MatchedToShipment.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ReceiptLineNumber.Value))
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Always deletes, whatever the form's visibility, because the flag is True.
    ''' </summary>
    Public Shared Sub CO_tnPOPInvoices_Line_Delete( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            ' The keys after the blank modify key keep the order used by the invoice save, line
            ' update and line change, so all four calls address the same record.
            CO_DeleteRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice, _
                True, _
                "", _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorId.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.PoNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.MatchedToShipment.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ReceiptLineNumber.Value))

        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Always displays, because the flag is True.
    ''' </summary>
    Public Shared Sub CO_tnPOPInvoices_Line_Change( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice, _
                True, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorId.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.PoNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.MatchedToShipment.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ReceiptLineNumber.Value))
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' This form has its own key order: receipt number, receipt line number, item number,
    ''' serial/lot number and serial/lot sequence number, with one blank position. No vendor key is
    ''' passed. The serial display and both serial removal handlers use the same order.
    ''' </summary>
    Public Shared Sub CO_tnRecSerial_Line_Update( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_UpdateRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.PopReceiptNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotSeqNumber.Value), _
                 "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Takes its keys from the selected scroll row, the same as the single-row removal. The only
    ''' difference is that the flag here is True rather than a visibility value.
    ''' </summary>
    Public Shared Sub CO_tnPopSerialWindow_LotsRemoveAll( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_DeleteRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial, _
                True, _
                "", _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.PopReceiptNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotSeqNumber.Value), _
                 "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' The flag comes from the window's IsColumnFormatVisible, not from the form's
    ''' IsDataBlockVisible as in most other delete calls.
    ''' </summary>
    Public Shared Sub CO_tnPopSerialWindow_LotsRemoveOne( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_DeleteRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.IsColumnFormatVisible, _
                "", _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.PopReceiptNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotSeqNumber.Value), _
                 "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Display depends on the serial form's data block visibility and uses the five-key serial
    ''' order.
    ''' </summary>
    Public Shared Sub CO_tnRecSerial_Line_Change( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial, _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial.IsDataBlockVisible, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.PopReceiptNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotSeqNumber.Value), _
                 "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Uses the serial key order minus the sequence number: receipt number, receipt line number,
    ''' item and serial/lot number, with the last two positions blank.
    ''' </summary>
    Public Shared Sub CO_tnRecLot_Line_Update( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_UpdateRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.PopReceiptLineData.PopReceiptNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.PopReceiptLineData.ReceiptLineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.SelectedScroll.SerialLotNumber.Value), _
                "", _
                "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Display uses the four lot keys and the lot form's data block visibility.
    ''' </summary>
    Public Shared Sub CO_tnRecLot_Line_Change( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot, _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot.IsDataBlockVisible, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.PopReceiptLineData.PopReceiptNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.PopReceiptLineData.ReceiptLineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.SelectedScroll.SerialLotNumber.Value), _
                 "", "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Passes exactly the same flag and keys as CO_tnPOPLotWindow_LotsRemoveOne, including the
    ''' selected row's serial/lot number. Unlike the serial remove-all, it uses the data block
    ''' visibility rather than True.
    ''' </summary>
    Public Shared Sub CO_tnPOPLotWindow_LotsRemoveAll( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_DeleteRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot, _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot.IsDataBlockVisible, _
                "", _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.PopReceiptLineData.PopReceiptNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.PopReceiptLineData.ReceiptLineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.SelectedScroll.SerialLotNumber.Value), _
                "", "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the lot extension record for the selected scroll row, subject to the data block's
    ''' visibility.
    ''' </summary>
    Public Shared Sub CO_tnPOPLotWindow_LotsRemoveOne( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_DeleteRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot, _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecLot.IsDataBlockVisible, _
                "", _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.PopReceiptLineData.PopReceiptNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.PopReceiptLineData.ReceiptLineNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOPLotWindow.SelectedScroll.SerialLotNumber.Value), _
                "", "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Always displays, because the flag is True. The second key position is passed blank, then the
    ''' item and the scroll's serial/lot number follow in the third and fourth positions, the same
    ''' slots they take for the receivings form.
    ''' </summary>
    Public Shared Sub CO_tnPOInquirySerialLot_Line_Change( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquirySerialLot, _
                True, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOInquirySerialLotWindow.PopReceiptNumber.value), _
                "", _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOInquirySerialLotWindow.ItemNumber.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPOInquirySerialLotWindow.SerialLotScroll.SerialLotNumber.Value), _
                 "", "")
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Saves on every call with no event or visibility gate, keyed by document type, voucher number
    ''' and vendor, with the last three positions blank.
    ''' </summary>
    Public Shared Sub CO_tnPayables_Save( _
        ByVal e As Object, _
        ByVal g As EventArgs)
        Try
            CO_UpdateRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPayables, _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.DocumentType.value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.VoucherNumberWork.Value), _
                CStr(CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.VendorId.Value), _
                "", _
                "", _
                "")
            ' Clears the payables form only after the update has returned without an exception.
            CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtPayables)
        Catch ex As Exception
            Call CO_OnError(ex, e, g)
            Throw
        End Try
    End Sub
End Class
End Namespace
