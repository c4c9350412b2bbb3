' Handles Dexterity window events for the sales and purchasing entry screens by remembering which
' form raised each event and deciding whether to attach a companion elastic form. Each Entered
' handler stores the parent form of the sender window in a shared DictionaryAddIn field. It then
' reads a per-client setting through LookupHandlers.LookupValue2 and, if the setting matches a
' string-table value and the companion form is hidden, passes the key and form to
' ScheduleDelayedExtend. The Load handlers show the elastic form at once, set its GPTable1 and
' GPTable2 to table names, and call OpenSpecs with identifiers read from the matching entry
' window. All state lives in shared DictionaryAddIn fields, so the latest event for a screen
' replaces whatever an earlier one stored.
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class FormEventHandlers

        ''' <summary>
        ''' The sender is expected to be a Window, and its Parent is the form that gets recorded;
        ''' the other Entered handlers below follow the same pattern with a different key, field and
        ''' companion form.
        ''' </summary>
        Public Shared Sub HandleSopHeaderEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                ' If the sender is not a Window, TryCast yields Nothing and reading Parent throws;
                ' if Parent is not a DictionaryForm, CType throws; either way the exception is
                ' swallowed and SopHeaderForm keeps its previous value.
                DictionaryAddIn.SopHeaderForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            ' The setting key is read from the string table on every event rather than cached.
            Dim settingKey As String = StringTable.ReadString(779973)
            ' VB's And does not short-circuit, so IsFormVisible runs even when the lookup result
            ' does not match; the extend is scheduled only when both conditions hold.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey30, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.SopHeaderElastic) Then
                ' Scheduling is deferred rather than done inline; the key passed here is the same
                ' one used in the lookup above.
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey30, DictionaryAddIn.SopHeaderElastic)
            End If
        End Sub

        ''' <summary>
        ''' Sales line counterpart of the header handler, keyed by MessageKey31 and paired with
        ''' SopLineElastic.
        ''' </summary>
        Public Shared Sub HandleSopLineEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                DictionaryAddIn.SopLineForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey31, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.SopLineElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey31, DictionaryAddIn.SopLineElastic)
            End If
        End Sub

        Public Shared Sub HandleSopDetailEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                DictionaryAddIn.SopDetailForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            ' MessageKey45 ties the sales detail screen to SopDetailElastic.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey45, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.SopDetailElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey45, DictionaryAddIn.SopDetailElastic)
            End If
        End Sub

        Public Shared Sub HandlePopHeaderEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                DictionaryAddIn.PopHeaderForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            ' Purchasing header uses MessageKey41 with PopHeaderElastic.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey41, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.PopHeaderElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey41, DictionaryAddIn.PopHeaderElastic)
            End If
        End Sub

        Public Shared Sub HandleVendorEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                DictionaryAddIn.VendorForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            ' Visibility is checked on FourthGridForm, the same form LoadVendorAddressGrid fills
            ' under the same MessageKey49.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey49, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.FourthGridForm) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey49, DictionaryAddIn.FourthGridForm)
            End If
        End Sub

        Public Shared Sub HandleDocumentEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                DictionaryAddIn.DocumentForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            ' This screen is paired with ThirdGridForm under MessageKey51.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.MessageKey51, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ThirdGridForm) Then
                ScheduleDelayedExtend(DictionaryAddIn.MessageKey51, DictionaryAddIn.ThirdGridForm)
            End If
        End Sub

        ''' <summary>
        ''' Records the sender itself rather than its parent, for events raised directly by a form.
        ''' </summary>
        Public Shared Sub CaptureDictionaryForm(ByVal sender As Object, ByVal e As EventArgs)
            Try
                ' TryCast does not throw on a mismatch, so a sender that is not a DictionaryForm
                ' sets CapturedForm to Nothing and overwrites any earlier value.
                DictionaryAddIn.CapturedForm = TryCast(sender, DictionaryForm)
            Catch ex As Exception
            End Try
        End Sub

        Public Shared Sub HandleInvoiceEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                DictionaryAddIn.InvoiceForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            ' These last three Entered handlers use Choice keys instead of MessageKey keys for
            ' both the lookup and the scheduled extend.
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.Choice06, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.InvoiceElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice06, DictionaryAddIn.InvoiceElastic)
            End If
        End Sub

        Public Shared Sub HandlePoEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                DictionaryAddIn.PoForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.Choice43, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.PoElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice43, DictionaryAddIn.PoElastic)
            End If
        End Sub

        Public Shared Sub HandleReceiptEntered(ByVal sender As Object, ByVal e As EventArgs)
            Try
                DictionaryAddIn.ReceiptForm = CType(TryCast(sender, Window).Parent, DictionaryForm)
            Catch ex As Exception
            End Try
            Dim settingKey As String = StringTable.ReadString(779973)
            If LookupHandlers.LookupValue2(settingKey, DictionaryAddIn.Choice48, DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) And Not IsFormVisible(DictionaryAddIn.ReceiptElastic) Then
                ScheduleDelayedExtend(DictionaryAddIn.Choice48, DictionaryAddIn.ReceiptElastic)
            End If
        End Sub

        ''' <summary>
        ''' Shows the sales line elastic form and loads it for the line currently selected in the
        ''' sales entry scroll.
        ''' </summary>
        Public Shared Sub LoadSopLineGrid(ByVal sender As Object, ByVal e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.Choice49, DictionaryAddIn.SopLineGridElastic)
            ' GPTable1 and GPTable2 are set after the window is shown but before OpenSpecs, so
            ' OpenSpecs sees the new table names.
            DictionaryAddIn.SopLineGridElastic.GPTable1 = StringTable.ReadString(780111)
            DictionaryAddIn.SopLineGridElastic.GPTable2 = StringTable.ReadString(780128)
            ' OpenSpecs takes the form, a False flag, then seven strings: document number, type,
            ' customer, item, line sequence and a record value, with unused slots passed as empty
            ' strings. CInt on the document type throws if the field text is not numeric.
            OpenSpecs(DictionaryAddIn.SopLineGridElastic, False, DictionaryAddIn.SopEntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.SopEntryWindow.SopType.Value.ToString(), DictionaryAddIn.SopEntryWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.SopEntryWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.SopEntryWindow.LineScroll.LineItemSequence.Value.ToString(), CStr(LookupHandlers.ReadRecordValue(CInt(DictionaryAddIn.SopEntryWindow.SopType.Value.ToString()), DictionaryAddIn.SopEntryWindow.SopNumber.Value.ToString())), "")
        End Sub

        Public Shared Sub LoadSopSummary(ByVal sender As Object, ByVal e As EventArgs)
            ' Unlike the other Load handlers, this one does not set GPTable1 or GPTable2, so
            ' whatever table names the shared form already holds stay in place.
            ShowElasticWindow(DictionaryAddIn.MessageKey43, DictionaryAddIn.SopSummaryElastic)
            ' Only the document number, type and customer are passed; the remaining four slots are
            ' empty.
            OpenSpecs(DictionaryAddIn.SopSummaryElastic, False, DictionaryAddIn.SopSummaryWindow.SopNumber.Value.ToString(), DictionaryAddIn.SopSummaryWindow.SopType.Value.ToString(), DictionaryAddIn.SopSummaryWindow.CustomerNumber.Value.ToString(), "", "", "", "")
        End Sub

        Public Shared Sub LoadVendorAddressGrid(ByVal sender As Object, ByVal e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey49, DictionaryAddIn.FourthGridForm)
            DictionaryAddIn.FourthGridForm.GPTable1 = StringTable.ReadString(780671)
            ' GPTable2 is cleared explicitly because FourthGridForm is a shared field and could
            ' otherwise keep a second table name from an earlier load.
            DictionaryAddIn.FourthGridForm.GPTable2 = ""
            ' This form is keyed by vendor and address code alone.
            OpenSpecs(DictionaryAddIn.FourthGridForm, False, DictionaryAddIn.VendorAddressWindow.VendorId.Value.ToString(), DictionaryAddIn.VendorAddressWindow.AddressCode.Value.ToString(), "", "", "", "", "")
        End Sub

        Public Shared Sub LoadPopRequisitionGrid(ByVal sender As Object, ByVal e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey33, DictionaryAddIn.PopRequisitionElastic)
            DictionaryAddIn.PopRequisitionElastic.GPTable1 = StringTable.ReadString(780686)
            DictionaryAddIn.PopRequisitionElastic.GPTable2 = StringTable.ReadString(780703)
            ' The argument order here is requisition number, item, line number, then Ord, which
            ' differs from the purchase order line order below.
            OpenSpecs(DictionaryAddIn.PopRequisitionElastic, False, DictionaryAddIn.PopRequisitionWindow.PopRequisitionNumber.Value.ToString(), DictionaryAddIn.PopRequisitionWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.PopRequisitionWindow.LineScroll.LineNumber.Value.ToString(), DictionaryAddIn.PopRequisitionWindow.Ord.Value.ToString(), "", "", "")
        End Sub

        Public Shared Sub LoadPopRequisitionLineGrid(ByVal sender As Object, ByVal e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.ScreenTitleSkipAt, DictionaryAddIn.PopRequisitionLineElastic)
            ' The requisition line form reuses the same two string-table entries as the
            ' requisition form, under the ScreenTitleSkipAt key.
            DictionaryAddIn.PopRequisitionLineElastic.GPTable1 = StringTable.ReadString(780686)
            DictionaryAddIn.PopRequisitionLineElastic.GPTable2 = StringTable.ReadString(780703)
            OpenSpecs(DictionaryAddIn.PopRequisitionLineElastic, False, DictionaryAddIn.PopRequisitionLineWindow.PopRequisitionNumber.Value.ToString(), DictionaryAddIn.PopRequisitionLineWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.PopRequisitionLineWindow.LineScroll.LineNumber.Value.ToString(), DictionaryAddIn.PopRequisitionLineWindow.Ord.Value.ToString(), "", "", "")
        End Sub

        Public Shared Sub LoadPoLineGrid(ByVal sender As Object, ByVal e As EventArgs)
            ShowElasticWindow(DictionaryAddIn.MessageKey32, DictionaryAddIn.PoLineElastic)
            ' The table string used as GPTable2 for requisitions becomes GPTable1 here, with
            ' another entry as GPTable2.
            DictionaryAddIn.PoLineElastic.GPTable1 = StringTable.ReadString(780703)
            DictionaryAddIn.PoLineElastic.GPTable2 = StringTable.ReadString(780720)
            ' The purchase order number and vendor come before item, line number and Ord, leaving
            ' two empty slots at the end.
            OpenSpecs(DictionaryAddIn.PoLineElastic, False, DictionaryAddIn.PoLineWindow.PoNumber.Value.ToString(), DictionaryAddIn.PoLineWindow.VendorId.Value.ToString(), DictionaryAddIn.PoLineWindow.LineScroll.ItemNumber.Value.ToString(), DictionaryAddIn.PoLineWindow.LineScroll.LineNumber.Value.ToString(), DictionaryAddIn.PoLineWindow.Ord.Value.ToString(), "", "")
        End Sub

    End Class
End Namespace
