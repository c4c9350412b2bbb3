' Connects events from Dynamics GP host windows to the matching extension forms held in static
' fields of CO_advTitaniumGP_TitaniumGP, for price lists, sales entry and inquiry, analytical
' accounting dimension codes, journal entries and purchase orders. Each handler reads key fields
' from the host window as strings and passes up to six of them to CO_UpdateRecord,
' CO_DisplayRecord or CO_DeleteRecord, with empty strings in unused key slots. Most save handlers
' store first and then call CO_ClearExtensionForm on the same form, so the store must come before
' the clear. Key and line changes reload the form for the new keys, and some of them clear it
' first.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications.GPConnNet
Imports Microsoft.Dexterity.Applications.DictionaryScript
Imports Microsoft.Dexterity.Applications.SmartListScript
Imports Microsoft.Dexterity.Applications.TablesScript
Imports Microsoft.Dexterity.Applications.AdvTrexGpCollectionsScript
Imports Microsoft.DynamicsGP.Modules.AnalyticalAccounts
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
    ''' <summary>
    ''' Loads the price list extension form for the item and the price level in the current scroll
    ''' row. The last four key slots are empty, so the record is keyed by those two values alone.
    ''' </summary>
    Public Shared Sub CO_tnPriceList_DisplayRecord(sender As Object, e As EventArgs)
        CO_DisplayRecord(A.CO_advTitaniumGP_TitaniumGP.CO_fExtPriceList, 1, A.CO_advTitaniumGP_TitaniumGP.CO_tnItemPriceListWindow.ItemNumber.Value, A.CO_advTitaniumGP_TitaniumGP.CO_tnItemPriceListWindow.PriceListScroll.PriceLevel.Value, "", "", "", "")
    End Sub
    Public Shared Sub CO_tnSOPEntry_Save(sender As Object, e As EventArgs)
        ' sender is typed Object, so SaveRecord is resolved late, at run time. The store and clear
        ' run only when it reads False; any other value leaves the extension form untouched.
        If sender.SaveRecord = False Then

            ' Stores under type, number, customer, item and line sequence. The sixth key slot is
            ' empty here, while the customer and item change handlers fill it with the master
            ' number.
            CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, "")
            CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry)
        End If
    End Sub
    ''' <summary>
    ''' Hands the sales transaction entry window and its extension form to CO_DelayDisplayRecord,
    ''' instead of loading the record directly as the change handlers do.
    ''' </summary>
    Public Shared Sub CO_tnSOPEntry_DelayDisplayRecord(sender As Object, e As EventArgs)
        CO_DelayDisplayRecord(A.CO_advTitaniumGP_TitaniumGP.CO_sWNSalesTransactionEntry, A.CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry)
    End Sub
    Public Shared Sub CO_tnSOPEntry_SopNumber_Change(sender As Object, e As EventArgs)
        ' Clearing first means the form starts empty before the lookup for the new document
        ' number.
        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry)
        ' The sixth key comes from CO_GetSOPMasterNumber, given the same type and number strings,
        ' so this lookup uses six keys where the line handlers use five.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, 1, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber(CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString))
    End Sub
    ''' <summary>
    ''' Both checks match the dialog text with a case-sensitive Contains, so they depend on the host
    ''' message's exact wording. A message containing both phrases would run both blocks.
    ''' </summary>
    Public Shared Sub CO_tnSOPEntry_AfterModalDialog(sender As Object, e As AfterModalDialogEventArgs)
        Debug.Print("CO_tnSOPEntry_AfterModalDialog")
        If e.Message.Contains("Do you want to overwrite") Then

            ' Only response 6 is handled, as yes; every other response leaves the extension record
            ' in place.
            Select Case e.Response
                Case 6 'yes
                    ' Deletes by the trimmed SopType and SopNumber in the second and third key
                    ' slots, after an empty first slot. This layout differs from the
                    ' SopTypeDatabase-first keys used when storing and displaying.
                    CO_DeleteRecord(A.CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, 1, "", A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopType.Value.ToString.Trim, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString.Trim, "", "", "", "")
                    Debug.Print("CO_tnSOPEntry_AfterModalDialog end")
                Case Else
                    'do nothing
            End Select
        End If

        ' Answering yes to the save prompt runs the same delete as the overwrite prompt above.
        If e.Message.Contains("Do you want to save the changes?") Then
            Select Case e.Response
                Case 6 'yes
                    CO_DeleteRecord(A.CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, 1, "", A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopType.Value.ToString.Trim, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString.Trim, "", "", "", "")
                    Debug.Print("CO_tnSOPEntry_AfterModalDialog end")
                Case Else
                    'do nothing
            End Select
        End If
    End Sub
    Public Shared Sub CO_tnSOPEntry_CustomerNumber_Change(sender As Object, e As EventArgs)
        ' Unlike the SOP number change, this reload does not clear the form first.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, 1, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber(CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString))
    End Sub
    Public Shared Sub CO_tnSOPEntry_ItemNumber_Change(sender As Object, e As EventArgs)
        ' The store runs only when the host window reports changes, and it always runs before the
        ' display below.
        If CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.IsChanged Then

            CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber(CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString))

        End If
        ' The reload leaves the master number key empty, unlike the store just above.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, 1, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, "")
    End Sub
    Public Shared Sub CO_tnSOPEntry_Line_Update(sender As Object, e As EventArgs)
        ' The line is stored only while the shared CO_TGPCanRepositionWindow flag is true. The
        ' form is not cleared afterwards.
        If CO_advTitaniumGP_TitaniumGP.CO_TGPCanRepositionWindow Then

            CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, "")

        End If
    End Sub
    Public Shared Sub CO_tnSOPEntry_Line_Change(sender As Object, e As EventArgs)
        ' Clears and then displays, keyed down to the line's item and sequence, so each line
        ' change shows that line's record.
        CO_ClearExtensionForm(A.CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry)
        CO_DisplayRecord(A.CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, 1, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.ItemNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.LineScroll.LineItemSequence.Value.ToString, "")
    End Sub

    Public Shared Sub CO_tnSOPEntry_LineDelete(sender As Object, e As EventArgs)
    End Sub
    Public Shared Sub CO_tnSOPEntry_LineLeave(sender As Object, e As EventArgs)
        ' Item and sequence are passed empty, so leaving a line reloads the form with only the
        ' header keys: type, number and customer.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry, 1, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.SopNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPEntryWindow.CustomerNumber.Value.ToString, "", "", "")
    End Sub
    Public Shared Sub CO_tnSOPEntry_Active(sender As Object, e As EventArgs)
        ' "Is Nothing = False" reads as "is not Nothing", so CO_ReleaseFocus is called only once
        ' the extension form exists.
        If CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry Is Nothing = False Then CO_advTitaniumGP_TitaniumGP.CO_fExtSOPEntry.CO_ReleaseFocus()
    End Sub
    Public Shared Sub CO_tnSOPInquiry_SopNumber_Change(sender As Object, e As EventArgs)
        Dim win As Window
        Try
            ' The parent form is captured once. While the shared field is still Nothing, each call
            ' tries again.
            If CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTransactionInquiry_Sender Is Nothing Then
                ' If sender is not a Window, TryCast yields Nothing and win.Parent throws. That
                ' exception, like a failed CType, is swallowed, and the field stays Nothing.
                win = TryCast(sender, Window)
                CO_advTitaniumGP_TitaniumGP.CO_TGPSalesTransactionInquiry_Sender = CType(win.Parent, DictionaryForm)
            End If
        Catch ex As Exception


        End Try
        ' The display runs whether or not the capture above succeeded. It keys on SopType, where
        ' the entry handlers use SopTypeDatabase.
        CO_DisplayRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtSOPInquiry, 1, CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.SopType.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.SopNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.CustomerNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.LineScroll.ItemNumber.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.LineScroll.LineItemSequence.Value.ToString, CO_advTitaniumGP_tgpFunctions.CO_GetSOPMasterNumber(CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.SopType.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnSOPInquiryWindow.SopNumber.Value.ToString))
    End Sub
    Public Shared Sub CO_tnAATrxDimCodeWindow_Save(sender As Object, e As EventArgs)
        ' Stores before clearing, because the form passed to the update is the one that gets
        ' cleared. The record is keyed by dimension and code, trimmed, as the window shows it
        ' (CO_AATrxDimCodeMntOperations) and as in the other three handlers.
        CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode, CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDim.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDimCode.Value.Trim, "", "", "", "")
        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode)
    End Sub

    ''' <summary>
    ''' Does the same store-then-clear as the Save handler above, keyed by the trimmed dimension and
    ''' code.
    ''' </summary>
    Public Shared Sub CO_tnAATrxDimCodeWindow_Save_EnterBeforeOriginal(sender As Object, e As EventArgs)
        CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode, CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDim.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDimCode.Value.Trim, "", "", "", "")
        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode)
    End Sub

    ''' <summary>
    ''' Same store-then-clear, with identical keys, for this event.
    ''' </summary>
    Public Shared Sub CO_tnAATrxDimCodeWindow_Save_ValidateBeforeOriginal(sender As Object, e As EventArgs)
        CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode, CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDim.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDimCode.Value.Trim, "", "", "", "")
        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode)
    End Sub

    ''' <summary>
    ''' Same store-then-clear, with identical keys, for the click event.
    ''' </summary>
    Public Shared Sub CO_tnAATrxDimCodeWindow_Save_ClickBeforeOriginal(sender As Object, e As EventArgs)
        CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode, CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDim.Value.Trim, CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDimCode.Value.Trim, "", "", "", "")
        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode)
    End Sub

    ''' <summary>
    ''' The header save keys the journal record by journal entry number alone, then clears the form.
    ''' </summary>
    Public Shared Sub CO_tnJE_SaveRecordHdr(sender As Object, e As EventArgs)
        CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry, CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value.ToString, "", "", "", "", "")

        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry)
    End Sub

    ''' <summary>
    ''' The detail save adds account index and line sequence to the journal number, so each
    ''' transaction line gets a record separate from the header one.
    ''' </summary>
    Public Shared Sub CO_tnJE_SaveRecordDet(sender As Object, e As EventArgs)
        CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry, CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value.ToString, A.CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.TransactionScroll.AccountIndex.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.TransactionScroll.SequenceLine.Value.ToString, "", "", "")
        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry)
    End Sub

    Public Shared Sub CO_tnPOEntry_Save(sender As Object, e As EventArgs)
        ' Uses five keys: PO number, vendor, line item, line number and the Ord field. The form is
        ' cleared after storing.
        CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.LineNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.Ord.Value.ToString, "")
        CO_ClearExtensionForm(CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry)
    End Sub

    Public Shared Sub CO_tnPOEntry_Line_Update(sender As Object, e As EventArgs)
        ' Stores with the same five keys as the PO save but does not clear, so the form keeps its
        ' values after the line update.
        CO_UpdateRecord(CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.VendorId.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.LineNumber.Value.ToString, CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.Ord.Value.ToString, "")
    End Sub

End Class
End Namespace
