' Pastes purchasing invoice rows from the clipboard into the database behind the POP invoice
' window by turning each row into an insert statement and running a generated stored procedure.
' CO_POPInvoicesPaste reads the clipboard into a DataTable whose first row is the header. It
' renames matching headers to the 33 names in arrColumns, adds any that are missing, then builds
' one SQL batch from the data rows using the parallel arrType and arrLength arrays. Before the
' batch runs, the window's document is saved and TWCreatePopInvoices is dropped and recreated from
' CO_rTextCreatePOPInvoices; afterwards it is dropped again. The window is then reloaded on the
' receipt number captured at the start, and the last document number returned by the batch is
' shown.
Imports Microsoft.Dexterity.Bridge
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Globalization
Imports System.Windows.Forms

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    ''' <summary>
    ''' Has no return value, so every outcome reaches the user through CO_advMessage or CO_advInput.
    ''' It stops at the first failed check, in this order: copy/paste mode, clipboard parsing,
    ''' disabled or free version, blank header fields on the window, required template columns,
    ''' unmatched columns. Exceptions are caught only in the final SQL stage.
    ''' </summary>
    Public Shared Sub CO_POPInvoicesPaste(ByVal e As Object, ByVal g As System.EventArgs)

        ' A single command object is reused for the drop, the create, the main batch and the
        ' second drop. The output parameter is added only just before the main batch, so the drop
        ' and create statements run without parameters.
        Dim cmdSql As New SqlCommand
        Dim sSql As String = ""
        ' Filled by CO_Clipboard2DataTable. Row 0 is read as the header row for column matching,
        ' and only rows from index 1 on are turned into inserts.
        Dim imported As New DataTable
        Dim vendid, docnum, msg, lastDoc As String
        msg = ""
        'if trying to paste while page is not on a valid mode
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = True And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True Then
            ' When both flags are True the paste is refused with this message and nothing else
            ' runs. The If body is empty, so the message's return value has no effect.
            If CO_advTitaniumGP_TitaniumGP.CO_advMessage("CODE-0701-03-01-006", "ATTN", 0, 0, 0, Color.Red) Then
            End If
        Else
            'first get the clipboard contents and add them to the table structure we just created...
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(imported) Then
                'ask for a template...
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("PurchasingInvoicesTemplate", "Template") = 1 Then
                    ' Reached when the clipboard could not be turned into a table. If the user
                    ' answers 1, a template is produced instead; in either case nothing is pasted
                    ' during this call.
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPurchasingInvoicesTemplate()
                Else
                    Exit Sub
                End If
            Else
                If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                    ' A disabled state only shows a warning; no rows are read or sent to SQL.
                    If CO_advTitaniumGP_TitaniumGP.CO_advMessage("CODE-0701-03-01-006", "WARNING", 0, 0, "", Nothing) Then
                    End If
                ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                    ' The free version gets the same warning and likewise pastes nothing.
                    If CO_advTitaniumGP_TitaniumGP.CO_advMessage("CODE-0701-03-01-006", "WARNING", 0, 0, "", Nothing) Then
                    End If
                Else
                    'validate the different fields required for this window
                    docnum = CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.Value.ToString
                    ' docnum keeps the receipt number as it stood before the paste, untrimmed, so
                    ' the window can be put back on it after the save and the batch have run.
                    vendid = CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorId.Value.ToString.Trim

                    ' All six header fields must be non-blank before anything is pasted. Or
                    ' evaluates every operand, so each field is read even after one is found
                    ' blank.
                    If CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.Value.ToString.Trim = "" Or _
                        CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.BatchNumber.Value.ToString.Trim = "" Or _
                        CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.ReceiptDate.Value.ToString.Trim = "" Or _
                        CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorName.Value.ToString.Trim = "" Or _
                        CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorId.Value.ToString.Trim = "" Or _
                        CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorDocumentNumber.Value.ToString.Trim = "" Then
                        ' Any blank header field stops the paste here with this message.
                        If CO_advTitaniumGP_TitaniumGP.CO_advMessage("Paste function is just for non-posted invoices.", "ATTN", 0, 0, "", Color.Gold) Then
                        End If
                    Else
                        ' Three parallel arrays indexed 0 to 32: entry k in each describes the
                        ' same column. Adding or moving a column means changing the same index in
                        ' all three, in the rename chain below and, for the first 17, in the exec
                        ' argument list.
                        Dim arrColumns(0 To 32) As String
                        Dim arrType(0 To 32) As String
                        Dim arrLength(0 To 32) As Integer
                        arrColumns(0) = "VCHNUMWK"     '1
                        arrColumns(1) = "DOCNUMBR"     '2
                        arrColumns(2) = "DOCTYPE"     '3
                        arrColumns(3) = "DOCDATE"     '4
                        arrColumns(4) = "DOCDESCR"     '5
                        arrColumns(5) = "PCHSCHID"     '6
                        arrColumns(6) = "VENDORID"     '7
                        arrColumns(7) = "VENDNAME"     '8
                        arrColumns(8) = "BACHNUMB"     '9
                        arrColumns(9) = "CHEKTOTL"     '10
                        arrColumns(10) = "FRTTOTAL"     '11
                        arrColumns(11) = "MISCTOTL"     '12
                        arrColumns(12) = "TAXTOTAL"     '13
                        arrColumns(13) = "AMNT"         '14
                        arrColumns(14) = "ITMMTTXA"     '15
                        arrColumns(15) = "DocumentDate"     '16
                        arrColumns(16) = "PURPOSE"     '17
                        arrColumns(17) = "COLUMN18"     '18
                        arrColumns(18) = "COLUMN19"     '19
                        arrColumns(19) = "COLUMN20"     '20
                        arrColumns(20) = "COLUMN21"     '21
                        arrColumns(21) = "COLUMN22"     '22
                        arrColumns(22) = "COLUMN23"     '23
                        arrColumns(23) = "COLUMN24"     '24
                        arrColumns(24) = "COLUMN25"     '25
                        arrColumns(25) = "COLUMN26"     '26
                        arrColumns(26) = "COLUMN27"     '27
                        arrColumns(27) = "COLUMN28"     '28
                        arrColumns(28) = "COLUMN29"     '29
                        arrColumns(29) = "COLUMN30"     '30
                        arrColumns(30) = "COLUMN31"     '31
                        arrColumns(31) = "COLUMN32"     '32
                        arrColumns(32) = "COLUMN33"     '33

                        ' "4" marks numeric columns: they pass through CO_PrepAmount and
                        ' Decimal.Parse and are written unquoted. "1" marks text columns: they
                        ' pass through CO_PrepSql with their arrLength and are written inside
                        ' single quotes.
                        arrType(0) = "1"     '1
                        arrType(1) = "1"     '2
                        arrType(2) = "4"     '3
                        arrType(3) = "1"     '4
                        arrType(4) = "4"     '5
                        arrType(5) = "4"     '6
                        arrType(6) = "1"     '7
                        arrType(7) = "1"     '8
                        arrType(8) = "4"     '9
                        arrType(9) = "1"     '10
                        arrType(10) = "1"     '11
                        arrType(11) = "1"     '12
                        arrType(12) = "1"     '13
                        arrType(13) = "4"     '14
                        arrType(14) = "4"     '15
                        arrType(15) = "4"     '16
                        arrType(16) = "4"     '17
                        arrType(17) = "4"     '18
                        arrType(18) = "1"     '19
                        arrType(19) = "1"     '20
                        arrType(20) = "4"     '21
                        arrType(21) = "4"     '22
                        arrType(22) = "4"     '23
                        arrType(23) = "4"     '24
                        arrType(24) = "1"     '25
                        arrType(25) = "4"     '26
                        arrType(26) = "1"     '27
                        arrType(27) = "1"     '28
                        arrType(28) = "1"     '29
                        arrType(29) = "1"     '30
                        arrType(30) = "1"     '31
                        arrType(31) = "1"     '32
                        arrType(32) = "1"     '33

                        ' Lengths are passed to CO_PrepSql and so take effect only for columns
                        ' whose arrType entry is "1". For "4" columns the number here is not read.
                        arrLength(0) = 15
                        arrLength(1) = 22
                        arrLength(2) = 1
                        arrLength(3) = 10
                        arrLength(4) = 30
                        arrLength(5) = 15
                        arrLength(6) = 15
                        arrLength(7) = 65
                        arrLength(8) = 15
                        arrLength(9) = 7
                        arrLength(10) = 8
                        arrLength(11) = 8
                        arrLength(12) = 8
                        arrLength(13) = 8
                        arrLength(14) = 14
                        arrLength(15) = 1
                        arrLength(16) = 1
                        arrLength(17) = 15
                        arrLength(18) = 15
                        arrLength(19) = 15
                        arrLength(20) = 15
                        arrLength(21) = 15
                        arrLength(22) = 15
                        arrLength(23) = 15
                        arrLength(24) = 15
                        arrLength(25) = 15
                        arrLength(26) = 15
                        arrLength(27) = 15
                        arrLength(28) = 15
                        arrLength(29) = 15
                        arrLength(30) = 15
                        arrLength(31) = 15
                        arrLength(32) = 15

                        ' colCount is the last column index, so the loop visits every column. Each
                        ' header is read from Rows(0), so the table needs at least that one row.
                        Dim colCount As Integer = imported.Columns.Count - 1
                        Dim colcname As String
                        For i As Integer = 0 To colCount
                            'For the columns first column we should identify if it's one of the new columns...
                            colcname = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(imported.Rows(0).Item(i).ToString)

                            ' The canonical name must contain the fixed header as a case-sensitive
                            ' substring, and headers of three characters or fewer never match. The
                            ' first hit wins. For example, a fixed header "TOTAL" fails VCHNUMWK
                            ' through CHEKTOTL and becomes FRTTOTAL, while "VENDOR" becomes
                            ' VENDORID because that entry is tested before VENDNAME. Headers that
                            ' match nothing keep their names. DataTable column names must be
                            ' unique, so two headers resolving to the same name make the second
                            ' rename throw.
                            If arrColumns(0).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "VCHNUMWK"     '1
                            ElseIf arrColumns(1).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "DOCNUMBR"     '2
                            ElseIf arrColumns(2).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "DOCTYPE"     '3
                            ElseIf arrColumns(3).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "DOCDATE"     '4
                            ElseIf arrColumns(4).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "DOCDESCR"     '5
                            ElseIf arrColumns(5).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "PCHSCHID"     '6
                            ElseIf arrColumns(6).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "VENDORID"     '7
                            ElseIf arrColumns(7).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "VENDNAME"     '8
                            ElseIf arrColumns(8).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "BACHNUMB"     '9
                            ElseIf arrColumns(9).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "CHEKTOTL"     '10
                            ElseIf arrColumns(10).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "FRTTOTAL"     '11
                            ElseIf arrColumns(11).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "MISCTOTL"     '12
                            ElseIf arrColumns(12).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "TAXTOTAL"     '13
                            ElseIf arrColumns(13).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "AMNT"     '14
                            ElseIf arrColumns(14).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "ITMMTTXA"     '15
                            ElseIf arrColumns(15).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "DocumentDate"     '16
                            ElseIf arrColumns(16).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "PURPOSE"     '17
                            ElseIf arrColumns(17).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN18"     '18
                            ElseIf arrColumns(18).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN19"     '19
                            ElseIf arrColumns(19).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN20"     '20
                            ElseIf arrColumns(20).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN21"     '21
                            ElseIf arrColumns(21).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN22"     '22
                            ElseIf arrColumns(22).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN23"     '23
                            ElseIf arrColumns(23).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN24"     '24
                            ElseIf arrColumns(24).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN25"     '25
                            ElseIf arrColumns(25).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN26"     '26
                            ElseIf arrColumns(26).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN27"     '27
                            ElseIf arrColumns(27).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN28"     '28
                            ElseIf arrColumns(28).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN29"     '29
                            ElseIf arrColumns(29).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN30"     '30
                            ElseIf arrColumns(30).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN31"     '31
                            ElseIf arrColumns(31).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN32"     '32
                            ElseIf arrColumns(32).Contains(colcname) And colcname.Length > 3 Then
                                imported.Columns(i).ColumnName = "COLUMN33"     '33
                            End If
                        Next

                        ' After renaming, DOCDESCR, VENDORID and AMNT must all be present. If any
                        ' is absent the paste stops with this message.
                        If imported.Columns.IndexOf("DOCDESCR") = -1 Or imported.Columns.IndexOf("VENDORID") = -1 Or imported.Columns.IndexOf("AMNT") = -1 Then
                            'invaild file...
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Unable to find the necessary columns on the template", "Template", 0, 0, "", Nothing)
                        Else
                            Dim conStr As String = ""
                            Dim result As Short
                            ' A non-empty result from CO_UnmatchedColumns is shown to the user
                            ' through CO_advInput. A vbNo answer ends the paste; any other answer
                            ' continues, and the absent columns are added empty below.
                            conStr = CO_UnmatchedColumns(imported, arrColumns)

                            If conStr <> "" Then
                                'print the ones not found and don't continue...
                                result = CO_advTitaniumGP_TitaniumGP.CO_advInput(conStr, "on the template:" & CO_advTitaniumGP_TitaniumGP.CO_sWNVendorMaintenance, "", 0, 50, "", Color.Gold)
                                'we are done here...
                                If result = vbNo Then Exit Sub
                            End If

                            'Now add the columns to the table...
                            For i As Integer = 0 To arrColumns.Length - 1
                                ' Only absent names are added, so columns matched above keep their
                                ' pasted values. Cells in added columns hold no value and read
                                ' back through ToString as an empty string.
                                If imported.Columns.IndexOf(arrColumns(i)) = -1 Then
                                    imported.Columns.Add(arrColumns(i))
                                End If
                            Next

                            Try
                                ' set nocount on suppresses row-count messages from the inserts.
                                ' @RESULT is declared 45 characters wide, the same width as the
                                ' @ExecReturn parameter added later.
                                sSql = "set nocount on"
                                sSql &= vbCrLf & "declare @RESULT char(45)"
                                sSql &= vbCrLf & "-----"
                                Dim sSqlValue As String = ""
                                ' Starting at 1 skips the header row. If the clipboard held only a
                                ' header, no inserts are generated, but the procedure is still
                                ' created, executed and dropped.
                                For i As Integer = 1 To imported.Rows.Count - 1
                                    ' The column list is rebuilt for every row and always names
                                    ' all 33 entries of arrColumns in order, matching the value
                                    ' loop that follows.
                                    sSql &= vbCrLf & "insert into #POPInvoices ("
                                    For j As Integer = 0 To arrColumns.Length - 1
                                        sSql = sSql & arrColumns(j).ToString.Trim & ","
                                    Next
                                    ' Mid drops the trailing comma left by the loop before the
                                    ' values list is opened; the same trimming closes the values
                                    ' list.
                                    sSql = Mid(sSql, 1, Len(sSql) - 1) & ") values ("
                                    For k As Integer = 0 To arrColumns.Length - 1
                                        ' VCHNUMWK is always overwritten with the window's receipt
                                        ' number, whatever was pasted. The next line overwrites
                                        ' VENDNAME with the window's VendorId value.
                                        If arrColumns(k) = "VCHNUMWK" Then imported.Rows(i)(arrColumns(k)) = CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.Value.ToString.Trim
                                        If arrColumns(k) = "VENDNAME" Then imported.Rows(i)(arrColumns(k)) = CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.VendorId.Value.ToString.Trim
                                        If arrColumns(k) = "PURPOSE" Then
                                            ' PURPOSE is set to "1" only when both PURPOSE and
                                            ' AMNT are blank in that row. A row with an amount, or
                                            ' one with its own PURPOSE, keeps the pasted value.
                                            If imported.Rows(i)("PURPOSE").ToString.Trim = "" And imported.Rows(i)("AMNT").ToString.Trim = "" Then imported.Rows(i)(arrColumns(k)) = "1"
                                        End If
                                        If arrType(k) = "4" Then
                                            ' If CO_PrepAmount returns "1234.50", Decimal.Parse
                                            ' with the invariant culture gives 1234.50, written as
                                            ' 1234.50. The invariant culture keeps the decimal
                                            ' point from becoming a comma in the SQL. Text that
                                            ' does not parse throws a FormatException, which the
                                            ' Catch below reports.
                                            sSqlValue = Decimal.Parse(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(imported.Rows(i)(arrColumns(k)).ToString.Trim, "0", 2), NumberStyles.Number Or NumberStyles.AllowExponent, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
                                        ElseIf arrType(k) = "3" Then
                                            ' A blank date becomes SQL null. Anything else is
                                            ' prepared with CO_PrepDate to MM/dd/yyyy and wrapped
                                            ' in convert(datetime, ...).
                                            sSqlValue = If(imported.Rows(i)(arrColumns(k)).ToString.Trim = "", "null", "convert(datetime, '" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(imported.Rows(i)(arrColumns(k)).ToString.Trim, "MM/dd/yyyy") & "')")
                                        Else
                                            ' Text values go through CO_PrepSql with the column's
                                            ' arrLength; the quotes are added when the value is
                                            ' appended below.
                                            sSqlValue = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(imported.Rows(i)(arrColumns(k)).ToString.Trim, arrLength(k), "")
                                        End If
                                        If arrType(k) = "4" Then
                                            sSql = sSql & sSqlValue & ","
                                        ElseIf arrType(k) = "3" Then
                                            sSql = sSql & "" & sSqlValue & ","
                                        Else
                                            sSql = sSql & "'" & sSqlValue & "',"
                                        End If
                                    Next
                                    ' Closes the values list of this row's insert, giving one
                                    ' complete insert statement per data row.
                                    sSql = Mid(sSql, 1, Len(sSql) - 1) & ")"
                                Next
                                sSql &= vbCrLf & "-----"
                                ' The exec passes 17 names, matching the first 17 entries of
                                ' arrColumns. COLUMN18 to COLUMN33 appear only in the insert
                                ' statements.
                                sSql &= vbCrLf & "exec TWCreatePOPInvoices VCHNUMWK, DOCNUMBR, DOCTYPE, DOCDATE, DOCDESCR, PCHSCHID, VENDORID, VENDNAME  "
                                sSql &= vbCrLf & ", BACHNUMB, CHEKTOTL, FRTTOTAL, MISCTOTL, TAXTOTAL, AMNT, ITMMTTXA, DocumentDate, PURPOSE"
                                ' Opens the shared connection CO_sConn before the window is saved
                                ' and the SQL is run.
                                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

                                'we save it now...
                                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.SaveButton.RunValidate()

                                ' The window's save is validated before any SQL runs, so the
                                ' document on screen is stored first. The command then uses the
                                ' shared connection and the CO_TGPSQLTimeout value.
                                cmdSql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                                cmdSql.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                                cmdSql.CommandType = CommandType.Text
                                ' Dropping the procedure if it exists lets the following create
                                ' succeed even when an earlier run ended with an exception before
                                ' its own drop.
                                cmdSql.CommandText = "IF EXISTS (SELECT * FROM DBO.SYSOBJECTS WHERE [NAME]='TWCreatePopInvoices')"
                                cmdSql.CommandText &= "	DROP PROCEDURE TWCreatePopInvoices"

                                cmdSql.ExecuteNonQuery()
                                'create/update the procedure...
                                cmdSql.CommandText = CO_rTextCreatePOPInvoices
                                ' Creates the procedure from the text held in
                                ' CO_rTextCreatePOPInvoices.
                                cmdSql.ExecuteNonQuery()

                                'Then call it...
                                cmdSql.CommandText = sSql
                                Dim SQLReturn As SqlParameter

                                ' The output parameter is 45 characters wide, the same width as
                                ' the @RESULT variable declared in the batch.
                                SQLReturn = cmdSql.Parameters.Add("@ExecReturn", SqlDbType.Char, 45)
                                cmdSql.Parameters("@ExecReturn").Direction = ParameterDirection.Output

                                'call the proc
                                cmdSql.ExecuteNonQuery()
                                ' lastDoc is read only after the batch has executed, and is
                                ' trimmed when it is displayed.
                                lastDoc = cmdSql.Parameters("@ExecReturn").Value.ToString

                                ' The procedure is dropped again after the run, so no copy stays
                                ' in the database between pastes.
                                cmdSql.CommandText = "IF EXISTS (SELECT * FROM DBO.SYSOBJECTS WHERE [NAME]='TWCreatePopInvoices')"
                                cmdSql.CommandText &= "	DROP PROCEDURE TWCreatePopInvoices"
                                cmdSql.ExecuteNonQuery()

                                ' Restores the receipt number captured before the save, then
                                ' validates it to reload that document in the window.
                                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.Value = docnum
                                CO_advTitaniumGP_TitaniumGP.CO_tnPOPInvoiceWindow.PopReceiptNumber.RunValidate()

                                If CO_advTitaniumGP_TitaniumGP.CO_advMessage("The latest PO invoice created is: " & lastDoc.Trim, "DONE", 0, 0, "", Color.LimeGreen) Then
                                End If
                                ' The clipboard is cleared only on this success path. After an
                                ' exception the clipboard is left as it was, so the same rows can
                                ' be pasted again.
                                Clipboard.Clear()
                            Catch ex As Exception
                                ' Any exception from value parsing, the save or the SQL steps ends
                                ' up here and is shown as an error. Steps already completed, such
                                ' as the save, are not undone.
                                If CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "ERROR", 0, 0, "", Color.Red) Then
                                End If
                            End Try
                        End If
                    End If
                End If
            End If
        End If

    End Sub


End Class
End Namespace
