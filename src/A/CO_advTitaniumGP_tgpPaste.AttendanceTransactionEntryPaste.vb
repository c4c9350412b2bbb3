' Pastes attendance transactions copied from a spreadsheet into the Attendance Transaction Entry
' window. The clipboard is read into a DataTable whose first row holds the headers. Those headers
' are matched to twelve fixed column names, any missing optional columns are added, and words for
' transaction type, rate type and row type are turned into numeric codes. All data rows go into a
' SQL temp table in one batch, which checks employees and transaction dates and returns the first
' problem through an output parameter. A macro script that fills and saves the window once per row
' is built and run only after local checks and that batch pass.
Imports System.Data
Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Core
Imports System.Drawing
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports A.CO_advTitaniumGP_tgpPasteTemplates

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Attendance Transaction Entry"

    ''' <summary>
    ''' Every early exit reports through CO_advMessage and returns before any macro is built, so a
    ''' failed check never types anything into the window.
    ''' </summary>
    Public Shared Sub CO_AttendanceTransactionEntryPaste()
        Dim dtDT As DataTable
        Dim dDate As DateTime
        Dim I As Integer
        Dim iDateFormat As Integer
        Dim iColIndex As Integer
        Dim dFieldValue As Decimal
        Dim sColName As String
        Dim bEmployee, bHoursWorked, bHoursWorked1, bHoursWorked2, bHoursWorked3, bHoursWorkedRate, bAttendanceCode, bMBRA_Comment As Boolean
        Dim sCmd As System.Data.SqlClient.SqlCommand
        Dim bProcessExcel As Boolean
        Dim sCmdText, sError, sbWork, sResult As String
        Dim arrHeadersColumnName() As String
        Dim arrHeadersColumnLen() As Integer
        Dim arrHeadersColumnType() As String
        Dim iCnt As Integer
        Dim dtrDate As Object
        Dim desc As System.Drawing.Color
        Dim strDTRValue, strDTR, strRowType As String

        sCmd = New SqlClient.SqlCommand

        dtDT = New DataTable
        bEmployee = True
        bHoursWorked = True
        bHoursWorked1 = True
        bHoursWorked2 = True
        bHoursWorked3 = True
        bHoursWorkedRate = True
        bAttendanceCode = True
        bMBRA_Comment = True
        iDateFormat = 1
        bProcessExcel = True
        iColIndex = 0
        '-- Copy and Paste --
        If Not CO_EnabledCopyPaste And Not CO_rFeatureCopyPaste Then
            CO_advMessage("Copy/Paste", "Math", 0, 0, 0, Color.Red, "Messages")
            Exit Sub
        End If

        '------------- Get Clipboard ------------
        If Not CO_Clipboard2DataTable(dtDT) Then
            ' When the clipboard cannot be read as a table, the user is offered the paste template
            ' instead; a return of 1 means they asked to have it produced.
            If CO_advTemplate("Main Transactions_" & CO_sWNAttendanceTransaction & ".xml", "Paste - " & CO_sWNAttendanceTransaction, 0, 0, 0) = 1 Then CO_GetAttendanceTransactionTemplate()
            Exit Sub
        End If

        '-- Copy and Paste --
        If CO_DisabledTitaniumGP Then
            CO_advMessage("Disabled TitaniumGP", "Math", 0, 0, "", desc, "Messages")
            Exit Sub
        End If

        If CO_FreeVersion Then
            CO_advMessage("Inactive Paste Function", "Math", 0, 0, "", desc, "Messages")
            Exit Sub
        End If
        '-- Copy and Paste --

        If CO_tnTAAttendanceTransactionEntryWindow.IsChanged Then
            CO_advMessage("Please Save before pasting.", "Paste - " & CO_sWNAttendanceTransaction, 0, 0, "", desc, "Messages")
            Exit Sub
        End If

        Try

            ReDim arrHeadersColumnName(11)
            ReDim arrHeadersColumnLen(11)
            ReDim arrHeadersColumnType(11)

            arrHeadersColumnName(0) = "TAAT_Employee"
            arrHeadersColumnName(1) = "TAAT_Attendance_Code"
            arrHeadersColumnName(2) = "TAAT_Task"
            arrHeadersColumnName(3) = "TAAT_Attendance_Transaction_Date"
            arrHeadersColumnName(4) = "TAAT_Attendance_End_Date"
            arrHeadersColumnName(5) = "TAAT_Hours"
            arrHeadersColumnName(6) = "TAAT_Transaction_Rate"
            arrHeadersColumnName(7) = "TAAT_Total_Bonus"
            arrHeadersColumnName(8) = "TAAT_Total_Incentive"
            arrHeadersColumnName(9) = "TAAT_Transaction_Type"
            arrHeadersColumnName(10) = "TAAT_Rate_Type"
            arrHeadersColumnName(11) = "TAAT_Attendance_RowType"

            arrHeadersColumnType(0) = "Text"
            arrHeadersColumnType(1) = "Text"
            arrHeadersColumnType(2) = "Text"
            arrHeadersColumnType(3) = "Date"
            arrHeadersColumnType(4) = "Date"
            arrHeadersColumnType(5) = "Value"
            arrHeadersColumnType(6) = "Value"
            arrHeadersColumnType(7) = "Value"
            arrHeadersColumnType(8) = "Value"
            arrHeadersColumnType(9) = "Text"
            arrHeadersColumnType(10) = "Text"
            arrHeadersColumnType(11) = "Text"

            ' Only the Text lengths are read, by CO_PrepString, and they equal the char sizes of
            ' the matching temp table columns.
            arrHeadersColumnLen(0) = 15
            arrHeadersColumnLen(1) = 5
            arrHeadersColumnLen(2) = 7
            arrHeadersColumnLen(3) = 10
            arrHeadersColumnLen(4) = 10
            arrHeadersColumnLen(5) = 12
            arrHeadersColumnLen(6) = 12
            arrHeadersColumnLen(7) = 12
            arrHeadersColumnLen(8) = 12
            arrHeadersColumnLen(9) = 1
            arrHeadersColumnLen(10) = 1
            arrHeadersColumnLen(11) = 1

            '------------- Add extra DataColumns ---------
            For I = 0 To dtDT.Columns.Count - 1
                ' Row 0 of the clipboard table holds the header text; each header is normalised
                ' before it is compared.
                sColName = CO_FixColumnName(dtDT.Rows(0).Item(I).ToString)
                ' Each test checks whether the header is a substring of a list of accepted names,
                ' so a fragment such as DATE or CODE also matches. The Length > 2 guards stop one-
                ' or two-letter headers from matching those lists. The first list that matches
                ' wins. If two headers end up with the same name, the rename throws and the Catch
                ' reports it.
                If "TAAT_EMPLOYEE EMPLOYEE_ID EMPLOYEEID EMPLOYEE".Contains(sColName) And sColName.Length > 2 Then
                    dtDT.Columns(I).ColumnName = "TAAT_Employee"
                ElseIf "TAAT_ATTENDANCE_CODE ATTENDANCE_CODE ATTENDANCECODE CODE".Contains(sColName) Then
                    dtDT.Columns(I).ColumnName = "TAAT_Attendance_Code"
                ElseIf "TAAT_ATTENDANCE_ROWTYPE ROW_TYPE ROWTYPE".Contains(sColName) Then
                    dtDT.Columns(I).ColumnName = "TAAT_Attendance_RowType"
                ElseIf "TAAT_TASK TASK".Contains(sColName) Then
                    dtDT.Columns(I).ColumnName = "TAAT_Task"
                ElseIf "TAAT_ATTENDANCE_TRANSACTION_DATE TRANSACTION_DATE TRANSACTIONDATE DATE".Contains(sColName) Then
                    dtDT.Columns(I).ColumnName = "TAAT_Attendance_Transaction_Date"
                ElseIf "TAAT_ATTENDANCE_END_DATE END_DATE ENDDATE".Contains(sColName) Then
                    dtDT.Columns(I).ColumnName = "TAAT_Attendance_End_Date"
                ElseIf "TAAT_HOURS HOURS_WORKED HOURS".Contains(sColName) Then
                    dtDT.Columns(I).ColumnName = "TAAT_Hours"
                ElseIf "TAAT_TRANSACTION_RATE TRANSACTION_RATE RATE".Contains(sColName) Then
                    dtDT.Columns(I).ColumnName = "TAAT_Transaction_Rate"
                ElseIf "TAAT_TOTAL_BONUS TOTAL_BONUS BONUS".Contains(sColName) And sColName.Length > 2 Then
                    dtDT.Columns(I).ColumnName = "TAAT_Total_Bonus"
                ElseIf "TAAT_TOTAL_INCENTIVE TOTAL_INCENTIVE INCENTIVE".Contains(sColName) And sColName.Length > 2 Then
                    dtDT.Columns(I).ColumnName = "TAAT_Total_Incentive"
                ElseIf "TAAT_TRANSACTION_TYPE TRANSACTION_TYPE TRANSACTIONTYPE".Contains(sColName) And sColName.Length > 2 Then
                    dtDT.Columns(I).ColumnName = "TAAT_Transaction_Type"
                ElseIf "TAAT_RATE_TYPE RATE_TYPE RATETYPE".Contains(sColName) And sColName.Length > 2 Then
                    dtDT.Columns(I).ColumnName = "TAAT_Rate_Type"
                End If
            Next

            ' Employee, attendance code, task, transaction date and end date headers are required;
            ' hours, rate, bonus, incentive, both types and row type may be absent.
            If dtDT.Columns.IndexOf("TAAT_Employee") = -1 Or dtDT.Columns.IndexOf("TAAT_Attendance_Code") = -1 Or dtDT.Columns.IndexOf("TAAT_Task") = -1 Or dtDT.Columns.IndexOf("TAAT_Attendance_Transaction_Date") = -1 Or dtDT.Columns.IndexOf("TAAT_Attendance_End_Date") = -1 Then
                CO_advMessage("One of the Mandatory Transaction Entry header(s) is missing.", "Paste - " & CO_sWNAttendanceTransaction, 0, 0, "", desc, "Messages")
                Exit Sub
            End If

            ' Missing optional columns are added so that every row can be indexed by all twelve
            ' names below; their cells are empty, so they become NULL in SQL and are skipped in
            ' the macro.
            For I = 0 To arrHeadersColumnName.Length - 1
                If dtDT.Columns.IndexOf(arrHeadersColumnName(I)) = -1 Then
                    dtDT.Columns.Add(arrHeadersColumnName(I))
                End If
            Next
            '------------- Add extra DataColumns ---------
            sCmd.Connection = CO_sConn
            ' The command is prepared once, and the header row, already used for mapping, is
            ' removed before the data rows are read.
            sCmd.CommandTimeout = CO_TGPSQLTimeout
            sCmd.CommandType = CommandType.Text
            sError = ""
            '---------- Remove header row ------------
            dtDT.Rows(0).Delete()
            ' The whole validation runs as one text batch: a temp table typed like the window's
            ' fields, one INSERT per pasted row, then the lookup queries. @RESULT is the output
            ' parameter added further down.
            sbWork = "SET NOCOUNT ON "
            sbWork &= "CREATE TABLE #TGP_AttendancePaste (TAAT_Employee char(15), TAAT_Attendance_Code char(5), TAAT_Task char(7), "
            sbWork &= "TAAT_Attendance_Transaction_Date datetime, TAAT_Attendance_End_Date datetime, TAAT_Hours numeric(19,5), TAAT_Transaction_Rate numeric(19,5), TAAT_Total_Bonus numeric(19,5), TAAT_Total_Incentive numeric(19,5), TAAT_Transaction_Type char(1), TAAT_Rate_Type char(1), TAAT_Attendance_RowType char(1)) "
            sbWork &= "SET @RESULT = '' "

            ' With the header row gone, iCnt is the zero-based data row index, which is also the
            ' number shown in validation messages.
            For iCnt = 0 To dtDT.Rows.Count - 1
                sbWork &= "INSERT INTO #TGP_AttendancePaste ("
                For I = 0 To arrHeadersColumnName.Length - 1
                    sbWork = sbWork & arrHeadersColumnName(I).ToString.Trim & ","
                Next
                ' Mid drops the trailing comma left by the loop; the same trim closes the VALUES
                ' list below.
                sbWork = Mid(sbWork, 1, Len(sbWork) - 1) & ") VALUES ("

                For I = 0 To arrHeadersColumnName.Length - 1
                    ' Words are upper-cased and spaces removed before matching, so "Double Time"
                    ' becomes DOUBLETIME and is stored as "3". A blank cell defaults to "1". A
                    ' word not listed is left as typed.
                    If arrHeadersColumnName(I) = "TAAT_Transaction_Type" Then
                        strDTRValue = dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.ToUpper.Replace(" ", "").Trim
                        If strDTRValue = "" OrElse strDTRValue = "REGULAR" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "1"
                        ElseIf strDTRValue = "OVERTIME" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "2"
                        ElseIf strDTRValue = "DOUBLETIME" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "3"
                        ElseIf strDTRValue = "HOLIDAY" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "4"
                        ElseIf strDTRValue = "VACATION" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "5"
                        ElseIf strDTRValue = "SICK" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "6"
                        ElseIf strDTRValue = "PERSONAL" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "7"
                        ElseIf strDTRValue = "BEREAVEMENT" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "8"
                        ElseIf strDTRValue = "JURYDUTY" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "9"
                        End If
                    End If

                    ' Rate type follows the same pattern: blank or REGULAR gives "1", PREMIUM "2",
                    ' FLAT "3".
                    If arrHeadersColumnName(I) = "TAAT_Rate_Type" Then
                        strDTR = dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.ToUpper.Replace(" ", "").Trim
                        If strDTR = "" OrElse strDTR = "REGULAR" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "1"
                        ElseIf strDTR = "PREMIUM" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "2"
                        ElseIf strDTR = "FLAT" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "3"
                        End If
                    End If

                    ' Row type accepts a word, its first letter or the code itself. A blank cell
                    ' stays blank and is inserted as NULL, which the macro treats as a period row.
                    If arrHeadersColumnName(I) = "TAAT_Attendance_RowType" Then
                        strRowType = dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.ToUpper.Replace(" ", "").Trim
                        If strRowType = "PERIOD" OrElse strRowType = "P" OrElse strRowType = "1" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "1"
                        ElseIf strRowType = "DAILY" OrElse strRowType = "D" OrElse strRowType = "2" Then
                            dtDT.Rows(iCnt)(arrHeadersColumnName(I)) = "2"
                        End If
                    End If

                    ' A cell whose text is exactly NULL is passed through as the SQL keyword,
                    ' whatever the column type.
                    If dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim = "NULL" Then
                        sbWork = sbWork & dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim & ","
                    ElseIf arrHeadersColumnType(I) = "Value" Then
                        ' Thousands separators are removed before the numeric test, so "1,250.5"
                        ' passes. A blank amount is allowed. Errors are collected rather than
                        ' raised so that all bad cells are reported at once; a bad value in the
                        ' first data row is reported as row 0.
                        If Not IsNumeric(dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Replace(",", "")) And Not dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim = "" Then
                            sError = sError & "Invalid amount in row " & iCnt.ToString.Trim & ": " & dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString & vbNewLine
                        End If
                        sbWork = sbWork + CO_PrepAmount(dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim, "NULL", 2) + ","
                    ElseIf arrHeadersColumnType(I) = "Date" And Not dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim = "" Then
                        If Not IsDate(dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Replace(" ", "")) Then
                            sError = sError & "Invalid date in row " & iCnt.ToString.Trim & ": " & dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString & vbNewLine
                        End If
                        sbWork = sbWork & If(dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim = "", "NULL", "CAST('" & CO_PrepDate(dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim, "yyyy-MM-dd") & "' AS datetime)") & ","
                    ElseIf arrHeadersColumnType(I) = "Text" Then
                        ' Text is passed to CO_PrepString with the column's char size from
                        ' arrHeadersColumnLen.
                        sbWork = sbWork & If(dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim = "", "NULL", CO_PrepString(dtDT.Rows(iCnt)(arrHeadersColumnName(I)).ToString.Trim, arrHeadersColumnLen(I), "")) & ","
                    Else
                        ' Only Date columns with an empty cell reach this branch; they are written
                        ' as NULL.
                        sbWork = sbWork & "NULL,"
                    End If
                Next
                ' Each row's statement ends with a space so that the next INSERT or SELECT can be
                ' appended directly.
                sbWork = Mid(sbWork, 1, Len(sbWork) - 1) & ") "
            Next

            ' Any amount or date error stops the paste before anything is sent to the database.
            If Not sError = "" Then
                CO_advMessage(sError, "Paste Validation - " & CO_sWNAttendanceTransaction, 0, 0, "", Color.Red, "Messages")
                Exit Sub
            End If

            ' TOP 1 reports just one offending employee. The missing transaction date check runs
            ' only if every employee was found, so at most one message comes back. The temp table
            ' is dropped at the end of the same batch.
            sbWork &= "SELECT TOP 1 @RESULT = 'Employee ' + ISNULL(RTRIM(P.TAAT_Employee), '') + ' does not exist.' "
            sbWork &= "FROM #TGP_AttendancePaste P "
            sbWork &= "LEFT JOIN UPR00100 E ON E.EMPLOYID = P.TAAT_Employee "
            sbWork &= "WHERE E.EMPLOYID IS NULL "
            sbWork &= "IF @RESULT = '' "
            sbWork &= "SELECT TOP 1 @RESULT = 'Transaction date is missing for employee ' + RTRIM(TAAT_Employee) + '.' "
            sbWork &= "FROM #TGP_AttendancePaste WHERE TAAT_Attendance_Transaction_Date IS NULL "
            sbWork &= "DROP TABLE #TGP_AttendancePaste "

            sCmd.Connection = CO_sConn
            sCmd.CommandType = CommandType.Text
            sCmd.CommandText = sbWork

            ' @RESULT is char(255), so the returned value is blank-padded; it is trimmed before
            ' the test, and an empty result means every check passed.
            sCmd.Parameters.Add("@RESULT", SqlDbType.Char, 255)
            sCmd.Parameters("@RESULT").Direction = ParameterDirection.Output

            CO_advLogging("DB_Exec", "Attendance Transaction Entry Paste", "", "")
            sCmd.ExecuteNonQuery()
            sResult = sCmd.Parameters("@RESULT").Value.ToString.Trim
            If Not sResult = "" Then
                CO_advMessage(sResult, "Declaration Error! " & CO_sWNAttendanceTransaction, 0, 0, "", Color.Red, "Messages")
                Exit Sub
            End If

            sbWork = ""
            sCmdText = ""
            sCmdText &= "# Attendance Transaction Entry" & vbNewLine
            ' The script first confirms the entry window is active and puts focus on Employee ID;
            ' each row then repeats the same Clear, fill and Save sequence.
            sCmdText &= "CheckActiveWin dictionary 'default' form 'TA_Attendance_Transaction_Entry' window 'TA_Attendance_Transaction_Entry' " & vbNewLine
            sCmdText &= "  MoveTo field 'Employee ID' " & vbNewLine

            ' dtrDate is typed Object, so the column lookups below are late-bound.
            For Each dtrDate In dtDT.Rows
                ' Clearing first keeps values from the previous row from carrying over into fields
                ' this row leaves blank.
                sCmdText &= "  ClickHit field 'Clear Button' " & vbNewLine
                If Not dtrDate("TAAT_Employee").ToString.Trim = "" Then
                    sCmdText = sCmdText & "  TypeTo field 'Employee ID' , '" & dtrDate("TAAT_Employee").ToString.Trim & "'" & vbNewLine
                End If
                sCmdText &= "  MoveTo field 'Attendance Code' " & vbNewLine
                If Not dtrDate("TAAT_Attendance_Code").ToString.Trim = "" Then
                    sCmdText = sCmdText & "  TypeTo field 'Attendance Code' , '" & dtrDate("TAAT_Attendance_Code").ToString.Trim & "'" & vbNewLine
                End If
                sCmdText &= "  MoveTo field 'Daily' " & vbNewLine
                ' A literal NULL row type is blanked so that the "2" tests below treat the row as
                ' a period row.
                If dtrDate("TAAT_Attendance_RowType").ToString.Trim = "NULL" Then
                    dtrDate("TAAT_Attendance_RowType") = ""
                End If
                ' Daily rows tick the Daily box and enter their hours in Daily Hours. They skip
                ' End Date, Hours, Rate, Incentive and Bonus, which are written only in the period
                ' branch further down.
                If dtrDate("TAAT_Attendance_RowType").ToString.Trim = "2" Then
                    sCmdText &= "  ClickHit field 'Daily' " & vbNewLine
                    sCmdText &= "  MoveTo field 'Daily Hours' " & vbNewLine
                    If Not dtrDate("TAAT_Hours").ToString.Trim = "" Then
                        ' Val reads the leading number, and the value is typed without a decimal
                        ' point: 7.5 hours becomes 750. Thousands separators are removed first, as
                        ' in the check above.
                        dFieldValue = Val(dtrDate("TAAT_Hours").ToString.Replace(",", "")) * 100
                        sCmdText = sCmdText & "  TypeTo field 'Daily Hours' , '" & dFieldValue.ToString & "'" & vbNewLine
                    End If
                End If
                ' Task is skipped entirely when blank, unlike the other fields, which always get a
                ' MoveTo.
                If Not dtrDate("TAAT_Task").ToString.Trim = "" Then
                    sCmdText &= "  MoveTo field 'Task' " & vbNewLine
                    If Not dtrDate("TAAT_Task").ToString.Trim = "" Then
                        sCmdText = sCmdText & "  TypeTo field 'Task' , '" & dtrDate("TAAT_Task").ToString.Trim & "'" & vbNewLine
                    End If
                End If
                sCmdText &= "  MoveTo field 'Transaction Date' " & vbNewLine
                If Not dtrDate("TAAT_Attendance_Transaction_Date").ToString.Trim = "" Then
                    ' CDate reads the cell text that passed IsDate earlier. The date is typed as
                    ' two-digit month, two-digit day and four-digit year, with no separators.
                    dDate = CDate(dtrDate("TAAT_Attendance_Transaction_Date"))
                    sCmdText &= "# month, day, year" & vbNewLine
                    sCmdText = sCmdText & "  TypeTo field 'Transaction Date' , '" & dDate.ToString("MMddyyyy") & "'" & vbNewLine
                End If
                ' Period rows, and rows with any row type other than "2", fill End Date and the
                ' amount fields.
                If Not dtrDate("TAAT_Attendance_RowType").ToString.Trim = "2" Then
                    sCmdText &= "  MoveTo field 'End Date' " & vbNewLine
                    If Not dtrDate("TAAT_Attendance_End_Date").ToString.Trim = "" Then
                        dDate = CDate(dtrDate("TAAT_Attendance_End_Date"))
                        sCmdText &= "# month, day, year" & vbNewLine
                        sCmdText = sCmdText & "  TypeTo field 'End Date' , '" & dDate.ToString("MMddyyyy") & "'" & vbNewLine
                    End If
                    sCmdText &= "  MoveTo field 'Hours' " & vbNewLine
                    If Not dtrDate("TAAT_Hours").ToString.Trim = "" Then
                        dFieldValue = Val(dtrDate("TAAT_Hours").ToString.Replace(",", "")) * 100
                        sCmdText = sCmdText & "  TypeTo field 'Hours' , '" & dFieldValue.ToString & "'" & vbNewLine
                    End If
                    sCmdText &= "  MoveTo field 'Rate' " & vbNewLine
                    If Not dtrDate("TAAT_Transaction_Rate").ToString.Trim = "" Then
                        ' Rate is typed as read, with separators removed: "1,234.50" becomes
                        ' 1234.5. Only Hours and Total Bonus are scaled by 100.
                        dFieldValue = Val(dtrDate("TAAT_Transaction_Rate").ToString.Replace(",", ""))
                        sCmdText = sCmdText & "  TypeTo field 'Rate' , '" & dFieldValue.ToString & "'" & vbNewLine
                    End If
                    sCmdText &= "  MoveTo field 'Total Incentive' " & vbNewLine
                    If Not dtrDate("TAAT_Total_Incentive").ToString.Trim = "" Then
                        dFieldValue = Val(dtrDate("TAAT_Total_Incentive").ToString.Replace(",", ""))
                        sCmdText = sCmdText & "  TypeTo field 'Total Incentive' , '" & dFieldValue.ToString & "'" & vbNewLine
                    End If
                    sCmdText &= "  MoveTo field 'Total Bonus' " & vbNewLine
                    If Not dtrDate("TAAT_Total_Bonus").ToString.Trim = "" Then
                        ' Bonus is scaled like hours: 12.5 is typed as 1250.
                        dFieldValue = Val(dtrDate("TAAT_Total_Bonus").ToString.Replace(",", "")) * 100
                        sCmdText = sCmdText & "  TypeTo field 'Total Bonus' , '" & dFieldValue.ToString & "'" & vbNewLine
                    End If
                End If
                sCmdText &= "  MoveTo field 'Transaction Type' " & vbNewLine
                If Not dtrDate("TAAT_Transaction_Type").ToString.Trim = "" Then
                    ' The transaction type code selects the list item of that number, so a row
                    ' pasted as Overtime clicks item 2.
                    sCmdText = sCmdText & "  ClickHit field 'Transaction Type' item " & dtrDate("TAAT_Transaction_Type").ToString.Trim & " " & vbNewLine
                End If
                sCmdText &= "  MoveTo field 'Rate Type' " & vbNewLine
                If Not dtrDate("TAAT_Rate_Type").ToString.Trim = "" Then
                    sCmdText = sCmdText & "  ClickHit field 'Rate Type' item " & dtrDate("TAAT_Rate_Type").ToString.Trim & " " & vbNewLine
                    sCmdText = sCmdText & "  ClickHit field 'Rate Type' item " & dtrDate("TAAT_Rate_Type").ToString.Trim & " " & vbNewLine
                End If
                ' Each row is saved before the script checks the window again and returns focus to
                ' Employee ID for the next row.
                sCmdText &= "  MoveTo field 'Save Button' " & vbNewLine
                sCmdText &= "  ClickHit field 'Save Button' " & vbNewLine
                sCmdText &= "CheckActiveWin dictionary 'default' form 'TA_Attendance_Transaction_Entry' window 'TA_Attendance_Transaction_Entry' " & vbNewLine
                sCmdText &= "  MoveTo field 'Employee ID' " & vbNewLine
            Next

            ' In debug mode the generated script is shown in a message instead of being run, so
            ' the window is not changed.
            If CO_DebugEnabled Then
                CO_advMessage(sCmdText, CO_sWNAttendanceTransaction & ": Copy", 0, 0, "", desc, "Messages")
            Else
                CO_RunMacroFile(sCmdText)
            End If

        Catch ex As Exception
            ' Any exception during mapping, the database batch or script building is shown as a
            ' message; rows already saved by a macro that was started are not undone here.
            CO_advMessage("Paste Function - Transaction Entry" & CO_sWNAttendanceTransaction & vbNewLine & vbNewLine & ex.Message, CO_sWNAttendanceTransaction, 0, 0, "", Color.Red, "Messages")

        End Try
    End Sub

#End Region


End Class
End Namespace
