' Saves the add-in's grid form data tied to a record when a delete procedure runs in the host
' Dexterity dictionary. Each handler either picks a grid form by an action type or always uses one
' form. It then passes SaveForm or SaveFormByName the record's key values, read from the matching
' window's fields or from the procedure's own parameters. Keys go in fixed positional slots, and
' unused slots are filled with empty strings. Each handler with a body catches its own exceptions
' and writes them to the session log.
Namespace App
Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' The action type comes from the first procedure parameter. Keys are read from the window
    ''' fields shown at that moment, not from the parameters, so what gets saved depends on that
    ''' window still holding the deleted record's key values when the procedure fires.
    ''' </summary>
    Public Shared Sub HandleAddRecordDeleted(sender As Object, e As Microsoft.Dexterity.Applications.DynamicsDictionary.AddRecordDeletedRecordProcedure.InvokeEventArgs)
        ' Declared outside the Try so the Catch can append it to the log message. If reading the
        ' first parameter throws, it is still empty there.
        Dim ActionTypeIvc As String = ""
        Try

            ActionTypeIvc = e.inParam1.ToString
            Dim CurrentRecordArray As String = e.inParam2.ToString
            Dim CurrentCategory As Int16 = e.inParam3
            Dim CurrentEntryType As Int16 = e.inParam4

            ' The action type is compared against string table entries in order, and the first
            ' matching Case wins.
            Select Case ActionTypeIvc
                ' These action types match an empty branch, so they save nothing and, unlike
                ' unmatched types, write nothing to the session log.
                Case StringTable.ReadString(778094), StringTable.ReadString(778123), StringTable.ReadString(778150), _
                    StringTable.ReadString(778179), StringTable.ReadString(778218), StringTable.ReadString(778245), _
                    StringTable.ReadString(778290), StringTable.ReadString(778323), StringTable.ReadString(778350), _
                    StringTable.ReadString(778391), StringTable.ReadString(778422)

                Case StringTable.ReadString(778447)
                    ' Saved through the form's screen title rather than the form object. The key
                    ' is the account number after FormatAccountNumber, not the raw field value.
                    SaveFormByName(DictionaryAddIn.AccountGridForm.pScreenTitle, False, "", LookupHandlers.FormatAccountNumber(DictionaryAddIn.AccountWindow.AccountNumberCs.Value).ToString(), "", "", "", "", "")
                Case StringTable.ReadString(778478)
                    ' Keys are the owner first, then the address code. The vendor address branch
                    ' below uses the same two-key layout.
                    SaveForm(DictionaryAddIn.SecondGridForm, False, "", DictionaryAddIn.CustomerAddressWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.CustomerAddressWindow.AddressCode.Value.ToString(), "", "", "", "")
                Case StringTable.ReadString(778521)
                    SaveFormByName(DictionaryAddIn.FirstGridForm.pScreenTitle, False, "", DictionaryAddIn.CustomerWindow.CustomerNumber.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(778554)
                    SaveForm(DictionaryAddIn.CustomerItemGridForm, False, "", DictionaryAddIn.CustomerItemWindow.CustomerNumber.Value.ToString(), DictionaryAddIn.CustomerItemWindow.ItemNumber.Value.ToString(), "", "", "", "")
                Case StringTable.ReadString(778593)
                    SaveForm(DictionaryAddIn.EmployeeGridForm, False, "", DictionaryAddIn.PaUprEmployeeMntWindow.EmployeeId.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(778610)
                    SaveForm(DictionaryAddIn.InternetAddressGridForm, False, "", DictionaryAddIn.InternetAddressWindow.LocalMasterType.Value.ToString(), DictionaryAddIn.InternetAddressWindow.MasterId.Value.ToString(), DictionaryAddIn.InternetAddressWindow.AddressCode.Value.ToString(), "", "", "")
                Case StringTable.ReadString(778633)
                    ' Same call as the inventory transaction branch of HandleIvDeleteDocument, so
                    ' a delete reaching either handler saves with identical arguments.
                    SaveForm(DictionaryAddIn.IvTransactionGridForm, True, "", DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString(), "", "", "", "")
                Case StringTable.ReadString(778664)
                    SaveForm(DictionaryAddIn.FifthGridForm, False, "", DictionaryAddIn.ItemWindow.ItemNumber.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(778689)
                    SaveForm(DictionaryAddIn.JournalEntryGridForm, False, "", DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(778720)
                    SaveForm(DictionaryAddIn.PayablesTrxGridForm, False, "", DictionaryAddIn.PayablesTrxWindow.DocumentType.Value.ToString(), DictionaryAddIn.PayablesTrxWindow.VoucherNumberWork.Value.ToString(), "", "", "", "")
                Case StringTable.ReadString(778759)
                    SaveForm(DictionaryAddIn.ProspectGridForm, False, "", DictionaryAddIn.ProspectWindow.ProspectId.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(778794)
                    ' Both receivables keys are trimmed before saving, as are the bin keys below.
                    ' Other branches pass field text on as it is, trailing spaces included.
                    SaveForm(DictionaryAddIn.ReceivablesTrxGridForm, False, "", DictionaryAddIn.ReceivablesTrxWindow.RmDocumentTypeAll.Value.ToString().Trim(), DictionaryAddIn.ReceivablesTrxWindow.RmDocumentNumberWork.Value.Trim(), "", "", "", "")
                Case StringTable.ReadString(778821)
                    SaveForm(DictionaryAddIn.PaymentTermsGridForm, False, "", DictionaryAddIn.PaymentTermsWindow.PaymentTermsId.Value.ToString().Trim(), "", "", "", "", "")
                Case StringTable.ReadString(778864)
                    SaveForm(DictionaryAddIn.SalespersonGridForm, False, "", DictionaryAddIn.SalespersonWindow.SalespersonId.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(778903)
                    SaveForm(DictionaryAddIn.LocationGridForm, False, "", DictionaryAddIn.LocationWindow.LocationCode.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(778936)
                    SaveForm(DictionaryAddIn.BinGridForm, False, "", DictionaryAddIn.BinWindow.LocationCode.Value.Trim(), DictionaryAddIn.BinWindow.LineScroll.Bin.Value.Trim(), "", "", "", "")
                Case StringTable.ReadString(778963)
                    SaveForm(DictionaryAddIn.SalesTerritoryGridForm, False, "", DictionaryAddIn.SalesTerritoryWindow.SalesTerritory.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(779010)
                    SaveForm(DictionaryAddIn.UserGridForm, False, "", DictionaryAddIn.UserWindow.UserId.Value.ToString(), "", "", "", "", "")
                Case StringTable.ReadString(779037)
                    SaveForm(DictionaryAddIn.FourthGridForm, False, "", DictionaryAddIn.VendorAddressWindow.VendorId.Value.ToString(), DictionaryAddIn.VendorAddressWindow.AddressCode.Value.ToString(), "", "", "", "")
                Case StringTable.ReadString(779068)
                    SaveForm(DictionaryAddIn.ThirdGridForm, False, "", DictionaryAddIn.VendorWindow.VendorId.Value.ToString(), "", "", "", "", "")
                Case Else
                    ' An unmatched action type is only logged, with the type as the last argument,
                    ' and nothing is saved.
                    DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779097), StringTable.ReadString(779142), StringTable.ReadString(779199), ActionTypeIvc)
            End Select

        Catch ex As Exception
            ' The log text is a string table prefix with the action type appended, so a failure
            ' before the type is read logs the prefix alone.
            DictionaryAddIn.WriteSessionLog(StringTable.ReadString(779097), StringTable.ReadString(779236) & ActionTypeIvc, "", ex.Message)
        End Try
    End Sub
    Public Shared Sub HandleIvDeleteDocument(sender As Object, e As Microsoft.Dexterity.Applications.DynamicsDictionary.IvDeleteDocumentProcedure.InvokeEventArgs)
        ' Failures here end the handler and are logged. Unmatched types are ignored.
        Try
            ' Here the action type is the fourth procedure parameter, not the first as in
            ' HandleAddRecordDeleted.
            Dim ActionTypeIvc As String = ""
            ActionTypeIvc = e.inParam4.ToString
            Select Case ActionTypeIvc
                Case StringTable.ReadString(13381)
                    ' Both document branches pass True as the second argument, while the line item
                    ' handler passes False for the same grid forms.
                    SaveForm(DictionaryAddIn.IvTransactionGridForm, True, "", DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString(), "", "", "", "")
                Case StringTable.ReadString(13387)
                    SaveForm(DictionaryAddIn.IvReceiptGridForm, True, "", DictionaryAddIn.IvReceiptWindow.IvDocumentType.Value.ToString(), DictionaryAddIn.IvReceiptWindow.IvDocumentNumber.Value.ToString(), "", "", "", "")
            End Select
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog("HandleIvDeleteDocument", "Custom data deletion not completed", "", ex.Message)
        End Try
    End Sub
    Public Shared Sub HandleIvDeleteLineItem(sender As Object, e As Microsoft.Dexterity.Applications.DynamicsDictionary.IvDeleteLineItemProcedure.InvokeEventArgs)
        Try
            Dim ActionTypeIvc As String = ""
            ' Unlike the document handler, every key comes from the procedure parameters and no
            ' window field is read. The action type itself also fills the first key slot.
            ActionTypeIvc = e.inParam1.ToString
            Select Case ActionTypeIvc
                Case StringTable.ReadString(13381)
                    ' Key slots are filled from parameters 1, 2, 5 and 3 in that order. With the
                    ' type in slot 1, the first key lines up with the document type used as the
                    ' first key in HandleIvDeleteDocument.
                    SaveForm(DictionaryAddIn.IvTransactionGridForm, False, "", e.inParam1.ToString, e.inParam2.ToString, e.inParam5.ToString, e.inParam3.ToString, "", "")
                Case StringTable.ReadString(13387)
                    SaveForm(DictionaryAddIn.IvReceiptGridForm, False, "", e.inParam1.ToString, e.inParam2.ToString, e.inParam5.ToString, e.inParam3.ToString, "", "")
            End Select
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog("HandleIvDeleteLineItem", "Custom data deletion not completed", "", ex.Message)
        End Try
    End Sub

    'Sales
    Public Shared Sub HandleSopDeleteDocument(sender As Object, e As Microsoft.Dexterity.Applications.DynamicsDictionary.SopDeleteDocumentProcedure.InvokeEventArgs)
        Try
            ' There is no action type check: every sales document delete saves SixthGridForm keyed
            ' by SOP number, then SOP type. That is the reverse of the type-then-number order used
            ' for inventory and payables documents.
            SaveForm(DictionaryAddIn.SixthGridForm, False, "", DictionaryAddIn.EntryWindow.SopNumber.Value.ToString(), DictionaryAddIn.EntryWindow.SopTypeDatabase.Value.ToString(), "", "", "", "")
        Catch ex As Exception
            DictionaryAddIn.WriteSessionLog("HandleSopDeleteDocument", "Custom data deletion not completed", "", ex.Message)
        End Try
    End Sub
    Public Shared Sub HandleSopDeleteLine(sender As Object, e As Microsoft.Dexterity.Applications.DynamicsDictionary.SopDeleteLineProcedure.InvokeEventArgs)
    End Sub

End Class
End Namespace
