' Handles a cancellable close event by spotting known host messages and, for each one recognised,
' logging it, looking up related rows and showing a summary in their place. The title of the
' active top-level window is read and normalised first, and the message text is built from up to
' four message-window fields. A run of independent checks follows. Each pairs a marker in the
' first message string with a context id or a title property. A match sets blnHandled and usually
' cancels the close, writes through WriteSessionLog, queries FourthConnection, calls ShowMessage
' and then dismisses MessageWindow. Shared inventory fields on DictionaryAddIn are cleared at the
' end, and any exception is logged rather than thrown.
Namespace App
Partial Friend Class LookupHandlers
    ''' <summary>
    ''' Every check reads DictionaryAddIn.MessageWindow, so sender is never read. The only use of e
    ''' is setting Cancel to True: in each matching check whose entry window is open, and in the
    ''' inventory check whatever windows are open. No path sets Cancel back to False, so an earlier
    ''' handler's value is kept whenever no check cancels.
    ''' </summary>
    Public Shared Sub ValidateOnClose(sender As Object, e As System.ComponentModel.CancelEventArgs)

        ' One text buffer serves every query below. Each matching check overwrites it completely
        ' before it is assigned to CommandText, so no fragment of an earlier query can leak into a
        ' later one.
        Dim strSQLCmd As String
        ' One command object is shared by all checks. Each check sets Connection, CommandType and
        ' CommandText itself before its first execute, so it does not depend on what an earlier
        ' matching check left behind.
        Dim cmdMessage As New SqlClient.SqlCommand
        ' With SiteMatches false nothing runs, not even the error logging in Catch, and the close
        ' goes ahead untouched.
        If DictionaryAddIn.SiteMatches Then
            Try
                ' The reader variable is reused for every query. Each reader is closed before the
                ' same command runs again, because a SqlConnection without multiple active result
                ' sets allows only one open reader at a time.
                Dim rdr As SqlClient.SqlDataReader
                Dim strMessage As String
                Dim strBody As String
                ' Every matching check sets this flag, but only the bank and GL batch checks at
                ' the end read it. Those two therefore run only when no earlier check in the same
                ' call matched.
                Dim blnHandled As Boolean = False
                ' Collects the text built from query rows. The list-style checks clear it first,
                ' while the single-row checks assign it from the first row.
                Dim strAccounts As String = ""
                Dim strDeposits As String = ""
                ' Stays empty unless the active window passes the visibility, parent and owner
                ' tests below.
                Dim strWindowTitle As String = ""

                ' The title is taken only from a visible window that has no parent and no owner,
                ' which means an unowned top-level window. A child window or an owned dialog
                ' leaves the title empty, and then the checks below can match only by context id.
                Dim lMainWindow As IntPtr = DictionaryAddIn.GetActiveWindow()
                If DictionaryAddIn.IsWindowVisible(lMainWindow) Then
                    If DictionaryAddIn.GetParent(lMainWindow) = IntPtr.Zero Then
                        If DictionaryAddIn.GetWindowLong(lMainWindow, -8) = 0 Then  '- GWL_HWNDPARENT

                            ' The capacity is the title length plus one, leaving room for the
                            ' terminating null that GetWindowText writes. For a 20-character title
                            ' the buffer holds 21, and at most 20 characters are copied.
                            Dim sText As System.Text.StringBuilder = New System.Text.StringBuilder(DictionaryAddIn.GetWindowTextLength(lMainWindow) + 1)
                            ' cnt receives the number of characters copied, but the code takes the
                            ' title from the builder's text instead.
                            Dim cnt As Integer = DictionaryAddIn.GetWindowText(lMainWindow, sText, sText.Capacity)
                            ' An empty read leaves strWindowTitle as it was initialised, so a
                            ' failed or blank read still falls through to the context-id
                            ' comparisons.
                            If Not String.IsNullOrEmpty(sText.ToString()) Then
                                strWindowTitle = sText.ToString()
                            End If
                        End If
                    End If
                End If

                ' The title is trimmed and then two fixed substrings are removed wherever they
                ' occur. This lets the later equality tests against MessageKey48,
                ' ReceivablesTitle, BatchEntryTitle and the other title properties compare only
                ' the core title.
                strWindowTitle = strWindowTitle.Trim.Replace(StringTable.ReadString(841496), "").Replace(StringTable.ReadString(96365), "")
                ' IndexOf > 0 truncates only when the marker is present and not at the very start.
                ' If the marker begins at index 15, the first 15 characters are kept and RTrim
                ' drops any trailing spaces. A marker at index 0, or a missing marker (-1), leaves
                ' the title unchanged.
                If strWindowTitle.IndexOf(StringTable.ReadString(108101)) > 0 Then
                    strWindowTitle = RTrim(strWindowTitle.Substring(0, strWindowTitle.IndexOf(StringTable.ReadString(108101))))
                End If

                ' This default text stands only when the first message field is Nothing.
                strMessage = StringTable.ReadString(9819)
                ' When present, the first field replaces the default instead of being appended to
                ' it, so the default never appears next to the other fields.
                If DictionaryAddIn.MessageWindow.LocalMessageString1 IsNot Nothing Then
                    strMessage = DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Trim()
                End If

                ' Fields two to four are appended only when they are non-blank after trimming,
                ' each preceded by the same separator string. For example, fields "A", "B", "  ",
                ' "D" give A + sep + B + sep + D, and the blank third field adds nothing.
                If DictionaryAddIn.MessageWindow.LocalMessageString2 IsNot Nothing Then
                    If DictionaryAddIn.MessageWindow.LocalMessageString2.Value.ToString.Trim <> "" Then
                        strMessage = strMessage & StringTable.ReadString(852650) & DictionaryAddIn.MessageWindow.LocalMessageString2.Value.ToString.Trim()
                    End If
                End If

                If DictionaryAddIn.MessageWindow.LocalMessageString3 IsNot Nothing Then
                    If DictionaryAddIn.MessageWindow.LocalMessageString3.Value.ToString.Trim <> "" Then
                        strMessage = strMessage & StringTable.ReadString(852650) & DictionaryAddIn.MessageWindow.LocalMessageString3.Value.ToString.Trim()
                    End If
                End If

                If DictionaryAddIn.MessageWindow.LocalMessageString4 IsNot Nothing Then
                    If DictionaryAddIn.MessageWindow.LocalMessageString4.Value.ToString.Trim <> "" Then
                        strMessage = strMessage & StringTable.ReadString(852650) & DictionaryAddIn.MessageWindow.LocalMessageString4.Value.ToString.Trim()
                    End If
                End If

                ' Each check compares the first message string with a marker and then needs a
                ' listed context id or an exact title match. VB's And and Or evaluate both
                ' operands, so every comparison on the line runs each time. The checks are not
                ' else-linked, so one message can satisfy several of them.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(852657)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 8142847 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 10239999 Or strWindowTitle = DictionaryAddIn.MessageKey48) Then

                    ' The close is cancelled only when the entry window is open. If the window is
                    ' closed, the close goes ahead and nothing is logged or shown.
                    strAccounts = ""
                    ' The list is cleared so that rows from a check that ran earlier in this call
                    ' do not appear in this summary.
                    strDeposits = ""
                    blnHandled = True
                    If DictionaryAddIn.JournalEntryWindow.IsOpen Then
                        e.Cancel = True

                        ' The log call takes a fixed category string, then detail text made of the
                        ' title, the context id and the journal entry number, and then the client
                        ' name and the assembled message.
                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(852791) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(852841) & DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString() & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        ' The query is put together from table fragments, with ServerName2
                        ' inserted four times and the company id, journal entry and client name
                        ' added as literals. The journal entry and client name double any single
                        ' quote so each stays inside its quoted literal, for example ab'c becomes
                        ' ab''c.
                        strSQLCmd = StringTable.ReadString(852852) & DictionaryAddIn.ServerName2 & StringTable.ReadString(853114) & DictionaryAddIn.ServerName2 & StringTable.ReadString(853167) & DictionaryAddIn.ServerName2 & StringTable.ReadString(853272) & DictionaryAddIn.ServerName2 & StringTable.ReadString(853373) & DictionaryAddIn.CompanyId.ToString() & StringTable.ReadString(853492) & DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString().Replace("'", "''") & StringTable.ReadString(853555) & DictionaryAddIn.ClientName.Replace("'", "''") & StringTable.ReadString(853598)
                        ' The connection is prepared before FourthConnection is read, so the
                        ' command is bound to whatever EnsureConnected has made ready.
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        ' Each row adds the first column, a separator, the second column and a
                        ' closing string, then the notes column when IncludeNotes is on, then a
                        ' trailing string. Two rows give two such segments in query order. With no
                        ' rows strAccounts stays empty and the summary shows only its fixed text.
                        Do While rdr.Read()
                            strAccounts = strAccounts & rdr(StringTable.ReadString(853649)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                            strAccounts &= StringTable.ReadString(87886)
                        Loop
                        ' The reader is closed before the message calls so the shared connection
                        ' carries no open reader.
                        rdr.Close()

                        ' The body is a header, the trimmed journal entry number, a second header,
                        ' the account lines, another fixed fragment and strDeposits, joined in
                        ' that order.
                        strBody = StringTable.ReadString(853720) & DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString.Trim & StringTable.ReadString(853751) & strAccounts & StringTable.ReadString(108849) & strDeposits
                        ' The body and the assembled message go to ShowMessage. The zeros, the
                        ' empty string, the colour and the title string are display arguments
                        ' passed the same way in every check.
                        DictionaryAddIn.ShowMessage(strBody, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        ' The summary is shown first, and then the OK button's validation runs and
                        ' the message window is closed from code. The inventory check does these
                        ' steps in the opposite order.
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' This check matches the same context ids and title as the first journal check but
                ' looks for a different marker, so a message with both markers runs both blocks.
                ' Here a second query adds more text to the start of the body.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(853788)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 8142847 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 10239999 Or strWindowTitle = DictionaryAddIn.MessageKey48) Then

                    strAccounts = ""
                    strDeposits = ""
                    blnHandled = True
                    ' As in the check above, the close is cancelled and the lookups run only while
                    ' the journal entry window is open.
                    If DictionaryAddIn.JournalEntryWindow.IsOpen Then
                        e.Cancel = True
                        ' The connection and command type are set up before logging here. The log
                        ' call does not use the command, so only the query steps depend on this
                        ' setup.
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(852791) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(852841) & DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString() & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        strSQLCmd = StringTable.ReadString(852852) & DictionaryAddIn.ServerName2 & StringTable.ReadString(853114) & DictionaryAddIn.ServerName2 & StringTable.ReadString(853167) & DictionaryAddIn.ServerName2 & StringTable.ReadString(853272) & DictionaryAddIn.ServerName2 & StringTable.ReadString(853373) & DictionaryAddIn.CompanyId.ToString() & StringTable.ReadString(853492) & DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString().Replace("'", "''") & StringTable.ReadString(853555) & DictionaryAddIn.ClientName.Replace("'", "''") & StringTable.ReadString(853598)
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        Do While rdr.Read()
                            strAccounts = strAccounts & rdr(StringTable.ReadString(853649)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                            strAccounts &= StringTable.ReadString(87886)
                        Loop
                        rdr.Close()

                        ' The first reader was closed above before this second ExecuteReader on
                        ' the same command and connection. Opening another reader while that one
                        ' was still open would throw.
                        strSQLCmd = StringTable.ReadString(853873) & DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(853968)
                        cmdMessage.CommandText = strSQLCmd
                        rdr = cmdMessage.ExecuteReader
                        strBody = StringTable.ReadString(854021)
                        ' The first column of every returned row is appended to the body's fixed
                        ' opening with no separator, so three rows give opening + v1 + v2 + v3.
                        Do While rdr.Read()
                            strBody &= rdr(StringTable.ReadString(787492)).ToString.Trim
                        Loop
                        rdr.Close()

                        ' The account list follows the text built from the second query, placed
                        ' between fixed fragments and the trimmed journal entry number.
                        strBody = strBody & StringTable.ReadString(854050) & DictionaryAddIn.JournalEntryWindow.JournalEntry.Value.ToString.Trim & StringTable.ReadString(854103) & strAccounts & StringTable.ReadString(108849) & strDeposits
                        Dim blnShown As Boolean = DictionaryAddIn.ShowMessage(strBody, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' Either of two markers is enough here, together with one of two context ids or
                ' the receivables title. The document number shown and logged comes from
                ' RmDocumentNumberWork.
                If (DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(854146)) Or DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(854269))) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 54935551 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 53231615 Or strWindowTitle = DictionaryAddIn.ReceivablesTitle) Then

                    blnHandled = True
                    If DictionaryAddIn.ReceivablesEntryWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(854390) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(854417) & DictionaryAddIn.ReceivablesEntryWindow.RmDocumentNumberWork.Value.ToString() & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        ' ServerName2 is inserted twice and the document number is quote-doubled
                        ' into a literal. The closing fragment is the same one the payables,
                        ' purchase order and sales entry queries use.
                        strSQLCmd = StringTable.ReadString(854428) & DictionaryAddIn.ServerName2 & StringTable.ReadString(854738) & DictionaryAddIn.ServerName2 & StringTable.ReadString(854851) & DictionaryAddIn.ReceivablesEntryWindow.RmDocumentNumberWork.Value.ToString().Replace("'", "''") & StringTable.ReadString(855197)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        ' Rows are appended in the same format as the journal list, with one
                        ' segment per row followed by the same trailing string.
                        Do While rdr.Read()
                            strAccounts = strAccounts & rdr(StringTable.ReadString(853649)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                            strAccounts &= StringTable.ReadString(87886)
                        Loop
                        rdr.Close()

                        ' The summary is built inline from a header, the untrimmed document
                        ' number, a second header and the account list.
                        Dim blnShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(855250) & DictionaryAddIn.ReceivablesEntryWindow.RmDocumentNumberWork.Value.ToString() & StringTable.ReadString(853751) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' The payables check matches on one context id or on the MessageKey23 title, and
                ' takes its number from VoucherNumberWork.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(855309)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 35667967 Or strWindowTitle = DictionaryAddIn.MessageKey23) Then

                    blnHandled = True
                    If DictionaryAddIn.PayablesEntryWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(855436) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(855457) & DictionaryAddIn.PayablesEntryWindow.VoucherNumberWork.Value.ToString() & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        strSQLCmd = StringTable.ReadString(855468) & DictionaryAddIn.ServerName2 & StringTable.ReadString(854738) & DictionaryAddIn.ServerName2 & StringTable.ReadString(855774) & DictionaryAddIn.PayablesEntryWindow.VoucherNumberWork.Value.ToString().Replace("'", "''") & StringTable.ReadString(855197)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        ' Only the first row is read. strAccounts is assigned rather than
                        ' appended, and its first value comes from a different column than the
                        ' list-style checks use. If no row is returned, strAccounts keeps whatever
                        ' it held before.
                        If rdr.Read() Then
                            strAccounts = rdr(StringTable.ReadString(12142)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                        End If
                        rdr.Close()

                        ' The voucher number is placed between two fixed fragments ahead of the
                        ' single account line.
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(856118) & DictionaryAddIn.PayablesEntryWindow.VoucherNumberWork.Value.ToString() & StringTable.ReadString(856163) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' This batch entry check uses the same marker as the second journal check but
                ' different context ids and a different title, so one message can trigger both
                ' checks.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(853788)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 28983295 Or strWindowTitle = DictionaryAddIn.BatchEntryTitle) Then

                    strAccounts = ""
                    strDeposits = ""
                    blnHandled = True
                    If DictionaryAddIn.BatchEntryWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(856204) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(855457) & DictionaryAddIn.BatchEntryWindow.BatchNumber.Value.ToString.Trim & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        ' Besides ServerName2 (three times), the query holds the company name from
                        ' Globals.CompanyName and the batch number. Both are trimmed and have
                        ' their quotes doubled before being inserted.
                        strSQLCmd = StringTable.ReadString(856237) & DictionaryAddIn.ServerName2 & StringTable.ReadString(856411) & DictionaryAddIn.ServerName2 & StringTable.ReadString(856448) & DictionaryAddIn.ServerName2 & StringTable.ReadString(856525) & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyName.Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(856817) & DictionaryAddIn.BatchEntryWindow.BatchNumber.Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(856858)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        ' One segment is added per returned row, in the same format as the journal
                        ' list.
                        Do While rdr.Read()
                            strAccounts = strAccounts & rdr(StringTable.ReadString(853649)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                            strAccounts &= StringTable.ReadString(87886)
                        Loop
                        rdr.Close()

                        Dim blnShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(856979) & DictionaryAddIn.BatchEntryWindow.BatchNumber.Value.ToString.Trim & StringTable.ReadString(857006) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' The purchase order check uses the same marker as the sales entry check below, so
                ' one message can match both when the context ids or titles fit each.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(857053)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 103694335 Or strWindowTitle = DictionaryAddIn.MessageKey32) Then

                    blnHandled = True
                    If DictionaryAddIn.PurchaseOrderWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(857120) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(857141) & DictionaryAddIn.PurchaseOrderWindow.PoNumber.Value.ToString() & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        strSQLCmd = StringTable.ReadString(857152) & DictionaryAddIn.ServerName2 & StringTable.ReadString(854738) & DictionaryAddIn.ServerName2 & StringTable.ReadString(857462) & DictionaryAddIn.PurchaseOrderWindow.PoNumber.Value.ToString().Replace("'", "''") & StringTable.ReadString(855197)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        ' As in the payables check, only the first row counts and it overwrites
                        ' strAccounts.
                        If rdr.Read() Then
                            strAccounts = rdr(StringTable.ReadString(12142)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                        End If
                        rdr.Close()

                        Dim blnShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(857812) & DictionaryAddIn.PurchaseOrderWindow.PoNumber.Value.ToString() & StringTable.ReadString(853751) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' The sales entry check accepts several context ids or the MessageKey42 title. Its
                ' number comes from EntryWindow.SopNumber.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(857053)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 87965695 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 86654975 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 87965695 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 81149951 Or strWindowTitle = DictionaryAddIn.MessageKey42) Then

                    blnHandled = True
                    If DictionaryAddIn.EntryWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(857845) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(857868) & DictionaryAddIn.EntryWindow.SopNumber.Value.ToString() & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        strSQLCmd = StringTable.ReadString(857881) & DictionaryAddIn.ServerName2 & StringTable.ReadString(854738) & DictionaryAddIn.ServerName2 & StringTable.ReadString(858227) & DictionaryAddIn.EntryWindow.SopNumber.Value.ToString().Replace("'", "''") & StringTable.ReadString(855197)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        ' Only the first row is used, and it is formatted like the payables
                        ' result.
                        If rdr.Read() Then
                            strAccounts = rdr(StringTable.ReadString(12142)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                        End If
                        rdr.Close()

                        DictionaryAddIn.ShowMessage(StringTable.ReadString(858577) & DictionaryAddIn.EntryWindow.SopNumber.Value.ToString.Trim & StringTable.ReadString(854103) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' This check uses a second marker for the same entry window, and a fixed prefix
                ' goes in front of the first-row text.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(858600)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 87965695 Or strWindowTitle = DictionaryAddIn.MessageKey42) Then

                    blnHandled = True
                    If DictionaryAddIn.EntryWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(857845) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(857868) & DictionaryAddIn.EntryWindow.SopNumber.Value.ToString() & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        strSQLCmd = StringTable.ReadString(858687) & DictionaryAddIn.ServerName2 & StringTable.ReadString(854738) & DictionaryAddIn.ServerName2 & StringTable.ReadString(858227) & DictionaryAddIn.EntryWindow.SopNumber.Value.ToString().Replace("'", "''") & StringTable.ReadString(855197)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        If rdr.Read() Then
                            ' The prefix is part of the assignment, so it appears only when a row
                            ' is returned.
                            strAccounts = StringTable.ReadString(858999) & rdr(StringTable.ReadString(12142)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                        End If
                        rdr.Close()

                        Dim blnShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(859008) & DictionaryAddIn.EntryWindow.SopNumber.Value.ToString() & StringTable.ReadString(853751) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' This check never cancels the close. EntryWindow's open state only decides which
                ' log text is written, and the SOP number is included only when the window is
                ' open. The client lookup below runs either way.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(859051)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 86654975 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 26361855 Or strWindowTitle = DictionaryAddIn.MessageKey42) Then

                    blnHandled = True
                    If DictionaryAddIn.EntryWindow.IsOpen Then
                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(857845) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(857868) & DictionaryAddIn.EntryWindow.SopNumber.Value.ToString() & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)
                    Else
                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(857845) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(859136), DictionaryAddIn.ClientName, strMessage)
                    End If

                    ' The query is keyed on the quote-doubled client name alone.
                    strSQLCmd = StringTable.ReadString(859157) & DictionaryAddIn.ClientName.Replace("'", "''") & StringTable.ReadString(855197)
                    DictionaryAddIn.EnsureConnected(False)
                    cmdMessage.Connection = DictionaryAddIn.FourthConnection
                    cmdMessage.CommandType = CommandType.Text
                    cmdMessage.CommandText = strSQLCmd

                    rdr = cmdMessage.ExecuteReader

                    ' A returned row leads to a prompt, and the reader is closed on both branches
                    ' before anything else uses the command. Only when PromptLogin returns 6 is
                    ' the message window closed and a second statement for the same client run
                    ' with ExecuteNonQuery.
                    If rdr.Read() Then
                        rdr.Close()
                        If DictionaryAddIn.PromptLogin(StringTable.ReadString(859309), StringTable.ReadString(9819), CStr(6), 2, 2, "", Nothing, StringTable.ReadString(12546), "", "", "") = 6 Then
                            DictionaryAddIn.MessageWindow.Close()
                            strSQLCmd = StringTable.ReadString(859799) & DictionaryAddIn.ClientName.Replace("'", "''") & StringTable.ReadString(855197)
                            DictionaryAddIn.EnsureConnected(False)
                            cmdMessage.Connection = DictionaryAddIn.FourthConnection
                            cmdMessage.CommandType = CommandType.Text
                            cmdMessage.CommandText = strSQLCmd
                            Dim i As Integer = cmdMessage.ExecuteNonQuery
                        End If
                    Else
                        rdr.Close()
                    End If
                End If

                ' The sales batch check shares its marker with the journal and batch entry checks,
                ' and its context id with the sales entry checks. Its number comes from
                ' SalesBatchWindow.BatchNumber.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(853788)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 87965695 Or strWindowTitle = DictionaryAddIn.SalesBatchTitle) Then

                    strAccounts = ""
                    strDeposits = ""
                    blnHandled = True
                    If DictionaryAddIn.SalesBatchWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(857845) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(859949) & DictionaryAddIn.SalesBatchWindow.BatchNumber.Value.ToString.Trim & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        strSQLCmd = StringTable.ReadString(856237) & DictionaryAddIn.ServerName2 & StringTable.ReadString(856411) & DictionaryAddIn.ServerName2 & StringTable.ReadString(856448) & DictionaryAddIn.ServerName2 & StringTable.ReadString(856525) & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyName.Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(856817) & DictionaryAddIn.SalesBatchWindow.BatchNumber.Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(856858)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        Do While rdr.Read()
                            ' If() adds a header only while strAccounts is still empty, which
                            ' means only before the first row, since each row leaves a trailing
                            ' string behind. Rows r1 and r2 give header + line(r1) + trailing +
                            ' line(r2) + trailing, and no rows give no header.
                            strAccounts = If(strAccounts = "", StringTable.ReadString(859972), strAccounts) & rdr(StringTable.ReadString(853649)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                            strAccounts &= StringTable.ReadString(87886)
                        Loop
                        rdr.Close()

                        DictionaryAddIn.ShowMessage(StringTable.ReadString(856979) & DictionaryAddIn.SalesBatchWindow.BatchNumber.Value.ToString.Trim & StringTable.ReadString(857006) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' The inventory check takes either of two markers with three context ids or two
                ' title properties. It sets the shared InventoryDocType and InventoryDocNumber on
                ' DictionaryAddIn before logging.
                If (DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(859979)) Or DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(860109))) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 58212351 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 62668799 Or DictionaryAddIn.MessageWindow.LocalContextId.Value = 63193087 Or strWindowTitle = DictionaryAddIn.MessageKey20 Or strWindowTitle = DictionaryAddIn.MessageKey22) Then

                    blnHandled = True
                    ' The type is set only when exactly one of the entry and transfer windows is
                    ' open. With both open or neither open it keeps its earlier value, which the
                    ' reset at the end of the Try block normally leaves empty.
                    If DictionaryAddIn.InventoryEntryWindow.IsOpen And Not DictionaryAddIn.InventoryTransferWindow.IsOpen Then
                        DictionaryAddIn.InventoryDocType = StringTable.ReadString(781356)
                    End If
                    If Not DictionaryAddIn.InventoryEntryWindow.IsOpen And DictionaryAddIn.InventoryTransferWindow.IsOpen Then
                        DictionaryAddIn.InventoryDocType = StringTable.ReadString(781371)
                    End If

                    ' The entry window's number is captured only when the message holds the second
                    ' marker and the type does not name the transfer window. If both windows are
                    ' open and the type was left unset above, both captures run and the transfer
                    ' number, assigned second, is the one kept.
                    If DictionaryAddIn.InventoryEntryWindow.IsOpen Then
                        If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(860109)) Then
                            If DictionaryAddIn.InventoryDocType <> StringTable.ReadString(781371) Then
                                DictionaryAddIn.InventoryDocNumber = DictionaryAddIn.InventoryEntryWindow.IvDocumentNumber.Value.Trim()
                            End If
                        End If
                    End If

                    If DictionaryAddIn.InventoryTransferWindow.IsOpen Then
                        If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(860109)) Then
                            If DictionaryAddIn.InventoryDocType <> StringTable.ReadString(781356) Then
                                DictionaryAddIn.InventoryDocNumber = DictionaryAddIn.InventoryTransferWindow.IvDocumentNumber.Value.Trim()
                            End If
                        End If
                    End If

                    ' The close is cancelled after logging whether or not either inventory window
                    ' is open.
                    DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(860206) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(860229) & DictionaryAddIn.InventoryDocType & StringTable.ReadString(107990) & DictionaryAddIn.InventoryDocNumber & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)
                    e.Cancel = True

                    ' The query is keyed on whatever InventoryDocNumber holds after the capture
                    ' steps above, with its quotes doubled.
                    strSQLCmd = StringTable.ReadString(860234) & DictionaryAddIn.ServerName2 & StringTable.ReadString(854738) & DictionaryAddIn.ServerName2 & StringTable.ReadString(860540) & DictionaryAddIn.InventoryDocNumber.Replace("'", "''") & StringTable.ReadString(855197)
                    DictionaryAddIn.EnsureConnected(False)
                    cmdMessage.Connection = DictionaryAddIn.FourthConnection
                    cmdMessage.CommandType = CommandType.Text
                    cmdMessage.CommandText = strSQLCmd

                    rdr = cmdMessage.ExecuteReader

                    ' Only the first row is used, with the same prefix the second sales entry
                    ' check adds.
                    If rdr.Read() Then
                        strAccounts = StringTable.ReadString(858999) & rdr(StringTable.ReadString(12142)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                        If DictionaryAddIn.IncludeNotes Then
                            strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                        End If
                    End If
                    rdr.Close()

                    ' Here the message window is validated and closed before the summary is shown,
                    ' the opposite of the other checks.
                    DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                    DictionaryAddIn.MessageWindow.Close()
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(860938) & DictionaryAddIn.InventoryDocNumber & StringTable.ReadString(853751) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                End If

                ' Not blnHandled means the bank check runs only when no earlier check in this call
                ' matched. Its query is keyed on the company name alone, with no document number.
                If (DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(860985)) Or DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(861090))) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 61620223 Or strWindowTitle = DictionaryAddIn.BankEntryTitle) And Not blnHandled Then

                    strAccounts = ""
                    strDeposits = ""
                    blnHandled = True
                    If DictionaryAddIn.BankEntryWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(861205) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(861248), DictionaryAddIn.ClientName, strMessage)

                        strSQLCmd = StringTable.ReadString(856237) & DictionaryAddIn.ServerName2 & StringTable.ReadString(856411) & DictionaryAddIn.ServerName2 & StringTable.ReadString(861279) & DictionaryAddIn.ServerName2 & StringTable.ReadString(861360) & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyName.Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(861570)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        ' Each row ends with a different trailing string than the other list
                        ' checks use, so the separator between bank rows differs.
                        Do While rdr.Read()
                            strAccounts = strAccounts & rdr(StringTable.ReadString(853649)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                            strAccounts &= StringTable.ReadString(16995)
                        Loop
                        rdr.Close()

                        ' The bank summary is a fixed header followed by the list, with no
                        ' document number.
                        Dim blnShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(861726) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' This check also needs Not blnHandled, which the bank check sets. So it runs only
                ' when nothing above matched, the bank check included.
                If DictionaryAddIn.MessageWindow.LocalMessageString1.Value.ToString.Contains(StringTable.ReadString(853788)) And (DictionaryAddIn.MessageWindow.LocalContextId.Value = 57294847 Or strWindowTitle = DictionaryAddIn.GlBatchTitle) And Not blnHandled Then

                    blnHandled = True
                    If DictionaryAddIn.GlBatchWindow.IsOpen Then
                        e.Cancel = True

                        DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), StringTable.ReadString(861773) & strWindowTitle.Trim & StringTable.ReadString(852822) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(861808) & DictionaryAddIn.GlBatchWindow.BatchNumber.Value.ToString.Trim & StringTable.ReadString(12139), DictionaryAddIn.ClientName, strMessage)

                        ' The query text is built in three steps: ServerName2 goes in three times
                        ' and the batch number, quote-doubled, near the end.
                        strSQLCmd = StringTable.ReadString(861831) & DictionaryAddIn.ServerName2 & StringTable.ReadString(862037)
                        strSQLCmd = strSQLCmd & StringTable.ReadString(788508) & DictionaryAddIn.ServerName2 & StringTable.ReadString(861279) & DictionaryAddIn.ServerName2
                        strSQLCmd = strSQLCmd & StringTable.ReadString(862060) & DictionaryAddIn.GlBatchWindow.BatchNumber.Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(862179)
                        DictionaryAddIn.EnsureConnected(False)
                        cmdMessage.Connection = DictionaryAddIn.FourthConnection
                        cmdMessage.CommandType = CommandType.Text
                        cmdMessage.CommandText = strSQLCmd

                        rdr = cmdMessage.ExecuteReader

                        ' Only the first row is read, but unlike the other single-row checks it
                        ' still adds the trailing string.
                        If rdr.Read() Then
                            strAccounts = rdr(StringTable.ReadString(12142)).ToString.Trim & StringTable.ReadString(12134) & rdr(StringTable.ReadString(787986)).ToString.Trim & StringTable.ReadString(12139)
                            If DictionaryAddIn.IncludeNotes Then
                                strAccounts = strAccounts & StringTable.ReadString(853666) & rdr(StringTable.ReadString(853697)).ToString.Trim
                            End If
                            strAccounts &= StringTable.ReadString(87886)
                        End If
                        rdr.Close()

                        Dim blnShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(862268) & DictionaryAddIn.GlBatchWindow.BatchNumber.Value.ToString() & StringTable.ReadString(853751) & strAccounts, strMessage, 0, 0, "", Color.Chocolate, StringTable.ReadString(115369))
                        DictionaryAddIn.MessageWindow.OkButton.RunValidate()
                        DictionaryAddIn.MessageWindow.Close()
                    End If
                End If

                ' The shared inventory fields are cleared whenever the Try block runs to
                ' completion, so the next inventory message starts without a type or number. An
                ' exception skips this reset, and the values stay until a later pass clears them.
                DictionaryAddIn.InventoryDocNumber = ""
                DictionaryAddIn.InventoryDocType = ""
            Catch ex As System.Exception
                ' The exception is logged with the current context id and its message and is not
                ' rethrown. e.Cancel keeps whatever value it had when the failure happened, so a
                ' failure after a check cancelled still leaves the close cancelled.
                DictionaryAddIn.WriteSessionLog(StringTable.ReadString(852758), "", "", StringTable.ReadString(862313) & DictionaryAddIn.MessageWindow.LocalContextId.Value.ToString.Trim & StringTable.ReadString(862344) & ex.Message)

            End Try
        End If
    End Sub
End Class
End Namespace
