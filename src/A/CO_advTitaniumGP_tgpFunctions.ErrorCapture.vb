' Intercepts a system error message before it is shown. When interception is on, it reads the
' title of the active top-level window and builds a header from up to four message strings of the
' error message window. It then tests the message text, its context id and that title against a
' series of independent checks, one per entry or batch window. Each matching check sets Cancel on
' the passed CancelEventArgs, logs through CO_advLogging, queries if_error_capture over the shared
' CO_sConn for the related document, batch or company, and shows the gathered rows in a Yes/No box
' before validating and closing the error message window. The checks share one command, one reader
' and the bCancel flag, and the shared fields CO_LastWindowUsed and CO_LastDocumentUsed carry
' inventory state and are cleared after a normal run.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports A.CO_advTitaniumGP_TitaniumGP

Namespace A

Partial Public Class CO_advTitaniumGP_tgpFunctions
    ' 4-29-2014: 3.0 error capture
    Public Shared Sub CO_tnSyErrorCapture(ByVal e As System.Object, ByVal g As System.ComponentModel.CancelEventArgs)
        ' Declare Variables
        Dim sqlComm As New SqlClient.SqlCommand
        ' sMsgTxt collects the text built from if_error_capture rows, sHeader becomes the suffix
        ' of every message box title, and sConfigMsg holds the cleaned active window title that
        ' each check compares against a window name; sExit is appended after the row text in the
        ' journal entry captions.
        Dim sExit, sMsgTxt, sHeader, sConfigMsg As String
        Dim sdr As SqlClient.SqlDataReader = Nothing
        ' sQuery is reassigned by every check and then copied into the one shared command, so its
        ' value only matters between assignment and the CommandText line that follows.
        Dim sQuery As String
        ' bCancel records that some check has already claimed this message; the inventory
        ' reconciliation and inventory batch checks test it, so they fire only when every earlier
        ' check missed.
        Dim bCancel As Boolean
        ' sCaption is used only by the two journal entry checks; the other checks build their
        ' caption inline in the message box call.
        Dim sCaption As String
        ' With interception switched off the handler returns at once, leaving g.Cancel unchanged
        ' and doing no logging, queries or message boxes.
        If CO_advTitaniumGP_TitaniumGP.CO_InterceptMessages = False Then Exit Sub
        Try
            ' Each run starts with empty text and an unclaimed state, because these locals are
            ' reused by every check below.
            bCancel = False
            sMsgTxt = ""
            sExit = ""
            sConfigMsg = ""

            ' sGetTextString stays empty unless all three window tests pass, which leaves
            ' sConfigMsg empty as well.
            Dim sGetTextString As String = ""
            ' A title is read only when the active window is visible, has no parent and has an
            ' extended style exactly equal to WS_EX_WINDOWEDGE, since this is an equality test and
            ' not a bit test. For any other window sConfigMsg stays empty, and the checks below
            ' can then match only by context id.
            Dim lhwnd As IntPtr = CO_GetActiveWindow()
            If CO_IsWindowVisible(lhwnd) Then
                If CO_GetParent(lhwnd) = IntPtr.Zero Then
                    If CO_GetWindowLong(lhwnd, GWL_EXSTYLE) = WS_EX_WINDOWEDGE Then
                        ' The buffer is one character longer than the reported title length to
                        ' leave room for the terminating character the text call writes; for a 12
                        ' character title the buffer holds 13 spaces.
                        sGetTextString = String.Empty.PadLeft(CO_GetWindowTextLength(lhwnd) + 1)
                        Dim ilen As Integer = CO_GetWindowText(lhwnd, sGetTextString, sGetTextString.Length)
                        ' The final buffer slot is dropped before the empty test. A window with no
                        ' title gives a one-character buffer and an empty substring, so sConfigMsg
                        ' stays empty; a non-empty title is kept with its padding and cleaned
                        ' below.
                        If Not String.IsNullOrEmpty(sGetTextString.Substring(0, sGetTextString.Length - 1)) Then
                            sConfigMsg = sGetTextString
                        End If
                    End If
                End If
            End If
            ' Trimming removes the padding, and the two resource line-break sequences are stripped
            ' so that a multi-line title can still compare equal to the single-line window names
            ' used below.
            sConfigMsg = sConfigMsg.Trim.Replace(My.Resources.CrLfSys, "").Replace(My.Resources.Vbcrlf, "")
            ' Chr(124) is the vertical bar. Text from the first bar onward is dropped and the
            ' remainder right-trimmed, so "Entry Window | Extra" becomes "Entry Window". A bar at
            ' index 0 is kept, because the test is greater than zero.
            If sConfigMsg.IndexOf(Chr(124)) > 0 Then
                sConfigMsg = RTrim(sConfigMsg.Substring(0, sConfigMsg.IndexOf(Chr(124))))
            End If

            ' The header starts from a resource default and is replaced, not extended, by the
            ' first message string whenever that field exists.
            sHeader = My.Resources._27292

            If CO_tnSyErrorMessage.LocalMessageString1 Is Nothing = False Then
                ' "Is Nothing = False" reads as IsNot Nothing. String 1 is taken even when blank,
                ' which differs from strings 2 to 4.
                sHeader = CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Trim
            End If
            ' Strings 2 to 4 are appended on new lines only when they are non-blank after
            ' trimming. With string 1 "A", string 2 blank, string 3 "C" and string 4 Nothing, the
            ' header is "A", CrLf, "C".
            If CO_tnSyErrorMessage.LocalMessageString2 Is Nothing = False Then
                If CO_tnSyErrorMessage.LocalMessageString2.Value.ToString.Trim <> "" Then
                    sHeader = sHeader & vbCrLf & CO_tnSyErrorMessage.LocalMessageString2.Value.ToString.Trim
                End If
            End If
            If CO_tnSyErrorMessage.LocalMessageString3 Is Nothing = False Then
                If CO_tnSyErrorMessage.LocalMessageString3.Value.ToString.Trim <> "" Then
                    sHeader = sHeader & vbCrLf & CO_tnSyErrorMessage.LocalMessageString3.Value.ToString.Trim
                End If
            End If
            If CO_tnSyErrorMessage.LocalMessageString4 Is Nothing = False Then
                If CO_tnSyErrorMessage.LocalMessageString4.Value.ToString.Trim <> "" Then
                    sHeader = sHeader & vbCrLf & CO_tnSyErrorMessage.LocalMessageString4.Value.ToString.Trim
                End If
            End If

            ' Journal Entry
            If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._8626) And _
                (CO_tnSyErrorMessage.LocalContextId.Value = 5314 Or CO_tnSyErrorMessage.LocalContextId.Value = 5246 Or _
                 sConfigMsg = CO_sWNTransactionEntry) Then
                ' For the journal entry check, the text must contain a resource fragment, and
                ' either the context id is one of two fixed ids or the title equals
                ' CO_sWNTransactionEntry. VB And/Or evaluate every operand. All checks are
                ' separate Ifs, not ElseIf, so one message can satisfy several of them in one run.
                g.Cancel = True : sExit = "" : sMsgTxt = "" : bCancel = True
                ' Cancel and bCancel are set even when the journal entry window is closed; only
                ' the logging, lookup and message box depend on the window being open.
                If CO_tnJEWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on JE Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " Journal Entry: " & CO_tnJEWindow.JournalEntry.Value.ToString & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    ' The query reads at most ten capture rows for this system database, company,
                    ' journal entry and user, newest first by ERRORCAPTUREID. It joins the
                    ' database, user and company tables so the filters can use their names and
                    ' ids.
                    sQuery = "SELECT TOP 10 ORIGIN, ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb And tgp_sys_company_profiles.tgp_CompanyID = @CompanyId AND JOURNENTRY = @JournalEntry AND tgp_sys_user_info.USRID = @UserId ORDER BY ERRORCAPTUREID DESC"

                    ' The command is bound to the shared CO_sConn after CO_sConnOpen. This method
                    ' never closes that connection; only the command is disposed, in Finally.
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    ' Parameters are cleared before each query because one SqlCommand serves every
                    ' check, and values left by an earlier check would otherwise be sent again. A
                    ' Nothing CO_TGPSystemDatabase is sent as an empty string through the If
                    ' coalescing form.
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@CompanyId", Dynamics.Globals.CompanyId.Value)
                    sqlComm.Parameters.AddWithValue("@JournalEntry", CO_tnJEWindow.JournalEntry.Value)
                    sqlComm.Parameters.AddWithValue("@UserId", Dynamics.Globals.UserId.Value.ToString.Trim)
                    ' ExecuteReader leaves the reader open on CO_sConn, so it must be closed
                    ' before the command is reused.
                    sdr = sqlComm.ExecuteReader

                    ' Each row appends two resource-named columns and a period, then a login-time
                    ' suffix when CO_ShowLoginTimeInMessages is on, then a separator resource.
                    ' With no rows, sMsgTxt stays empty and the box shows only the caption pieces.
                    While sdr.Read
                        sMsgTxt = (sMsgTxt & sdr.Item(My.Resources._14223).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & ".")
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                        sMsgTxt = sMsgTxt & My.Resources._7996
                    End While
                    ' The reader is closed before anything else uses the connection, since an open
                    ' SqlDataReader blocks further commands on the same connection unless multiple
                    ' active result sets are enabled.
                    sdr.Close()
                    sCaption = My.Resources._4352 & CO_tnJEWindow.JournalEntry.Value.ToString.Trim & My.Resources._4521 & sMsgTxt & My.Resources._775 & sExit
                    ' The box title is a resource prefix followed by sHeader. After the box is
                    ' dismissed, the error message window's OK button validate event is run and
                    ' the window is closed, whichever button was chosen.
                    Dim button = daltaDex.advMsgBox.Show(sCaption, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If

            ' Journal Entry batch messages
            If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._5491) And _
                (CO_tnSyErrorMessage.LocalContextId.Value = 256 Or CO_tnSyErrorMessage.LocalContextId.Value = 255 Or _
                 sConfigMsg = CO_sWNTransactionEntry) Then
                ' This batch check uses two other context ids and shares its fragment resource
                ' with the PM, SOP and inventory batch checks. Whether several of them fire
                ' depends on which id or window title accompanies the fragment.
                g.Cancel = True : sExit = "" : sMsgTxt = "" : bCancel = True
                If CO_tnJEWindow.IsOpen Then
                    ' Here the connection and command type are set before logging; the order has
                    ' no effect on the query that follows.
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    CO_advLogging(My.Resources._9314, "Save Canceled on JE Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " Journal Entry: " & CO_tnJEWindow.JournalEntry.Value.ToString & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    sQuery = "SELECT TOP 10 ORIGIN, ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb And tgp_sys_company_profiles.tgp_CompanyID = @CompanyId AND JOURNENTRY = @JournalEntry AND tgp_sys_user_info.USRID = @UserId ORDER BY ERRORCAPTUREID DESC"
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@CompanyId", Dynamics.Globals.CompanyId.Value)
                    sqlComm.Parameters.AddWithValue("@JournalEntry", CO_tnJEWindow.JournalEntry.Value)
                    sqlComm.Parameters.AddWithValue("@UserId", Dynamics.Globals.UserId.Value.ToString.Trim)
                    ' The first result set is handled exactly as in the journal entry check above,
                    ' including the ten-row limit and the user filter.
                    sdr = sqlComm.ExecuteReader

                    While sdr.Read
                        sMsgTxt = (sMsgTxt & sdr.Item(My.Resources._14223).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & ".")
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                        sMsgTxt = sMsgTxt & My.Resources._7996
                    End While
                    sdr.Close()
                    ' The second query runs on the same command with only the journal entry
                    ' parameter. It lists the user id of every capture row for that entry,
                    ' whatever the company or user, newest first.
                    sQuery = "SELECT USRID FROM if_error_capture WHERE JOURNENTRY = @JournalEntry ORDER BY ERRORCAPTUREID DESC"
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@JournalEntry", CO_tnJEWindow.JournalEntry.Value)
                    sdr = sqlComm.ExecuteReader
                    sCaption = "Users: "
                    While sdr.Read
                        sCaption = sCaption & sdr.Item("USRID").ToString.Trim
                    End While
                    sdr.Close()
                    ' The caption joins the user list, the journal entry number, a blank line, the
                    ' error rows, a resource suffix and sExit.
                    sCaption = sCaption & " - Journal Entry " & CO_tnJEWindow.JournalEntry.Value.ToString.Trim & vbCrLf & vbCrLf & sMsgTxt & My.Resources._775 & sExit
                    Dim button = daltaDex.advMsgBox.Show(sCaption, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If

            ' Receivables Transaction Entry
            If (CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._8627) Or _
                CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._101)) And _
                (CO_tnSyErrorMessage.LocalContextId.Value = 5314 Or CO_tnSyErrorMessage.LocalContextId.Value = 112907 Or _
                 sConfigMsg = CO_sWNReceivablesTransactionEntry) Then
                ' The receivables check accepts either of two message fragments. Unlike the
                ' journal entry checks, it does not clear sMsgTxt on entry, so rows appended here
                ' follow any text an earlier matching check left in it.
                g.Cancel = True : bCancel = True
                If CO_tnReceivablesWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Receivables TransactionEntry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " Document Number: " & CO_tnReceivablesWindow.RmDocumentNumberWork.Value.ToString & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    ' This lookup filters only on the system database name and on VCHNUMBER equal
                    ' to the receivables document number. It has no company, user or ordering
                    ' condition, and all matching rows are appended.
                    sQuery = "SELECT TOP 10 ORIGIN, ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND VCHNUMBER = @DocNumber"

                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    ' The document number is sent untrimmed, as read from the window field.
                    sqlComm.Parameters.AddWithValue("@DocNumber", CO_tnReceivablesWindow.RmDocumentNumberWork.Value.ToString)
                    sdr = sqlComm.ExecuteReader

                    While sdr.Read
                        sMsgTxt = (sMsgTxt & sdr.Item(My.Resources._14223).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & ".")
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                        sMsgTxt = sMsgTxt & My.Resources._7996
                    End While
                    sdr.Close()
                    ' The receivables caption is a resource prefix, the document number, a blank
                    ' line and the rows.
                    Dim button = daltaDex.advMsgBox.Show(My.Resources._17288 & CO_tnReceivablesWindow.RmDocumentNumberWork.Value.ToString & vbCrLf & vbCrLf & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If

            ' Payables Transaction Entry
            If (CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._8382) _
                And (CO_tnSyErrorMessage.LocalContextId.Value = 6288 Or _
                sConfigMsg = CO_sWNPayablesTransactionEntry)) Then
                ' The payables check matches on context id 6288 or the payables window title,
                ' combined with its own fragment.
                bCancel = True : g.Cancel = True
                If CO_tnPayablesWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Payables Transaction Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " Number: " & CO_tnPayablesWindow.VoucherNumberWork.Value.ToString & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    ' TOP 2 limits the result set, but the single Read below consumes only the
                    ' first row.
                    sQuery = "SELECT TOP 2 ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND VCHNUMBER = @DocNumber"
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@DocNumber", CO_tnPayablesWindow.VoucherNumberWork.Value.ToString)
                    sdr = sqlComm.ExecuteReader
                    ' Only one row is used: sMsgTxt is overwritten rather than appended, and no
                    ' separator follows it. With no row, sMsgTxt keeps whatever it held before
                    ' this check.
                    If sdr.Read Then
                        sMsgTxt = sdr.Item(My.Resources._155).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & "."
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                    End If
                    sdr.Close()

                    Dim button = daltaDex.advMsgBox.Show(My.Resources._6977 & CO_tnPayablesWindow.VoucherNumberWork.Value.ToString & My.Resources._4521 & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If

            End If
            ' PM Batch Window
            If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._5491) And _
                (CO_tnSyErrorMessage.LocalContextId.Value = 6288 Or sConfigMsg = CO_sWNPMBatch) Then

                ' A message that contains this fragment and has context id 6288 satisfies both
                ' this PM batch check and the SOP batch check further down. The inventory batch
                ' check is then skipped, because bCancel is already set.
                g.Cancel = True : sExit = "" : sMsgTxt = "" : bCancel = True
                If CO_tnPMBatchWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on PM Batch ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " Number: " & CO_tnPMBatchWindow.BatchNumber.Value.ToString.Trim & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    ' Besides the system database, rows must match a fixed DEX_ROW_TS literal
                    ' compared in upper case, the trimmed current company name and the trimmed
                    ' batch number.
                    sQuery = "SELECT ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND UPPER( DEX_ROW_TS ) = '_PMBATCH LINE_EVT_0000000000000016021' AND SYS_COMPANY_NAME = @CompanyName AND BACHNUMB = @BatchNumber"
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@CompanyName", Dynamics.Globals.CompanyName.Value.ToString.Trim)
                    sqlComm.Parameters.AddWithValue("@BatchNumber", CO_tnPMBatchWindow.BatchNumber.Value.ToString.Trim)
                    sdr = sqlComm.ExecuteReader

                    While sdr.Read
                        sMsgTxt = (sMsgTxt & sdr.Item(My.Resources._14223).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & ".")
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                        sMsgTxt = sMsgTxt & My.Resources._7996
                    End While
                    sdr.Close()
                    ' The batch caption is a resource prefix, the batch number, a second resource
                    ' piece and all the appended rows.
                    Dim button = daltaDex.advMsgBox.Show(My.Resources._19039 & CO_tnPMBatchWindow.BatchNumber.Value.ToString.Trim & My.Resources._7708 & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If

            ' Purchase Order Entry
            If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._5504) And _
               (CO_tnSyErrorMessage.LocalContextId.Value = 6288 Or sConfigMsg = CO_sWNPurchaseOrderEntry) Then
                ' The purchase order check shares context id 6288 with the payables and batch
                ' checks, so the fragment and title together decide which of these checks fire.
                g.Cancel = True : bCancel = True
                If CO_tnPOEntryWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Purchase Order Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " PO Number: " & CO_tnPOEntryWindow.PoNumber.Value.ToString & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    ' Rows are matched on PONUMBER and the system database only, and just the
                    ' first row is read.
                    sQuery = "SELECT ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND PONUMBER = @DocNumber"
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@DocNumber", CO_tnPOEntryWindow.PoNumber.Value.ToString)
                    sdr = sqlComm.ExecuteReader
                    If sdr.Read Then
                        sMsgTxt = sdr.Item(My.Resources._155).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & "."
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                    End If
                    sdr.Close()
                    Dim button = daltaDex.advMsgBox.Show("Save aborted on Purchase Order Entry for PO Number: " & CO_tnPOEntryWindow.PoNumber.Value.ToString & My.Resources._4521 & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If

            ' Sales Transaction Entry
            If (CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._5504) And _
            (CO_tnSyErrorMessage.LocalContextId.Value = 2194 Or _
                CO_tnSyErrorMessage.LocalContextId.Value = 3504 Or CO_tnSyErrorMessage.LocalContextId.Value = 3520 Or _
                CO_tnSyErrorMessage.LocalContextId.Value = 2208 _
                Or sConfigMsg = CO_sWNSalesTransactionEntry)) Then
                ' The sales entry check accepts four context ids or the sales window title. The
                ' next two checks also compare against CO_sWNSalesTransactionEntry, so with that
                ' title each of their own fragments can trigger them in the same run.
                g.Cancel = True : bCancel = True
                If CO_tnSOPEntryWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Sales Transaction Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " SOP Number: " & CO_tnSOPEntryWindow.SopNumber.Value.ToString & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    sQuery = "SELECT ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND SOPNUMBE = @DocNumber"
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@DocNumber", CO_tnSOPEntryWindow.SopNumber.Value.ToString)
                    ' As in the payables check, only the first row is read, and sMsgTxt is
                    ' replaced by it.
                    sdr = sqlComm.ExecuteReader
                    If sdr.Read Then
                        sMsgTxt = sdr.Item(My.Resources._155).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & "."
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                    End If
                    sdr.Close()
                    daltaDex.advMsgBox.Show(My.Resources._15038 & CO_tnSOPEntryWindow.SopNumber.Value.ToString.Trim & vbCrLf & vbCrLf & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If

            ' This second sales check uses another fragment and context id 6288. It differs from
            ' the one above in the "- " prefix on the row text and in the caption resource.
            If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._15051) And _
           (CO_tnSyErrorMessage.LocalContextId.Value = 6288 Or _
               sConfigMsg = CO_sWNSalesTransactionEntry) Then

                g.Cancel = True : bCancel = True
                If CO_tnSOPEntryWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Sales Transaction Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " SOP Number: " & CO_tnSOPEntryWindow.SopNumber.Value.ToString & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    sQuery = "SELECT ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND SOPNUMBE = @DocNumber"
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@DocNumber", CO_tnSOPEntryWindow.SopNumber.Value.ToString)
                    sdr = sqlComm.ExecuteReader
                    If sdr.Read Then
                        sMsgTxt = "- " & sdr.Item(My.Resources._155).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & "."
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                    End If
                    sdr.Close()
                    Dim button = daltaDex.advMsgBox.Show(My.Resources._15217 & CO_tnSOPEntryWindow.SopNumber.Value.ToString & My.Resources._4521 & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If
            ' The third sales check never sets g.Cancel. It logs, marks bCancel and may run the
            ' cleanup prompt below, leaving g.Cancel as any earlier check set it.
            If (CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._4960) And _
                (CO_tnSyErrorMessage.LocalContextId.Value = 2299 Or _
                    CO_tnSyErrorMessage.LocalContextId.Value = 4695 Or _
                    sConfigMsg = CO_sWNSalesTransactionEntry)) Then

                bCancel = True
                ' Logging happens whether or not the sales window is open; when the window is
                ' closed, the log line carries no SOP number.
                If CO_tnSOPEntryWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Sales Transaction Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " SOP Number: " & CO_tnSOPEntryWindow.SopNumber.Value.ToString & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                Else
                    CO_advLogging(My.Resources._9314, "Save Canceled on Sales Transaction Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " (window not open)", Dynamics.Globals.UserId.Value.Trim, sHeader)
                End If
                ' This query text comes from a resource, with the user id appended inside a quoted
                ' literal. Single quotes are doubled so that an id such as ab'c becomes ab''c and
                ' stays one literal. The query runs even when the sales window is closed.
                sQuery = My.Resources._22226 & Dynamics.Globals.UserId.Value.Trim.Replace("'", "''") & "'"
                CO_sConnOpen()
                sqlComm.Connection = CO_sConn
                sqlComm.CommandType = Data.CommandType.Text
                sqlComm.CommandText = sQuery
                sdr = sqlComm.ExecuteReader
                If sdr.Read Then  ' one record exixts with bad record 
                    ' The reader is closed before the prompt so the connection is free for the
                    ' follow-up statement.
                    sdr.Close()
                    ' The prompt uses the default header resource instead of sHeader. Only a YES
                    ' answer closes the error message window and runs the follow-up statement; any
                    ' other answer leaves the window open and runs nothing more here.
                    If daltaDex.advMsgBox.Show(My.Resources._22227, My.Resources._27292, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop) = daltaDex.advMsgBox.Action.YES Then ' Yes Button
                        CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                        ' The follow-up statement is built the same way, with the quote-doubled
                        ' user id closing a literal, and runs as a non-query whose affected-row
                        ' count is ignored.
                        sQuery = My.Resources._22266 & Dynamics.Globals.UserId.Value.Trim.Replace("'", "''") & "'"
                        CO_sConnOpen()
                        sqlComm.Connection = CO_sConn
                        sqlComm.CommandType = Data.CommandType.Text
                        sqlComm.CommandText = sQuery
                        sqlComm.ExecuteNonQuery()
                    End If

                Else
                    sdr.Close() : ' no record with bad user found; must be a good record but locked by bad user
                End If
            End If

            'SOP Batch Window
            If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._5491) And _
               (CO_tnSyErrorMessage.LocalContextId.Value = 6288 Or sConfigMsg = CO_sWNSOPBatch) Then

                ' The SOP batch check uses the same DEX_ROW_TS literal and filters as the PM batch
                ' check, but reads the SOP batch window's number.
                g.Cancel = True : sExit = "" : sMsgTxt = "" : bCancel = True
                If CO_tnSOPBatchWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Sales Transaction Entry ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " Batch Number: " & CO_tnSOPBatchWindow.BatchNumber.Value.ToString.Trim & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    sQuery = "SELECT ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND UPPER( DEX_ROW_TS ) = '_PMBATCH LINE_EVT_0000000000000016021' AND SYS_COMPANY_NAME = @CompanyName AND BACHNUMB = @BatchNumber"
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@CompanyName", Dynamics.Globals.CompanyName.Value.ToString.Trim)
                    sqlComm.Parameters.AddWithValue("@BatchNumber", CO_tnSOPBatchWindow.BatchNumber.Value.ToString.Trim)
                    sdr = sqlComm.ExecuteReader

                    While sdr.Read
                        ' Each row here begins with a <LINE> marker before the two columns; the
                        ' rest of the row text is built as in the other batch loops.
                        sMsgTxt = (sMsgTxt & "<LINE>" & sdr.Item(My.Resources._14223).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & ".")
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                        sMsgTxt = sMsgTxt & My.Resources._7996
                    End While
                    sdr.Close()
                    Dim button = daltaDex.advMsgBox.Show(My.Resources._19039 & CO_tnSOPBatchWindow.BatchNumber.Value.ToString.Trim & My.Resources._7708 & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If

            ' Inventory Transaction Entry or Inventory Transfer Entry 
            If (CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._8259) Or _
                CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._108535)) And _
                (CO_tnSyErrorMessage.LocalContextId.Value = 5314 Or _
                    CO_tnSyErrorMessage.LocalContextId.Value = 107894 Or _
                    CO_tnSyErrorMessage.LocalContextId.Value = 108535 Or _
                    sConfigMsg = CO_sWNItemTransactionEntry Or _
                    sConfigMsg = CO_sWNItemTransferEntry) Then
                ' This check covers both the inventory transaction and transfer windows. It runs
                ' its query and message box even when neither window is open.
                bCancel = True
                ' CO_LastWindowUsed is set only when exactly one of the two windows is open. With
                ' both or neither open, it keeps its prior value, which is empty after any normal
                ' run because it is cleared at the end.
                If CO_tnInvTransactionWindow.IsOpen = True And CO_tnInvTransferWindow.IsOpen = False Then
                    CO_LastWindowUsed = My.Resources._25648
                End If
                If CO_tnInvTransactionWindow.IsOpen = False And CO_tnInvTransferWindow.IsOpen = True Then
                    CO_LastWindowUsed = My.Resources._25649
                End If

                ' A document number is captured only when the message contains the second fragment
                ' resource. With both windows open and CO_LastWindowUsed empty, both inner tests
                ' pass, and the transfer number, assigned second, is the one kept.
                If CO_tnInvTransactionWindow.IsOpen = True Then
                    If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._108535) = True Then
                        ' "<> ... = True" groups left to right, so it is the same as a plain
                        ' not-equal test against the transfer window resource.
                        If CO_LastWindowUsed <> My.Resources._25649 = True Then
                            CO_LastDocumentUsed = CO_tnInvTransactionWindow.IvDocumentNumber.Value.Trim
                        End If
                    End If
                End If

                If CO_tnInvTransferWindow.IsOpen = True Then
                    If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._108535) = True Then
                        If CO_LastWindowUsed <> My.Resources._25648 = True Then
                            CO_LastDocumentUsed = CO_tnInvTransferWindow.IvDocumentNumber.Value.Trim
                        End If
                    End If
                End If

                ' The log text is assembled from resource pieces around the window and document
                ' values, and here g.Cancel is set only after the logging call.
                CO_advLogging(My.Resources._9314, My.Resources._25650 & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & My.Resources._8131 & CO_LastWindowUsed & My.Resources._7995 & CO_LastDocumentUsed & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                g.Cancel = True
                ' Rows are matched on ORIGIN equal to the captured document number, and only the
                ' first row is read.
                sQuery = "SELECT ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND ORIGIN = @DocNumber"
                CO_sConnOpen()
                sqlComm.Connection = CO_sConn
                sqlComm.CommandType = Data.CommandType.Text
                sqlComm.CommandText = sQuery
                sqlComm.Parameters.Clear()
                sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                ' A Nothing CO_LastDocumentUsed is sent as an empty string, for example when the
                ' message lacked the second fragment.
                sqlComm.Parameters.AddWithValue("@DocNumber", If(CO_LastDocumentUsed, ""))
                sdr = sqlComm.ExecuteReader
                If sdr.Read Then
                    sMsgTxt = "- " & sdr.Item(My.Resources._155).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & "."
                    If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                End If
                sdr.Close()
                ' Here the error message window is validated and closed before the box is shown,
                ' the reverse of the order used by the other checks.
                CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                Dim button = daltaDex.advMsgBox.Show(My.Resources._25651 & CO_LastDocumentUsed & My.Resources._4521 & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
            End If

            'Inventory Reconciliation
            If (CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._16086) Or _
                CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._16164)) And _
                (CO_tnSyErrorMessage.LocalContextId.Value = 6288 Or _
                   sConfigMsg = CO_sWNInvRecon) And bCancel = False Then
                ' Inventory reconciliation runs only when no earlier check set bCancel.
                g.Cancel = True : sExit = "" : sMsgTxt = "" : bCancel = True
                If CO_tnInvReconcileWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Inventory Reconcilliation ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " )", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    ' This lookup is bounded only by the system database and company name, so
                    ' every captured row for the company is listed.
                    sQuery = "SELECT ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb AND SYS_COMPANY_NAME = @CompanyName"
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@CompanyName", Dynamics.Globals.CompanyName.Value.ToString.Trim)
                    sdr = sqlComm.ExecuteReader

                    While sdr.Read
                        sMsgTxt = (sMsgTxt & sdr.Item(My.Resources._14223).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & ".")
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                        ' Each row ends with "], " here instead of the separator resource the
                        ' other loops use.
                        sMsgTxt = sMsgTxt & "], "
                    End While
                    sdr.Close()
                    Dim button = daltaDex.advMsgBox.Show(My.Resources._25654 & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If

            ' Inventory Batch
            If CO_tnSyErrorMessage.LocalMessageString1.Value.ToString.Contains(My.Resources._5491) And _
            (CO_tnSyErrorMessage.LocalContextId.Value = 6288 Or _
                   sConfigMsg = CO_sWNINVBatch) And bCancel = False Then
                ' The inventory batch check is also skipped once bCancel is set. It reads one row
                ' for the batch number and adds the separator resource after it.
                g.Cancel = True : bCancel = True
                If CO_tnInvBatchWindow.IsOpen Then
                    CO_advLogging(My.Resources._9314, "Save Canceled on Inventory Batch ( " & sConfigMsg.Trim & " ) " & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & " Batch: " & CO_tnInvBatchWindow.BatchNumber.Value.ToString.Trim & ".", Dynamics.Globals.UserId.Value.Trim, sHeader)
                    ' The query is built in three pieces but has the same join shape as the other
                    ' batch lookups, filtered only by system database and batch number, without
                    ' the DEX_ROW_TS and company name conditions.
                    sQuery = "SELECT ERRORMSG, CONFIGMSGTXT FROM if_error_capture JOIN tgp_sys_database_info ON if_error_capture.DBID = tgp_sys_database_info.DBID"
                    sQuery = sQuery & " JOIN tgp_sys_user_info ON if_error_capture.USRID = tgp_sys_user_info.USRID JOIN tgp_sys_company_profiles ON if_error_capture.CMPANYID = tgp_sys_company_profiles.tgp_CompanyID WHERE tgp_sys_database_info.CMPANYNAME = @SysDb"
                    sQuery = sQuery & " AND BACHNUMB = @BatchNumber"
                    CO_sConnOpen()
                    sqlComm.Connection = CO_sConn
                    sqlComm.CommandType = Data.CommandType.Text
                    sqlComm.CommandText = sQuery
                    sqlComm.Parameters.Clear()
                    sqlComm.Parameters.AddWithValue("@SysDb", If(CO_TGPSystemDatabase, ""))
                    sqlComm.Parameters.AddWithValue("@BatchNumber", CO_tnInvBatchWindow.BatchNumber.Value.ToString.Trim)
                    sdr = sqlComm.ExecuteReader
                    If sdr.Read Then
                        sMsgTxt = sdr.Item(My.Resources._155).ToString.Trim & " " & sdr.Item(My.Resources._3294).ToString.Trim & "."
                        If CO_ShowLoginTimeInMessages = True Then sMsgTxt = sMsgTxt & My.Resources._788 & sdr.Item(My.Resources._4935).ToString.Trim
                        sMsgTxt = sMsgTxt & My.Resources._7996
                    End If
                    sdr.Close()
                    Dim button = daltaDex.advMsgBox.Show(My.Resources._25652 & CO_tnInvBatchWindow.BatchNumber.Value.ToString & vbCrLf & vbCrLf & sMsgTxt, My.Resources._7010 & sHeader, daltaDex.advMsgBox.Buttons.YesNo, daltaDex.advMsgBox.MsgIcon.InfomationIcon, daltaDex.advMsgBox.AnimateStyle.BottomToTop)
                    CO_tnSyErrorMessage.OkButton.RunValidate() : CO_tnSyErrorMessage.Close()
                End If
            End If
            'Reset Global CO variables
            CO_LastDocumentUsed = ""
            ' Both shared inventory fields are cleared so that the next message starts with no
            ' stale window or document. An exception skips this reset, because the Catch does not
            ' repeat it.
            CO_LastWindowUsed = ""


            ' Exit Sub still runs the Finally block, so the reader and command are released on
            ' this path too.
            Exit Sub
        Catch ex As Exception
            ' A failure in any check is logged with the context id and the exception message, and
            ' the remaining checks are not attempted. g.Cancel keeps whatever value was set before
            ' the failure.
            Call CO_advLogging(My.Resources._9314, "", "", My.Resources._25656 & CO_tnSyErrorMessage.LocalContextId.Value.ToString.Trim & My.Resources._25655 & ex.Message)
        Finally
            ' The reader may be Nothing if no query ran, or already closed by the check that used
            ' it. The command is disposed, while CO_sConn is not closed here.
            If sdr IsNot Nothing AndAlso Not sdr.IsClosed Then sdr.Close()
            sqlComm.Dispose()
        End Try

    End Sub

End Class

End Namespace
