' These handlers keep add-in grid forms in step with host windows by reacting to Dexterity Bridge
' dialog, window and field events. Dialog handlers test the dialog message against strings read
' from StringTable and, depending on the response, call SaveForm with keys read from the sales
' entry or purchase order window. The sales handlers pass document number, type, customer, item
' and line sequence to OpenSpecs, SaveFormData or ClearForm on SixthGridForm. Asset, dimension and
' journal handlers save under their window's keys and then clear a grid. Every handler reads
' DictionaryAddIn members, so those must already refer to live windows and forms when the events
' fire.
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' The three message checks are separate Ifs, so a message that contains more than one of
        ''' the looked-up strings causes more than one save. The first two checks save at header
        ''' level, with True as the second argument and only number and type as keys. The third
        ''' passes False plus customer, item and line sequence, which makes it a line-level save.
        ''' Every key is trimmed before it is passed.
        ''' </summary>
        Public Shared Sub OnAfterSopDialogResponse(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                If e.Message.Contains(StringTable.ReadString(781512)) Then
                    If e.Response = DialogResponse.Yes Then
                        Dim result As Object = SaveForm(DictionaryAddIn.SixthGridForm, True, "", DictionaryAddIn.EntryWindow.SopNumber.Value.ToString().Trim(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString().Trim(), "", "", "", "")
                    End If
                End If

                If e.Message.Contains(StringTable.ReadString(781599)) Then
                    ' This check saves when the response is None, not Yes, so it also runs for
                    ' dialogs that return no explicit answer.
                    If e.Response = DialogResponse.None Then
                        Dim result As Object = SaveForm(DictionaryAddIn.SixthGridForm, True, "", DictionaryAddIn.EntryWindow.SopNumber.Value.ToString().Trim(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString().Trim(), "", "", "", "")
                    End If
                End If

                If e.Message.Contains(StringTable.ReadString(781688)) Then
                    If e.Response = DialogResponse.None Then
                        Dim result As Object = SaveForm(DictionaryAddIn.SixthGridForm, False, "", DictionaryAddIn.EntryWindow.SopNumber.Value.ToString().Trim(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString().Trim(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString().Trim(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString().Trim(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString().Trim(), "")
                    End If
                End If
            Catch ex As Exception
                ' A failure in any save is shown to the user in an exclamation box and is not
                ' raised back to the host.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End Sub

        ''' <summary>
        ''' If IsSopEntryForm throws, the empty Catch leaves e.Cancel at whatever value it already
        ''' had, so the close goes ahead unless something else cancelled it.
        ''' </summary>
        Public Shared Sub OnWindowClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
            Try
                Dim isSopForm As Boolean = DictionaryAddIn.IsSopEntryForm(DictionaryAddIn.ActiveEntryForm)
                ' Closing is cancelled only when IsSopEntryForm returns False for the active form.
                e.Cancel = Not isSopForm
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' This runs before the dialog that the after-dialog handlers match with the same first
        ''' string. When the active form is not a sales entry form, the dialog is answered Cancel
        ''' and a red message is shown in its place. Because Cancel is not Yes, the Yes branch in
        ''' OnAfterSopDialogResponse or OnAfterPoDialogResponse does not save.
        ''' </summary>
        Public Shared Sub OnBeforeModalDialog(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.BeforeModalDialogEventArgs)
            Try
                If e.Message.Contains(StringTable.ReadString(781512)) Then
                    If Not DictionaryAddIn.IsSopEntryForm(DictionaryAddIn.ActiveEntryForm) Then
                        e.Response = DialogResponse.Cancel
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(781783), StringTable.ReadString(781856), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                    End If
                End If
            Catch ex As Exception
            End Try
        End Sub

        ''' <summary>
        ''' This follows the same pattern for the purchase order window but saves into PoGridForm
        ''' using only the PO number as a key. That number is not trimmed, and the second argument
        ''' is False in both saving branches.
        ''' </summary>
        Public Shared Sub OnAfterPoDialogResponse(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Bridge.AfterModalDialogEventArgs)
            Try
                If e.Message.Contains(StringTable.ReadString(781512)) Then
                    If e.Response = DialogResponse.Yes Then
                        SaveForm(DictionaryAddIn.PoGridForm, False, "", DictionaryAddIn.PoEntryWindow.PoNumber.Value.ToString(), "", "", "", "", "")
                    End If
                End If

                If e.Message.Contains(StringTable.ReadString(781599)) AndAlso e.Response = DialogResponse.None Then
                    Dim result As Object = SaveForm(DictionaryAddIn.PoGridForm, False, "", DictionaryAddIn.PoEntryWindow.PoNumber.Value.ToString(), "", "", "", "", "")
                End If

                If e.Message.Contains(StringTable.ReadString(781688)) Then
                    Select Case e.Response
                    End Select
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Exclamation)
            End Try
        End Sub

        Public Shared Sub OnSopActivated(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The eighth argument comes from ReadRecordValue, called with the document type parsed
            ' by CInt and the document number, and the result is converted with CStr. A type value
            ' whose text is not an integer makes CInt throw, and with no Try here the exception
            ' goes back to the caller.
            OpenSpecs(DictionaryAddIn.SixthGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), CStr(LookupHandlers.ReadRecordValue(CInt(DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString()), DictionaryAddIn.EntryWindow.SopNumber.Value.ToString())), "")
        End Sub

        Public Shared Sub OnSopSave(ByVal sender As Object, ByVal e As System.EventArgs)
            ' A save happens only when the entry window reports changes. OpenSpecs then runs in
            ' either case, passing empty strings for its last two arguments instead of the
            ' looked-up record value.
            If DictionaryAddIn.EntryWindow.IsChanged Then
                SaveFormData(DictionaryAddIn.SixthGridForm, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), CStr(LookupHandlers.ReadRecordValue(CInt(DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString()), DictionaryAddIn.EntryWindow.SopNumber.Value.ToString())))
            End If
            OpenSpecs(DictionaryAddIn.SixthGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), "", "")
        End Sub

        Public Shared Sub OnSopConditionalSave(ByVal sender As Object, ByVal e As System.EventArgs)
            ' This version is gated by the SopChangesPending flag instead of the window's
            ' IsChanged. It passes an empty last key and does not reopen the grid afterwards.
            If DictionaryAddIn.SopChangesPending Then
                SaveFormData(DictionaryAddIn.SixthGridForm, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), "")
            End If
        End Sub

        Public Shared Sub OnSopRefreshRequested(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The grid is cleared before OpenSpecs, so the reload starts from an empty form
            ' instead of on top of the previous document's values.
            ClearForm(DictionaryAddIn.SixthGridForm)
            OpenSpecs(DictionaryAddIn.SixthGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.EntryWindow.LineScroll.LineItemSequence.Value.ToString(), "", "")
        End Sub

        Public Shared Sub NoOpHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        End Sub

        Public Shared Sub OnSopReset(ByVal sender As Object, ByVal e As System.EventArgs)
            ' Item and line sequence are passed as empty strings, so the grid opens for the
            ' document alone, keyed by number, type and customer.
            OpenSpecs(DictionaryAddIn.SixthGridForm, False, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.ToString(), "", "", "", "")
        End Sub

        Public Shared Sub ReleaseSopFocus(ByVal sender As Object, ByVal e As System.EventArgs)
            DictionaryAddIn.SixthGridForm.ReleaseFocus()
        End Sub

        Public Shared Sub OnSopFormLoaded(ByVal sender As Object, ByVal e As System.EventArgs)
            Try
                If DictionaryAddIn.SopDictionaryForm Is Nothing Then
                    ' On the first load, the sender window's parent DictionaryForm is cached, and
                    ' later loads keep that cached form. If the sender is not a Window, TryCast
                    ' yields Nothing, reading Parent throws, and the empty Catch swallows the
                    ' error. The form then stays Nothing while OpenSpecs below still runs.
                    DictionaryAddIn.SopDictionaryForm = DirectCast(TryCast(sender, Microsoft.Dexterity.Bridge.Window).Parent, Microsoft.Dexterity.Bridge.DictionaryForm)
                End If
            Catch ex As Exception
            End Try
            ' This reads SopDocumentWindow and its SopType field instead of EntryWindow and
            ' SopTypeDatabase, and it targets SopGridForm.
            OpenSpecs(DictionaryAddIn.SopGridForm, False, DictionaryAddIn.SopDocumentWindow.SopNumber.Value.ToString(), DictionaryAddIn.SopDocumentWindow.SopType.Value.ToString(), DictionaryAddIn.SopDocumentWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.SopDocumentWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.SopDocumentWindow.LineScroll.LineItemSequence.Value.ToString(), CStr(LookupHandlers.ReadRecordValue(CInt(DictionaryAddIn.SopDocumentWindow.SopType.Value.ToString()), DictionaryAddIn.SopDocumentWindow.SopNumber.Value.ToString())), "")
        End Sub

        Public Shared Sub OnAssetLookupChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' The data is saved to AssetGridForm under the trimmed asset id and class id, and then
            ' DimensionGridForm is cleared.
            SaveFormData(DictionaryAddIn.AssetGridForm, DictionaryAddIn.GeneralMaintenanceWindow.AssetId.Value.Trim(), DictionaryAddIn.GeneralMaintenanceWindow.AssetClassId.Value.Trim(), "", "", "", "")
            ClearForm(DictionaryAddIn.DimensionGridForm)
        End Sub

        ''' <summary>
        ''' The four dimension-code handlers have the same body. Each saves DimensionGridForm under
        ''' the trimmed dimension code, with all other keys empty, and then clears the grid, so the
        ''' next code starts from an empty form.
        ''' </summary>
        Public Shared Sub OnDimensionCodeEntered(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim result As Object = SaveFormData(DictionaryAddIn.DimensionGridForm, DictionaryAddIn.DimensionCodeWindow.AaTrxDimCode.Value.Trim(), "", "", "", "", "")
            ClearForm(DictionaryAddIn.DimensionGridForm)
        End Sub

        Public Shared Sub OnDimensionCodeValidated(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim result As Object = SaveFormData(DictionaryAddIn.DimensionGridForm, DictionaryAddIn.DimensionCodeWindow.AaTrxDimCode.Value.Trim(), "", "", "", "", "")
            ClearForm(DictionaryAddIn.DimensionGridForm)
        End Sub

        Public Shared Sub OnDimensionCodeConfirmed(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim result As Object = SaveFormData(DictionaryAddIn.DimensionGridForm, DictionaryAddIn.DimensionCodeWindow.AaTrxDimCode.Value.Trim(), "", "", "", "", "")
            ClearForm(DictionaryAddIn.DimensionGridForm)
        End Sub

        Public Shared Sub OnDimensionCodeSubmitted(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim result As Object = SaveFormData(DictionaryAddIn.DimensionGridForm, DictionaryAddIn.DimensionCodeWindow.AaTrxDimCode.Value.Trim(), "", "", "", "", "")
            ClearForm(DictionaryAddIn.DimensionGridForm)
        End Sub

        Public Shared Sub OnJournalEntryChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' This is a header-level save keyed only by the journal entry value. The grid is
            ' cleared afterwards, just as in the line-level handler below.
            Dim result As Object = SaveFormData(DictionaryAddIn.JournalEntryElastic, DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString(), "", "", "", "", "")
            ClearForm(DictionaryAddIn.JournalEntryElastic)
        End Sub

        Public Shared Sub OnJournalLineChanged(ByVal sender As Object, ByVal e As System.EventArgs)
            ' This is a line-level save keyed by journal entry, account index and sequence line.
            ' The last three keys are left empty.
            Dim result As Object = SaveFormData(DictionaryAddIn.JournalEntryElastic, DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString(), DictionaryAddIn.JournalEntryWindow.TransactionScroll.AccountIndex.Value.ToString(), DictionaryAddIn.JournalEntryWindow.TransactionScroll.SequenceLine.Value.ToString(), "", "", "")
            ClearForm(DictionaryAddIn.JournalEntryElastic)
        End Sub

    End Class
End Namespace
