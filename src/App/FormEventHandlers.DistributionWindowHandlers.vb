' Relays Dexterity form and window events from the host application into the add-in's shared state
' on DictionaryAddIn. Delete and validate events read key values from the live entry window and
' hand them to SaveFormByName under a distribution key, with unused positional slots passed as
' empty strings. Capture handlers store the sender form or window in a shared field, so later code
' can reach the most recent instance. Load handlers store the form, call ShowElasticWindow,
' optionally set GPTable1 and GPTable2, and then call OpenSpecs with up to seven key strings.
' Failures are shown through ShowMessage, written with WriteSessionLog, or discarded.
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Reads the document type, voucher number and vendor ID from the PM transaction entry window
    ''' as the delete procedure runs. It passes them to SaveFormByName under the PM distribution
    ''' key. The nine string arguments are positional, so their order must match what SaveFormByName
    ''' expects.
    ''' </summary>
    Public Shared Sub OnTransactionEntryDelete(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Applications.DynamicsDictionary.PmTransactionEntryDeleteProcedure.InvokeEventArgs)
        Try
            Dim result As Object = SaveFormByName(DictionaryAddIn.PmDistributionKey, False, "", DictionaryAddIn.PmTransactionEntryWindow.DocumentType.Value.ToString, DictionaryAddIn.PmTransactionEntryWindow.VoucherNumberWork.Value.ToString, DictionaryAddIn.PmTransactionEntryWindow.VendorId.Value.ToString, "", "", "")
        Catch ex As Exception
            ' The message text joins a fixed prefix with the exception text, and the last argument
            ' comes from string-table entry 12546. Nothing is rethrown, so the delete procedure
            ' carries on.
            Dim shown As Boolean = DictionaryAddIn.ShowMessage("Call DELDISTFORPO" & ex.Message, "ACVOHDRM_PM_Transaction_Entry_Delete_Procedure", 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' This is wired as a CancelEventArgs handler but never touches e.Cancel, so validation always
    ''' proceeds. Its only effect is a SaveFormByName call keyed by the PO number alone.
    ''' </summary>
    Public Shared Sub ValidatePoNumber(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Try
            Dim result As Object = SaveFormByName(DictionaryAddIn.PoDistributionKey, False, "", DictionaryAddIn.PoEntryWindow.PoNumber.Value.ToString, "", "", "", "", "")
        Catch ex As Exception
            Dim shown As Boolean = DictionaryAddIn.ShowMessage("Call DELDISTFORPO" & ex.Message, "POP30300_Default_Item_Int_Before", 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Reading the local actions button value is the only step. An exception from reaching the PO
    ''' entry form is reported with the same arguments as in ValidatePoNumber.
    ''' </summary>
    Public Shared Sub OnLocalActionsClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim localAction As Short = DictionaryAddIn.PoEntryForm.PopPoEntry.LocalActionsButton.Value
        Catch ex As Exception
            Dim shown As Boolean = DictionaryAddIn.ShowMessage("Call DELDISTFORPO" & ex.Message, "POP30300_Default_Item_Int_Before", 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' The item number and line number come from whichever line-scroll row is current when the
    ''' function fires. Vendor and Ord identify the PO header alongside the PO number.
    ''' </summary>
    Public Shared Sub OnDeletePoLine(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Applications.DynamicsDictionary.PopPoLineForm.DelForPoFunction.InvokeEventArgs)
        Try
            Dim result As Object = SaveFormByName(DictionaryAddIn.PoDistributionKey, False, "", DictionaryAddIn.PoEntryWindow.PoNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.VendorId.Value.ToString, DictionaryAddIn.PoEntryWindow.LineScroll.ItemNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.LineScroll.LineNumber.Value.ToString, DictionaryAddIn.PoEntryWindow.Ord.Value.ToString, "")
        Catch ex As Exception
            ' Failures here go to the session log instead of a message box, so the user sees no
            ' dialog.
            DictionaryAddIn.WriteSessionLog("DeleteDistrForPO", "", "", ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' The Capture handlers have no Try block. CType throws InvalidCastException if the sender is
    ''' not a DictionaryForm, and that exception reaches whatever raised the event. Each call
    ''' overwrites the previous reference.
    ''' </summary>
    Public Shared Sub CaptureMainForm(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.MainForm = CType(sender, DictionaryForm)
    End Sub

    Public Shared Sub CaptureSecondaryForm(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.SecondaryForm = CType(sender, DictionaryForm)
    End Sub


    Public Shared Sub CaptureLookupForm(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.LookupForm = CType(sender, DictionaryForm)
    End Sub


    Public Shared Sub CaptureFormReference(ByVal sender As Object, ByVal e As EventArgs)
        DictionaryAddIn.ReferencedForm = CType(sender, DictionaryForm)
    End Sub

    ''' <summary>
    ''' If the sender is not a Window, TryCast yields Nothing and the CType that follows throws.
    ''' That exception is then logged under WinOpen3002.
    ''' </summary>
    Public Shared Sub CaptureWindowAndParent(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Try
                Dim openedWindow As Window = TryCast(sender, Window)

                DictionaryAddIn.UserWindow = CType(sender, Window)
                ' When the parent is not a DictionaryForm, this cast throws after UserWindow has
                ' already been set. In that case the two shared fields refer to different windows.
                DictionaryAddIn.UserWindowParentForm = CType(openedWindow.Parent, DictionaryForm)
            Catch ex As Exception
                DictionaryAddIn.WriteSessionLog("WinOpen3002", "", "", ex.Message)
            End Try
        Catch genericException As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The form is stored before ShowElasticWindow and OpenSpecs run, so both can use the
    ''' reference. Table names are set before OpenSpecs, so it sees them.
    ''' </summary>
    Public Shared Sub LoadAccountDistributions(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.AccountDistributionsForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.Choice42, DictionaryAddIn.AccountDistributionsElastic)
            DictionaryAddIn.AccountDistributionsElastic.GPTable1 = "GL00105"
            ' The account number passes through LookupHandlers.FormatAccountNumber before
            ' ToString, and the result is the only non-empty key.
            OpenSpecs(DictionaryAddIn.AccountDistributionsElastic, False, LookupHandlers.FormatAccountNumber(DictionaryAddIn.AccountWindow.AccountNumberCs.Value).ToString, "", "", "", "", "", "")
        Catch ex As Exception

        End Try
    End Sub


    Public Shared Sub LoadSegmentDistributions(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.SegmentDistributionsForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.Choice44, DictionaryAddIn.SegmentDistributionsElastic)
            DictionaryAddIn.SegmentDistributionsElastic.GPTable1 = "GL00100"
            ' Segment ID and segment number become the first two keys, and the remaining five are
            ' empty.
            OpenSpecs(DictionaryAddIn.SegmentDistributionsElastic, False, DictionaryAddIn.SegmentWindow.SegmentId.Value.ToString, DictionaryAddIn.SegmentWindow.SegmentNumber.Value.ToString, "", "", "", "", "")
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub LoadAnalysisDimensions(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.AnalysisDimensionsForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.Choice06, DictionaryAddIn.AnalysisDimensionsElastic)
            ' Both keys are trimmed. No table names are assigned here, so the elastic object keeps
            ' whatever GPTable values it already holds.
            OpenSpecs(DictionaryAddIn.AnalysisDimensionsElastic, False, DictionaryAddIn.DimensionCodeWindow.AaTrxDim.Value.ToString.Trim, DictionaryAddIn.DimensionCodeWindow.AaTrxDimCode.Value.ToString.Trim, "", "", "", "", "")
        Catch ex As Exception
        End Try
    End Sub


    Public Shared Sub LoadAssetDistributions(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.AssetDistributionsForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.Choice43, DictionaryAddIn.AssetDistributionsElastic)
            ' Asset ID and asset class ID are trimmed before use, and no table names are assigned.
            OpenSpecs(DictionaryAddIn.AssetDistributionsElastic, False, DictionaryAddIn.GeneralMaintenanceWindow.AssetId.Value.ToString.Trim, DictionaryAddIn.GeneralMaintenanceWindow.AssetClassId.Value.ToString.Trim, "", "", "", "", "")
        Catch ex As Exception
        End Try
    End Sub


    Public Shared Sub LoadJournalEntryLines(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.JournalEntryForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.MessageKey48, DictionaryAddIn.JournalEntryElastic)
            DictionaryAddIn.JournalEntryElastic.GPTable1 = "GL00100"
            DictionaryAddIn.JournalEntryElastic.GPTable2 = "GL00105"
            ' The three keys are the journal entry, plus the account index and sequence line of
            ' the current transaction-scroll row.
            OpenSpecs(DictionaryAddIn.JournalEntryElastic, False, DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString, DictionaryAddIn.JournalEntryWindow.TransactionScroll.AccountIndex.Value.ToString, DictionaryAddIn.JournalEntryWindow.TransactionScroll.SequenceLine.Value.ToString, "", "", "", "")
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub LoadAccountScrollLines(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.AccountScrollForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.ScreenTitleIndexC, DictionaryAddIn.AccountScrollElastic)
            ' This follows the same key pattern as LoadJournalEntryLines but reads the
            ' AccountScroll row and sets no table names.
            OpenSpecs(DictionaryAddIn.AccountScrollElastic, False, DictionaryAddIn.AccountScrollWindow.JournalEntry.Value.ToString, DictionaryAddIn.AccountScrollWindow.AccountScroll.AccountIndex.Value.ToString, DictionaryAddIn.AccountScrollWindow.AccountScroll.SequenceLine.Value.ToString, "", "", "", "")
        Catch ex As Exception
        End Try
    End Sub


    Public Shared Sub LoadEmptyGrid(ByVal sender As Object, ByVal e As EventArgs)
        Try
            ' No form reference is stored, and all seven keys passed to OpenSpecs are empty.
            ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipC, DictionaryAddIn.EmptyGridElastic)
            OpenSpecs(DictionaryAddIn.EmptyGridElastic, False, "", "", "", "", "", "", "")
        Catch ex As Exception
        End Try
    End Sub


    Public Shared Sub LoadTransactionSequence(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.TransactionSequenceForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.Choice03, DictionaryAddIn.TransactionSequenceElastic)
            DictionaryAddIn.TransactionSequenceElastic.GPTable1 = "GL00100"
            DictionaryAddIn.TransactionSequenceElastic.GPTable2 = "GL00105"
            ' The account number is formatted and then passed through GetSqlColumnText. The third
            ' key is SequenceNumber, whereas LoadTransactionLines uses SequenceLine, even though
            ' both use Choice03.
            OpenSpecs(DictionaryAddIn.TransactionSequenceElastic, False, DictionaryAddIn.TransactionSequenceWindow.JournalEntry.Value.ToString, LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(DictionaryAddIn.TransactionSequenceWindow.TransactionScroll.AccountNumber.Value)), DictionaryAddIn.TransactionSequenceWindow.TransactionScroll.SequenceNumber.Value.ToString, "", "", "", "")
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub LoadTransactionLines(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.TransactionLinesForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.Choice03, DictionaryAddIn.TransactionLinesElastic)
            DictionaryAddIn.TransactionLinesElastic.GPTable1 = "GL00100"
            DictionaryAddIn.TransactionLinesElastic.GPTable2 = "GL00105"
            ' This matches LoadTransactionSequence except that the third key is the row's
            ' SequenceLine.
            OpenSpecs(DictionaryAddIn.TransactionLinesElastic, False, DictionaryAddIn.TransactionLinesWindow.JournalEntry.Value.ToString, LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(DictionaryAddIn.TransactionLinesWindow.TransactionScroll.AccountNumber.Value)), DictionaryAddIn.TransactionLinesWindow.TransactionScroll.SequenceLine.Value.ToString, "", "", "", "")
        Catch ex As Exception
        End Try
    End Sub

    Public Shared Sub LoadCheckbookDistributions(ByVal sender As Object, ByVal e As EventArgs)
        Try
            DictionaryAddIn.CheckbookDistributionsForm = CType(sender, DictionaryForm)
            ShowElasticWindow(DictionaryAddIn.Choice05, DictionaryAddIn.CheckbookDistributionsElastic)
            ' Unlike the other keys, the distribution sequence field itself is converted with CInt
            ' and then CStr instead of through Value.ToString. A conversion failure is caught and
            ' discarded along with any other exception.
            OpenSpecs(DictionaryAddIn.CheckbookDistributionsElastic, False, DictionaryAddIn.CheckbookTransactionWindow.CheckbookId.Value.ToString, DictionaryAddIn.CheckbookTransactionWindow.CmTrxNumber.Value.ToString, LookupHandlers.GetSqlColumnText(LookupHandlers.FormatAccountNumber(DictionaryAddIn.CheckbookTransactionWindow.CmTrxDistributions.AccountNumber.Value)), CStr(CInt(DictionaryAddIn.CheckbookTransactionWindow.CmTrxDistributions.DistributionSequenceNumber)), "", "", "")
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
