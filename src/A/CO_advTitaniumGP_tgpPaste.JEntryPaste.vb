' Pastes journal entry rows from the clipboard into Dynamics GP by building and running one large
' T-SQL batch; when the clipboard gives nothing to paste, the template route is offered instead.
' The single routine first checks the journal entry, using either the Transaction Entry window's
' header or a pasted batch column. It then maps the pasted header row onto fixed GL field names,
' adds any columns that are missing, and turns each data row into an INSERT into a #tgpJE temp
' table, with optional Analytical Accounting values going into #tgpAA. At the end of the batch the
' stored procedures CO_stpjePaste and, when needed, CO_stpjePasteAA run, and their output text
' @TRXLOCATN is shown to the user. A shared status string and an optional progress thread report
' progress, and the Finally block restores the window's journal number.
Imports System.Data.SqlClient
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

        'Journal Entry Copy and Paste
        Public Shared Sub CO_JEntryPaste(ByVal e As Object, ByVal g As System.EventArgs)

            ' One command object is reused for both lookup queries and for the final batch. Each
            ' reader it opens is closed before the next use, and the @TRXLOCATN output parameter
            ' is added to it only just before the batch runs.
            Dim CO_sCon As New SqlCommand
            Dim CO_t As New DataTable
            ' Read from the window's LocalIntercompany field. When True, account strings are sent
            ' as pasted, and lines may carry an Intercompany ID other than the current company.
            Dim CO_bLocalIntercompany As Boolean = False
            Dim CO_bAAColumns As Boolean = False
            ' CO_iDocument numbers the documents for the DOCID value, and CO_iLine counts lines
            ' within the current document. Both start at 0 and are changed only in the row loop.
            Dim CO_iDocument As Integer = 0
            Dim CO_iLine As Integer = 0
            Dim CO_i As Integer = 0
            ' CO_dtStart2 is reset just before the batch executes, so the SQL time shown
            ' afterwards covers only ExecuteNonQuery. If an error comes before that point, it
            ' covers the whole run.
            Dim CO_dtStart1 As Date = Now 'used to record the total time
            Dim CO_dtStart2 As Date = Now 'used to record the time of the SQL
            ' Holds the JRNENTRY text of the previously written row, exactly as pasted, so the row
            ' loop can tell when a new journal entry begins.
            Dim CO_sLastJournal As String = ""
            Dim CO_bReserved As Boolean = False
            ' Set once any row has produced a #tgpAA insert. It decides whether the batch ends by
            ' calling CO_stpjePasteAA or only resets @RET.
            Dim CO_bAALines As Boolean = False
            Dim CO_bAADebit As Boolean = False
            Dim CO_bAACredit As Boolean = False
            Dim CO_bAAFlag1 As Boolean = False
            Dim CO_bAALine As Boolean = False
            Dim CO_bAAFlag2 As Boolean = False
            Dim CO_bAADimension As Boolean = False
            Dim CO_bAACode As Boolean = False
            Dim CO_bAANote As Boolean = False
            Dim CO_bAAReference As Boolean = False
            Dim CO_bAAFlag3 As Boolean = False
            Dim CO_bAAFlag4 As Boolean = False
            Dim CO_bAAFlag5 As Boolean = False
            Dim CO_bAAFlag6 As Boolean = False
            Dim CO_bAAFlag7 As Boolean = False
            Dim CO_bAAFlag8 As Boolean = False
            Dim CO_bAAQuantity As Boolean = False
            Dim CO_bAAFlag9 As Boolean = False
            Dim CO_frmProgress As New CO_advTitaniumGP_frmProgressBar
            ' Starts as a thread object that is never started, so the later Is Nothing tests and
            ' Abort calls always have an object to work on. It is replaced by a CO_ShowProgress
            ' thread only on the web client path.
            Dim CO_tpProgress As New System.Threading.Thread(AddressOf CO_ProgressNone)

            'Decide where to Paste JE from - the clipboard - or a template...
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(CO_t) Then

                'nothing to be pasted
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("JournalEntry", "advTitaniumGP.NET", 0, 0, 0) = 1 Then CO_advTitaniumGP_tgpPasteTemplates.CO_GetJournalEntryTemplate()
            Else
                ' This point is reached only when CO_Clipboard2DataTable has filled CO_t. From
                ' here on, row 0 of CO_t holds the pasted header texts and rows 1 onward hold
                ' data, and every loop below relies on that. Both demo conditions must hold for
                ' the paste to be blocked here.
                If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP And CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Sorry, this feature is disabled inside the 'Demo' (Trial) version of advTitaniumGP (for GP versions 7 & 8) as there is a ValidateSave error when you paste on the 'Transaction Entry' window.  A MessageBox displays but the window locks and MUST be killed through Task Manager.", "advTitaniumGP - Demo version", 48, 0, "")
                Else
                    ' The shared rectangle is zeroed first, so that if the window lookup below
                    ' fails it holds a defined value rather than the position left by an earlier
                    ' paste.
                    CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_left = 0
                    CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_top = 0
                    CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_right = 0
                    CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition.CO_bottom = 0
                    ' The Transaction Entry window handle is passed to GetWindowRect, which fills
                    ' the shared rectangle with the window's screen position. A missing user32
                    ' library or entry point is caught and ignored, and the paste goes on with the
                    ' zeroed rectangle.
                    Dim CO_pForm As IntPtr = CO_advTitaniumGP_TitaniumGP.CO_GetWindowHandle(CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry)
                    Dim CO_retGetWindowPos As Boolean
                    Try
                        CO_retGetWindowPos = CO_advTitaniumGP_TitaniumGP.CO_GetWindowRect(CO_pForm, CO_advTitaniumGP_TitaniumGP.CO_rForPastePosition)
                    Catch ex As DllNotFoundException
                        ' Where the platform has no user32 the window's place is not known.
                    Catch ex As EntryPointNotFoundException
                    End Try

                    '********** Start - Deciding Batch Source and Journal Entry Number...
                    Dim CO_BatchSourceID As String = CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.BatchNumber.Value.ToString.Trim
                    ' The batch ID, journal number and intercompany flag are read once from the
                    ' open window. The journal number is written back in the Finally block, and
                    ' the flag later decides account formatting and whether foreign Intercompany
                    ' IDs are allowed.
                    Dim CO_JournalEntryID As Integer = CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value
                    CO_bLocalIntercompany = CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.LocalIntercompany.Value
                    '********** End - Deciding Batch Source and Journal Entry Number...

                    'Is there a batch column in the pasted data?
                    Dim CO_iHdrColumn As Integer = 0
                    ' Searches the header row for a batch column. String.Contains on a comma list
                    ' accepts any substring of the list, so the length test is needed: every
                    ' string contains the empty string, and a blank header would otherwise count
                    ' as a batch column. For example, a header that fixes to BATCH sets
                    ' CO_iHdrColumn to 1.
                    For CO_i = 0 To CO_t.Columns.Count - 1
                        If "BATCHNUMBER,BATCHID,BACHNUMB,BATCH".Contains(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_t.Rows(0)(CO_i).ToString)) And CO_t.Rows(0)(CO_i).ToString.Trim.Length > 0 Then CO_iHdrColumn = 1
                    Next

                    Dim CO_SqlStr As String
                    Dim CO_r As SqlDataReader
                    ' Without a batch column, the pasted lines belong to the journal entry open in
                    ' the window. The window header must therefore be complete, and its number
                    ' must not already be in the unposted table. With a batch column these checks
                    ' are skipped, and each row's JRNENTRY is later sent as 0.
                    If CO_iHdrColumn = 0 Then
                        If CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.Reference.Value.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.SourceDocument.Value.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value < 1 Then
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("You can not paste before a Reference, a Source Document and a Journal Entry number are entered in Dynamics GP - or paste a batch column.", "JE not entered", 48, 0, "day It is, paste, paste, paste...", Color.Gold)
                            Exit Sub
                        End If

                        'Ok, let's test if we already have a journal entry number with this info, we warn you so you can cancel...
                        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                        ' The journal number is an Integer, so concatenating it into the query
                        ' text adds only digits.
                        CO_SqlStr = "SELECT * FROM GL10000 WHERE RCTRXSQ = " & CO_JournalEntryID.ToString
                        With CO_sCon
                            .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                            .CommandType = CommandType.Text
                            .CommandText = CO_SqlStr
                            .CommandTimeout = 0
                        End With
                        ' The reader is closed on both branches because the same connection is
                        ' used for the next query. An Exit Sub here leaves before the Try, so the
                        ' Finally block does not run and the window is not validated again.
                        CO_r = CO_sCon.ExecuteReader

                        Dim CO_hasrows As Boolean = CO_r.Read
                        If CO_r.HasRows = True Then
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Sorry, but it looks like that Journal Entry number already exists inside the GL10000 table.  Possible you already pasted - look in General Ledger > Transactions > Financials > Journal Entry and you will see. It looks to me like something went wrong last time you used advTitaniumGP to copy a journal entry?", "advTitaniumGP.NET", 48, 0, "")
                            CO_r.Close()
                            Exit Sub
                        Else
                            CO_r.Close()
                        End If
                    End If

                    'Test if this Journal Entry number is already posted
                    CO_SqlStr = "SELECT * FROM GL20000 WHERE RCTRXSQ = " & CO_JournalEntryID.ToString
                    ' The posted-table check runs whether or not a batch column was pasted, and it
                    ' always uses the window's journal number. The message box defaults to its
                    ' second button, so pressing Enter answers No and the paste continues; only
                    ' Yes stops it.
                    With CO_sCon
                        .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        .CommandType = CommandType.Text
                        .CommandText = CO_SqlStr
                        .CommandTimeout = 0
                    End With
                    CO_r = CO_sCon.ExecuteReader

                    Dim CO_nodata As Boolean = CO_r.Read
                    If CO_r.HasRows Then
                        If System.Windows.Forms.MessageBox.Show("This Journal Entry number already exists among the posted journal entries (GL20000)." & vbNewLine & vbNewLine & "Press YES to cancel the paste, or NO to paste anyway.", "advTitaniumGP.NET", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                            'Yes - cancel the paste
                            CO_r.Close()
                            Exit Sub
                        End If
                    End If
                    ' The reader must be closed before CO_sCon is reused for the final batch on
                    ' the same connection.
                    CO_r.Close()

                    ' These flags record which key columns the header row supplied. The account
                    ' and amount flags feed the required-column check, and the document and
                    ' description flags steer the extra document-column search.
                    Dim CO_bDocumentColumn As Boolean = False
                    Dim CO_bAccount As Boolean = False
                    Dim CO_bAmount As Boolean = False
                    Dim CO_bCredit As Boolean = False
                    Dim CO_bDebit As Boolean = False
                    Dim CO_bDescription As Boolean = False
                    Dim CO_bDocNumber As Boolean = False

                    'these arrays hold the SQL column names, the column sizes and the column types (N = number, S = string, D = date)
                    Dim CO_Column(48) As String, CO_ColumnSize(48) As Integer, CO_fx(48) As String
                    ' CO_Column, CO_fx and CO_ColumnSize are read together by index, and the order
                    ' of CO_Column is also the column list of the #tgpJE INSERT. A column added
                    ' here therefore needs an entry at the same index in all three arrays and a
                    ' matching column in CO_tgpJEPaste. DOCID is not in this list; it is put in
                    ' front of the INSERT separately.
                    CO_Column(0) = "BACHNUMB"
                    CO_Column(1) = "JRNENTRY"
                    CO_Column(2) = "SQNCLINE"
                    CO_Column(3) = "SERIES"
                    CO_Column(4) = "DEBITAMT"
                    CO_Column(5) = "CRDTAMNT"
                    CO_Column(6) = "ACTNUMST"
                    CO_Column(7) = "DSCRIPTN"
                    CO_Column(8) = "REFRENCE"
                    CO_Column(9) = "SOURCDOC"
                    CO_Column(10) = "ORCTRNUM"
                    CO_Column(11) = "ORDOCNUM"
                    CO_Column(12) = "XCHGRATE"
                    CO_Column(13) = "RTCLCMTD"
                    CO_Column(14) = "CURNCYID"
                    CO_Column(15) = "RATETPID"
                    CO_Column(16) = "ORTRXTYP"
                    CO_Column(17) = "ORMSTRID"
                    CO_Column(18) = "EXCHDATE"
                    CO_Column(19) = "ORMSTRNM"
                    CO_Column(20) = "DENXRATE"
                    CO_Column(21) = "EXGTBLID"
                    CO_Column(22) = "EXPNDATE"
                    CO_Column(23) = "DOCDATE"
                    CO_Column(24) = "CNTRLNUM"
                    CO_Column(25) = "CUSTVNDR"
                    CO_Column(26) = "STATQTY"
                    CO_Column(27) = "STATAMNT"
                    CO_Column(28) = "RATE"
                    CO_Column(29) = "FACTOR"
                    CO_Column(30) = "UNITCOST"
                    CO_Column(31) = "PROJAMNT"
                    CO_Column(32) = "TOLERANC"
                    CO_Column(33) = "DUEDATE"
                    CO_Column(34) = "HOLD"
                    CO_Column(35) = "USRDEFND1"
                    CO_Column(36) = "USRDEFND2"
                    CO_Column(37) = "USRDEFND3"
                    CO_Column(38) = "USRDEFND4"
                    CO_Column(39) = "USRDEFND5"
                    CO_Column(40) = "INTERID"
                    CO_Column(41) = "DOCNUMBR"
                    CO_Column(42) = "USERID"
                    CO_Column(43) = "TRXDATE"
                    CO_Column(44) = "RVRSNGDT"
                    CO_Column(45) = "TRXTYPE"
                    CO_Column(46) = "HISTORY"
                    CO_Column(47) = "LEDGERID"
                    CO_Column(48) = "NOTETEXT"
                    ' N values go through CO_PrepAmount and are written unquoted. D values become
                    ' quoted yyyyMMdd text or NULL. S values are quoted after CO_PrepSql. Any
                    ' letter other than N or D is handled as S.
                    CO_fx(0) = "S"
                    CO_fx(1) = "N"
                    CO_fx(2) = "N"
                    CO_fx(3) = "N"
                    CO_fx(4) = "N"
                    CO_fx(5) = "N"
                    CO_fx(6) = "S"
                    CO_fx(7) = "S"
                    CO_fx(8) = "S"
                    CO_fx(9) = "S"
                    CO_fx(10) = "S"
                    CO_fx(11) = "S"
                    CO_fx(12) = "N"
                    CO_fx(13) = "N"
                    CO_fx(14) = "S"
                    CO_fx(15) = "S"
                    CO_fx(16) = "N"
                    CO_fx(17) = "S"
                    CO_fx(18) = "D"
                    CO_fx(19) = "S"
                    CO_fx(20) = "N"
                    CO_fx(21) = "S"
                    CO_fx(22) = "D"
                    CO_fx(23) = "D"
                    CO_fx(24) = "S"
                    CO_fx(25) = "S"
                    CO_fx(26) = "N"
                    CO_fx(27) = "N"
                    CO_fx(28) = "N"
                    CO_fx(29) = "N"
                    CO_fx(30) = "N"
                    CO_fx(31) = "N"
                    CO_fx(32) = "N"
                    CO_fx(33) = "D"
                    CO_fx(34) = "N"
                    CO_fx(35) = "S"
                    CO_fx(36) = "S"
                    CO_fx(37) = "S"
                    CO_fx(38) = "S"
                    CO_fx(39) = "S"
                    CO_fx(40) = "S"
                    CO_fx(41) = "S"
                    CO_fx(42) = "S"
                    CO_fx(43) = "D"
                    CO_fx(44) = "D"
                    CO_fx(45) = "N"
                    CO_fx(46) = "N"
                    CO_fx(47) = "S"
                    CO_fx(48) = "S"
                    ' Each S column has a nonzero size and each N or D column has 0, because the
                    ' size is passed to CO_PrepSql only for S columns. For example, DSCRIPTN at
                    ' index 7 is prepared with 31 and NOTETEXT at index 48 with 255.
                    CO_ColumnSize(0) = 15
                    CO_ColumnSize(1) = 0
                    CO_ColumnSize(2) = 0
                    CO_ColumnSize(3) = 0
                    CO_ColumnSize(4) = 0
                    CO_ColumnSize(5) = 0
                    CO_ColumnSize(6) = 129
                    CO_ColumnSize(7) = 31
                    CO_ColumnSize(8) = 31
                    CO_ColumnSize(9) = 11
                    CO_ColumnSize(10) = 21
                    CO_ColumnSize(11) = 21
                    CO_ColumnSize(12) = 0
                    CO_ColumnSize(13) = 0
                    CO_ColumnSize(14) = 15
                    CO_ColumnSize(15) = 15
                    CO_ColumnSize(16) = 0
                    CO_ColumnSize(17) = 31
                    CO_ColumnSize(18) = 0
                    CO_ColumnSize(19) = 65
                    CO_ColumnSize(20) = 0
                    CO_ColumnSize(21) = 15
                    CO_ColumnSize(22) = 0
                    CO_ColumnSize(23) = 0
                    CO_ColumnSize(24) = 21
                    CO_ColumnSize(25) = 15
                    CO_ColumnSize(26) = 0
                    CO_ColumnSize(27) = 0
                    CO_ColumnSize(28) = 0
                    CO_ColumnSize(29) = 0
                    CO_ColumnSize(30) = 0
                    CO_ColumnSize(31) = 0
                    CO_ColumnSize(32) = 0
                    CO_ColumnSize(33) = 0
                    CO_ColumnSize(34) = 0
                    CO_ColumnSize(35) = 21
                    CO_ColumnSize(36) = 21
                    CO_ColumnSize(37) = 21
                    CO_ColumnSize(38) = 21
                    CO_ColumnSize(39) = 21
                    CO_ColumnSize(40) = 5
                    CO_ColumnSize(41) = 21
                    CO_ColumnSize(42) = 15
                    CO_ColumnSize(43) = 0
                    CO_ColumnSize(44) = 0
                    CO_ColumnSize(45) = 0
                    CO_ColumnSize(46) = 0
                    CO_ColumnSize(47) = 15
                    CO_ColumnSize(48) = 255

                    'Analytical Accounting columns
                    Dim CO_AAColumn(16), CO_AASize(16), CO_AAType(16)
                    ' These arrays are declared without a type, so they hold Object values. Of the
                    ' three, CO_AAColumn is read below to add any missing Analytical Accounting
                    ' columns to CO_t, so that every such name exists as a column.
                    CO_AAColumn(0) = "AADISTSEQ"
                    CO_AAColumn(1) = "AAASSIGNID"
                    CO_AAColumn(2) = "AACODESEQ"
                    CO_AAColumn(3) = "ACTNUMST"
                    CO_AAColumn(4) = "SERIES"
                    CO_AAColumn(5) = "AATRXDIM"
                    CO_AAColumn(6) = "AATRXDIMCODE"
                    CO_AAColumn(7) = "AACODEDESCR"
                    CO_AAColumn(8) = "AANOTE"
                    CO_AAColumn(9) = "AADISTAMT"
                    CO_AAColumn(10) = "AACODEBOOL"
                    CO_AAColumn(11) = "AACODEDATE"
                    CO_AAColumn(12) = "AAREFERENCE"
                    CO_AAColumn(13) = "AADESCRIPTION"
                    CO_AAColumn(14) = "AAQUANTITY"
                    CO_AAColumn(15) = "AAPERCENT"
                    CO_AAColumn(16) = "AALINE"
                    CO_AASize(0) = 0
                    CO_AASize(1) = 0
                    CO_AASize(2) = 0
                    CO_AASize(3) = 129
                    CO_AASize(4) = 0
                    CO_AASize(5) = 31
                    CO_AASize(6) = 31
                    CO_AASize(7) = 31
                    CO_AASize(8) = 255
                    CO_AASize(9) = 0
                    CO_AASize(10) = 0
                    CO_AASize(11) = 0
                    CO_AASize(12) = 31
                    CO_AASize(13) = 51
                    CO_AASize(14) = 0
                    CO_AASize(15) = 0
                    CO_AASize(16) = 0
                    CO_AAType(0) = "N"
                    CO_AAType(1) = "N"
                    CO_AAType(2) = "N"
                    CO_AAType(3) = "S"
                    CO_AAType(4) = "N"
                    CO_AAType(5) = "S"
                    CO_AAType(6) = "S"
                    CO_AAType(7) = "S"
                    CO_AAType(8) = "S"
                    CO_AAType(9) = "N"
                    CO_AAType(10) = "B"
                    CO_AAType(11) = "D"
                    CO_AAType(12) = "S"
                    CO_AAType(13) = "S"
                    CO_AAType(14) = "N"
                    CO_AAType(15) = "N"
                    CO_AAType(16) = "N"

                    Dim CO_sElapsedTime As String
                    Dim CO_tsTime As TimeSpan
                    Try
                        ' A ROWID column is put at ordinal 0, which moves every pasted column one
                        ' place to the right; that is why the header loops below start at index 1.
                        ' The header cells stay in row 0, so renaming a column does not change the
                        ' text the later AA block reads.
                        Dim CO_TestColumn As DataColumn = CO_t.Columns.Add("ROWID", System.Type.GetType("System.Int32"))
                        CO_TestColumn.SetOrdinal(0) 'makes it the first column

                        'Create valid column names in the temp table
                        For CO_i = 1 To CO_t.Columns.Count - 1
                            ' Each pasted column is renamed to its GL field name by matching the
                            ' fixed header against comma lists. Matching is by substring and the
                            ' first branch that matches wins, so branch order matters: a header
                            ' that fixes to DATE hits the TRXDATE list before the later date lists
                            ' are tried, and JE lands on JRNENTRY. If two headers map to the same
                            ' name, DataTable raises a duplicate-name exception, and the Catch
                            ' block reports it.
                            Dim CO_sHeader As String = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_t.Rows(0)(CO_i).ToString)
                            If "INTERCOMPANYID,INTERID,COMPANYID".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "INTERID"
                            ElseIf "BATCHNUMBER,BATCHID,BACHNUMB,BATCH".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "BACHNUMB"
                            ElseIf "JOURNALENTRY,JRNENTRY,JOURNAL,JE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "JRNENTRY"
                            ElseIf "TRANSACTIONDATE,TRXDATE,DATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "TRXDATE"
                            ElseIf "REVERSINGDATE,RVRSNGDT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "RVRSNGDT"
                            ElseIf "TRANSACTIONTYPE,TRXTYPE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "TRXTYPE"
                            ElseIf "HISTORYYEAR,HISTORY".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "HISTORY"
                            ElseIf "LEDGER,LEDGERID".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "LEDGERID"
                            ElseIf "SEQUENCE,SQNCLINE,LINE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "SQNCLINE"
                            ElseIf "SERIES".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "SERIES"
                            ElseIf "DEBITAMOUNT,DEBITAMT,DEBIT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "DEBITAMT"
                                ' The debit, credit, amount, account, description and document
                                ' flags are set only in these branches. Headers that match no
                                ' branch keep their original names and are not part of the #tgpJE
                                ' INSERT, although the AA block still reads them by header text.
                                CO_bDebit = True
                            ElseIf "CREDITAMOUNT,CRDTAMNT,CREDIT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "CRDTAMNT"
                                CO_bCredit = True
                            ElseIf "AMOUNT,TRXAMNT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "TRXAMNT"
                                CO_bAmount = True
                            ElseIf "ACCOUNTNUMBER,ACTNUMST,ACCOUNT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "ACTNUMST"
                                CO_bAccount = True
                            ElseIf "DISTRIBUTIONREFERENCE,DSCRIPTN,DESCRIPTION".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "DSCRIPTN"
                                CO_bDescription = True
                            ElseIf "DOCUMENTNUMBER,DOCNUMBR".Contains(CO_sHeader) And CO_sHeader.Length > 0 Or CO_sHeader.Length = 3 And CO_sHeader = "DOC" Then
                                CO_t.Columns(CO_i).ColumnName = "DOCNUMBR"
                                CO_bDocNumber = True
                            ElseIf "REFERENCE,REFRENCE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "REFRENCE"
                            ElseIf "SOURCEDOCUMENT,SOURCDOC".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "SOURCDOC"
                            ElseIf "ORIGINATINGCONTROLNUMBER,ORCTRNUM".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "ORCTRNUM"
                            ElseIf "ORIGINATINGDOCUMENTNUMBER,ORDOCNUM".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "ORDOCNUM"
                            ElseIf "EXCHANGERATE,XCHGRATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "XCHGRATE"
                            ElseIf "RATECALCULATIONMETHOD,RTCLCMTD".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "RTCLCMTD"
                            ElseIf "CURRENCYID,CURNCYID,CURRENCY".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "CURNCYID"
                            ElseIf "RATETYPEID,RATETPID".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "RATETPID"
                            ElseIf "ORIGINATINGTRXTYPE,ORTRXTYP".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "ORTRXTYP"
                            ElseIf "ORIGINATINGMASTERID,ORMSTRID".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "ORMSTRID"
                            ElseIf "EXCHANGEDATE,EXCHDATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "EXCHDATE"
                            ElseIf "ORIGINATINGMASTERNAME,ORMSTRNM".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "ORMSTRNM"
                            ElseIf "DENOMINATIONEXCHANGERATE,DENXRATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "DENXRATE"
                            ElseIf "EXCHANGETABLEID,EXGTBLID".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "EXGTBLID"
                            ElseIf "EXPIRATIONDATE,EXPNDATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "EXPNDATE"
                            ElseIf "DOCUMENTDATE,DOCDATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "DOCDATE"
                            ElseIf "CONTROLNUMBER,CNTRLNUM".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "CNTRLNUM"
                            ElseIf "CUSTOMERVENDOR,CUSTVNDR".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "CUSTVNDR"
                            ElseIf "STATISTICALQUANTITY,STATQTY".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "STATQTY"
                            ElseIf "STATISTICALAMOUNT,STATAMNT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "STATAMNT"
                            ElseIf "RATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "RATE"
                            ElseIf "FACTOR".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "FACTOR"
                            ElseIf "UNITCOST".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "UNITCOST"
                            ElseIf "PROJECTAMOUNT,PROJAMNT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "PROJAMNT"
                            ElseIf "TOLERANCE,TOLERANC".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "TOLERANC"
                            ElseIf "DUEDATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "DUEDATE"
                            ElseIf "ONHOLD,HOLD".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "HOLD"
                            ElseIf "USERDEFINED1,USRDEFND1".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "USRDEFND1"
                            ElseIf "USERDEFINED2,USRDEFND2".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "USRDEFND2"
                            ElseIf "USERDEFINED3,USRDEFND3".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "USRDEFND3"
                            ElseIf "USERDEFINED4,USRDEFND4".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "USRDEFND4"
                            ElseIf "USERDEFINED5,USRDEFND5".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "USRDEFND5"
                            ElseIf "NOTE,NOTETEXT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "NOTETEXT"
                            ElseIf "AADISTRIBUTIONSEQUENCE,AADISTSEQ".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AADISTSEQ"
                            ElseIf "AAASSIGNMENTID,AAASSIGNID".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AAASSIGNID"
                            ElseIf "AACODESEQUENCE,AACODESEQ".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AACODESEQ"
                            ElseIf "AADIMENSION,AATRXDIM".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AATRXDIM"
                            ElseIf "AACODEDESCRIPTION,AACODEDESCR".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AACODEDESCR"
                            ElseIf "AANOTE,AACOMMENT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AANOTE"
                            ElseIf "AADISTRIBUTIONAMOUNT,AADISTAMT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AADISTAMT"
                            ElseIf "AACODEYESNO,AACODEBOOL".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AACODEBOOL"
                            ElseIf "AACODEDATE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AACODEDATE"
                            ElseIf "AAREFERENCE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AAREFERENCE"
                            ElseIf "AADESCRIPTION".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AADESCRIPTION"
                            ElseIf "AAQUANTITY".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AAQUANTITY"
                            ElseIf "AAPERCENTAGE,AAPERCENT".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AAPERCENT"
                            ElseIf "AALINENUMBER,AALINE".Contains(CO_sHeader) And CO_sHeader.Length > 0 Then
                                CO_t.Columns(CO_i).ColumnName = "AALINE"
                            End If
                        Next

                        'No document number column, but a description column - look for another document column
                        If CO_bDocNumber = False And CO_bDescription And CO_iHdrColumn = 1 Then
                            ' Used only when a batch column was pasted, a description column
                            ' exists and no document-number column was found. In that case a
                            ' header that is a nonempty part of the DOCUMENT, DOCUMENTNO, DOCNO
                            ' list is renamed to DOCNUMBR.
                            For CO_i = 1 To CO_t.Columns.Count - 1
                                If "DOCUMENT,DOCUMENTNO,DOCNO".Contains(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_t.Rows(0)(CO_i).ToString)) And CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_t.Rows(0)(CO_i).ToString).Length > 0 Then
                                    CO_t.Columns(CO_i).ColumnName = "DOCNUMBR"
                                    CO_bDocNumber = True
                                End If
                            Next
                        End If

                        ' An Exit Sub inside the Try still runs the Finally block. The progress
                        ' status is therefore closed, and without a batch column the window's
                        ' journal number is validated again. The same holds for every later exit
                        ' inside this Try.
                        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                            If Not CO_t.Columns.IndexOf("INTERID") = -1 Then
                                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Sorry, pasting intercompany journal entries is disabled inside the 'Demo' (Trial) version of advTitaniumGP.", "advTitaniumGP - Demo version", 48, 0, "")
                                Exit Sub
                            End If
                        End If
                        ' Analytical Accounting rows are gathered only when some header mapped to
                        ' AADISTSEQ. Other AA headers on their own do not switch the AA block on.
                        If Not CO_t.Columns.IndexOf("AADISTSEQ") = -1 Then CO_bAAColumns = True

                        'Add the missing columns
                        For CO_i = 0 To CO_Column.Length - 1
                            ' Every name in CO_Column and CO_AAColumn is added if it is missing,
                            ' so later lookups by name, such as Rows(l)("BACHNUMB"), always find a
                            ' column. The added cells are DBNull, whose ToString is empty, so they
                            ' are treated like blank pasted values.
                            If CO_t.Columns.IndexOf(CO_Column(CO_i)) = -1 Then
                                CO_t.Columns.Add(CO_Column(CO_i))
                            End If
                        Next
                        For CO_i = 0 To CO_AAColumn.Length - 1
                            If CO_t.Columns.Contains(CO_AAColumn(CO_i)) = False Then
                                CO_t.Columns.Add(CO_AAColumn(CO_i))
                            End If
                        Next

                        ' The paste needs an account column plus at least one debit, credit or
                        ' amount column. For example, a sheet with only ACCOUNT and DEBIT headers
                        ' passes, while one with DEBIT and CREDIT but no account stops here.
                        If (CO_bAccount And (CO_bAmount Or CO_bCredit Or CO_bDebit)) = False Then
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Sorry, there must be an Account column and a Debit, Credit or Amount column in the data you paste.", "advTitaniumGP.NET", 48, 0, "")
                            Exit Sub
                        End If

                        'Are there lines with zero amounts?
                        Dim CO_bZeroLines As Boolean = False
                        ' DialogResult.Yes is the default, so when no zero line exists the row
                        ' filter behaves as if the user had chosen to paste zero lines. A line
                        ' counts as zero when it has an account and CO_PrepAmount(..., "0", 2)
                        ' returns 0.00 for both its credit and its debit.
                        Dim CO_iZeroAnswer As Integer = DialogResult.Yes
                        For CO_i = 1 To CO_t.Rows.Count - 1
                            If (CO_t.Rows(CO_i)("ACTNUMST").ToString.Trim = "") = False And CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_i)("CRDTAMNT").ToString, "0", 2) = "0.00" And CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_i)("DEBITAMT").ToString, "0", 2) = "0.00" Then CO_bZeroLines = True
                        Next
                        ' Yes and No only set CO_iZeroAnswer, which the row loop reads to keep or
                        ' skip zero lines. Cancel leaves through the Finally block before any SQL
                        ' is built.
                        If CO_bZeroLines Then
                            CO_iZeroAnswer = System.Windows.Forms.MessageBox.Show("Some of the lines have zero amounts." & vbNewLine & vbNewLine & "Press YES to paste them too, NO to skip them or CANCEL to stop the paste.", "Zero amount lines", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                            If CO_iZeroAnswer = DialogResult.Yes Then
                                'Yes - zero lines are pasted too
                            End If
                            If CO_iZeroAnswer = DialogResult.No Then
                                'No - zero lines are skipped
                            End If
                            If CO_iZeroAnswer = DialogResult.Cancel Then
                                Exit Sub
                            End If
                        End If

                        ' The window Save button's validate runs only when the lines go into the
                        ' window's own journal entry. With a batch column the window is not
                        ' touched, here or in the Finally block.
                        If CO_iHdrColumn = 0 Then CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.SaveButton.RunValidate()
                        CO_sCon.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        CO_sCon.CommandType = CommandType.Text
                        Dim CO_dtStart As Date = Now
                        ' CO_tgpPasteRecords is a shared status string. It is cleared here,
                        ' rewritten with a row count and elapsed time for each row, set to a final
                        ' message before execution, and, in the web client, set to Done at the
                        ' end.
                        CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = ""
                        ' A progress thread starts only in the web client, when there is at least
                        ' one data row beyond the header row and CO_tgpCheckConfig returns OK for
                        ' this window and user. The thread is made STA, as a thread showing
                        ' Windows Forms UI needs, and is a background thread so it cannot keep the
                        ' process alive.
                        If CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True And CO_t.Rows.Count > 1 And CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("JournalEntryPaste", CO_advTitaniumGP_TitaniumGP.CO_sWNTransactionEntry, Dynamics.Globals.UserId.Value.ToString.Trim, "", False, False) = "OK" Then
                            CO_tpProgress = New System.Threading.Thread(AddressOf CO_ShowProgress)
                            CO_tpProgress.SetApartmentState(System.Threading.ApartmentState.STA)
                            CO_tpProgress.IsBackground = True
                            CO_tpProgress.Start()
                        End If
                        Dim CO_tsElapsed As TimeSpan = Now - CO_dtStart
                        CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = "Creating pasting rows....time: " & CO_tsElapsed.Duration.ToString & " sec."
                        ' DoEvents lets the host window handle pending messages while this long
                        ' routine runs. It is repeated once per row in the loop below.
                        System.Windows.Forms.Application.DoEvents()

                        ' The whole paste is one T-SQL batch held in CO_SqlStr. Leftover temp
                        ' tables from an earlier run in the same session are dropped, then new
                        ' ones are created empty, with the structure of CO_tgpJEPaste and
                        ' CO_tgpAAPaste, through SELECT TOP 0 INTO. Local temp tables created in a
                        ' batch are visible to the procedures that batch calls.
                        CO_SqlStr = "SET NOCOUNT ON" & vbNewLine
                        CO_SqlStr += "IF OBJECT_ID('tempdb..#tgpJE') IS NOT NULL DROP TABLE #tgpJE" & vbNewLine
                        CO_SqlStr += "IF OBJECT_ID('tempdb..#tgpAA') IS NOT NULL DROP TABLE #tgpAA" & vbNewLine
                        CO_SqlStr += "SELECT TOP 0 * INTO #tgpJE FROM CO_tgpJEPaste" & vbNewLine
                        CO_SqlStr += "SELECT TOP 0 * INTO #tgpAA FROM CO_tgpAAPaste" & vbNewLine
                        ' The INSERT prefix is built once: DOCID followed by the 49 names in
                        ' CO_Column. Mid then cuts off the trailing comma and VALUES ( is
                        ' appended. Each written row adds this prefix followed by its own values.
                        Dim CO_sInsert As String = "INSERT INTO #tgpJE (DOCID,"
                        For CO_js As Integer = 0 To CO_Column.Length - 1
                            CO_sInsert = CO_sInsert & CO_Column(CO_js).ToString.Trim & ","
                        Next
                        CO_sInsert = Mid(CO_sInsert, 1, Len(CO_sInsert) - 1) & ") VALUES ("
                        CO_sLastJournal = ""

                        'And now loop trough ALL rows
                        Dim CO_iAALine As Integer
                        ' CO_iAALine and CO_iAACount are declared outside the row loop, so they
                        ' keep their values from row to row. CO_iAACount is reset only when a row
                        ' is written to #tgpJE, and CO_iAALine changes only when a row has an
                        ' AALINE value.
                        Dim CO_iAACount As Integer
                        ' Row 0 is the header row, so data starts at index 1. The status shows the
                        ' row index against Rows.Count, which includes the header: with 10 data
                        ' rows it runs from 1 of 11 to 10 of 11.
                        For CO_l As Integer = 1 To CO_t.Rows.Count - 1
                            CO_tsElapsed = Now - CO_dtStart
                            CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = CO_l.ToString & " of " & CO_t.Rows.Count.ToString & " - " & CO_tsElapsed.Duration.ToString & " sec."
                            System.Windows.Forms.Application.DoEvents()
                            ' With YES (also the value when no zero line was found) only rows with
                            ' an account are written. With NO only rows with an account are written
                            ' too, except one with both amounts at 0.00. The AA block below runs for
                            ' every row either way.
                            If (CO_iZeroAnswer = DialogResult.Yes And (CO_t.Rows(CO_l)("ACTNUMST").ToString.Trim = "") = False) Or (CO_iZeroAnswer = DialogResult.No And (CO_t.Rows(CO_l)("ACTNUMST").ToString.Trim = "") = False And Not ((CO_t.Rows(CO_l)("ACTNUMST").ToString.Trim = "") = False And CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_l)("CRDTAMNT").ToString, "0", 2) = "0.00" And CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_l)("DEBITAMT").ToString, "0", 2) = "0.00")) Then
                                ' CO_iAACount restarts for each written journal line, so the AA
                                ' rows that follow it are numbered from 1.
                                CO_iAACount = 0
                                CO_SqlStr += CO_sInsert

                                'A new journal entry starts here
                                If (CO_t.Rows(CO_l)("BACHNUMB").ToString.Trim = "") = False And (CO_t.Rows(CO_l)("JRNENTRY").ToString.Trim = "" Or (CO_t.Rows(CO_l)("JRNENTRY").ToString.Trim = CO_sLastJournal) = False) Then
                                    CO_iDocument += 1
                                    CO_iLine = 0
                                End If
                                ' The pasted JRNENTRY text is saved before the column loop
                                ' overwrites the cell with 0 or the window number. The comparison
                                ' above therefore always uses the user's own values.
                                CO_sLastJournal = CO_t.Rows(CO_l)("JRNENTRY").ToString.Trim
                                ' DOCID is the document counter padded to five digits. For
                                ' example, Str(7) gives " 7", which trims to 7, and Right of
                                ' 000007 gives 00007. It is written unquoted here and quoted in
                                ' the AA insert.
                                CO_SqlStr = CO_SqlStr & Right("00000" & LTrim(RTrim(Str(CO_iDocument))), 5) & ","
                                CO_iLine += 1
                                ' The line number is stored in the row's SQNCLINE cell so the
                                ' column loop writes it, replacing any pasted sequence value.
                                CO_t.Rows(CO_l)("SQNCLINE") = CO_iLine

                                ' A line whose Intercompany ID is set and differs from the current
                                ' company is allowed only when the window is marked local
                                ' intercompany. Otherwise the paste stops before any SQL runs,
                                ' though the Finally block still executes.
                                If (CO_t.Rows(CO_l)("INTERID").ToString.Trim = "") = False And (CO_t.Rows(CO_l)("INTERID").ToString.Trim = Dynamics.Globals.IntercompanyId.Value.Trim) = False And CO_bLocalIntercompany = False Then
                                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("The Intercompany ID on the pasted lines is not the current company - mark the journal entry as Intercompany before you paste.", "Intercompany ID", 48, 0, "", Color.Gold)
                                    Exit Sub
                                End If
                                ' Rows whose credit and debit both come out as 0 get an error text
                                ' on the first two columns of CO_t, ROWID and the first pasted
                                ' column. This marks only the DataTable row and leaves the SQL
                                ' text unchanged.
                                If Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_l)("CRDTAMNT").ToString, "0", 2)) = 0 And Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_l)("DEBITAMT").ToString, "0", 2)) = 0 Then
                                    CO_t.Rows(CO_l).SetColumnError(0, "Zero amount line")
                                    CO_t.Rows(CO_l).SetColumnError(1, "Zero amount line")
                                End If

                                ' For each column, the loop first adjusts certain cells in place
                                ' and then appends the cell as SQL text. The fix-ups for BACHNUMB,
                                ' TRXTYPE, JRNENTRY, TRXDATE and ACTNUMST happen in the same
                                ' iteration, just before formatting, so the adjusted value is the
                                ' one written.
                                For CO_j As Integer = 0 To CO_Column.Length - 1
                                    ' An empty batch cell takes the window's batch ID, so lines
                                    ' without a pasted batch go into the batch open in the window.
                                    If CO_Column(CO_j) = "BACHNUMB" And CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.ToUpper.Trim = "" Then CO_t.Rows(CO_l)(CO_Column(CO_j)) = CO_BatchSourceID
                                    ' TRXTYPE becomes 0 or 1. STANDARD, S, blank or 0 give 0;
                                    ' REVERSING, R or 1 give 1; any other text falls back to 0.
                                    ' The test is on upper-cased, trimmed text, so r and Reversing
                                    ' both count as reversing.
                                    If CO_Column(CO_j) = "TRXTYPE" Then
                                        Dim CO_sValue As String = CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.ToUpper.Trim
                                        Select Case CO_sValue
                                            Case "STANDARD", "S", "", "0"
                                                CO_t.Rows(CO_l)(CO_Column(CO_j)) = "0"
                                            Case "REVERSING", "R", "1"
                                                CO_t.Rows(CO_l)(CO_Column(CO_j)) = "1"
                                            Case Else
                                                CO_t.Rows(CO_l)(CO_Column(CO_j)) = "0"
                                        End Select
                                    End If
                                    ' With a batch column every line is sent with JRNENTRY 0.
                                    ' Otherwise each line carries the window's journal number,
                                    ' which is the one checked against GL10000 and GL20000 above.
                                    If CO_Column(CO_j) = "JRNENTRY" Then
                                        If CO_iHdrColumn = 1 Then
                                            CO_t.Rows(CO_l)(CO_Column(CO_j)) = "0"
                                        Else
                                            CO_t.Rows(CO_l)(CO_Column(CO_j)) = CO_JournalEntryID.ToString
                                        End If
                                    End If
                                    ' An empty transaction date takes the user date from the
                                    ' Dynamics globals. That text then goes through the D branch
                                    ' below, where it is sent as a date only if IsDate accepts it;
                                    ' otherwise it is sent as an empty string.
                                    If CO_Column(CO_j) = "TRXDATE" And CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.ToUpper.Trim = "" Then
                                        CO_t.Rows(CO_l)(CO_Column(CO_j)) = Dynamics.Globals.UserDate.Value.ToString
                                    End If
                                    ' Account strings pass through CO_PrepAccount only for
                                    ' ordinary journal entries; for local intercompany entries the
                                    ' pasted account text is sent as it stands. DBNull is turned
                                    ' into an empty string first because CO_PrepAccount receives
                                    ' the cell value directly.
                                    If CO_bLocalIntercompany = False Then
                                        Select Case CO_Column(CO_j)
                                            Case "ACTNUMST"
                                                CO_t.Rows(CO_l)(CO_Column(CO_j)) = CO_advTitaniumGP_tgpFunctions.CO_PrepAccount(IIf(IsDBNull(CO_t.Rows(CO_l)(CO_Column(CO_j))), "", CO_t.Rows(CO_l)(CO_Column(CO_j))), "")
                                        End Select
                                    End If
                                    ' N cells go through CO_PrepAmount with default "0" and last
                                    ' argument 5, and are written unquoted. D cells that parse as
                                    ' dates become 'yyyyMMdd' in the invariant culture, blank
                                    ' cells become NULL, and text that does not parse becomes an
                                    ' empty quoted string. S cells become an empty quoted string
                                    ' when blank; otherwise they are quoted CO_PrepSql output for
                                    ' the column size.
                                    If CO_fx(CO_j) = "N" Then
                                        CO_SqlStr = CO_SqlStr + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.Trim, "0", 5) + ","
                                    ElseIf CO_fx(CO_j) = "D" Then
                                        Dim CO_sDate As String = ""
                                        If IsDate(CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.Trim) Then
                                            CO_sDate = CDate(CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.Trim).ToString("yyyyMMdd", System.Globalization.CultureInfo.InvariantCulture)
                                        End If
                                        CO_SqlStr = CO_SqlStr & If(CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.Trim = "", "NULL", "'" & CO_sDate & "'") & ","
                                    Else
                                        CO_SqlStr = CO_SqlStr & If(CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.Trim = "", "''", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(CO_t.Rows(CO_l)(CO_Column(CO_j)).ToString.Trim, CO_ColumnSize(CO_j), "") & "'") & ","
                                    End If
                                Next
                                ' Drops the comma after the last value and closes the VALUES list,
                                ' so the batch holds one INSERT line per written row.
                                CO_SqlStr = Mid(CO_SqlStr, 1, Len(CO_SqlStr) - 1) & ")" & vbNewLine
                            End If

                            'Analytical Accounting lines
                            If CO_bAAColumns Then
                                ' The AA block runs for every data row once AADISTSEQ is present,
                                ' including rows skipped above, such as a row without an account.
                                ' Such a row uses the document number and AA line of the last
                                ' written row. All flags and values are reset for each row.
                                CO_bAADebit = False
                                CO_bAACredit = False
                                CO_bAAFlag1 = False
                                CO_bAALine = False
                                CO_bAAFlag2 = False
                                CO_bAADimension = False
                                CO_bAACode = False
                                CO_bAANote = False
                                CO_bAAReference = False
                                CO_bAAFlag3 = False
                                CO_bAAFlag4 = False
                                CO_bAAFlag5 = False
                                CO_bAAFlag6 = False
                                CO_bAAFlag7 = False
                                CO_bAAFlag8 = False
                                CO_bAAQuantity = False
                                CO_bAAFlag9 = False
                                ' Values that no header supplies go into the AA insert as these
                                ' defaults: zero amounts, empty texts, option 0 and the fixed date
                                ' in CO_dtAADate.
                                Dim CO_dAADebit As Decimal = 0
                                Dim CO_dAACredit As Decimal = 0
                                Dim CO_sAAUnused As String = ""
                                Dim CO_iAAUnused1 As Integer = 0
                                Dim CO_sAADimension As String = ""
                                Dim CO_sAACode As String = ""
                                Dim CO_sAANote As String = ""
                                Dim CO_sAAReference As String = ""
                                Dim CO_iAAValue As Integer = 0
                                Dim CO_bAAOption As Boolean = False
                                Dim CO_dtAADate As Date = CDate("1900-01-01")
                                Dim CO_iAAUnused2 As Integer = 0
                                Dim CO_iAAUnused3 As Integer = 0
                                Dim CO_iAAUnused4 As Integer = 0
                                Dim CO_iAAQuantity As Integer = 0
                                Dim CO_sAAStatus As String = "1"
                                ' Each column's header is taken from row 0 as pasted, not from the
                                ' renamed ColumnName. Headers such as AA Debit, which matched no
                                ' branch in the mapping, are therefore still found here.
                                For CO_k As Integer = 1 To CO_t.Columns.Count - 1
                                    Dim CO_sAAHeader As String = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_t.Rows(0)(CO_k).ToString)
                                    ' Any header containing AALINE with a nonblank cell ties this
                                    ' AA row to the current journal line number, not to the pasted
                                    ' value.
                                    If CO_sAAHeader.Contains("AALINE") Then
                                        If (CO_t.Rows(CO_l)(CO_k).ToString.ToUpper.Replace("|", "").Trim = "") = False Then
                                            CO_bAALine = True
                                            CO_iAALine = CO_iLine
                                        End If
                                    End If
                                    ' For the remaining AA fields, the header is upper-cased,
                                    ' stripped of pipes and spaces, and given a trailing pipe.
                                    ' Contains with a name plus a pipe then works as an ends-with
                                    ' test: AA Debit and AADEBIT both become AADEBIT| and match,
                                    ' while a header ending in other text does not.
                                    CO_sAAHeader = CO_t.Rows(0)(CO_k).ToString.ToUpper.Replace("|", "").Replace(" ", "") & "|"
                                    If CO_sAAHeader.Contains("AADEBIT|") Then
                                        If (CO_t.Rows(CO_l)(CO_k).ToString.ToUpper.Replace("|", "").Trim = "") = False Then
                                            CO_bAADebit = True
                                            ' Amounts are read through CO_PrepAmount and Val, so
                                            ' text that Val cannot read gives 0. CDec keeps the
                                            ' result as a Decimal for the insert.
                                            CO_dAADebit = CDec(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_l)(CO_k).ToString, "0", 5)))
                                        End If
                                    End If
                                    CO_sAAHeader = CO_t.Rows(0)(CO_k).ToString.ToUpper.Replace("|", "").Replace(" ", "") & "|"
                                    ' A header ending in AACREDIT or AACR fills the credit. When
                                    ' several columns match, the last one with a value wins, since
                                    ' each match overwrites the variable.
                                    If CO_sAAHeader.Contains("AACREDIT|") Or CO_sAAHeader.Contains("AACR|") Then
                                        If (CO_t.Rows(CO_l)(CO_k).ToString.ToUpper.Replace("|", "").Trim = "") = False Then
                                            CO_bAACredit = True
                                            CO_dAACredit = CDec(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_l)(CO_k).ToString, "0", 5)))
                                        End If
                                    End If
                                    CO_sAAHeader = CO_t.Rows(0)(CO_k).ToString.ToUpper.Replace("|", "").Replace(" ", "") & "|"
                                    ' Any header ending in DIMENSION also counts, for example AA
                                    ' Dimension or just Dimension. AATRXDIMCODE does not match
                                    ' here because it ends in CODE; it is handled by the code
                                    ' branch below.
                                    If CO_sAAHeader.Contains("AATRXDIM|") Or CO_sAAHeader.Contains("AADIMENSION|") Or CO_sAAHeader.Contains("DIMENSION|") Or CO_sAAHeader.Contains("AADIM|") Then
                                        If (CO_t.Rows(CO_l)(CO_k).ToString.ToUpper.Replace("|", "").Trim = "") = False Then
                                            CO_bAADimension = True
                                            CO_sAADimension = CO_t.Rows(CO_l)(CO_k).ToString
                                        End If
                                    End If
                                    CO_sAAHeader = CO_t.Rows(0)(CO_k).ToString.ToUpper.Replace("|", "").Replace(" ", "") & "|"
                                    ' AATRXDIMCODE or AACODE headers fill the dimension code. The
                                    ' whole cell text is kept and later passed to CO_PrepString
                                    ' with 31.
                                    If CO_sAAHeader.Contains("AATRXDIMCODE|") Or CO_sAAHeader.Contains("AACODE|") Then
                                        If (CO_t.Rows(CO_l)(CO_k).ToString.ToUpper.Replace("|", "").Trim = "") = False Then
                                            CO_bAACode = True
                                            CO_sAACode = CO_t.Rows(CO_l)(CO_k).ToString
                                        End If
                                    End If
                                    CO_sAAHeader = CO_t.Rows(0)(CO_k).ToString.ToUpper.Replace("|", "").Replace(" ", "") & "|"
                                    If CO_sAAHeader.Contains("AANOTE|") Or CO_sAAHeader.Contains("AANOTE|") Then
                                        If (CO_t.Rows(CO_l)(CO_k).ToString.ToUpper.Replace("|", "").Trim = "") = False Then
                                            CO_bAANote = True
                                            CO_sAANote = CO_t.Rows(CO_l)(CO_k).ToString
                                        End If
                                    End If
                                    CO_sAAHeader = CO_t.Rows(0)(CO_k).ToString.ToUpper.Replace("|", "").Replace(" ", "") & "|"
                                    If CO_sAAHeader.Contains("AAREFERENCE|") Or CO_sAAHeader.Contains("AAREFERENCE|") Then
                                        If (CO_t.Rows(CO_l)(CO_k).ToString.ToUpper.Replace("|", "").Trim = "") = False Then
                                            CO_bAAReference = True
                                            CO_sAAReference = CO_t.Rows(CO_l)(CO_k).ToString
                                        End If
                                    End If
                                    CO_sAAHeader = CO_t.Rows(0)(CO_k).ToString.ToUpper.Replace("|", "").Replace(" ", "") & "|"
                                    ' An AAQUANTITY header with a value sets CO_bAAQuantity, which
                                    ' on its own is enough for the condition below to write an AA
                                    ' row.
                                    If CO_sAAHeader.Contains("AAQUANTITY|") Then
                                        If (CO_t.Rows(CO_l)(CO_k).ToString.ToUpper.Replace("|", "").Trim = "") = False Then
                                            CO_bAAQuantity = True
                                            CO_iAAQuantity = CInt(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_t.Rows(CO_l)(CO_k).ToString, "0", 5)))
                                        End If
                                    End If
                                Next
                                ' A #tgpAA row is written when at least one AA field was found in
                                ' this row. CO_iAACount numbers the AA rows under one journal
                                ' line: a written line with AA values gets 1, and each following
                                ' row without an account but with AA values gets 2, 3 and so on,
                                ' sharing that line's document.
                                If CO_bAADebit Or CO_bAACredit Or CO_bAAFlag1 Or CO_bAADimension Or CO_bAACode Or CO_bAANote Or CO_bAAReference Or CO_bAAFlag3 Or CO_bAAFlag4 Or CO_bAAFlag5 Or CO_bAAFlag6 Or CO_bAAFlag7 Or CO_bAAFlag8 Or CO_bAAQuantity Or CO_bAAFlag9 Then
                                    CO_bAALines = True
                                    CO_iAACount += 1
                                    CO_SqlStr += "INSERT INTO #tgpAA VALUES ("
                                    ' The VALUES list has no column list, so its order must match
                                    ' the columns of CO_tgpAAPaste. The order is: the quoted
                                    ' document ID, debit, credit, AA line, dimension, code, note,
                                    ' reference, a numeric value, the option bit, the date text, 0
                                    ' and the AA count. The texts go through CO_PrepString with
                                    ' lengths 31, 31, 255, 31 and 10.
                                    CO_SqlStr = CO_SqlStr + "'" + Right("00000" + LTrim(RTrim(Str(CO_iDocument))), 5) + "'," + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(CO_dAADebit.ToString, "0.00", 5) + "," + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(CO_dAACredit), "0", 5) + "," + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(CO_iAALine), "0", 0) + "," + CO_advTitaniumGP_tgpFunctions.CO_PrepString(CO_sAADimension, 31, "") + "," + "" + CO_advTitaniumGP_tgpFunctions.CO_PrepString(CO_sAACode, 31, "") + "," + CO_advTitaniumGP_tgpFunctions.CO_PrepString(CO_sAANote, 255, "") + "," + CO_advTitaniumGP_tgpFunctions.CO_PrepString(CO_sAAReference, 31, "") + "," + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(CO_iAAValue), "0", 0) + "," + IIf(CO_bAAOption, "1", "0") + "," + "" + CO_advTitaniumGP_tgpFunctions.CO_PrepString(CO_dtAADate.ToShortDateString, 10, "") + "," + "0," + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(CO_iAACount), "0", 0) + (")" & vbNewLine)
                                End If
                            End If
                        Next

                        Dim CO_iPasted As Integer = 0
                        CO_iAALine = 0
                        ' The batch ends by calling CO_stpjePaste, whose return value is kept in
                        ' @RET. @TRXLOCATN is not declared in the batch because it is the
                        ' SqlCommand parameter added below; the batch sets it to an empty string
                        ' and passes it as OUTPUT. CO_stpjePasteAA runs only when @RET is 0 and at
                        ' least one AA row was built.
                        CO_SqlStr += "DECLARE @RET INT" & vbNewLine
                        CO_SqlStr += "SET @TRXLOCATN = ''" & vbNewLine
                        CO_SqlStr += "EXEC @RET = CO_stpjePaste @TRXLOCATN OUTPUT" & vbNewLine
                        CO_SqlStr += "IF @RET = 0" & vbNewLine
                        CO_SqlStr += "BEGIN" & vbNewLine
                        If CO_bAALines Then
                            CO_SqlStr += "EXEC CO_stpjePasteAA @TRXLOCATN OUTPUT" & vbNewLine & "END" & vbNewLine
                        Else
                            ' A T-SQL BEGIN...END block needs at least one statement, so without
                            ' AA rows the block only resets @RET.
                            CO_SqlStr += "SET @RET = 0" & vbNewLine & "END" & vbNewLine
                        End If
                        ' The temp tables are dropped again at the end of the batch, so they do
                        ' not stay in the connection's session after the paste.
                        CO_SqlStr += "IF OBJECT_ID('tempdb..#tgpJE') IS NOT NULL DROP TABLE #tgpJE" & vbNewLine
                        CO_SqlStr += "IF OBJECT_ID('tempdb..#tgpAA') IS NOT NULL DROP TABLE #tgpAA" & vbNewLine
                        CO_SqlStr += "SET NOCOUNT OFF" & vbNewLine
                        CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = "Execute all the sql"
                        CO_sCon.CommandText = CO_SqlStr
                        ' The lookup queries above ran with no timeout (0), while the paste batch
                        ' uses the shared CO_TGPSQLTimeout setting.
                        CO_sCon.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                        ' @TRXLOCATN is an output NVarChar of up to 4000 characters. After
                        ' ExecuteNonQuery its Value holds whatever the batch left in it, starting
                        ' from the empty string the batch sets.
                        CO_sCon.Parameters.Add("@TRXLOCATN", SqlDbType.NVarChar, 4000)
                        CO_sCon.Parameters("@TRXLOCATN").Direction = ParameterDirection.Output
                        CO_dtStart2 = Now
                        ' The whole batch runs in one ExecuteNonQuery. A SQL error raises an
                        ' exception that goes to the Catch block, where it is shown with the
                        ' timings.
                        Dim CO_Ntrecords As Integer = CO_sCon.ExecuteNonQuery
                        ' In the web client the status becomes Done and the progress thread is
                        ' aborted after a 50 ms pause. The Finally block repeats this, so it also
                        ' happens when an error occurs.
                        If CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True Then
                            CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = "Done"
                            System.Threading.Thread.Sleep(50)
                            If CO_tpProgress Is Nothing = False Then CO_tpProgress.Abort()
                        End If
                        ' A blank @TRXLOCATN means nothing is reported and the clipboard keeps its
                        ' content. Any other text is shown with the total and SQL times, and the
                        ' clipboard is then cleared.
                        Dim CO_ret As String = CO_sCon.Parameters("@TRXLOCATN").Value.ToString
                        ' In demo versions the desktop client shows this message after the batch
                        ' has run; the web client branch shows nothing.
                        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                            If CO_advTitaniumGP_TitaniumGP.CO_InWebClient Then
                            Else
                                Dim cores As DialogResult = daltaDex.advMsgBox.Show("Sorry, this function is disabled in 'Demo' (Trial) versions of advTitaniumGP.", "Problem - paste cancelled", daltaDex.advMsgBox.Buttons.OKButton, daltaDex.advMsgBox.MsgIcon.Exclamation, daltaDex.advMsgBox.AnimateStyle.FadeIn)
                            End If
                        End If
                        If Not CO_ret.Trim = "" Then
                            CO_tsTime = Now - CO_dtStart1
                            ' TimeSpan.ToString gives hours, minutes and seconds with seven
                            ' decimal places; for example, a run of 2.5 seconds shows as
                            ' 00:00:02.5000000.
                            CO_sElapsedTime = "Total time: " & CO_tsTime.ToString
                            CO_tsTime = Now - CO_dtStart2
                            CO_sElapsedTime = CO_sElapsedTime & " - SQL time: " & CO_tsTime.ToString
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_ret & vbNewLine & vbNewLine & CO_sElapsedTime, "Copy and Paste Tool - Journal Entry", 64, 0, "", Color.LimeGreen)
                            Clipboard.Clear()
                        End If
                    Catch ex As Exception
                        ' Any exception from the mapping, the row loop or the batch, including a
                        ' duplicate column name or a SQL error, is shown here with the elapsed
                        ' times. Err.Number is reset so the VB Err object carries no error
                        ' afterwards.
                        CO_tsTime = Now - CO_dtStart1
                        CO_sElapsedTime = "Total time: " & CO_tsTime.ToString
                        CO_tsTime = Now - CO_dtStart2
                        CO_sElapsedTime = CO_sElapsedTime & " - SQL time: " & CO_tsTime.ToString
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message & vbNewLine & vbNewLine & CO_sElapsedTime, "advTitaniumGP.NET", 16, 0, "", Color.Red)
                        Err.Number = 0
                    Finally
                        ' Runs after success, after an exception and after any Exit Sub inside the
                        ' Try. In the web client it sets the status to Done and aborts the
                        ' progress thread even when the paste failed.
                        If CO_advTitaniumGP_TitaniumGP.CO_InWebClient = True Then
                            CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = "Done"
                            System.Threading.Thread.Sleep(50)
                            If CO_tpProgress Is Nothing = False Then CO_tpProgress.Abort()
                        End If
                        ' Only an empty status is replaced with Done. On the desktop client a
                        ' non-empty status keeps its last text, such as the final execution
                        ' message.
                        If CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords.Trim = "" Then CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = "Done"
                        ' Without a batch column, the window's journal number is written back and
                        ' its validate script runs again for that number. With a batch column the
                        ' window is left untouched.
                        If CO_iHdrColumn = 0 Then
                            CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.Value = CO_JournalEntryID
                            CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow.JournalEntry.RunValidate()
                        End If
                    End Try
                End If
            End If
        End Sub

    End Class
End Namespace
