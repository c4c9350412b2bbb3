' Event handlers that react to the host application's windows and procedures by calling shared
' helpers with keys read from the host windows' current field values. The delete handlers pass an
' extension form, the CO_ELASTIC_PURGE_BATCH flag and the record's key parts to CO_DeleteRecord.
' The open and menu handlers store the calling DictionaryForm in a shared field, attach an
' extension form with CO_ExtendWindow, set its table names and call CO_DisplayRecord with the
' CO_ELASTIC_INQUIRY_ONLY flag. Other code shares state with these handlers only through the
' shared window references, forms and sender fields.
Imports System.Data.SqlClient
Imports System
Imports System.ComponentModel

Imports System.CodeDom.Compiler
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports TGPResources
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Runs when an inventory line-item delete procedure is invoked. It picks the adjustment or
    ''' transfer extension form from the transaction type and builds the key from the open window,
    ''' so that window must still show the line being deleted.
    ''' </summary>
    Public Shared Sub CO_TGPDeleteElasticRecord_IvLineDelete(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Applications.DynamicsDictionary.IvDeleteLineItemProcedure.InvokeEventArgs)


        Try

            ' The parameter and both constants are compared as text; a value matching neither
            ' constant falls through to the empty Case Else and nothing is deleted.
            Select Case e.inParam1.ToString
                Case CO_TRXTYPE_INVENTORY_ADJUSTMENT.ToString
                    ' When CO_TGP_DEFAULT_SERIES_IV is Nothing, the first key part is the window's
                    ' document type; otherwise CO_TGP_DEFAULT_SERIES is sent in its place. The
                    ' other three key parts are the same in both branches.
                    If IsNothing(CO_TGP_DEFAULT_SERIES_IV) Then
                        ' The third argument is omitted. The key is document type, document
                        ' number, then the item number and line sequence of the scroll row
                        ' currently in the window.
                        CO_DeleteRecord(CO_fExtInvTransaction, CBool(CO_ELASTIC_PURGE_BATCH), , CO_tnInvTransactionWindow.IvDocumentType.Value.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString)
                    Else
                        CO_DeleteRecord(CO_fExtInvTransaction, CBool(CO_ELASTIC_PURGE_BATCH), , CO_TGP_DEFAULT_SERIES.ToString, CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.ItemNumber.Value.ToString, CO_tnInvTransactionWindow.IvTransactionScroll.LineSeqNumber.Value.ToString)
                    End If

                Case CO_TRXTYPE_INVENTORY_TRANSFER.ToString
                    ' Same choice as the adjustment branch, but the key is read from the transfer
                    ' window and its transfer scroll.
                    If IsNothing(CO_TGP_DEFAULT_SERIES_IV) Then
                        CO_DeleteRecord(CO_fExtInvTransfer, CBool(CO_ELASTIC_PURGE_BATCH), , CO_tnInvTransferWindow.IvDocumentType.Value.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString)
                    Else
                        CO_DeleteRecord(CO_fExtInvTransfer, CBool(CO_ELASTIC_PURGE_BATCH), , CO_TGP_DEFAULT_SERIES.ToString, CO_tnInvTransferWindow.IvDocumentNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.ItemNumber.Value.ToString, CO_tnInvTransferWindow.IvTransferScroll.LineSeqNumber.Value.ToString)
                    End If
                Case Else

            End Select

        Catch ex As Exception

        Finally


        End Try

    End Sub

    ''' <summary>
    ''' Deletes the extension record for a whole sales document, keyed only by the SOP type and
    ''' number shown in the entry window; any exception is caught and discarded.
    ''' </summary>
    Public Shared Sub CO_TGPDeleteElasticRecord_SopDocDelete(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Applications.DynamicsDictionary.SopDeleteDocumentProcedure.InvokeEventArgs)


        Try

            CO_DeleteRecord(CO_fExtSOPEntry, CBool(CO_ELASTIC_PURGE_BATCH), , CO_tnSOPEntryWindow.SopTypeDatabase.Value.ToString, CO_tnSOPEntryWindow.SopNumber.Value.ToString)

        Catch ex As Exception

        Finally


        End Try

    End Sub

    Public Shared Sub CO_TGPDeleteElasticRecord_SopLineDelete(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Applications.DynamicsDictionary.SopDeleteLineProcedure.InvokeEventArgs)

        Try

        Catch ex As Exception
            CO_advMessage("Error: " & ex.Message, CO_CapAdvTMessage, CO_MULTIPLE, CO_JUSTNOW, "", Nothing, CO_NOTE)
        End Try

    End Sub

    ''' <summary>
    ''' The key is only the PO number from the entry window. e.Cancel is never set here, so the
    ''' host's delete carries on whether or not CO_DeleteRecord succeeds.
    ''' </summary>
    Public Shared Sub CO_TGPDeleteElasticRecord_PODelete(ByVal sender As Object, ByVal e As CancelEventArgs)


        Try

            CO_DeleteRecord(CO_fExtPOEntry, CBool(CO_ELASTIC_PURGE_BATCH), , CO_tnPOEntryWindow.PoNumber.Value.ToString)

        Catch ex As Exception
            Dim boolMessage As Boolean
            boolMessage = CO_advMessage("Error: " & ex.Message, CO_CapAdvTMessage, CO_MULTIPLE, CO_JUSTNOW, , CO_RUN_COLOR, CO_NOTE)
        Finally


        End Try

    End Sub

    Public Shared Sub CO_TGPPODeleteElasticRecord_ActionButton(ByVal sender As Object, ByVal e As System.EventArgs)


        Dim locID As Integer

        Try
            locID = CO_tn_frmPOEntry.PopPoEntry.LocalActionsButton.Value
        Catch ex As Exception
            CO_advMessage("Error: " & ex.Message, CO_CapAdvTMessage, CO_MULTIPLE, CO_JUSTNOW, "", Nothing, CO_NOTE)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same extension form as the whole-PO delete but with a longer key: PO number,
    ''' vendor, the current row's item and line number, Ord, and an empty final part. Errors are
    ''' discarded without a message.
    ''' </summary>
    Public Shared Sub CO_TGPDeleteElasticRecord_POLineDelete(ByVal sender As Object, ByVal e As Microsoft.Dexterity.Applications.DynamicsDictionary.PopPoLineForm.DelForPoFunction.InvokeEventArgs)


        Try

            CO_DeleteRecord(CO_fExtPOEntry, CBool(CO_ELASTIC_PURGE_BATCH), , CO_tnPOEntryWindow.PoNumber.Value.ToString, CO_tnPOEntryWindow.VendorId.Value.ToString, CO_tnPOEntryWindow.LineScroll.ItemNumber.Value.ToString, CO_tnPOEntryWindow.LineScroll.LineNumber.Value.ToString, CO_tnPOEntryWindow.Ord.Value.ToString, "")

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Each of these four handlers only stores the opened posting form in its own shared field.
    ''' CType throws if the sender is not a DictionaryForm, and with no Try block that exception
    ''' reaches the caller.
    ''' </summary>
    Public Shared Sub CO_TGPGLSeriesPost_OpenAfterOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

        CO_TGPGLSeriesPost_Sender = CType(sender, DictionaryForm)

    End Sub

    Public Shared Sub CO_TGPIVSeriesPost_OpenAfterOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

        CO_TGPIVSeriesPost_Sender = CType(sender, DictionaryForm)

    End Sub

    Public Shared Sub CO_TGPRmSeriesPost_OpenAfterOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

        CO_TGPRmSeriesPost_Sender = CType(sender, DictionaryForm)

    End Sub

    Public Shared Sub CO_TGPPmSeriesPost_OpenAfterOriginal(ByVal sender As Object, ByVal e As System.EventArgs)

        CO_TGPPmSeriesPost_Sender = CType(sender, DictionaryForm)

    End Sub

    ''' <summary>
    ''' Account maintenance open handler; the later handlers follow the same order: store the
    ''' sender, extend the window, set table names, then display.
    ''' </summary>
    Public Shared Sub CO_ActMaintOperations(ByVal sender As Object, ByVal e As System.EventArgs)


        Try

            CO_TGPAccountMaintenance_Sender = CType(sender, DictionaryForm)   'Primes the window "form".
            CO_ExtendWindow(CO_sWNAccountMaintenance, CO_fExtActMaint)
            ' The table name is set before CO_DisplayRecord so it is already in place when that
            ' call runs.
            CO_fExtActMaint.CO_GPTable1 = "GL00108"
            ' The window holds a composite account; CO_CompositeToAccount converts it before it is
            ' turned into the single key part.
            CO_DisplayRecord(CO_fExtActMaint, CBool(CO_ELASTIC_INQUIRY_ONLY), CO_CompositeToAccount(CO_tnActMaintWindow.AccountNumberCs.Value).ToString)
        Catch ex As Exception

        Finally


        End Try

    End Sub

    Public Shared Sub CO_GLSegmentOperations(ByVal sender As Object, ByVal e As System.EventArgs)


        Try

            CO_TGPGLSegment_Sender = CType(sender, DictionaryForm)   'Primes the window "form".
            CO_ExtendWindow(CO_sWNGLSegment, CO_fExtGLSegment)
            CO_fExtGLSegment.CO_GPTable1 = "GL40000"
            ' Two key parts: segment ID and segment number.
            CO_DisplayRecord(CO_fExtGLSegment, CBool(CO_ELASTIC_INQUIRY_ONLY), CO_tnGLSegmentWindow.SegmentId.Value.ToString, CO_tnGLSegmentWindow.SegmentNumber.Value.ToString)
        Catch ex As Exception

        Finally


        End Try

    End Sub

    ''' <summary>
    ''' Unlike its neighbours, this handler sets no CO_GPTable1; both dimension values are trimmed
    ''' before being used as key parts.
    ''' </summary>
    Public Shared Sub CO_AATrxDimCodeMntOperations(ByVal sender As Object, ByVal e As System.EventArgs)


        Try

            CO_TGPAATrxDimCodeMnt_Sender = CType(sender, DictionaryForm)   'Primes the window "form".
            CO_ExtendWindow(CO_sWNAATrxDimCodeMnt, CO_fExtAATrxDimCode)
            CO_DisplayRecord(CO_fExtAATrxDimCode, CBool(CO_ELASTIC_INQUIRY_ONLY), CO_tnAATrxDimCodeMntWindow.AaTrxDim.Value.ToString.Trim, CO_tnAATrxDimCodeMntWindow.AaTrxDimCode.Value.ToString.Trim)
        Catch ex As Exception

        Finally


        End Try

    End Sub

    Public Shared Sub CO_JEOperations(ByVal sender As Object, ByVal e As System.EventArgs)


        Try

            CO_TGPTransactionEntry_Sender = CType(sender, DictionaryForm)   'Primes the window "form".
            CO_ExtendWindow(CO_sWNTransactionEntry, CO_fExtJEntry)
            CO_fExtJEntry.CO_GPTable1 = "GL10000"
            CO_fExtJEntry.CO_GPTable2 = "GL10001"
            ' Key is journal entry, then the account index and sequence line of the selected
            ' scroll row.
            CO_DisplayRecord(CO_fExtJEntry, CBool(CO_ELASTIC_INQUIRY_ONLY), CO_tnJEWindow.JournalEntry.Value.ToString, CO_tnJEWindow.TransactionScroll.AccountIndex.Value.ToString, CO_tnJEWindow.TransactionScroll.SequenceLine.Value.ToString)

        Catch ex As Exception

        Finally


        End Try

    End Sub

    ''' <summary>
    ''' No sender is stored, and every key argument is left out, so CO_DisplayRecord gets only the
    ''' form and the flag.
    ''' </summary>
    Public Shared Sub CO_AccountLookupOperations(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            CO_ExtendWindow(CO_sWNAccountLookup, CO_fExtAccountLookup)
            CO_DisplayRecord(CO_fExtAccountLookup, CBool(CO_ELASTIC_INQUIRY_ONLY), , , , , , )
        Catch ex As Exception

        Finally


        End Try

    End Sub

    Public Shared Sub CO_JE_I_Operations(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            CO_TGPTransactionEntry_I_Sender = CType(sender, DictionaryForm)   'Primes the window "form".
            CO_ExtendWindow(CO_sWNJEInquiry, CO_fExtJEntry_I)
            CO_fExtJEntry_I.CO_GPTable1 = "GL10000"
            CO_fExtJEntry_I.CO_GPTable2 = "GL10001"
            ' The inquiry scroll shows an account number rather than an index, so it goes
            ' composite to account to index. The resulting key has the same shape as
            ' CO_JEOperations: journal entry, account index, sequence line.
            Dim intActTrx As Integer = CO_GetAccountIndex(CO_CompositeToAccount(CO_tnJE_I_Window.TransactionScroll.AccountNumber.Value))
            CO_DisplayRecord(CO_fExtJEntry_I, CBool(CO_ELASTIC_INQUIRY_ONLY), CO_tnJE_I_Window.JournalEntry.Value.ToString, intActTrx.ToString, CO_tnJE_I_Window.TransactionScroll.SequenceLine.Value.ToString)

        Catch ex As Exception

        Finally


        End Try

    End Sub

    ''' <summary>
    ''' No window is extended and nothing is displayed here; errors from the cast are discarded.
    ''' </summary>
    Public Shared Sub CO_GLBatchOperations(ByVal sender As Object, ByVal e As System.EventArgs)


        Try

            ' The menu sender is the host form the menu item was added to.
            CO_TGPGLBatch_Sender = CType(sender, DictionaryForm)
        Catch ex As Exception

        End Try

    End Sub

    Public Shared Sub CO_CustomerOperations(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            CO_TGPCustomerMaintenance_Sender = CType(sender, DictionaryForm)   'Primes the window "form".
            CO_ExtendWindow(CO_sWNCustomerMaintenance, CO_fExtCustomer)
            ' Two customer tables are set before display; the key is the customer number alone.
            CO_fExtCustomer.CO_GPTable1 = "RM00101"
            CO_fExtCustomer.CO_GPTable2 = "RM00103"
            CO_DisplayRecord(CO_fExtCustomer, CBool(CO_ELASTIC_INQUIRY_ONLY), CO_tnCustomerWindow.CustomerNumber.Value.ToString, , , , , )
        Catch ex As Exception

        Finally


        End Try

    End Sub


    Public Shared Sub CO_ItemInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            CO_TGPItemInquiry_Sender = CType(sender, DictionaryForm)   'Primes the window "form".
            CO_ExtendWindow(CO_sWNItemInquiry, CO_fExtItemInquiry)
            CO_fExtItemInquiry.CO_GPTable1 = "IV00101"
            ' The second table name is set to an empty string, replacing any value left on this
            ' shared form from an earlier open.
            CO_fExtItemInquiry.CO_GPTable2 = ""
            CO_DisplayRecord(CO_fExtItemInquiry, CBool(CO_ELASTIC_INQUIRY_ONLY), CO_tnItemInquiryWindow.ItemNumber.Value.ToString, , , , , )
        Catch ex As Exception

        Finally


        End Try

    End Sub

    ''' <summary>
    ''' Key is item number plus the lot number of the selected lot scroll row. Only the lot number
    ''' is trimmed, and no table names are set.
    ''' </summary>
    Public Shared Sub CO_LotNumberInquiryOperations(ByVal sender As Object, ByVal e As System.EventArgs)

        Try

            CO_TGPLotNumberInquiry_Sender = CType(sender, DictionaryForm)
            CO_ExtendWindow(CO_sWNLotNumberInquiry, CO_fExtLotNumberInquiry)
            CO_DisplayRecord(CO_fExtLotNumberInquiry, CBool(CO_ELASTIC_INQUIRY_ONLY), CO_tnLotNumberInquiryWindow.ItemNumber.Value.ToString, CO_tnLotNumberInquiryWindow.IvLotNumberInquiryScroll.LotNumber.Value.ToString.Trim)

        Catch ex As Exception

        End Try

    End Sub

End Class
End Namespace
