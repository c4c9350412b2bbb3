' Event handlers that close five tracked windows and launch lookup or grid forms from host-window
' fields, all working through shared state held on DictionaryAddIn. Each close handler checks a
' per-window skip flag first. A set flag is consumed and that close request is ignored once;
' otherwise the stored form is closed, its reference cleared and its open flag reset. Lookup
' handlers read the current values from host windows and pass them to OpenSpecs, SaveForm or
' SaveFormData, padding with empty strings to fill the fixed argument slots. The handlers guarded
' by CallByName act only when a sender property named by a string-table entry reads as True; they
' then save the form data and clear the form.
Namespace App
    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' A set skip flag suppresses exactly one close request and is then reset, so the next call
        ''' closes normally. Exceptions raised inside are caught and discarded, so the event source
        ''' receives no error.
        ''' </summary>
        Public Shared Sub CloseFirstWindow(sender As Object, e As EventArgs)
            Try
                ' Example: if the flag is True on entry, the call sets it to False and returns,
                ' leaving FirstWindowForm and FirstWindowOpen unchanged.
                If DictionaryAddIn.FirstWindowCloseSkipped Then
                    DictionaryAddIn.FirstWindowCloseSkipped = False
                    Exit Sub
                End If
                If DictionaryAddIn.FirstWindowForm IsNot Nothing Then
                    DictionaryAddIn.FirstWindowForm.Close()
                    ' Clearing the reference after Close means a later call finds Nothing and
                    ' skips Close.
                    DictionaryAddIn.FirstWindowForm = Nothing
                End If
                ' The open flag is cleared even when no form was stored, so it ends False on every
                ' non-skipped call.
                DictionaryAddIn.FirstWindowOpen = False
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same skip-once, close, clear and reset sequence as CloseFirstWindow, applied to
        ''' the second window's flag, form and open state.
        ''' </summary>
        Public Shared Sub CloseSecondWindow(sender As Object, e As EventArgs)
            Try
                If DictionaryAddIn.SecondWindowCloseSkipped Then
                    DictionaryAddIn.SecondWindowCloseSkipped = False
                    Exit Sub
                End If
                If DictionaryAddIn.SecondWindowForm IsNot Nothing Then
                    DictionaryAddIn.SecondWindowForm.Close()
                    DictionaryAddIn.SecondWindowForm = Nothing
                End If
                DictionaryAddIn.SecondWindowOpen = False
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same skip-once, close, clear and reset sequence as CloseFirstWindow, applied to
        ''' the third window's state.
        ''' </summary>
        Public Shared Sub CloseThirdWindow(sender As Object, e As EventArgs)
            Try
                If DictionaryAddIn.ThirdWindowCloseSkipped Then
                    DictionaryAddIn.ThirdWindowCloseSkipped = False
                    Exit Sub
                End If
                If DictionaryAddIn.ThirdWindowForm IsNot Nothing Then
                    DictionaryAddIn.ThirdWindowForm.Close()
                    DictionaryAddIn.ThirdWindowForm = Nothing
                End If
                DictionaryAddIn.ThirdWindowOpen = False
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same skip-once, close, clear and reset sequence as CloseFirstWindow, applied to
        ''' the fourth window's state.
        ''' </summary>
        Public Shared Sub CloseFourthWindow(sender As Object, e As EventArgs)
            Try
                If DictionaryAddIn.FourthWindowCloseSkipped Then
                    DictionaryAddIn.FourthWindowCloseSkipped = False
                    Exit Sub
                End If
                If DictionaryAddIn.FourthWindowForm IsNot Nothing Then
                    DictionaryAddIn.FourthWindowForm.Close()
                    DictionaryAddIn.FourthWindowForm = Nothing
                End If
                DictionaryAddIn.FourthWindowOpen = False
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' Uses the same skip-once, close, clear and reset sequence as CloseFirstWindow, applied to
        ''' the fifth window's state.
        ''' </summary>
        Public Shared Sub CloseFifthWindow(sender As Object, e As EventArgs)
            Try
                If DictionaryAddIn.FifthWindowCloseSkipped Then
                    DictionaryAddIn.FifthWindowCloseSkipped = False
                    Exit Sub
                End If
                If DictionaryAddIn.FifthWindowForm IsNot Nothing Then
                    DictionaryAddIn.FifthWindowForm.Close()
                    DictionaryAddIn.FifthWindowForm = Nothing
                End If
                DictionaryAddIn.FifthWindowOpen = False
            Catch ex As Exception
            End Try
        End Sub

        Public Shared Sub OpenCheckedLookup(sender As Object, e As EventArgs)
            ' CallByName reads a sender property whose name comes from the string table. The block
            ' runs only when that value compares equal to True, so other firings of the event
            ' leave the form untouched.
            If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
                ' The database name fills the first slot, and the other five slots are passed as
                ' empty strings.
                Dim result As Object = SaveFormData(DictionaryAddIn.CheckedLookupForm, DictionaryAddIn.DatabaseName.ToString(), "", "", "", "", "")
                ' The form is cleared only after SaveFormData has received its values.
                ClearForm(DictionaryAddIn.CheckedLookupForm)
            End If
        End Sub

        Public Shared Sub OpenMasterLookup(sender As Object, e As EventArgs)
            If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
                ' The master type, master id and address code from the address master window fill
                ' the first three slots, each converted with ToString.
                Dim result As Object = SaveFormData(DictionaryAddIn.MasterLookupForm, DictionaryAddIn.AddressMasterWindow.LocalMasterType.Value.ToString(), DictionaryAddIn.AddressMasterWindow.MasterId.Value.ToString(), DictionaryAddIn.AddressMasterWindow.AddressCode.Value.ToString(), "", "", "")
                ClearForm(DictionaryAddIn.MasterLookupForm)
            End If
        End Sub

        Public Shared Sub OpenDocumentLookup(sender As Object, e As EventArgs)
            If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
                ' The document type, document number and customer number are trimmed, so
                ' surrounding spaces in the window fields do not reach SaveFormData.
                Dim result As Object = SaveFormData(DictionaryAddIn.DocumentGridForm, DictionaryAddIn.RmDocumentWindow.RmDocumentTypeAll.Value.ToString().Trim(), DictionaryAddIn.RmDocumentWindow.RmDocumentNumberWork.Value.Trim(), DictionaryAddIn.RmDocumentWindow.CustomerNumber.Value.Trim(), "", "", "")
                ClearForm(DictionaryAddIn.DocumentGridForm)
            End If
        End Sub

        Public Shared Sub RunLocationLookup(sender As Object, e As EventArgs)
            ' OpenSpecs takes the form, a Boolean passed as False throughout this class, and seven
            ' string slots. Only the location code is supplied here.
            OpenSpecs(DictionaryAddIn.LocationGridForm, False, DictionaryAddIn.LocationWindow.LocationCode.Value, "", "", "", "", "", "")
        End Sub

        Public Shared Sub RunLocationReview(sender As Object, e As EventArgs)
            ' Opens the bin grid with the location code alone, whereas RunBinLookup passes the
            ' same form plus the bin from the line scroll.
            OpenSpecs(DictionaryAddIn.BinGridForm, False, DictionaryAddIn.BinWindow.LocationCode.Value, "", "", "", "", "", "")
        End Sub

        Public Shared Sub RunBinLookup(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.BinGridForm, False, DictionaryAddIn.BinWindow.LocationCode.Value, DictionaryAddIn.BinWindow.LineScroll.Bin.Value, "", "", "", "", "")
        End Sub

        Public Shared Sub RunItemLocationLookup(sender As Object, e As EventArgs)
            ' Makes the same call as RunItemLocationInquiry: the item number, then the location
            ' code, into the item-location grid.
            OpenSpecs(DictionaryAddIn.ItemLocationGridForm, False, DictionaryAddIn.ItemLocationWindow.ItemNumber.Value, DictionaryAddIn.ItemLocationWindow.LocationCode.Value, "", "", "", "", "")
        End Sub

        Public Shared Sub RunItemLocationInquiry(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.ItemLocationGridForm, False, DictionaryAddIn.ItemLocationWindow.ItemNumber.Value, DictionaryAddIn.ItemLocationWindow.LocationCode.Value, "", "", "", "", "")
        End Sub

        Public Shared Sub RunVendorItemLookup(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.VendorItemGridForm, False, DictionaryAddIn.VendorItemWindow.ItemNumber.Value, DictionaryAddIn.VendorItemWindow.VendorId.Value, DictionaryAddIn.VendorItemWindow.VendorItemNumber.Value, "", "", "", "")
        End Sub

        Public Shared Sub GetVendorItemKey(sender As Object, e As EventArgs)
            ' Calls SaveForm instead of OpenSpecs and leaves the first string slot empty. This
            ' shifts the item number, vendor id and vendor item number one slot later than in
            ' RunVendorItemLookup.
            Dim result As Object = SaveForm(DictionaryAddIn.VendorItemGridForm, False, "", DictionaryAddIn.VendorItemWindow.ItemNumber.Value, DictionaryAddIn.VendorItemWindow.VendorId.Value, DictionaryAddIn.VendorItemWindow.VendorItemNumber.Value, "", "", "")
        End Sub

        Public Shared Sub RunPriceSheetLookup(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.PriceSheetGridForm, False, DictionaryAddIn.PriceSheetWindow.PriceSheetId.Value, DictionaryAddIn.PriceSheetWindow.PriceSheetScroll.ItemNumber.Value, "", "", "", "", "")
        End Sub

        Public Shared Sub RunPriceListLookup(sender As Object, e As EventArgs)
            ' The item number comes first and the price level from the scroll second, the reverse
            ' of the id-then-item order in the price sheet handler.
            OpenSpecs(DictionaryAddIn.PriceListGridForm, False, DictionaryAddIn.PriceListWindow.ItemNumber.Value, DictionaryAddIn.PriceListWindow.PriceListScroll.PriceLevel.Value, "", "", "", "", "")
        End Sub

        Public Shared Sub OpenSopLine(sender As Object, e As EventArgs)
            If CallByName(sender, StringTable.ReadString(111830), CallType.Get) = True Then
                ' Five entry-window values fill the slots in order: SOP number, SOP type, customer
                ' number, line item number and line item sequence.
                SaveFormData(DictionaryAddIn.SixthGridForm, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), "")
                ClearForm(DictionaryAddIn.SixthGridForm)
            End If
        End Sub

        Public Shared Sub ShowSopLineGrid(sender As Object, e As EventArgs)
            ' Pairs a message key with the SOP line grid. ShowSerialLotGrid does the same for the
            ' serial/lot grid.
            QueueRecordDisplay(DictionaryAddIn.MessageKey42, DictionaryAddIn.SixthGridForm)
        End Sub

        Public Shared Sub ShowSerialLotGrid(sender As Object, e As EventArgs)
            QueueRecordDisplay(DictionaryAddIn.SerialLotMessageKey, DictionaryAddIn.SerialLotGridForm)
        End Sub

        Public Shared Sub RunSerialLotLookup(sender As Object, e As EventArgs)
            ' Mixes two sources. The SOP number, SOP type and line sequence come from the entry
            ' window, while the item, serial/lot number and its sequence come from the serial/lot
            ' window's selected row. The line sequence fills the sixth slot.
            OpenSpecs(DictionaryAddIn.SerialLotGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.SerialLotWindow.ItemNumber.Value.ToString(), DictionaryAddIn.SerialLotWindow.SelectedScroll.SerialLotNumber.Value.ToString(), DictionaryAddIn.SerialLotWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), "")
        End Sub

        Public Shared Sub RunSopCustomerLookup(sender As Object, e As EventArgs)
            OpenSpecs(DictionaryAddIn.SopCustomerGridForm, False, DictionaryAddIn.SopCustomerWindow.SopNumber.Value.ToString(), DictionaryAddIn.SopCustomerWindow.SopType.Value.ToString(), DictionaryAddIn.SopCustomerWindow.CustomerNumber.Value.ToString(), "", "", "", "")
        End Sub

        Public Shared Sub ReopenSopLookup(sender As Object, e As EventArgs)
            ' The grid is cleared before OpenSpecs so it reopens without its previous contents.
            ClearForm(DictionaryAddIn.SixthGridForm)
            ' The sixth slot is derived: the SOP type text goes through CInt and is passed with
            ' the SOP number to LookupHandlers.ReadRecordValue, then CStr converts the result. A
            ' type value of "3" becomes the Integer 3; a non-numeric type makes CInt throw before
            ' OpenSpecs runs.
            OpenSpecs(DictionaryAddIn.SixthGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), CStr(LookupHandlers.ReadRecordValue(CInt(DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString()), DictionaryAddIn.EntryWindow.SopNumber.Value.ToString())), "")
        End Sub

        Public Shared Sub NoOpHandler()
        End Sub

        Public Shared Sub FocusActiveTab()
            ' A trace entry built from three string-table texts is written before any form check.
            Dim traced As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(781466), StringTable.ReadString(9819), StringTable.ReadString(109851))
            If DictionaryAddIn.SixthGridForm IsNot Nothing Then
                ' Selection happens only when the grid form exists and is visible.
                If IsFormVisible(DictionaryAddIn.SixthGridForm) Then
                    DictionaryAddIn.SixthGridForm.Select()
                    ' The form is selected first. Then the control named by the string-table
                    ' entry, found inside the first control of the first tab page, receives the
                    ' selection.
                    DictionaryAddIn.SixthGridForm.advTabControl.TabPages(0).Controls(0).Controls(StringTable.ReadString(781497)).Select()
                End If
            End If
        End Sub

        ''' <summary>
        ''' The body is empty, so key events routed here have no effect.
        ''' </summary>
        Public Shared Sub HandleKeyEvent(sender As Object, e As KeyEventArgs)
        End Sub

    End Class
End Namespace
