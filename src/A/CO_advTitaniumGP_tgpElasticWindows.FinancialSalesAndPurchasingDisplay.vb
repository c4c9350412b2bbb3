' Each handler here answers a window event by reading key fields from one window and passing them
' to CO_DisplayRecord; two of them pass keys to CO_DeleteRecord instead. Every call also carries
' an identifier for that window's extension data and a flag that is True whenever CO_SplitWindow
' is non-zero. Keys go in fixed positional slots, and slots a window has no key for are filled
' with empty strings, so every call has the same number of arguments. The windows, identifiers and
' CO_SplitWindow are all shared members of CO_advTitaniumGP_TitaniumGP, so each handler reads
' whatever those members hold when the event fires. Every handler reports any exception to
' ErrorHandler with its own sender and event arguments and then rethrows it.
Namespace A
Partial Class CO_advTitaniumGP_tgpElasticWindows


    'tnAATrxDimCodeMntWindow_DisplayRecord
    Public Shared Sub CO_tnAATrxDimCodeWindow_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        ' The Try covers the key reads as well as the call, so a failure while reading a window
        ' field is reported the same way as a failure inside CO_DisplayRecord.
        Try

            ' Both keys are trimmed before the call, so leading or trailing spaces in the
            ' dimension or its code never reach CO_DisplayRecord; the four remaining slots stay
            ' empty.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtAATrxDimCode, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> 0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDim.Value.Trim, _
                CO_advTitaniumGP_TitaniumGP.CO_tnAATrxDimCodeMntWindow.AaTrxDimCode.Value.Trim, _
                "", _
                "", _
                "", _
                "" _
            )

 
 
        Catch except As Exception
            ' ErrorHandler gets the original sender and event arguments along with the exception,
            ' so the report can tie the failure to the event that raised it.
            Call ErrorHandler(except, e, g)

            ' A bare Throw rethrows the same exception with its original stack trace once it has
            ' been reported, so the caller of this handler still sees the failure.
            Throw
        End Try
    End Sub 'tnAATrxDimCodeMntWindow_DisplayRecord
 
    'tnActMaintWindow_DisplayRecord
    Public Shared Sub CO_tnActMaint_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The only key is the window's composite account number, first converted by
            ' CO_CompositeToAccount and then turned into a string.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtActMaint, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> 0, _
                CO_advTitaniumGP_tgpFunctions.CO_CompositeToAccount(CO_advTitaniumGP_TitaniumGP.CO_tnActMaintWindow.AccountNumberCs.Value).ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            ' Reporting happens before the rethrow, so the error is recorded even if the caller
            ' does not catch it.
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnActMaintWindow_DisplayRecord

    'tnGLSegmentWindow_DisplayRecord
    Public Shared Sub CO_tnGLSegment_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' Segment id and segment number together form the key; both go through ToString and
            ' are passed untrimmed.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtGLSegment, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnGLSegmentWindow.SegmentId.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnGLSegmentWindow.SegmentNumber.Value.ToString, _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnGLSegmentWindow_DisplayRecord

    'tnJEWindow_DisplayRecordHdr
    Public Shared Sub CO_tnJE_DisplayRecordHdr( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' This is the header variant: only the journal entry number is passed, and slots two
            ' and three stay empty. CO_tnJE_DisplayRecord uses the same identifier and the same
            ' first key but fills those two slots from TransactionScroll, so the two calls differ
            ' only in how many keys they supply.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnJEWindow_DisplayRecordHdr

    'tnJEWindow_DisplayRecord
    Public Shared Sub CO_tnJE_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.TransactionScroll.AccountIndex.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.TransactionScroll.SequenceLine.Value.ToString, _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            ' The exception is rethrown here as in the header handler, so a failed line lookup
            ' does not stop the failure from reaching the caller.
            Throw
        End Try
    End Sub 'tnJEWindow_DisplayRecord
 
    'tnJE_I_Window_DisplayRecordHdr
    Public Shared Sub CO_tnJE_I_DisplayRecordHdr( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' This handler follows CO_tnJE_DisplayRecordHdr but reads CO_tnJE_I_Window and passes
            ' the CO_fExtJEntry_I identifier, so the two journal windows are told apart by
            ' identifier and not by key.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnJE_I_Window.JournalEntry.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnJE_I_Window_DisplayRecordHdr

    'tnJE_I_Window_DisplayRecord
    Public Shared Sub CO_tnJE_I_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' This window's scroll holds an account number rather than an index, so the second key
            ' is built in two steps: CO_CompositeToAccount converts the composite number, then
            ' CO_GetAccountIndex maps that result to an index. The slot then holds the same kind
            ' of value that CO_tnJE_DisplayRecord reads directly from AccountIndex.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtJEntry_I, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnJE_I_Window.JournalEntry.Value.ToString, _
                CO_advTitaniumGP_tgpFunctions.CO_GetAccountIndex(CO_advTitaniumGP_tgpFunctions.CO_CompositeToAccount(CO_advTitaniumGP_TitaniumGP.CO_tnJE_I_Window.TransactionScroll.AccountNumber.Value)), _
                CO_advTitaniumGP_TitaniumGP.CO_tnJE_I_Window.TransactionScroll.SequenceLine.Value.ToString, _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnJE_I_Window_DisplayRecord


    'tnCustomerWindow_DisplayRecord
    Public Shared Sub CO_tnCustomer_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The customer number is the only key, passed through ToString without trimming.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.CustomerNumber.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnCustomerWindow_DisplayRecord

    'tnCustomerWindow_DeleteRecord
    Public Shared Sub CO_tnCustomer_DeleteRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try


            Dim sReturn As Object

            ' The delete call has one more leading argument than the display call, an empty string
            ' right after the split flag. The customer number therefore sits one position later
            ' than in CO_tnCustomer_DisplayRecord, with five empty slots after it.
            sReturn = _
                CO_DeleteRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                "", _
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.CustomerNumber.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            ' Delete failures are reported with the same sender and event arguments as display
            ' failures, so ErrorHandler sees no difference between the two kinds of event.
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnCustomerWindow_DeleteRecord


    'tnItemInquiry_DisplayRecord
    Public Shared Sub CO_tnItemInquiry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The item number alone identifies the record for the item inquiry window.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtItemInquiry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnItemInquiryWindow.ItemNumber.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnItemInquiry_DisplayRecord

    'tnLotNumberInquiry_DisplayRecord
    Public Shared Sub CO_tnLotNumberInquiry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The item number comes first, then the lot number from IvLotNumberInquiryScroll, so a
            ' lot is always looked up under its item.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtLotNumberInquiry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnLotNumberInquiryWindow.ItemNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnLotNumberInquiryWindow.IvLotNumberInquiryScroll.LotNumber.Value.ToString, _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnLotNumberInquiry_DisplayRecord

    'tnSerialNumberInquiry_DisplayRecord
    Public Shared Sub CO_tnSerialNumberInquiry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The key is built the same way as for lot inquiry, but the second value is the serial
            ' number from IvSerialNumberInquiryScroll and the identifier is different.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtSerialNumberInquiry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnSerialNumberInquiryWindow.ItemNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnSerialNumberInquiryWindow.IvSerialNumberInquiryScroll.SerialNumber.Value.ToString, _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnSerialNumberInquiry_DisplayRecord

    'tnVendorInquiry_DisplayRecord
    Public Shared Sub CO_tnVendorInquiry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The vendor id is the single key.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtVendorInquiry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnVendorInquiryWindow.VendorId.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnVendorInquiry_DisplayRecord

    'tnEmployeeInquiry_DisplayRecord
    Public Shared Sub CO_tnEmployeeInquiry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The employee id is the single key.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtEmployeeInquiry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnEmployeeInquiryWindow.EmployeeId.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnEmployeeInquiry_DisplayRecord
    'tnCustomerInquiry_DisplayRecord
    Public Shared Sub CO_tnCustomerInquiry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The key field is the same one CO_tnCustomer_DisplayRecord uses, but the
            ' CO_fExtCustomerInquiry identifier is passed, so the inquiry window is kept apart
            ' from the customer window.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtCustomerInquiry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnCustomerInquiryWindow.CustomerNumber.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnCustomerInquiry_DisplayRecord
    'tnProspectsWindow_DisplayRecord
    Public Shared Sub CO_tnProspects_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The prospect id is the single key.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtProspects, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnProspectsWindow.ProspectId.Value.ToString, _
                "", _
                "", _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnProspectsWindow_DisplayRecord

    'tnReceivablesWindow_DisplayRecord
    Public Shared Sub CO_tnReceivables_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The keys are document type, then document number, then customer number. All three
            ' are trimmed; DocumentType needs ToString before Trim because its Value is not used
            ' as a string directly, while the other two Values are trimmed as they are.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtReceivables, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.DocumentType.Value.ToString.Trim, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.RmDocumentNumberWork.Value.Trim, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.CustomerNumber.Value.Trim, _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnReceivablesWindow_DisplayRecord

    'tnReceivablesApplied_DisplayRecord
    Public Shared Sub CO_tnApplySalesDoc_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The customer and the applying document come from the window header, and the applied
            ' document comes from RmAppliedDocumentScroll; all three are trimmed.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtApplySalesDocument, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnRMCashApplyWindow.CustomerNumber.Value.Trim, _
                CO_advTitaniumGP_TitaniumGP.CO_tnRMCashApplyWindow.DocumentNumber.Value.Trim, _
                CO_advTitaniumGP_TitaniumGP.CO_tnRMCashApplyWindow.RmAppliedDocumentScroll.DocumentNumber.Value.Trim, _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnReceivablesApplied_DisplayRecord
    'tnPOEntryWindow_DisplayRecord
    Public Shared Sub CO_tnPOEntry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' Five keys are passed in order: PO number, vendor, the scroll's item and line number,
            ' then Ord. Only the last slot is left empty.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOEntry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.PoNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.VendorId.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.ItemNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.LineScroll.LineNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOEntryWindow.Ord.Value.ToString, _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnPOEntryWindow_DisplayRecord

    'tnPOInquiry_DisplayRecord
    Public Shared Sub CO_tnPOInquiry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The keys and their order match CO_tnPOEntry_DisplayRecord but are read from
            ' CO_tnPOPInquiryWindow, and a separate identifier is passed.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOInquiry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInquiryWindow.PoNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInquiryWindow.VendorId.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInquiryWindow.LineScroll.ItemNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInquiryWindow.LineScroll.LineNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInquiryWindow.Ord.Value.ToString, _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnPOInquiry_DisplayRecord

    'tnVoidHistoric_DisplayRecord
    Public Shared Sub CO_tnVoidHistoric_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' All three keys (document number, voucher number and vendor) come from PaymentScroll
            ' rather than from window header fields.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtVoidHistoryTransactions, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPMVoidHistoricWindow.PaymentScroll.DocumentNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPMVoidHistoricWindow.PaymentScroll.VoucherNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPMVoidHistoricWindow.PaymentScroll.VendorId.Value.ToString, _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnVoidHistoric_DisplayRecord

    'tnVoidOpen_DisplayRecord
    Public Shared Sub CO_tnVoidOpen_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The key order matches CO_tnVoidHistoric_DisplayRecord, with the values read from
            ' TransactionsScroll and a separate identifier passed.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtVoidOpenTransactions, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPMVoidOpenWindow.TransactionsScroll.DocumentNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPMVoidOpenWindow.TransactionsScroll.VoucherNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPMVoidOpenWindow.TransactionsScroll.VendorId.Value.ToString, _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnVoidOpen_DisplayRecord

    'tnReceivingsWindow_DisplayRecord
    Public Shared Sub CO_tnReceivings_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The keys are receipt number and vendor from the header, then item and receipt line
            ' number from LineScroll, with the last two slots empty.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorId.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ItemNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ReceiptLineNumber.Value.ToString, _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnReceivingsWindow_DisplayRecord

    ''' <summary>
    ''' This handler deletes using the same four keys that CO_tnReceivings_DisplayRecord displays
    ''' with, so a record can be located for deletion by the same key values used to show it.
    ''' </summary>
    Public Shared Sub CO_tnReceivings_DeleteRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try


            Dim sReturn As Object

            ' As in CO_tnCustomer_DeleteRecord, an extra empty string follows the split flag, so
            ' each receiving key sits one position later than in the display call.
            sReturn = _
                CO_DeleteRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecTran, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, "", _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.PopReceiptNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.VendorId.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ItemNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow.LineScroll.ReceiptLineNumber.Value.ToString, _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnReceivingsWindow_DeleteRecord

    'tnPOPDistEntry_DisplayRecord
    Public Shared Sub CO_tnPOPDistributionEntry_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' Receipt number, then the scroll line's account converted by CO_CompositeToAccount,
            ' then its sequence number. Unlike the other converted accounts in this file, the
            ' converted account is passed without an explicit ToString.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOPDistEntry, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPDistributionEntryWindow.ReceiptNumber.Value.ToString, _
                CO_advTitaniumGP_tgpFunctions.CO_CompositeToAccount(CO_advTitaniumGP_TitaniumGP.CO_tnPOPDistributionEntryWindow.DistScroll.AccountNumber.Value), _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPDistributionEntryWindow.DistScroll.SequenceNumber.Value.ToString, _
                 "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnPOPDistEntry_DisplayRecord

    'tnPOPInvoices_DisplayRecord
    Public Shared Sub CO_tnPOPInvoices_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' All six key slots are filled: receipt number, vendor, then the scroll line's item,
            ' PO number, matched-shipment value and receipt line number. This is the only call
            ' here that leaves no key slot empty.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPOPInvoice, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorId.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ItemNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.PoNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.MatchedToShipment.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.LineScroll.ReceiptLineNumber.Value.ToString _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnPOPInvoices_DisplayRecord
    
    'tnPopSerialWindow_DisplayRecord
    Public Shared Sub CO_tnRecSerial_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try

            ' The receipt number and receipt line come from PopReceiptLineData, the item from the
            ' window, and the serial/lot number and its sequence from SelectedScroll, leaving one
            ' slot empty.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtRecSerial, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.PopReceiptNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.PopReceiptLineData.ReceiptLineNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.ItemNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotNumber.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPopSerialWindow.SelectedScroll.SerialLotSeqNumber.Value.ToString, _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)

            Throw
        End Try
    End Sub 'tnPopSerialWindow_DisplayRecord

    'tnPayablesWindow_DisplayRecord
    Public Shared Sub CO_tnPayables_DisplayRecord( _
    ByVal e As Object, ByVal g As System.EventArgs)
        Try
            ' Both shared values are set before CO_DisplayRecord runs, so CO_LastWindowUsed and
            ' CO_LastDocumentUsed name this window and voucher even if the display call then
            ' throws.
            CO_advTitaniumGP_TitaniumGP.CO_LastWindowUsed = CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.nameOfForm
            ' The stored voucher is trimmed but the one passed below is not; for example, a
            ' voucher field of "00042   " is stored as "00042" but sent to CO_DisplayRecord with
            ' its trailing spaces.
            CO_advTitaniumGP_TitaniumGP.CO_LastDocumentUsed = CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.VoucherNumberWork.Value.ToString.Trim
            ' The key order is document type, voucher number, vendor, which mirrors
            ' CO_tnReceivables_DisplayRecord but without any trimming.
            CO_DisplayRecord( _
                CO_advTitaniumGP_TitaniumGP.CO_fExtPayables, _
                CO_advTitaniumGP_TitaniumGP.CO_SplitWindow <> _
                0, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.DocumentType.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.VoucherNumberWork.Value.ToString, _
                CO_advTitaniumGP_TitaniumGP.CO_tnPayablesWindow.VendorId.Value.ToString, _
                "", _
                "", _
                "" _
            )

        Catch except As Exception
            Call ErrorHandler(except, e, g)
            ' Because the shared last-used values were already set, they are not rolled back when
            ' this rethrow happens.
            Throw
        End Try

    End Sub 'tnPayablesWindow_DisplayRecord
 

End Class

End Namespace
