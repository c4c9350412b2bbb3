Imports System.Data.SqlClient

Namespace VelveTia.TitaniumGP
Partial Public Class CO_advTitaniumGP_tgpPaste

    ''' <summary>
    ''' Pastes spreadsheet rows from the clipboard into the timesheet document open on the window.
    ''' It reads the clipboard into a DataTable and maps the header row onto a fixed list of 33
    ''' staging columns. It then builds one SQL batch that inserts each usable row into
    ''' tgpPasteParameters and finishes with EXEC pcTitaniumGP_tgpPastePATimesheet. For some columns
    ''' a blank cell takes the open window's value instead, and an unrecognised transaction type
    ''' does too. Calls run in a fixed order: clear staging, run PaTimesheetCreate_TitaniumGP,
    ''' validate the window's save, run the batch, then clear staging again while the window's type
    ''' and number are restored and validated. Any exception inside the Try ends in one error
    ''' message.
    ''' </summary>
    Public Shared Sub CO_PATimesheetPaste(ByVal e As Object, ByVal g As System.EventArgs)
        Dim tableclip As DataTable
        Dim cmd As New SqlCommand
        Dim sSql As String = ""
        Dim Column As String
        Dim Value As String
        Dim cols() As String
        Dim colt() As Integer
        Dim colh() As String
        Dim x As Integer
        Dim y As Integer
        Dim TrxType As Integer
        Dim TrxNumber As String
        Dim TrxTypeValue As String
        Dim TimesheetNoValue As String
        Dim ReferenceValue As String
        Dim DocumentDateValue As String
        Dim EmployeeValue As String
        Dim CurrencyValue As String
        Dim BillingTypeValue As String

        ' The table starts empty and is filled by CO_Clipboard2DataTable, whose Boolean result
        ' says whether the clipboard could be read as a table.
        tableclip = New DataTable

        ' This check runs before the clipboard is read, so when both flags are True nothing else
        ' happens.
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = True And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Copy and Paste Disabled", "Copy and Paste Utility Disabled not activated for this module.", 2, 2, CStr(0), Color.Red, "")
            Exit Sub
        End If

        ' If the clipboard can't be read as a table, the user is offered a template; the paste
        ' ends here whether or not a template is generated.
        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(tableclip) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("Generate Template", "Generate Template for this Document?", 2, 1, 2) Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetPATimesheetTemplate()
                Exit Sub
            End If
            Exit Sub
        End If

        ' These licence checks come after the clipboard read, so a failed read has already ended
        ' with the template prompt.
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Titanium GP Paste for Microsoft Dynamics Disabled", "Titanium GP Paste for Microsoft Dynamics Disabled.  Please activate to use.", 2, 2, "", Nothing, "")
            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Titanium GP Paste for Microsoft Dynamics Free Version", "Titanium GP Paste for Microsoft Dynamics Disabled.  Please activate to use.", 2, 2, "", Nothing, "")
            Exit Sub
        End If

        ' The window must hold an existing document: type, number, reporting period, reporting
        ' date and employee must all be non-blank, or nothing is pasted.
        If CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetTrxType.Value.ToString.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetNo.Value.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaReportingPeriod.Value.ToString.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaReportingDate.Value.ToString.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.EmployeeId.Value.ToString.Trim = "" Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Cannot Paste into new Document", "Cannot Paste into New Document, Please retrieve an existing Document to Proceed.", 1, 2, "Ok", Color.Gold, "")
            Exit Sub
        End If

        ' These are kept so the same document can be written back to the window once the
        ' procedures have run.
        TrxType = CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetTrxType.Value
        TrxNumber = CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetNo.Value.ToString

        ' The three arrays are parallel, with 33 entries at indices 0 to 32. cols names the
        ' staging columns in insert order, colh holds a format code (N number, D date, T time, S
        ' string) and colt holds the type passed to CO_PrepSql. Adding a column means extending
        ' all three at the same index.
        ReDim cols(32)
        ReDim colt(32)
        ReDim colh(32)

        ' Both the INSERT column list and the VALUES list are produced by looping over this array,
        ' so its order fixes the order of each list.
        cols(0) = "PaTimesheetTrxType"
        cols(1) = "PaTimesheetNo"
        cols(2) = "EmployeeId"
        cols(3) = "CurrencyID"
        cols(4) = "PaReferenceDocumentNo"
        cols(5) = "PaQuantity"
        cols(6) = "PaDate"
        cols(7) = "ProjectID"
        cols(8) = "CostCategoryID"
        cols(9) = "PaStartTime"
        cols(10) = "PaEndTime"
        cols(11) = "PaUnitCost"
        cols(12) = "PaBillingType"
        cols(13) = "PaDescription"
        cols(14) = "PaProfitType"
        cols(15) = "RateTableID"
        cols(16) = "BillingCycleID"
        cols(17) = "PAT_WorkOrderNumber"
        cols(18) = "BillableHours"
        cols(19) = "NonBillableHours"
        cols(20) = "PaProfitAmount"
        cols(21) = "EquipmentItemNo"
        cols(22) = "UserDefined1"
        cols(23) = "UserDefined2"
        cols(24) = "UserDefined3"
        cols(25) = "UserDefined4"
        cols(26) = "UserDefined5"
        cols(27) = "DocumentDate"
        cols(28) = "UOFM"
        cols(29) = "PaExchangeRate"
        cols(30) = "PaExchangeDate"
        cols(31) = "PaImportedId"
        cols(32) = "PaComment"

        ' The format code chooses the branch that formats each value and decides whether quotes
        ' are added when the value is appended.
        colh(0) = "N"
        colh(1) = "S"
        colh(2) = "S"
        colh(3) = "S"
        colh(4) = "S"
        colh(5) = "N"
        colh(6) = "D"
        colh(7) = "S"
        colh(8) = "S"
        colh(9) = "T"
        colh(10) = "T"
        colh(11) = "N"
        colh(12) = "N"
        colh(13) = "S"
        colh(14) = "N"
        colh(15) = "S"
        colh(16) = "S"
        colh(17) = "S"
        colh(18) = "N"
        colh(19) = "N"
        colh(20) = "N"
        colh(21) = "S"
        colh(22) = "S"
        colh(23) = "S"
        colh(24) = "S"
        colh(25) = "S"
        colh(26) = "S"
        colh(27) = "D"
        colh(28) = "S"
        colh(29) = "N"
        colh(30) = "D"
        colh(31) = "S"
        colh(32) = "S"

        ' colt is read only for entries whose colh is S, so the entries for N, D and T columns
        ' have no effect on how those columns are formatted.
        colt(0) = ColAmtD
        colt(1) = ColText
        colt(2) = ColText
        colt(3) = ColText
        colt(4) = ColText
        colt(5) = ColAmtD
        colt(6) = ColDate
        colt(7) = ColText
        colt(8) = ColText
        colt(9) = ColText
        colt(10) = ColText
        colt(11) = ColAmtD
        colt(12) = ColAmtD
        colt(13) = ColText
        colt(14) = ColAmtD
        colt(15) = ColText
        colt(16) = ColText
        colt(17) = ColText
        colt(18) = ColAmtD
        colt(19) = ColAmtD
        colt(20) = ColAmtD
        colt(21) = ColText
        colt(22) = ColText
        colt(23) = ColText
        colt(24) = ColText
        colt(25) = ColText
        colt(26) = ColText
        colt(27) = ColDate
        colt(28) = ColText
        colt(29) = ColAmtD
        colt(30) = ColDate
        colt(31) = ColText
        colt(32) = ColText

        ' The Try covers header mapping, SQL building and every database call. A failure anywhere
        ' shows only ex.Message and skips Clipboard.Clear, so the copied data stays available.
        Try
            ' Header names come from row 0, cleaned by CO_FixColumnName. Row 0 is not removed, so
            ' the row loop below also visits it, with RowNumber 00000. Each test wraps the
            ' candidate names in commas and asks whether that text contains the cleaned header, so
            ' a match is a case-sensitive substring test decided by branch order. For example, a
            ' header "Date" is found in ",DocumentDate," before the PaDate branch is reached. The
            ' Length > 0 check keeps an empty header from matching everything. Headers that match
            ' nothing keep their own column name.
            For y = 0 To tableclip.Columns.Count - 1
                Column = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(tableclip.Rows(0).Item(y).ToString)
                If ("," & "PaTimesheetTrxType" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaTimesheetTrxType"
                ElseIf ("," & "PaTimesheetNo" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaTimesheetNo"
                ElseIf ("," & "DocumentDate" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "DocumentDate"
                ElseIf ("," & "UOFM" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "UOFM"
                ElseIf ("," & "PaExchangeRate" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaExchangeRate"
                ElseIf ("," & "PaExchangeDate" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaExchangeDate"
                ElseIf ("," & "PaReferenceDocumentNo" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaReferenceDocumentNo"
                ElseIf ("," & "PaImportedId" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaImportedId"
                ElseIf ("," & "PaComment" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaComment"
                ElseIf ("," & "EmployeeId" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "EmployeeId"
                ElseIf ("," & "CurrencyID" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "CurrencyID"
                ElseIf ("," & "ReferenceDocumentNo,RefDocNo" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaReferenceDocumentNo"
                ElseIf ("," & "PaQuantity" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaQuantity"
                ElseIf ("," & "UnitOfMeasure" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "UOFM"
                ElseIf ("," & "PaDate" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaDate"
                ElseIf ("," & "ProjectID" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "ProjectID"
                ElseIf ("," & "CostCategoryID" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "CostCategoryID"
                ElseIf ("," & "PaStartTime" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaStartTime"
                ElseIf ("," & "PaEndTime" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaEndTime"
                ElseIf ("," & "PaUnitCost" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaUnitCost"
                ElseIf ("," & "PaBillingType" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaBillingType"
                ElseIf ("," & "PaDescription" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaDescription"
                ElseIf ("," & "PaProfitType" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaProfitType"
                ElseIf ("," & "RateTableID" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "RateTableID"
                ElseIf ("," & "BillingCycleID" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "BillingCycleID"
                ElseIf ("," & "PAT_WorkOrderNumber" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PAT_WorkOrderNumber"
                ElseIf ("," & "BillableHours" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "BillableHours"
                ElseIf ("," & "NonBillableHours" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "NonBillableHours"
                ElseIf ("," & "PaProfitAmount" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "PaProfitAmount"
                ElseIf ("," & "EquipmentItemNo" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "EquipmentItemNo"
                ElseIf ("," & "UserDefined1" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "UserDefined1"
                ElseIf ("," & "UserDefined2" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "UserDefined2"
                ElseIf ("," & "UserDefined3" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "UserDefined3"
                ElseIf ("," & "UserDefined4" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "UserDefined4"
                ElseIf ("," & "UserDefined5" & ",").Contains(Column) = True And Column.Length > 0 Then
                    tableclip.Columns(y).ColumnName = "UserDefined5"
                End If
            Next

            ' Any target column missing from the clipboard is added empty, so every row can be
            ' read by all 33 names. An empty cell's ToString is "", so it follows the blank path
            ' below.
            For y = 0 To cols.Length - 1
                If tableclip.Columns.IndexOf(cols(y)) = -1 Then
                    tableclip.Columns.Add(cols(y))
                End If
            Next

            ' SET DATEFORMAT ymd makes the server read the 'yyyy-MM-dd' and '1900-01-01' literals
            ' built below as year-month-day, whatever the session's default date order is.
            sSql = " "
            sSql = sSql + "SET NOCOUNT ON "
            sSql = sSql + "SET DATEFORMAT ymd "

            For x = 0 To tableclip.Rows.Count - 1
                ' A row is skipped only when ProjectID, CostCategoryID and PaDate are all blank;
                ' one filled value is enough to keep it. GoTo Skip jumps straight to Next, so a
                ' skipped row adds nothing to the batch.
                If tableclip.Rows(x)("ProjectID").ToString.Trim = "" And tableclip.Rows(x)("CostCategoryID").ToString.Trim = "" And tableclip.Rows(x)("PaDate").ToString.Trim = "" Then
                    GoTo Skip
                End If
                ' Each kept row appends its own INSERT statement to the single batch string.
                sSql = sSql + " INSERT INTO tgpPasteParameters ("
                For y = 0 To cols.Length - 1
                    sSql = sSql & cols(y).ToString.Trim & ","
                Next
                ' Mid removes the trailing comma from the column list before RowNumber is
                ' appended. The RowNumber value is the table row index left-padded to five digits,
                ' for example x = 7 gives Right("000007", 5) = "00007".
                sSql = Mid(sSql, 1, Len(sSql) - 1) & ",RowNumber) VALUES (" & Right("00000" & RTrim(LTrim(CStr(x))), 5) & ","
                For y = 0 To cols.Length - 1
                    ' Value starts blank. The column blocks below set it only when they translate
                    ' or default a value, and a Value still blank afterwards takes the raw cell
                    ' text.
                    Value = ""
                    If cols(y) = "PaTimesheetTrxType" Then
                        ' Normalising means trimming, removing spaces and hyphens, and
                        ' uppercasing, so "Std", "s-t-d" and "S T D" all become "STD". Words or
                        ' codes map to 1 or 2. Anything else, including blank, takes the window's
                        ' current type, so a row keeps the open document's type unless it names
                        ' one.
                        TrxTypeValue = UCase(Replace(Replace(tableclip.Rows(x)(cols(y)).ToString.Trim, " ", ""), "-", ""))
                        If TrxTypeValue = "STANDARD" OrElse TrxTypeValue = "STD" OrElse TrxTypeValue = "S" OrElse TrxTypeValue = "1" Then
                            Value = "1"
                        ElseIf TrxTypeValue = "ADJUSTMENT" OrElse TrxTypeValue = "ADJ" OrElse TrxTypeValue = "A" OrElse TrxTypeValue = "2" Then
                            Value = "2"
                        Else
                            Value = CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetTrxType.Value.ToString.Trim
                        End If
                    End If
                    ' The stripped, uppercased form is used only to test for blank. When the cell
                    ' is filled, Value stays blank and the raw trimmed cell is used later, so
                    ' "ts-001" is stored as "ts-001", not "TS001". The reference, document date,
                    ' employee and currency blocks below work the same way.
                    If cols(y) = "PaTimesheetNo" Then
                        TimesheetNoValue = UCase(Replace(Replace(tableclip.Rows(x)(cols(y)).ToString.Trim, " ", ""), "-", ""))
                        If TimesheetNoValue = "" Then
                            Value = CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetNo.Value.Trim
                        End If
                    End If
                    If cols(y) = "PaReferenceDocumentNo" Then
                        ReferenceValue = UCase(Replace(Replace(tableclip.Rows(x)(cols(y)).ToString.Trim, " ", ""), "-", ""))
                        If ReferenceValue = "" Then
                            Value = CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaReferenceDocumentNo.Value.Trim
                        End If
                    End If
                    If cols(y) = "DocumentDate" Then
                        DocumentDateValue = UCase(Replace(Replace(tableclip.Rows(x)(cols(y)).ToString.Trim, " ", ""), "-", ""))
                        If DocumentDateValue = "" Then
                            ' The window's date is turned into a short date string in the current
                            ' culture. It then goes through CO_PrepDate with the yyyy-MM-dd
                            ' pattern like any pasted date.
                            Value = CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaDocumentDate.Value.ToShortDateString
                        End If
                    End If
                    If cols(y) = "EmployeeId" Then
                        EmployeeValue = UCase(Replace(Replace(tableclip.Rows(x)(cols(y)).ToString.Trim, " ", ""), "-", ""))
                        If EmployeeValue = "" Then
                            Value = CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.EmployeeId.Value.Trim
                        End If
                    End If
                    If cols(y) = "CurrencyID" Then
                        CurrencyValue = UCase(Replace(Replace(tableclip.Rows(x)(cols(y)).ToString.Trim, " ", ""), "-", ""))
                        If CurrencyValue = "" Then
                            Value = CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.CurrencyId.Value.Trim
                        End If
                    End If
                    If cols(y) = "PaBillingType" Then
                        ' Billing type has three codes: "Non-Billable" normalises to "NONBILLABLE"
                        ' and becomes "3". An unrecognised value leaves Value blank, so the raw
                        ' cell text is kept; unlike transaction type, the window is not used.
                        BillingTypeValue = UCase(Replace(Replace(tableclip.Rows(x)(cols(y)).ToString.Trim, " ", ""), "-", ""))
                        If BillingTypeValue = "STANDARD" OrElse BillingTypeValue = "STD" OrElse BillingTypeValue = "S" OrElse BillingTypeValue = "1" Then
                            Value = "1"
                        ElseIf BillingTypeValue = "NONCHARGEABLE" OrElse BillingTypeValue = "NONCHARGE" OrElse BillingTypeValue = "NC" OrElse BillingTypeValue = "2" Then
                            Value = "2"
                        ElseIf BillingTypeValue = "NONBILLABLE" OrElse BillingTypeValue = "NOBILL" OrElse BillingTypeValue = "NB" OrElse BillingTypeValue = "3" Then
                            Value = "3"
                        End If
                    End If

                    ' This fallback is what makes a filled cell win over the window defaults
                    ' above.
                    If Value.Trim = "" Then Value = tableclip.Rows(x)(cols(y)).ToString.Trim

                    If colh(y) = "N" Then
                        ' Numeric columns go through CO_PrepAmount and are appended without
                        ' quotes.
                        Value = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Value, "0", 2)
                    ElseIf colh(y) = "D" Then
                        ' A blank date becomes '1900-01-01'. Otherwise the result of CO_PrepDate
                        ' is wrapped in single quotes here, so it is appended as-is below.
                        Value = If(Value = "", "'1900-01-01'", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(Value, "yyyy-MM-dd") & "'")
                    ElseIf colh(y) = "T" Then
                        ' Time text is quoted here with any embedded single quote doubled, so
                        ' O'Brien becomes 'O''Brien'. A blank time becomes '1900-01-01 00:00:00'.
                        If (Value = "") = False Then
                            Value = If(Value = "", "'1900-01-01 00:00:00'", "'" & Value.Replace("'", "''") & "'")
                        Else
                            Value = "'1900-01-01 00:00:00'"
                        End If
                    Else
                        ' String columns are prepared by CO_PrepSql using the column's colt type.
                        ' The quotes are added when the value is appended, unless CO_PrepSql
                        ' returned exactly NULL.
                        Value = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(Value, colt(y), "")
                    End If

                    ' Only S values get quotes here, because N, D and T values are already in
                    ' final form. A value equal to NULL is written unquoted whatever its column
                    ' type.
                    If Value = "NULL" Then
                        sSql = sSql & Value & ","
                    ElseIf colh(y) = "N" Then
                        sSql = sSql & Value & ","
                    ElseIf colh(y) = "D" Then
                        sSql = sSql & Value & ","
                    ElseIf colh(y) = "T" Then
                        sSql = sSql & Value & ","
                    Else
                        sSql = sSql & "'" & Value & "',"
                    End If
                Next
                ' The trailing comma after the last value is removed and the row's VALUES list is
                ' closed.
                sSql = Mid(sSql, 1, Len(sSql) - 1) & ") "
Skip:
            Next

            ' When every row was skipped, the batch holds only the SET statements and this EXEC.
            ' @PaTimesheetNo is bound as an output parameter, so the procedure's number is
            ' returned through cmd.Parameters.
            sSql = sSql + " EXEC pcTitaniumGP_tgpPastePATimesheet"
            sSql = sSql + " @PaTimesheetNo = @PaTimesheetNo OUTPUT"
            sSql = sSql + " SET NOCOUNT OFF"
            ' CO_sConnOpen opens the shared connection that cmd uses for every call below.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)

            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            cmd.CommandType = CommandType.Text

            ' With CommandType.Text, a batch consisting only of a procedure name is executed as
            ' that procedure, since it is the first statement. Clearing first keeps rows left from
            ' an earlier paste out of this run.
            cmd.CommandText = "pcTitaniumGP_tgpPasteClearParameters"
            Dim rowsaff As Integer = cmd.ExecuteNonQuery

            ' This procedure runs before the staging batch, and that order is fixed by the code.
            cmd.CommandText = "PaTimesheetCreate_TitaniumGP"
            Dim rowsaff5 As Integer = cmd.ExecuteNonQuery

            cmd.CommandText = sSql
            ' The output parameter is added only now, so the two earlier calls run without it. As
            ' a Char(21) value it comes back space-padded, which is why the message trims NewEst.
            Dim param As SqlClient.SqlParameter = cmd.Parameters.Add("@PaTimesheetNo", SqlDbType.Char, 21)
            cmd.Parameters("@PaTimesheetNo").Direction = ParameterDirection.Output
            ' The window's save validation runs before the batch executes, so the save happens
            ' before the staged rows are processed.
            CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.SaveButton.RunValidate()
            Dim rowsaff2 As Integer = cmd.ExecuteNonQuery
            Dim NewEst As String = cmd.Parameters("@PaTimesheetNo").Value.ToString

            ' Staging is cleared once before the window is restored and once after it, so nothing
            ' from this paste is left in the table.
            cmd.CommandText = "pcTitaniumGP_tgpPasteClearParameters"
            Dim rowsaff4 As Integer = cmd.ExecuteNonQuery
            ' The type is written back and validated first, then the number, so the window shows
            ' the document that was open before the paste.
            CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetTrxType.Value = TrxType
            CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetTrxType.RunValidate()
            CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetNo.Value = TrxNumber
            CO_advTitaniumGP_TitaniumGP.CO_tnPATimeSheetWindow.PaTimesheetNo.RunValidate()
            cmd.CommandText = "pcTitaniumGP_tgpPasteClearParameters"
            Dim rowsaff3 As Integer = cmd.ExecuteNonQuery

            ' The message shows the number returned by the procedure through the output parameter,
            ' not the number saved from the window.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Paste Completed successfully for " & NewEst.Trim, "Paste Utility has completed Successfully.  Paste Utility for Old and New is complete.", 2, 2, "", Color.LimeGreen, "")

            ' The clipboard is cleared only when every step above has succeeded, so the same rows
            ' are not pasted again by accident.
            Clipboard.Clear()

        Catch ex As Exception
            ' On this path staging is not cleared, but the next paste clears it before inserting.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "", 2, 2, "", Color.Red, "")
        End Try

    End Sub

End Class
End Namespace
