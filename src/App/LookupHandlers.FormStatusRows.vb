' Builds status rows for a fixed set of add-in forms and closes the forms without pending changes,
' reporting whether any changed form remains. AddFormStatusRows first adds one row to the caller's
' table for each of its nine forms that is changed or open. In a second pass it leaves changed
' forms alone and closes the rest. The three Close functions run only that second pass, each over
' its own list of forms. Every function collects the text of changed forms in a local string and
' returns True only when that string ends up nonempty. Exceptions are logged rather than
' propagated.
Namespace App
Partial Friend Class LookupHandlers
#Region "Adjustments"
    ''' <summary>
    ''' Returns True when at least one of the nine forms reports IsChanged and its text was
    ''' appended. Rows are written to the caller's table before any form is closed. For example, if
    ''' frmPM_Voucher is changed and frmAdjustAP is open but unchanged, the method adds two rows.
    ''' The first uses the 835538 status string and the second uses the 835553 one. It then closes
    ''' frmAdjustAP, keeps frmPM_Voucher, and returns True.
    ''' </summary>
    Friend Shared Function AddFormStatusRows(ByRef Data_r As DataTable) As Boolean
        Dim Retorno As String = ""
        Try
            ' Or does not short-circuit, so IsChanged and IsOpen are both read here. IIf likewise
            ' evaluates every argument, so all status strings are read even though only one is
            ' used.
            If DictionaryAddIn.frmCA_Trx_BankToTrx.IsChanged Or DictionaryAddIn.frmCA_Trx_BankToTrx.IsOpen Then
                Dim row As DataRow
                ' Each row is a two-value array: the form's text with the 844121 string removed,
                ' then a status string. IsChanged takes precedence over IsOpen. If Data_r has
                ' fewer than two columns, Rows.Add throws, and the Catch below ends the method
                ' before any form is closed.
                row = Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmCA_Trx_BankToTrx.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmCA_Trx_BankToTrx.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmCA_Trx_BankToTrx.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            If DictionaryAddIn.frmFA_Maintenance.IsChanged Or DictionaryAddIn.frmFA_Maintenance.IsOpen Then
                Dim row As DataRow
                row = Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmFA_Maintenance.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmFA_Maintenance.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmFA_Maintenance.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            If DictionaryAddIn.frmGL_Trx_GeneralJournal.IsChanged Or DictionaryAddIn.frmGL_Trx_GeneralJournal.IsOpen Then
                Dim row As DataRow
                row = Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmGL_Trx_GeneralJournal.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmGL_Trx_GeneralJournal.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmGL_Trx_GeneralJournal.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            If DictionaryAddIn.frmGL_Trx_Periodic.IsChanged Or DictionaryAddIn.frmGL_Trx_Periodic.IsOpen Then
                Dim row As DataRow
                row = Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmGL_Trx_Periodic.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmGL_Trx_Periodic.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmGL_Trx_Periodic.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            If DictionaryAddIn.frmInventoryAdjustments.IsChanged Or DictionaryAddIn.frmInventoryAdjustments.IsOpen Then
                Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmInventoryAdjustments.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmInventoryAdjustments.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmInventoryAdjustments.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            If DictionaryAddIn.frmJob_Adj.IsChanged Or DictionaryAddIn.frmJob_Adj.IsOpen Then
                Dim row As DataRow
                row = Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmJob_Adj.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmJob_Adj.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmJob_Adj.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            If DictionaryAddIn.frmPM_Voucher.IsChanged Or DictionaryAddIn.frmPM_Voucher.IsOpen Then
                Dim row As DataRow
                row = Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmPM_Voucher.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmPM_Voucher.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmPM_Voucher.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            If DictionaryAddIn.frmSO_Fulfillment_New.IsChanged Or DictionaryAddIn.frmSO_Fulfillment_New.IsOpen Then
                Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmSO_Fulfillment_New.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmSO_Fulfillment_New.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmSO_Fulfillment_New.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            If DictionaryAddIn.frmAdjustAP.IsChanged Or DictionaryAddIn.frmAdjustAP.IsOpen Then
                Dim row As DataRow
                row = Data_r.Rows.Add(New Object() {
                    DictionaryAddIn.frmAdjustAP.ToString.Replace(StringTable.ReadString(844121), ""),
                    IIf(DictionaryAddIn.frmAdjustAP.IsChanged, StringTable.ReadString(835538), IIf(DictionaryAddIn.frmAdjustAP.IsOpen, StringTable.ReadString(835553), ""))
                    })
            End If
            ' The second pass starts only after every row has been added, so each row reflects
            ' IsChanged and IsOpen as read before any Close call here. Close is called on every
            ' form whose IsChanged is False, whether or not it is open. Changed forms stay open
            ' and their text, followed by the 16995 string, is appended to Retorno.
            If DictionaryAddIn.frmCA_Trx_BankToTrx.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmCA_Trx_BankToTrx.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmCA_Trx_BankToTrx.Close()
            End If
            If DictionaryAddIn.frmFA_Maintenance.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmFA_Maintenance.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmFA_Maintenance.Close()
            End If
            If DictionaryAddIn.frmGL_Trx_GeneralJournal.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmGL_Trx_GeneralJournal.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmGL_Trx_GeneralJournal.Close()
            End If
            If DictionaryAddIn.frmGL_Trx_Periodic.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmGL_Trx_Periodic.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmGL_Trx_Periodic.Close()
            End If
            If DictionaryAddIn.frmInventoryAdjustments.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmInventoryAdjustments.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmInventoryAdjustments.Close()
            End If
            If DictionaryAddIn.frmJob_Adj.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmJob_Adj.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmJob_Adj.Close()
            End If
            If DictionaryAddIn.frmPM_Voucher.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmPM_Voucher.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmPM_Voucher.Close()
            End If
            If DictionaryAddIn.frmSO_Fulfillment_New.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmSO_Fulfillment_New.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmSO_Fulfillment_New.Close()
            End If
            If DictionaryAddIn.frmAdjustAP.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmAdjustAP.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmAdjustAP.Close()
            End If
            ' Only the length of Retorno matters, so the order in which changed forms were
            ' appended does not affect the result.
            AddFormStatusRows = (Retorno.Length > 0)
        Catch ex As Exception
            ' The function's return value is never assigned on this path, so it returns False, the
            ' Boolean default. Forms later in the sequence than the failing step are neither
            ' recorded nor closed.
            AppendLineToLogFile(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Runs the close-or-collect pass over six forms without adding any rows to Data_r. The forms
    ''' are checked in a fixed order, and each unchanged one is closed as soon as it is checked. A
    ''' form that is changed stays open and makes the function return True.
    ''' </summary>
    Friend Shared Function CloseUnchangedForms(ByRef Data_r As DataTable) As Boolean
        Dim Retorno As String = ""
        Try
            ' The same test-then-close step is repeated for each form. An exception from one Close
            ' call skips the checks for all the forms after it.
            If DictionaryAddIn.frmCM_AdjacentVoid.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmCM_AdjacentVoid.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmCM_AdjacentVoid.Close()
            End If
            If DictionaryAddIn.frmCM_EditCard.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmCM_EditCard.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmCM_EditCard.Close()
            End If
            If DictionaryAddIn.frmCM_NewCard.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmCM_NewCard.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmCM_NewCard.Close()
            End If
            If DictionaryAddIn.frmCM_Trx_CashPayments.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmCM_Trx_CashPayments.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmCM_Trx_CashPayments.Close()
            End If
            If DictionaryAddIn.frmCM_Trx_CashReceipts.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmCM_Trx_CashReceipts.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmCM_Trx_CashReceipts.Close()
            End If
            If DictionaryAddIn.frmCM_Trx_CheckPayments.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmCM_Trx_CheckPayments.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmCM_Trx_CheckPayments.Close()
            End If
            ' The result is True when at least one of the six forms was changed and appended. It
            ' is False when all six were closed.
            CloseUnchangedForms = (Retorno.Length > 0)
        Catch ex As Exception
            ' On an exception this returns False even if a changed form was already found, because
            ' the return value is only assigned after the final check.
            AppendLineToLogFile(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Applies the same close-or-collect pass to four forms. Unchanged ones are closed and changed
    ''' ones leave their text in Retorno. The function returns True if any of the four was changed.
    ''' </summary>
    Friend Shared Function CloseUnchangedSearchForms(ByRef Data_r As DataTable) As Boolean
        Dim Retorno As String = ""
        Try
            If DictionaryAddIn.frmPA_Adjustment.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmPA_Adjustment.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmPA_Adjustment.Close()
            End If
            If DictionaryAddIn.frmPA_Adjustment_Voucher.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmPA_Adjustment_Voucher.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmPA_Adjustment_Voucher.Close()
            End If
            If DictionaryAddIn.frmPA_Billing_Work.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmPA_Billing_Work.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmPA_Billing_Work.Close()
            End If
            If DictionaryAddIn.frmPA_Forecast.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.frmPA_Forecast.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.frmPA_Forecast.Close()
            End If
            ' Only Retorno's length is used, so two changed forms give the same True as one.
            CloseUnchangedSearchForms = (Retorno.Length > 0)
        Catch ex As Exception
            ' As in the other functions, a failure is logged and the result stays False, so
            ' callers cannot tell an error from "nothing changed".
            AppendLineToLogFile(ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Single-form version of the pass. If PrePaymentEntryForm is changed it stays open and the
    ''' function returns True. Otherwise the form is closed and the result is False.
    ''' </summary>
    Friend Shared Function CloseSingleUnchangedForm(ByRef Data_r As DataTable) As Boolean
        Dim Retorno As String = ""
        Try
            If DictionaryAddIn.PrePaymentEntryForm.IsChanged Then
                Retorno = Retorno & DictionaryAddIn.PrePaymentEntryForm.ToString & StringTable.ReadString(16995)
            Else
                DictionaryAddIn.PrePaymentEntryForm.Close()
            End If
            ' With only one form, Retorno is nonempty exactly when that form took the IsChanged
            ' branch and its appended text was not empty.
            CloseSingleUnchangedForm = (Retorno.Length > 0)
        Catch ex As Exception
            ' An exception from IsChanged, ToString or Close is logged here, and the function
            ' returns False.
            AppendLineToLogFile(ex.Message)
        End Try
    End Function

#End Region

End Class
End Namespace
