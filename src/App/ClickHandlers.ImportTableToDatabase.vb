' Imports a pasted spreadsheet into the database. The clipboard is read into a DataTable, and
' header cells are matched to a fixed list of thirty field names. Every data row becomes one
' statement in a single long SQL script, which runs on the add-in's shared connection. Three
' parallel arrays, indexed 0 to 29, hold each field's name, type tag and length, and they must
' stay aligned position by position. A fixed statement runs before and after the script, and
' trigger bypass is switched on only while the script itself executes.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class ClickHandlers

        ''' <summary>
        ''' Event handler with the standard sender/EventArgs signature, but it reads neither
        ''' argument. Failures after the guards are caught at the end and shown with ShowMessage.
        ''' </summary>
        Public Shared Sub ImportTableToDatabase(ByVal sender As Object, ByVal e As EventArgs)
            ' One command object is reused for the setup, main and cleanup statements. Its
            ' connection and timeout are set only after the header checks have passed.
            Dim cmd As New SqlCommand
            Dim sql As String = ""
            ' PasteClipboardIntoTable fills this table. Row 0 is read as the header row, and rows
            ' from 1 on are read as data.
            Dim T As New DataTable
            ' The guards run in this order, and only the first true one shows its message: neither
            ' DeferredFlag nor FlagBit1 set, clipboard not loadable into T, HasErrors,
            ' IsProcessing, then IsChanged on the import window. The import runs only when all of
            ' them pass.
            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                Dim bNotReady As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(T) Then
                ' Reached when the clipboard could not be turned into a table. CopyBriefReport
                ' runs only when the options dialog returns 6; any other answer just ends the
                ' handler.
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1672146), StringTable.ReadString(1672412), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyBriefReport()
                End If
            ElseIf DictionaryAddIn.HasErrors Then
                Dim bErrors As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ElseIf DictionaryAddIn.IsProcessing Then
                Dim bBusy As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ElseIf CType(DictionaryAddIn.ImportWindow, WindowProxy).IsChanged Then
                ' IsChanged is read through the WindowProxy cast of ImportWindow, so pending edits
                ' in that window block the import.
                Dim bChanged As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1672481), StringTable.ReadString(1672554), 0, 16, "", Nothing, StringTable.ReadString(12546))
            Else
                Dim sr, sOutput As String
                ' Upper bound 29 gives 30 slots, and index i in all three arrays describes the
                ' same field. Adding a field means extending each array and the header mapping
                ' below together.
                Dim sSheetTextField() As String = New String(29) {}
                Dim iSheetTextFieldLen() As Integer = New Integer(29) {}
                Dim sSheetDataType() As String = New String(29) {}
                ' Each name here is also the target of one branch in the header mapping. The same
                ' string serves as the DataColumn name and as the column name in the generated
                ' script.
                sSheetTextField(0) = StringTable.ReadString(787492)
                sSheetTextField(1) = StringTable.ReadString(787209)
                sSheetTextField(2) = StringTable.ReadString(1672617)
                sSheetTextField(3) = StringTable.ReadString(1672634)
                sSheetTextField(4) = StringTable.ReadString(1672647)
                sSheetTextField(5) = StringTable.ReadString(1672664)
                sSheetTextField(6) = StringTable.ReadString(1124343)
                sSheetTextField(7) = StringTable.ReadString(1672681)
                sSheetTextField(8) = StringTable.ReadString(1672698)
                sSheetTextField(9) = StringTable.ReadString(1644395)
                sSheetTextField(10) = StringTable.ReadString(1672715)
                sSheetTextField(11) = StringTable.ReadString(1672732)
                sSheetTextField(12) = StringTable.ReadString(1672749)
                sSheetTextField(13) = StringTable.ReadString(1124394)
                sSheetTextField(14) = StringTable.ReadString(1124411)
                sSheetTextField(15) = StringTable.ReadString(1446562)
                sSheetTextField(16) = StringTable.ReadString(1446579)
                sSheetTextField(17) = StringTable.ReadString(1672766)
                sSheetTextField(18) = StringTable.ReadString(1672781)
                sSheetTextField(19) = StringTable.ReadString(1446775)
                sSheetTextField(20) = StringTable.ReadString(1446792)
                sSheetTextField(21) = StringTable.ReadString(1644578)
                sSheetTextField(22) = StringTable.ReadString(1672798)
                sSheetTextField(23) = StringTable.ReadString(916354)
                sSheetTextField(24) = StringTable.ReadString(787986)
                sSheetTextField(25) = StringTable.ReadString(888720)
                sSheetTextField(26) = StringTable.ReadString(888739)
                sSheetTextField(27) = StringTable.ReadString(888758)
                sSheetTextField(28) = StringTable.ReadString(888777)
                sSheetTextField(29) = StringTable.ReadString(888796)

                ' corresponding data type
                sSheetDataType(0) = StringTable.ReadString(95057)
                ' Three tags are used. 107892 sends a value through FormatAmount2, 107705 through
                ' FormatDate with wrapping text, and any other tag through ExtractLeadingSegment.
                ' Indexes 2 and 3, which get the code normalization below, carry 107892.
                sSheetDataType(1) = StringTable.ReadString(95057)
                sSheetDataType(2) = StringTable.ReadString(107892)
                sSheetDataType(3) = StringTable.ReadString(107892)
                sSheetDataType(4) = StringTable.ReadString(95057)
                sSheetDataType(5) = StringTable.ReadString(107705)
                sSheetDataType(6) = StringTable.ReadString(107705)
                sSheetDataType(7) = StringTable.ReadString(107892)
                sSheetDataType(8) = StringTable.ReadString(107892)
                sSheetDataType(9) = StringTable.ReadString(107892)
                sSheetDataType(10) = StringTable.ReadString(107892)
                sSheetDataType(11) = StringTable.ReadString(107892)
                sSheetDataType(12) = StringTable.ReadString(107892)
                sSheetDataType(13) = StringTable.ReadString(107892)
                sSheetDataType(14) = StringTable.ReadString(107892)
                sSheetDataType(15) = StringTable.ReadString(95057)
                sSheetDataType(16) = StringTable.ReadString(95057)
                sSheetDataType(17) = StringTable.ReadString(95057)
                sSheetDataType(18) = StringTable.ReadString(95057)
                sSheetDataType(19) = StringTable.ReadString(95057)
                sSheetDataType(20) = StringTable.ReadString(95057)
                sSheetDataType(21) = StringTable.ReadString(95057)
                sSheetDataType(22) = StringTable.ReadString(107892)
                sSheetDataType(23) = StringTable.ReadString(107892)
                sSheetDataType(24) = StringTable.ReadString(95057)
                sSheetDataType(25) = StringTable.ReadString(95057)
                sSheetDataType(26) = StringTable.ReadString(95057)
                sSheetDataType(27) = StringTable.ReadString(95057)
                sSheetDataType(28) = StringTable.ReadString(95057)
                sSheetDataType(29) = StringTable.ReadString(95057)

                ' corresponding data length
                iSheetTextFieldLen(0) = 15
                ' Only fields whose tag is neither 107892 nor 107705 read these lengths, as the
                ' argument passed to ExtractLeadingSegment. For example, index 0 passes 15 and
                ' index 28 passes 8000; entries for the other tags are never read.
                iSheetTextFieldLen(1) = 15
                iSheetTextFieldLen(2) = 2
                iSheetTextFieldLen(3) = 2
                iSheetTextFieldLen(4) = 6
                iSheetTextFieldLen(5) = 8
                iSheetTextFieldLen(6) = 8
                iSheetTextFieldLen(7) = 21
                iSheetTextFieldLen(8) = 21
                iSheetTextFieldLen(9) = 21
                iSheetTextFieldLen(10) = 21
                iSheetTextFieldLen(11) = 21
                iSheetTextFieldLen(12) = 21
                iSheetTextFieldLen(13) = 21
                iSheetTextFieldLen(14) = 21
                iSheetTextFieldLen(15) = 6
                iSheetTextFieldLen(16) = 6
                iSheetTextFieldLen(17) = 2
                iSheetTextFieldLen(18) = 6
                iSheetTextFieldLen(19) = 2
                iSheetTextFieldLen(20) = 6
                iSheetTextFieldLen(21) = 6
                iSheetTextFieldLen(22) = 21
                iSheetTextFieldLen(23) = 2
                iSheetTextFieldLen(24) = 15
                iSheetTextFieldLen(25) = 50
                iSheetTextFieldLen(26) = 50
                iSheetTextFieldLen(27) = 50
                iSheetTextFieldLen(28) = 8000
                iSheetTextFieldLen(29) = 8000

                ' Everything from header mapping to the final message sits inside this Try. An
                ' exception at any step, SQL errors included, lands in the Catch at the end.
                Try
                    Dim sr2 As String

                    ' map the header captions to the field names
                    For j As Integer = 0 To T.Columns.Count - 1
                        ' ExtractAlphanumericToken is applied to the caption in row 0 of column j.
                        ' Its result, not the raw caption, is what gets matched.
                        sr = CStr(LookupHandlers.ExtractAlphanumericToken(T.Rows(0).Item(j).ToString))
                        ' A column is renamed when its token occurs anywhere inside a field's
                        ' lookup string and is longer than 2 characters, so a 2-character token
                        ' never maps. Branches are tried top to bottom and the first hit wins;
                        ' unmatched columns keep their pasted name. If two columns map to the same
                        ' field, DataTable rejects the second rename with an exception, which the
                        ' outer Catch reports.
                        If StringTable.ReadString(1672815).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(787492)
                        ElseIf StringTable.ReadString(1672860).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(787209)
                        ElseIf StringTable.ReadString(1672921).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672617)
                        ElseIf StringTable.ReadString(1673051).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672634)
                        ElseIf StringTable.ReadString(1673094).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672647)
                        ElseIf StringTable.ReadString(1673207).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672664)
                        ElseIf StringTable.ReadString(1673290).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1124343)
                        ElseIf StringTable.ReadString(1673365).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672681)
                        ElseIf StringTable.ReadString(1673553).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672698)
                        ElseIf StringTable.ReadString(1644739).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1644395)
                        ElseIf StringTable.ReadString(1673602).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672715)
                        ElseIf StringTable.ReadString(1673671).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672732)
                        ElseIf StringTable.ReadString(1673742).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672749)
                        ElseIf StringTable.ReadString(1673781).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1124394)
                        ElseIf StringTable.ReadString(1673824).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1124411)
                        ElseIf StringTable.ReadString(1673867).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1446562)
                        ElseIf StringTable.ReadString(1673910).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1446579)
                        ElseIf StringTable.ReadString(1674017).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672766)
                        ElseIf StringTable.ReadString(1674056).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672781)
                        ElseIf StringTable.ReadString(1645047).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1446775)
                        ElseIf StringTable.ReadString(1674095).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1446792)
                        ElseIf StringTable.ReadString(1645774).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1644578)
                        ElseIf StringTable.ReadString(1674172).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(1672798)
                        ElseIf StringTable.ReadString(921327).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(916354)
                        ElseIf StringTable.ReadString(1234085).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(787986)
                        ElseIf StringTable.ReadString(889603).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(888720)
                        ElseIf StringTable.ReadString(889694).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(888739)
                        ElseIf StringTable.ReadString(1674219).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(888758)
                        ElseIf StringTable.ReadString(889876).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(888777)
                        ElseIf StringTable.ReadString(889967).Contains(sr) And sr.Length > 2 Then
                            T.Columns(j).ColumnName = StringTable.ReadString(888796)
                        End If
                    Next
                    ' The fields at indexes 0, 1 and 4 (787492, 787209, 1672647) are required. If
                    ' any of them was not matched from the headers, the import stops here with a
                    ' message and nothing is sent to the database.
                    If T.Columns.IndexOf(StringTable.ReadString(787492)) = -1 Or T.Columns.IndexOf(StringTable.ReadString(787209)) = -1 Or T.Columns.IndexOf(StringTable.ReadString(1672647)) = -1 Then
                        Dim bMissing As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1674308), StringTable.ReadString(1672412), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    End If
                    ' Every listed field that was not matched gets a new column, so the row loop
                    ' can read all 30 by name. Cells in those columns are DBNull, which ToString
                    ' turns into an empty string and so into the 841564 placeholder.
                    For i As Integer = 0 To sSheetTextField.Length - 1
                        If T.Columns.IndexOf(sSheetTextField(i)) = -1 Then
                            Dim dc As DataColumn = T.Columns.Add(sSheetTextField(i))
                        End If
                    Next
                    If T.Columns.IndexOf(StringTable.ReadString(787492)) = -1 Or T.Columns.IndexOf(StringTable.ReadString(787209)) = -1 Or T.Columns.IndexOf(StringTable.ReadString(1672647)) = -1 Then
                        Dim bMissing2 As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1454623), StringTable.ReadString(1672412), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    End If

                    ' build the script that copies the table to the database
                    sql = StringTable.ReadString(1157721)
                    ' The script starts with four fixed pieces, then one statement per data row,
                    ' then the fixed tail.
                    sql = sql & StringTable.ReadString(1674524)
                    sql = sql & StringTable.ReadString(1674716)
                    sql = sql & StringTable.ReadString(1063538)

                    sr2 = ""
                    ' The loop starts at 1 because row 0 held the captions. With 5 table rows,
                    ' rows 1 to 4 produce 4 statements; with only a header row, the loop is
                    ' skipped and the script holds just the head and tail.
                    For j As Integer = 1 To T.Rows.Count - 1
                        sql = sql & StringTable.ReadString(1676378)

                        ' The column list is written again for every row in array order, with each
                        ' name followed by the 798982 separator.
                        For i As Integer = 0 To sSheetTextField.Length - 1
                            sql = sql & sSheetTextField(i).ToString.Trim & StringTable.ReadString(798982)
                        Next
                        ' The last two characters are cut before 892211 is appended, which removes
                        ' the separator after the last name. This relies on that separator being
                        ' two characters long, and the same cut follows the value list.
                        sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(892211)

                        For i As Integer = 0 To sSheetTextField.Length - 1
                            ' Values are read by field name, not by pasted position, so the order
                            ' of the spreadsheet columns does not matter once headers are mapped.
                            sr2 = T.Rows(j).Item(sSheetTextField(i)).ToString.Trim
                            ' For the field at index 2, two substrings are stripped from the cell
                            ' and the rest is upper-cased. Several accepted spellings then
                            ' collapse to one of three codes (13381, 13384, 13387), and any text
                            ' not listed becomes 13381.
                            If sSheetTextField(i) = StringTable.ReadString(1672617) Then
                                Dim ht As String = UCase(Replace(Replace(sr2, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                Select Case ht
                                    Case StringTable.ReadString(1676451), StringTable.ReadString(1676466), StringTable.ReadString(1676473), StringTable.ReadString(1676482), StringTable.ReadString(782728), StringTable.ReadString(13381)
                                        sr2 = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(787935), StringTable.ReadString(1676487), StringTable.ReadString(107705), StringTable.ReadString(13384)
                                        sr2 = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(787954), StringTable.ReadString(1676494), StringTable.ReadString(1461669), StringTable.ReadString(13387)
                                        sr2 = StringTable.ReadString(13387)
                                    Case Else
                                        sr2 = StringTable.ReadString(13381)
                                End Select
                            End If
                            ' Index 3 gets the same clean-up, but with five target codes (13381 to
                            ' 13393) and a fallback of 13378 instead of the first code.
                            If sSheetTextField(i) = StringTable.ReadString(1672634) Then
                                Dim ht As String = UCase(Replace(Replace(sr2, StringTable.ReadString(108849), ""), StringTable.ReadString(114459), ""))
                                Select Case ht
                                    Case StringTable.ReadString(1676501), StringTable.ReadString(13381)
                                        sr2 = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1676534), StringTable.ReadString(13384)
                                        sr2 = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(1676563), StringTable.ReadString(13387)
                                        sr2 = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(1676590), StringTable.ReadString(13390)
                                        sr2 = StringTable.ReadString(13390)
                                    Case StringTable.ReadString(1676613), StringTable.ReadString(1320351), StringTable.ReadString(13393)
                                        sr2 = StringTable.ReadString(13393)
                                    Case Else
                                        sr2 = StringTable.ReadString(13378)
                                End Select
                            End If

                            ' The value is then formatted by its field's type tag, and an empty
                            ' string becomes the 841564 placeholder in every branch. For the
                            ' 107892 tag, FormatAmount2 is called with 13378 and 2, so the codes
                            ' chosen above also pass through it.
                            If sSheetDataType(i) = StringTable.ReadString(107892) Then
                                sr2 = CStr(If(sr2 = "", StringTable.ReadString(841564), LookupHandlers.FormatAmount2(sr2, StringTable.ReadString(13378), 2)))
                            ElseIf sSheetDataType(i) = StringTable.ReadString(107705) Then
                                ' For the 107705 tag, FormatDate converts the cell with the 95327
                                ' argument, and the result is wrapped between 928979 and 892273.
                                sr2 = If(sr2 = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(sr2, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                            Else
                                ' Any other tag passes the field's entry from iSheetTextFieldLen
                                ' to ExtractLeadingSegment, for example 50 for index 25.
                                sr2 = If(sr2 = "", StringTable.ReadString(841564), LookupHandlers.ExtractLeadingSegment(sr2, iSheetTextFieldLen(i), ""))
                            End If

                            ' Placeholder, 107892 and 107705 values are appended exactly as
                            ' formatted above; only the remaining branch adds quoting.
                            If sr2 = StringTable.ReadString(841564) Then
                                sql = sql & sr2 & StringTable.ReadString(798982)
                            ElseIf sSheetDataType(i) = StringTable.ReadString(107892) Then
                                sql = sql & sr2 & StringTable.ReadString(798982)
                            ElseIf sSheetDataType(i) = StringTable.ReadString(107705) Then
                                sql = sql & sr2 & StringTable.ReadString(798982)
                            Else
                                ' Every apostrophe is doubled before the value is enclosed in
                                ' 18808 and 827095, so it's becomes it''s, as a SQL string literal
                                ' requires.
                                sql = sql & StringTable.ReadString(18808) & Replace(sr2, "'", "''") & StringTable.ReadString(827095)
                            End If
                        Next
                        ' The separator after the 30th value is trimmed the same way, and 794957
                        ' closes the row's statement.
                        sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
                    Next
                    ' This is the fixed tail of the script; only the 1676646 piece below takes
                    ' runtime data.
                    sql = sql & StringTable.ReadString(1063644)
                    sql = sql & StringTable.ReadString(1063663)
                    sql = sql & StringTable.ReadString(1160320)
                    sql = sql & StringTable.ReadString(1063924)
                    sql = sql & StringTable.ReadString(1160558)
                    ' Every occurrence of the 806818 text in 1676646 is replaced by
                    ' DictionaryAddIn.ServerName2, and then 87886 is appended.
                    sql = sql & StringTable.ReadString(1676646).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                    sql = sql & StringTable.ReadString(1699804)
                    sql = sql & StringTable.ReadString(910160)

                    ' EnsureConnected runs with False before Connection is read, so the command
                    ' gets the connection as left by that call.
                    DictionaryAddIn.EnsureConnected(False)
                    cmd.Connection = DictionaryAddIn.Connection
                    cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    cmd.CommandType = CommandType.Text

                    ' 910211 runs here, before the setup statement, and again in the Finally
                    ' below, so it brackets the main script on both sides.
                    cmd.CommandText = StringTable.ReadString(910211)
                    Dim clearedRows As Integer = cmd.ExecuteNonQuery()
                    ' 910425 must run after the 910211 statement and before the main script, on
                    ' the same command and connection.
                    cmd.CommandText = StringTable.ReadString(910425)
                    Dim setupRows As Integer = cmd.ExecuteNonQuery()

                    cmd.CommandText = sql
                    ' The 912677 parameter is added only after the two setup statements have run,
                    ' so they execute without it. As an output VarChar of size 4000, it lets the
                    ' script hand back up to 4000 characters, which are read after execution.
                    Dim messageParameter As SqlParameter = cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                    cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

                    ' BypassTriggers is true only while the main script executes; the Finally
                    ' turns it off even when the script throws.
                    DictionaryAddIn.BypassTriggers = True
                    Try
                        Dim loadedRows As Integer = cmd.ExecuteNonQuery() ' run the sql command
                        sOutput = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString() ' the output parameter value
                    Finally
                        ' Cleanup runs on every exit from the inner Try. If the script failed, its
                        ' exception continues to the outer Catch after cleanup, and the success
                        ' message below is skipped.
                        DictionaryAddIn.BypassTriggers = False
                        cmd.CommandText = StringTable.ReadString(910211)
                        Dim cleanupRows As Integer = cmd.ExecuteNonQuery()
                    End Try
                    ' Reached only when both the script and the cleanup succeeded. The returned
                    ' text is trimmed and appended to the 1699994 message.
                    Dim bDone As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1699994) & sOutput.Trim, StringTable.ReadString(1700103), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

                    ' The clipboard is cleared only after a successful import, so a failed run
                    ' leaves the pasted data in place for another attempt.
                    Clipboard.Clear()
                Catch ex As Exception
                    ' Any failure from header mapping onward ends here, with only ex.Message shown
                    ' under the 1672412 caption and the clipboard untouched.
                    Dim bResp As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1672412), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                End Try
            End If
        End Sub
    End Class
End Namespace
