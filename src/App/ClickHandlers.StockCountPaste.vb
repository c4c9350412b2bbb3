' Handles a paste of stock count lines: after checks on add-in state, the clipboard is loaded into
' a DataTable whose first row is read as headers and mapped onto a fixed set of 22 target column
' names. Missing target columns are added, each data row is stamped with the current stock count
' id, and segmented values are cut to a set length. The lines already stored for that stock count
' are then read through SqlClient, overwritten from pasted rows with the same key, and serialized
' into one text built from string-table fragments. That text is either shown in a message or
' handed to an external tool. Shared add-in state (flags, connection, current stock count id,
' segment count) is read throughout and must be set before the handler runs.
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class ClickHandlers

        ''' <summary>
        ''' Click handler for the paste action. Each failed check ends in a message and nothing
        ''' further runs, so the query and the text building only happen for a non-blank stock count
        ''' id and a table with both required columns.
        ''' </summary>
        Public Shared Sub PasteStockCount(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim col_val As String
            Dim query_str As String
            Dim row_num As Integer
            Dim tblStockP1 As New SqlCommand
            Dim ds As New DataSet
            ' Reader over the query result; it is consumed by dtasstcount.Load.
            Dim dr As SqlDataReader
            ' Pasted clipboard data. Row 0 holds the header cells used to rename columns, and rows
            ' from 1 on are data.
            Dim dtexcel As New DataTable
            ' Lines loaded from the database for the current stock count. These rows receive the
            ' pasted values and are the ones serialized.
            Dim dtasstcount As New DataTable
            Dim dtmasspa As New DataTable
            Dim val_cell As String
            Dim val_fecha As Date
            Dim val_call_str As String
            Dim vecword() As String
            ' Target column names, in the same order as vectormoneda and vectordecimal, which are
            ' read by the same index.
            Dim vectortable() As String
            Dim vectormoneda() As String
            Dim vectordecimal() As Integer
            Dim val_cell_caller As String

            ' Stops at once unless at least one of the two add-in flags is set.
            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(dtexcel) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1052995), StringTable.ReadString(1053245), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyDiagnosticsReport()
                End If
            ElseIf DictionaryAddIn.HasErrors Then
                ' Refuses to run while the add-in reports errors or is busy processing, so a paste
                ' never overlaps other work.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ElseIf DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Else
                Dim tres_ult As String = CType(DictionaryAddIn.StockCountTable.StockCountId, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString()
                ' A blank (or all-space) stock count id ends the handler with a message, because
                ' every later step filters or stamps by this id.
                If CType(DictionaryAddIn.StockCountTable.StockCountId, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString().Trim() = "" Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1053298), StringTable.ReadString(1053245), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Else
                    'check for missing columns and calculate decimals for cost column
                    ReDim vectortable(21)
                    ' Per-column category, one of three string-table values. In the row loop,
                    ' 107892 routes to amount formatting, 107705 to date formatting of non-blank
                    ' cells, and 95057 to plain trimming.
                    ReDim vectormoneda(21)
                    ' Per-column lengths. In the shown loop they are read only for vectortable(10)
                    ' and vectortable(13), both 85, as the length passed to ExtractLeadingSegment.
                    ReDim vectordecimal(21)
                    ' All three arrays are bounded at 21 (22 entries), so a new target column
                    ' needs an entry in each array at the same index, plus a raised ReDim bound.
                    vectortable(0) = StringTable.ReadString(787663)
                    vectortable(1) = StringTable.ReadString(787124)
                    vectortable(2) = StringTable.ReadString(787141)
                    vectortable(3) = StringTable.ReadString(1053460)
                    vectortable(4) = StringTable.ReadString(1053475)
                    vectortable(5) = StringTable.ReadString(1053498)
                    vectortable(6) = StringTable.ReadString(1053519)
                    vectortable(7) = StringTable.ReadString(1053538)
                    vectortable(8) = StringTable.ReadString(1053557)
                    vectortable(9) = StringTable.ReadString(1053574)
                    vectortable(10) = StringTable.ReadString(1053591)
                    vectortable(11) = StringTable.ReadString(1053624)
                    vectortable(12) = StringTable.ReadString(1053669)
                    vectortable(13) = StringTable.ReadString(1053696)
                    vectortable(14) = StringTable.ReadString(1053727)
                    vectortable(15) = StringTable.ReadString(1053750)
                    vectortable(16) = StringTable.ReadString(1053767)
                    vectortable(17) = StringTable.ReadString(1053814)
                    vectortable(18) = StringTable.ReadString(1053827)
                    vectortable(19) = StringTable.ReadString(1053850)
                    vectortable(20) = StringTable.ReadString(1053857)
                    vectortable(21) = StringTable.ReadString(1053886)
                    vectormoneda(0) = StringTable.ReadString(95057)
                    vectormoneda(1) = StringTable.ReadString(95057)
                    vectormoneda(2) = StringTable.ReadString(95057)
                    vectormoneda(3) = StringTable.ReadString(95057)
                    vectormoneda(4) = StringTable.ReadString(107892)
                    vectormoneda(5) = StringTable.ReadString(107892)
                    vectormoneda(6) = StringTable.ReadString(107705)
                    vectormoneda(7) = StringTable.ReadString(107705)
                    vectormoneda(8) = StringTable.ReadString(107892)
                    vectormoneda(9) = StringTable.ReadString(107892)
                    vectormoneda(10) = StringTable.ReadString(95057)
                    vectormoneda(11) = StringTable.ReadString(107892)
                    vectormoneda(12) = StringTable.ReadString(107892)
                    vectormoneda(13) = StringTable.ReadString(95057)
                    vectormoneda(14) = StringTable.ReadString(107892)
                    vectormoneda(15) = StringTable.ReadString(107892)
                    vectormoneda(16) = StringTable.ReadString(107892)
                    vectormoneda(17) = StringTable.ReadString(107892)
                    vectormoneda(18) = StringTable.ReadString(95057)
                    vectormoneda(19) = StringTable.ReadString(95057)
                    vectormoneda(20) = StringTable.ReadString(95057)
                    vectormoneda(21) = StringTable.ReadString(95057)
                    vectordecimal(0) = 15
                    vectordecimal(1) = 31
                    vectordecimal(2) = 11
                    vectordecimal(3) = 21
                    vectordecimal(4) = 19
                    vectordecimal(5) = 19
                    vectordecimal(6) = 23
                    vectordecimal(7) = 23
                    vectordecimal(8) = 5
                    vectordecimal(9) = 5
                    vectordecimal(10) = 85
                    vectordecimal(11) = 19
                    vectordecimal(12) = 19
                    vectordecimal(13) = 85
                    vectordecimal(14) = 19
                    vectordecimal(15) = 3
                    vectordecimal(16) = 19
                    vectordecimal(17) = 3
                    vectordecimal(18) = 20
                    vectordecimal(19) = 5
                    vectordecimal(20) = 20
                    vectordecimal(21) = 20

                    ' Requires at least one row in dtexcel, since row 0 is read for headers. That
                    ' read happens before the Try below, so an empty paste is not caught there.
                    For d_cols As Integer = 0 To dtexcel.Columns.Count - 1 Step 1
                        ' The header cell is reduced to its alphanumeric token before matching, so
                        ' punctuation and spacing in the pasted header are ignored.
                        val_cell = CStr(LookupHandlers.ExtractAlphanumericToken(dtexcel.Rows(0)(d_cols).ToString()))

                        ' A column matches when the token occurs as a substring of a candidate
                        ' string. The length check rejects tokens of two characters or fewer,
                        ' which would match too easily. Branches are tried in order and the first
                        ' match wins, so branch order decides ties; headers that match nothing
                        ' keep their pasted names.
                        If StringTable.ReadString(1053915).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(787124)
                        ElseIf StringTable.ReadString(1053960).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(787141)
                        ElseIf StringTable.ReadString(1054005).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053460)
                        ElseIf StringTable.ReadString(1054032).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053475)
                        ElseIf StringTable.ReadString(1054093).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053498)
                        ElseIf StringTable.ReadString(1054152).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053519)
                        ElseIf StringTable.ReadString(1054175).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053538)
                        ElseIf StringTable.ReadString(1054198).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053591)
                        ElseIf StringTable.ReadString(1022296).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053696)
                        ElseIf StringTable.ReadString(1054275).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053624)
                        ElseIf StringTable.ReadString(1054366).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053669)
                        ElseIf StringTable.ReadString(1054542).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053857)
                        ElseIf StringTable.ReadString(1054611).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053727)
                        ElseIf StringTable.ReadString(1054674).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053750)
                        ElseIf StringTable.ReadString(1054697).Contains(val_cell) And val_cell.Length > 2 Then
                            dtexcel.Columns(d_cols).ColumnName = StringTable.ReadString(1053827)
                        End If
                    Next

                    ' Both vectortable(5) (the value column) and vectortable(1) (the key used to
                    ' match stored lines) must have been recognised among the headers, or the
                    ' paste stops here.
                    If dtexcel.Columns.IndexOf(StringTable.ReadString(1053498)) = -1 Or dtexcel.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(1054722), StringTable.ReadString(1053245), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Else
                        val_cell_caller = ""
                        ' BuildFieldList compares dtexcel with the target names. An empty result
                        ' means nothing needs confirming.
                        val_cell_caller = BuildFieldList(dtexcel, vectortable)
                        ' OrElse shows the prompt only when there is text to show. The paste
                        ' proceeds when the list is empty or the prompt returns 6.
                        If val_cell_caller = "" OrElse CShort(DictionaryAddIn.PromptLogin(val_cell_caller, StringTable.ReadString(1023725) & DictionaryAddIn.MessageKey51, "", 4, 16, "", Color.Gold, StringTable.ReadString(12546), "", "", "")) = 6 Then

                            ' Adds every target column that was not pasted, so the by-name reads
                            ' below find the column instead of throwing. Added columns hold DBNull
                            ' in every row.
                            For wk_cols As Integer = 0 To vectortable.Length - 1 Step 1
                                If dtexcel.Columns.IndexOf(vectortable(wk_cols)) = -1 Then
                                    dtexcel.Columns.Add(vectortable(wk_cols))
                                End If
                            Next

                            Try
                                ' Starts at row 1 so the header row is not stamped or trimmed.
                                For w_rows As Integer = 1 To dtexcel.Rows.Count - 1 Step 1
                                    For wk_cols As Integer = 0 To vectortable.Length - 1 Step 1
                                        If vectortable(wk_cols) = StringTable.ReadString(787663) Then
                                            ' Every data row gets the current stock count id in
                                            ' vectortable(0), whatever the paste held there.
                                            dtexcel.Rows(w_rows)(vectortable(wk_cols)) = CType(DictionaryAddIn.StockCountTable.StockCountId, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString().Trim()
                                        End If
                                        If vectortable(wk_cols) = StringTable.ReadString(1053591) Then
                                            If dtexcel.Rows(w_rows)(StringTable.ReadString(1053591)).ToString().Trim() <> "" Then
                                                ' Non-blank values in vectortable(10) and
                                                ' vectortable(13) are replaced by
                                                ' ExtractLeadingSegment with a length of 85. Blank
                                                ' cells are left untouched.
                                                dtexcel.Rows(w_rows)(vectortable(wk_cols)) = LookupHandlers.ExtractLeadingSegment(dtexcel.Rows(w_rows)(vectortable(wk_cols)).ToString().Trim(), vectordecimal(wk_cols), "")
                                            End If
                                        End If
                                        If vectortable(wk_cols) = StringTable.ReadString(1053696) Then
                                            If dtexcel.Rows(w_rows)(StringTable.ReadString(1053696)).ToString().Trim() <> "" Then
                                                dtexcel.Rows(w_rows)(vectortable(wk_cols)) = LookupHandlers.ExtractLeadingSegment(dtexcel.Rows(w_rows)(vectortable(wk_cols)).ToString().Trim(), vectordecimal(wk_cols), "")
                                            End If
                                        End If
                                        If vectormoneda(wk_cols) = StringTable.ReadString(107892) Then
                                            Dim cell_text As String = CStr(LookupHandlers.FormatAmount2(dtexcel.Rows(w_rows)(vectortable(wk_cols)).ToString().Trim(), StringTable.ReadString(13378), 2))
                                        ElseIf vectormoneda(wk_cols) = StringTable.ReadString(107705) Then
                                            If dtexcel.Rows(w_rows)(vectortable(wk_cols)).ToString().Trim() <> "" Then
                                                Dim cell_text As String = StringTable.ReadString(928979) & LookupHandlers.FormatDate(dtexcel.Rows(w_rows)(vectortable(wk_cols)).ToString().Trim(), StringTable.ReadString(95327)) & StringTable.ReadString(892273)
                                            End If
                                        Else
                                            Dim cell_text As String = dtexcel.Rows(w_rows)(vectortable(wk_cols)).ToString().Trim()
                                        End If
                                    Next
                                Next

                                query_str = StringTable.ReadString(1054920)
                                ' The stock count id is embedded in the query text, with each
                                ' single quote doubled so it stays inside a SQL string literal.
                                query_str = query_str & StringTable.ReadString(1055552) & CType(DictionaryAddIn.StockCountTable.StockCountId, Microsoft.Dexterity.Bridge.FieldReadWrite(Of String)).Value.ToString().Trim().Replace("'", "''") & StringTable.ReadString(1055820)

                                ' Makes sure the shared connection is open before it is attached
                                ' to the command.
                                DictionaryAddIn.EnsureConnected(False)

                                tblStockP1.Connection = DictionaryAddIn.Connection
                                tblStockP1.CommandText = query_str

                                dr = tblStockP1.ExecuteReader()

                                Dim dt_data As New DataTable
                                ' Load copies the whole result into dtasstcount, so all later work
                                ' runs on in-memory rows.
                                dtasstcount.Load(dr)
                                For Each row_assetc As Object In dtasstcount.Rows
                                    For Each row_excel As Object In dtexcel.Rows
                                        ' Keys are compared trimmed and upper-cased, so " ab1" and
                                        ' "AB1" match. Each stored line is compared with every
                                        ' pasted row, so when several pasted rows share a key, the
                                        ' last one wins.
                                        If row_assetc(StringTable.ReadString(787124)).ToString().ToUpper().Trim() = row_excel(StringTable.ReadString(787124)).ToString().ToUpper().Trim() Then
                                            ' The value column is always copied. The two date
                                            ' columns are copied only when the pasted cell is not
                                            ' DBNull, which keeps stored dates when the paste had
                                            ' no such column.
                                            row_assetc(StringTable.ReadString(1053498)) = row_excel(StringTable.ReadString(1053498))
                                            If Not IsDBNull(row_excel(StringTable.ReadString(1053519))) Then
                                                row_assetc(StringTable.ReadString(1053519)) = row_excel(StringTable.ReadString(1053519))
                                            End If
                                            If Not IsDBNull(row_excel(StringTable.ReadString(1053538))) Then
                                                row_assetc(StringTable.ReadString(1053538)) = row_excel(StringTable.ReadString(1053538))
                                            End If
                                        End If
                                    Next
                                Next

                                col_val = ""
                                ' The text starts with a fixed header built from three fragments.
                                ' Each stored line then adds a block whose fragments are keyed by
                                ' row_num.
                                col_val &= StringTable.ReadString(1055901)
                                col_val &= StringTable.ReadString(1056077)
                                col_val &= StringTable.ReadString(1056217)
                                row_num = 1
                                For Each row_assetc As Object In dtasstcount.Rows
                                    col_val = col_val & StringTable.ReadString(1056302) & row_num.ToString() & StringTable.ReadString(1056331)
                                    ' An optional field is written only when vectortable(18) is
                                    ' non-blank on the stored line.
                                    If row_assetc(StringTable.ReadString(1053827)).ToString().Trim() <> "" Then
                                        col_val = col_val & StringTable.ReadString(1056420) & row_num.ToString() & StringTable.ReadString(1056449) & row_assetc(StringTable.ReadString(1053827)) & StringTable.ReadString(1056540)
                                    End If
                                    col_val = col_val & StringTable.ReadString(1056302) & row_num.ToString() & StringTable.ReadString(1056547)
                                    ' A zero value writes no value fragment. A non-zero value is
                                    ' scaled by the power of ten held in vectortable(8).
                                    If row_assetc(StringTable.ReadString(1053498)) <> 0 Then
                                        ' Worked example: a value of 2.5 with 2 in vectortable(8)
                                        ' gives 2.5 × 10^2 = 250, which FormatNumber renders with
                                        ' 0 decimals.
                                        val_call_str = FormatNumber(row_assetc(StringTable.ReadString(1053498)) * (10 ^ row_assetc(StringTable.ReadString(1053557))), 0).ToString()
                                        col_val = col_val & StringTable.ReadString(1056420) & row_num.ToString() & StringTable.ReadString(1056636) & val_call_str & StringTable.ReadString(1056540)
                                    End If
                                    col_val = col_val & StringTable.ReadString(1056302) & row_num.ToString() & StringTable.ReadString(1056727)
                                    col_val = col_val & StringTable.ReadString(1056302) & row_num.ToString() & StringTable.ReadString(1056818)
                                    col_val = col_val & StringTable.ReadString(1056302) & row_num.ToString() & StringTable.ReadString(1056925)
                                    ' A date equal to the one parsed from string 95327 is treated
                                    ' as empty, and no date fragment is written. Any other date is
                                    ' formatted with the pattern from string 1057101.
                                    If row_assetc(StringTable.ReadString(1053519)) <> CDate(StringTable.ReadString(95327)) Then
                                        val_fecha = CDate(row_assetc(StringTable.ReadString(1053519)))
                                        col_val = col_val & StringTable.ReadString(1056420) & row_num.ToString() & StringTable.ReadString(1057012) & val_fecha.ToString(StringTable.ReadString(1057101)) & StringTable.ReadString(1056540)
                                    End If
                                    col_val = col_val & StringTable.ReadString(1056302) & row_num.ToString() & StringTable.ReadString(1057118)
                                    ' Same rule for the second date column, using the pattern from
                                    ' string 1057294.
                                    If row_assetc(StringTable.ReadString(1053538)) <> CDate(StringTable.ReadString(95327)) Then
                                        val_fecha = CDate(row_assetc(StringTable.ReadString(1053538)))
                                        col_val = col_val & StringTable.ReadString(1056420) & row_num.ToString() & StringTable.ReadString(1057205) & val_fecha.ToString(StringTable.ReadString(1057294)) & StringTable.ReadString(1056540)
                                    End If
                                    ' Opening fragments for the segment section are written when
                                    ' either segmented column has a value. The test at the closing
                                    ' fragments is identical, so each opening is matched by a
                                    ' closing.
                                    If row_assetc(StringTable.ReadString(1053591)).ToString().Trim() <> "" Or row_assetc(StringTable.ReadString(1053696)).ToString().Trim() <> "" Then
                                        col_val &= StringTable.ReadString(1057307)
                                        col_val &= StringTable.ReadString(1057386)
                                        col_val &= StringTable.ReadString(1057469)
                                    End If
                                    If row_assetc(StringTable.ReadString(1053591)).ToString().Trim() <> "" Then
                                        ' Splits the value on hyphens and writes one pair of
                                        ' fragments per segment, for segments 1 to RecordCount.
                                        ' For example, "01-200-A" with RecordCount 3 gives "01",
                                        ' "200" and "A", each trimmed. With fewer segments than
                                        ' RecordCount, vecword(i_seg - 1) throws, and the Catch
                                        ' below reports it.
                                        vecword = row_assetc(StringTable.ReadString(1053591)).ToString().Trim().Split("-"c)
                                        For i_seg As Integer = 1 To DictionaryAddIn.RecordCount
                                            col_val = col_val & StringTable.ReadString(1057689) & i_seg.ToString().Trim() & StringTable.ReadString(1057825)
                                            col_val = col_val & StringTable.ReadString(1057834) & i_seg.ToString().Trim() & StringTable.ReadString(1057970) & vecword(i_seg - 1).Trim() & StringTable.ReadString(1056540)
                                        Next
                                    End If
                                    If row_assetc(StringTable.ReadString(1053696)).ToString().Trim() <> "" Then
                                        ' Same segment output for vectortable(13), using its own
                                        ' fragment strings.
                                        vecword = row_assetc(StringTable.ReadString(1053696)).ToString().Trim().Split("-"c)
                                        For j_seg As Integer = 1 To DictionaryAddIn.RecordCount
                                            col_val = col_val & StringTable.ReadString(1057981) & j_seg.ToString().Trim() & StringTable.ReadString(1057825)
                                            col_val = col_val & StringTable.ReadString(1058115) & j_seg.ToString().Trim() & StringTable.ReadString(1057970) & vecword(j_seg - 1).Trim() & StringTable.ReadString(1056540)
                                        Next
                                    End If
                                    If row_assetc(StringTable.ReadString(1053591)).ToString().Trim() <> "" Or row_assetc(StringTable.ReadString(1053696)).ToString().Trim() <> "" Then
                                        col_val &= StringTable.ReadString(1058249)
                                        col_val &= StringTable.ReadString(1058308)
                                        col_val &= StringTable.ReadString(1058371)
                                        col_val &= StringTable.ReadString(1058543)
                                    End If
                                    col_val &= StringTable.ReadString(1056217)
                                    ' row_num counts 1, 2, 3 and then stays at 3, so lines after
                                    ' the third reuse the fragments for 3 and also get the extra
                                    ' fragment 1058719.
                                    If row_num >= 3 Then
                                        col_val &= StringTable.ReadString(1058719)
                                    Else
                                        row_num = row_num + 1
                                    End If
                                    col_val &= StringTable.ReadString(1058806)
                                Next
                                ' Closing fragment for the whole text, written once after all
                                ' lines.
                                col_val &= StringTable.ReadString(1058371)

                                ' With ShowErrorMessages set, the text is only shown in a message.
                                ' Otherwise it is passed to the external tool and the clipboard is
                                ' cleared, so the same paste is not reused.
                                If DictionaryAddIn.ShowErrorMessages Then
                                    DictionaryAddIn.ShowMessage(col_val, StringTable.ReadString(1058982), 0, 0, "", Nothing, StringTable.ReadString(12546))
                                Else
                                    LookupHandlers.ShowTextInExternalTool(col_val)
                                    Clipboard.Clear()
                                End If

                            Catch ex As Exception
                                ' Any exception from the row loop, the query or the text building
                                ' ends the paste here. The exception message is appended to a
                                ' fixed text.
                                DictionaryAddIn.ShowMessage(StringTable.ReadString(1059017) & ex.Message, StringTable.ReadString(849692), 0, 0, "", Nothing, StringTable.ReadString(12546))
                            End Try
                        End If
                    End If
                End If
            End If
        End Sub

    End Class
End Namespace
