' Event handlers that link Dexterity windows for manufacture orders, bills of materials,
' picklists, vendors, addresses, dimensions, assets, accounts, segments and journal entries to
' companion elastic forms held as shared fields on DictionaryAddIn. The export handlers read key
' fields from the current Dexterity window as strings and pass them, with the target form, to
' OpenSpecs. Some of them first call ShowElasticWindow with a screen title. The select handlers
' remember the parent DictionaryForm once and, when a configured lookup matches, schedule a
' delayed extend for a form that is not yet visible. The close handlers honour a one-shot skip
' flag; otherwise they close and clear the elastic form and reset its open flag.
Imports Microsoft.Dexterity.Bridge
Namespace App
    Partial Friend Class FormEventHandlers
        ''' <summary>
        ''' Keyed only by the manufacture order number. Every OpenSpecs call in this file takes the
        ''' form, False and exactly seven strings, and unused key slots are filled with empty
        ''' strings, here six of them.
        ''' </summary>
        Public Shared Sub ExportManufactureOrder(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.PicklistElasticForm, False, DictionaryAddIn.ManufacturingPicklistWindow.ManufactureOrder.Value.ToString, "", "", "", "", "", "")
        End Sub
        ''' <summary>
        ''' SkipManufactureOrderClose is a one-shot guard. When it is set, it is cleared and this
        ''' single close is ignored, leaving ManufactureOrderElasticForm and
        ''' ManufactureOrderFormOpen as they were, so the next close goes through normally.
        ''' </summary>
        Public Shared Sub CloseManufactureOrderForm(ByVal sender As Object, ByVal e As System.EventArgs)
            If DictionaryAddIn.SkipManufactureOrderClose = True Then
                DictionaryAddIn.SkipManufactureOrderClose = False : Exit Sub
            End If
            ' Closing and then setting the field to Nothing means a repeated close event finds
            ' Nothing and skips Close, while the open flag below is still reset either way.
            If Not DictionaryAddIn.ManufactureOrderElasticForm Is Nothing Then
                DictionaryAddIn.ManufactureOrderElasticForm.Close() : DictionaryAddIn.ManufactureOrderElasticForm = Nothing
            End If
            DictionaryAddIn.ManufactureOrderFormOpen = False
        End Sub
        ''' <summary>
        ''' Shows the form under ScreenTitleSkipAj before loading it. It is keyed by item number,
        ''' BOM category, BOM name, revision level and revision level sequence, with the last two
        ''' slots empty.
        ''' </summary>
        Public Shared Sub ExportBomComponent(ByVal sender As Object, ByVal e As System.EventArgs)
            ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAj, DictionaryAddIn.BomRevisionElasticForm)
            OpenSpecs(DictionaryAddIn.BomRevisionElasticForm, False, DictionaryAddIn.BomRevisionWindow.ItemNumber.Value.ToString, DictionaryAddIn.BomRevisionWindow.BomCat.Value.ToString, DictionaryAddIn.BomRevisionWindow.BomName.Value.ToString, DictionaryAddIn.BomRevisionWindow.RevisionLevel.Value.ToString, DictionaryAddIn.BomRevisionWindow.RevisionLevelSequence.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' Caches the sender's parent DictionaryForm the first time only, because the assignment
        ''' runs just while ActiveDictionaryForm is Nothing, so later calls keep the first form
        ''' captured.
        ''' </summary>
        Public Shared Sub RefreshBomSelection(ByVal sender As Object, ByVal e As System.EventArgs)
            ' If sender is not a Window, TryCast yields Nothing and reading Parent throws; if the
            ' parent is not a DictionaryForm, CType throws. In either case the empty Catch leaves
            ' ActiveDictionaryForm unchanged and the handler carries on to the check below.
            Try : If DictionaryAddIn.ActiveDictionaryForm Is Nothing Then DictionaryAddIn.ActiveDictionaryForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception : End Try
            ' The delayed extend is scheduled only when the lookup for this screen title and
            ' client returns the expected string table value and the BOM revision form is not
            ' visible. Because And does not short-circuit, both the lookup and the visibility
            ' check run on every call.
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipAj, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.BomRevisionElasticForm) Then ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAj, DictionaryAddIn.BomRevisionElasticForm)
        End Sub
        ''' <summary>
        ''' Same five keys as ExportBomComponent, but without ShowElasticWindow first.
        ''' </summary>
        Public Shared Sub ExportBomRevision(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.BomRevisionElasticForm, False, DictionaryAddIn.BomRevisionWindow.ItemNumber.Value.ToString, DictionaryAddIn.BomRevisionWindow.BomCat.Value.ToString, DictionaryAddIn.BomRevisionWindow.BomName.Value.ToString, DictionaryAddIn.BomRevisionWindow.RevisionLevel.Value.ToString, DictionaryAddIn.BomRevisionWindow.RevisionLevelSequence.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' Same one-shot skip pattern as the manufacture order close, applied to
        ''' SkipBomRevisionClose, BomRevisionElasticForm and BomRevisionFormOpen.
        ''' </summary>
        Public Shared Sub CloseRevisionForm(ByVal sender As Object, ByVal e As System.EventArgs)
            If DictionaryAddIn.SkipBomRevisionClose = True Then
                DictionaryAddIn.SkipBomRevisionClose = False : Exit Sub
            End If
            If Not DictionaryAddIn.BomRevisionElasticForm Is Nothing Then
                DictionaryAddIn.BomRevisionElasticForm.Close() : DictionaryAddIn.BomRevisionElasticForm = Nothing
            End If
            DictionaryAddIn.BomRevisionFormOpen = False
        End Sub
        ''' <summary>
        ''' The order number comes from the window header, while item number and sequence come from
        ''' the current PicklistScroll row, so the row that is current when the event fires decides
        ''' the keys.
        ''' </summary>
        Public Shared Sub ExportPicklistItem(ByVal sender As Object, ByVal e As System.EventArgs)
            ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAl, DictionaryAddIn.PicklistElasticForm)
            OpenSpecs(DictionaryAddIn.PicklistElasticForm, False, DictionaryAddIn.ManufacturingPicklistWindow.ManufactureOrder.Value.ToString, DictionaryAddIn.ManufacturingPicklistWindow.PicklistScroll.ItemNumber.Value.ToString, DictionaryAddIn.ManufacturingPicklistWindow.PicklistScroll.Seq.Value.ToString, "", "", "", "")
        End Sub
        ''' <summary>
        ''' Same OpenSpecs call as ExportPicklistItem, without showing the window first.
        ''' </summary>
        Public Shared Sub ExportPicklistSequence(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.PicklistElasticForm, False, DictionaryAddIn.ManufacturingPicklistWindow.ManufactureOrder.Value.ToString, DictionaryAddIn.ManufacturingPicklistWindow.PicklistScroll.ItemNumber.Value.ToString, DictionaryAddIn.ManufacturingPicklistWindow.PicklistScroll.Seq.Value.ToString, "", "", "", "")
        End Sub
        ''' <summary>
        ''' Overwrites CapturedDictionaryForm on every call. No Try surrounds the cast, so a sender
        ''' that is not a Window with a DictionaryForm parent raises an exception to the caller
        ''' instead of being ignored.
        ''' </summary>
        Public Shared Sub CaptureParentForm(ByVal sender As Object, ByVal e As System.EventArgs)
            DictionaryAddIn.CapturedDictionaryForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
        End Sub
        ''' <summary>
        ''' Same first-time caching and conditional delayed extend as RefreshBomSelection, using
        ''' PicklistDictionaryForm, ScreenTitleSkipAl and PicklistElasticForm.
        ''' </summary>
        Public Shared Sub SelectPicklistLine(ByVal sender As Object, ByVal e As System.EventArgs)
            Try : If DictionaryAddIn.PicklistDictionaryForm Is Nothing Then DictionaryAddIn.PicklistDictionaryForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception : End Try
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipAl, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.PicklistElasticForm) Then ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAl, DictionaryAddIn.PicklistElasticForm)
        End Sub
        ''' <summary>
        ''' Shows the component BOM form under ScreenTitleSkipAk, then keys it with the same five
        ''' BOM fields, read from ComponentBomWindow.
        ''' </summary>
        Public Shared Sub ExportComponentBom(ByVal sender As Object, ByVal e As System.EventArgs)
            ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAk, DictionaryAddIn.ComponentBomElasticForm)
            OpenSpecs(DictionaryAddIn.ComponentBomElasticForm, False, DictionaryAddIn.ComponentBomWindow.ItemNumber.Value.ToString, DictionaryAddIn.ComponentBomWindow.BomCat.Value.ToString, DictionaryAddIn.ComponentBomWindow.BomName.Value.ToString, DictionaryAddIn.ComponentBomWindow.RevisionLevel.Value.ToString, DictionaryAddIn.ComponentBomWindow.RevisionLevelSequence.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' Same pattern as SelectPicklistLine, caching ComponentBomDictionaryForm and checking
        ''' ComponentBomElasticForm under ScreenTitleSkipAk.
        ''' </summary>
        Public Shared Sub SelectComponentBom(ByVal sender As Object, ByVal e As System.EventArgs)
            Try : If DictionaryAddIn.ComponentBomDictionaryForm Is Nothing Then DictionaryAddIn.ComponentBomDictionaryForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception : End Try
            If LookupHandlers.LookupValue2(StringTable.ReadString(779973), DictionaryAddIn.ScreenTitleSkipAk, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ComponentBomElasticForm) Then ScheduleDelayedExtend(DictionaryAddIn.ScreenTitleSkipAk, DictionaryAddIn.ComponentBomElasticForm)
        End Sub
        ''' <summary>
        ''' Uses SkipPicklistClose as its one-shot guard; otherwise it closes and clears
        ''' PicklistElasticForm and resets PicklistFormOpen.
        ''' </summary>
        Public Shared Sub CloseComponentForm(ByVal sender As Object, ByVal e As System.EventArgs)
            If DictionaryAddIn.SkipPicklistClose = True Then
                DictionaryAddIn.SkipPicklistClose = False : Exit Sub
            End If
            If Not DictionaryAddIn.PicklistElasticForm Is Nothing Then
                DictionaryAddIn.PicklistElasticForm.Close() : DictionaryAddIn.PicklistElasticForm = Nothing
            End If
            DictionaryAddIn.PicklistFormOpen = False
        End Sub
        Public Shared Sub ExportComponentRevision(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.ComponentBomElasticForm, False, DictionaryAddIn.ComponentBomWindow.ItemNumber.Value.ToString, DictionaryAddIn.ComponentBomWindow.BomCat.Value.ToString, DictionaryAddIn.ComponentBomWindow.BomName.Value.ToString, DictionaryAddIn.ComponentBomWindow.RevisionLevel.Value.ToString, DictionaryAddIn.ComponentBomWindow.RevisionLevelSequence.Value.ToString, "", "")
        End Sub
        ''' <summary>
        ''' One-shot guard on SkipComponentBomClose; otherwise it closes and clears
        ''' ComponentBomElasticForm and resets ComponentBomFormOpen.
        ''' </summary>
        Public Shared Sub CloseComponentLookup(ByVal sender As Object, ByVal e As System.EventArgs)
            If DictionaryAddIn.SkipComponentBomClose = True Then
                DictionaryAddIn.SkipComponentBomClose = False : Exit Sub
            End If
            If Not DictionaryAddIn.ComponentBomElasticForm Is Nothing Then
                DictionaryAddIn.ComponentBomElasticForm.Close() : DictionaryAddIn.ComponentBomElasticForm = Nothing
            End If
            DictionaryAddIn.ComponentBomFormOpen = False
        End Sub
        ''' <summary>
        ''' Shows ThirdGridForm under MessageKey51 before keying it by vendor ID alone.
        ''' </summary>
        Public Shared Sub ExportVendor(ByVal sender As Object, ByVal e As System.EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey51, DictionaryAddIn.ThirdGridForm)
            OpenSpecs(DictionaryAddIn.ThirdGridForm, False, DictionaryAddIn.VendorWindow.VendorId.Value.ToString, "", "", "", "", "", "")
        End Sub
        ''' <summary>
        ''' Keys are master type, master ID and address code, in that order, each converted with
        ''' ToString and not trimmed.
        ''' </summary>
        Public Shared Sub ExportAddress(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.AddressElastic, False, DictionaryAddIn.AddressWindow.LocalMasterType.Value.ToString, DictionaryAddIn.AddressWindow.MasterId.Value.ToString, DictionaryAddIn.AddressWindow.AddressCode.Value.ToString, "", "", "", "")
        End Sub
        ''' <summary>
        ''' Trim strips leading and trailing spaces from the dimension and code values, here and in
        ''' ExportAsset. The other handlers pass the ToString result unchanged, so any surrounding
        ''' spaces in those fields reach OpenSpecs as they are.
        ''' </summary>
        Public Shared Sub ExportDimension(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.DimensionElasticForm, False, DictionaryAddIn.DimensionCodeWindow.AaTrxDim.Value.Trim, DictionaryAddIn.DimensionCodeWindow.AaTrxDimCode.Value.Trim, "", "", "", "", "")
        End Sub
        Public Shared Sub ExportAsset(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.AssetElasticForm, False, DictionaryAddIn.GeneralMaintenanceWindow.AssetId.Value.Trim, DictionaryAddIn.GeneralMaintenanceWindow.AssetClassId.Value.Trim, "", "", "", "", "")
        End Sub
        ''' <summary>
        ''' The key is the string that LookupHandlers.FormatAccountNumber produces from the account
        ''' number field, not the raw field value.
        ''' </summary>
        Public Shared Sub ExportAccountNumber(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.AccountDistributionsElastic, False, LookupHandlers.FormatAccountNumber(DictionaryAddIn.GlAccountMaintenanceWindow.AccountNumberCs.Value).ToString, "", "", "", "", "", "")
        End Sub
        ''' <summary>
        ''' Keys are segment ID then segment number, so the ordering matches what the segment form
        ''' reads in its first two slots.
        ''' </summary>
        Public Shared Sub ExportSegment(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.SegmentDistributionsElastic, False, DictionaryAddIn.SegmentWindow.SegmentId.Value.ToString, DictionaryAddIn.SegmentWindow.SegmentNumber.Value.ToString, "", "", "", "", "")
        End Sub
        ''' <summary>
        ''' Journal entry number is the only key. ExportJournalTransaction below targets
        ''' JournalEntryElastic instead and adds the account index and sequence line of the current
        ''' TransactionScroll row.
        ''' </summary>
        Public Shared Sub ExportJournalEntry(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.JournalElasticForm, False, DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString, "", "", "", "", "", "")
        End Sub
        Public Shared Sub ExportJournalTransaction(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.JournalEntryElastic, False, DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString, DictionaryAddIn.JournalEntryWindow.TransactionScroll.AccountIndex.Value.ToString, DictionaryAddIn.JournalEntryWindow.TransactionScroll.SequenceLine.Value.ToString, "", "", "", "")
        End Sub
        ''' <summary>
        ''' Reads from AccountLineWindow and its AccountScroll rather than the journal entry window,
        ''' with the same three-key shape as ExportJournalTransaction.
        ''' </summary>
        Public Shared Sub ExportAccountLine(ByVal sender As Object, ByVal e As System.EventArgs)
            OpenSpecs(DictionaryAddIn.AccountLineElasticForm, False, DictionaryAddIn.AccountLineWindow.JournalEntry.Value.ToString, DictionaryAddIn.AccountLineWindow.AccountScroll.AccountIndex.Value.ToString, DictionaryAddIn.AccountLineWindow.AccountScroll.SequenceLine.Value.ToString, "", "", "", "")
        End Sub
        ''' <summary>
        ''' Calls SaveForm for JournalEntryElastic with the current row's keys. The first string
        ''' slot is passed empty, so the keys start one position later than in the OpenSpecs calls:
        ''' slot two holds the journal entry, slot three the account index and slot four the
        ''' sequence line.
        ''' </summary>
        Public Shared Sub ExportJournalLineValue(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim journalEntrySaved As Object = SaveForm(DictionaryAddIn.JournalEntryElastic, False, "", DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString, DictionaryAddIn.JournalEntryWindow.TransactionScroll.AccountIndex.Value.ToString, DictionaryAddIn.JournalEntryWindow.TransactionScroll.SequenceLine.Value.ToString, "", "", "")
        End Sub
        ''' <summary>
        ''' Same SaveForm call and key positions as ExportJournalLineValue, but it targets
        ''' JournalElasticForm.
        ''' </summary>
        Public Shared Sub ValidateJournalLine(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim journalSaved As Object = SaveForm(DictionaryAddIn.JournalElasticForm, False, "", DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString, DictionaryAddIn.JournalEntryWindow.TransactionScroll.AccountIndex.Value.ToString, DictionaryAddIn.JournalEntryWindow.TransactionScroll.SequenceLine.Value.ToString, "", "", "")
        End Sub
    End Class
End Namespace
