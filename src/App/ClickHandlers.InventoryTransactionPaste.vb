' Takes rows pasted from the clipboard, maps the first row onto a fixed set of 34 target columns,
' and sends every later row to the database in one generated SQL batch. ImportInventoryTransaction
' checks add-in state and loads the clipboard into a DataTable. It then decides whether the paste
' carries its own document column or must take document type, number and site from the open
' IvTransactionWindow. Next it renames, completes and formats the columns row by row into the
' batch text. Before the batch it validates the window's save and runs two setup statements, and
' it raises BypassTriggers only while the batch runs. The batch's reply comes back through an
' output parameter, and the window's type and number are written back and revalidated on both
' success and failure.
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class ClickHandlers
#Region "Doc Importer"

        ''' <summary>
        ''' Every early Exit Sub happens before any SQL is built. Everything after the header checks
        ''' runs inside one Try, so an exception from renaming, formatting or SQL ends in the error
        ''' message at the bottom.
        ''' </summary>
        Public Shared Sub ImportInventoryTransaction(sender As Object, e As EventArgs)
            ' Created on each call and reused for both setup statements, the batch and the closing
            ' statement, so the two parameters added later are attached to it only once.
            Dim sqlCommand1 As New SqlCommand
            Dim query As String
            ' Filled by PasteClipboardIntoTable. Row 0 is read as the header row, and only rows 1
            ' onward become data rows in the batch.
            Dim table As New DataTable
            Dim template, docnum As String
            Dim dtype, existsdoctype As Integer
            Dim campo, fieldname As String
            ' Holds the upper-cased, trimmed grouping value of the previous data row. Because it
            ' starts empty, the first row with a value in that column opens group 1.
            Dim Currclass As String = ""

            ' The import goes on when either flag is set. Only when both are off is the message
            ' shown and the handler left.
            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            'Obtenemos la informacion
            If Not LookupHandlers.PasteClipboardIntoTable(table) Then
                ' Reached when the clipboard could not be loaded into the table. Only a return of
                ' 6 from this dialog opens the clipboard report, and in either case the handler
                ' stops.
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1153620), StringTable.ReadString(1153866), 0, 4, 16) = 6 Then
                    Call ClipboardReporter.ShowReport()
                End If
                Exit Sub
            End If

            ' Both add-in state checks run after the clipboard load. Either one stops the import
            ' before any SQL is built.
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            If DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            ' Defaults kept when the paste supplies its own document column. With existsdoctype 1
            ' these stay 0 and empty, so the window-driven overrides and the template fill-in
            ' further down never apply.
            dtype = 0
            docnum = ""
            template = ""
            existsdoctype = 0
            ' Scans row 0 for a token that is a substring of list 913249 and longer than two
            ' characters. Any such column sets existsdoctype to 1: each pasted row then carries
            ' its own document value, and the window's fields are neither required nor read.
            For l As Integer = 0 To table.Columns.Count - 1
                If StringTable.ReadString(913249).Contains(LookupHandlers.ExtractAlphanumericToken(table.Rows(0)(l).ToString())) And LookupHandlers.ExtractAlphanumericToken(table.Rows(0)(l).ToString()).Length > 2 Then
                    existsdoctype = 1
                End If
            Next
            'Validamos que esten todos los campos llave con informacion 
            If existsdoctype = 0 Then
                ' Without that pasted column, batch number, document number and document type on
                ' the window must all be non-blank, because every row takes its document number
                ' and type from these fields.
                If DictionaryAddIn.IvTransactionWindow.BatchNumber.Value.Trim = "" Or DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.Trim = "" Or DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value.ToString().Trim = "" Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1153915), StringTable.ReadString(1154259), 0, 16, StringTable.ReadString(1154356), Color.Gold, StringTable.ReadString(12546))
                    Exit Sub
                End If
            End If

            'Asignamos variables para manejar los headers y su tipo de dato
            Dim headers(33) As String
            ' headers, headerlen and headerstype are parallel arrays. Index i of each describes
            ' the same target column, 0 to 33, and that index order is the column and value order
            ' of every generated row.
            Dim headerlen(33) As Integer
            Dim headerstype(33) As String

            ' headers(0) is the grouping column and receives the window's document number.
            ' headers(4) is overwritten with the line sequence, and headers(31) is the name given
            ' to the pasted document column. The renaming and row-building steps below depend on
            ' these positions.
            headers(0) = StringTable.ReadString(787819)
            headers(1) = StringTable.ReadString(787836)
            headers(2) = StringTable.ReadString(787124)
            headers(3) = StringTable.ReadString(1053827)
            headers(4) = StringTable.ReadString(787853)
            headers(5) = StringTable.ReadString(915880)
            headers(6) = StringTable.ReadString(1154373)
            headers(7) = StringTable.ReadString(915889)
            headers(8) = StringTable.ReadString(1154386)
            headers(9) = StringTable.ReadString(1154403)
            headers(10) = StringTable.ReadString(915847)
            headers(11) = StringTable.ReadString(1154420)
            headers(12) = StringTable.ReadString(1060134)
            headers(13) = StringTable.ReadString(1154437)
            headers(14) = StringTable.ReadString(787175)
            headers(15) = StringTable.ReadString(787158)
            headers(16) = StringTable.ReadString(1154460)
            headers(17) = StringTable.ReadString(1154477)
            headers(18) = StringTable.ReadString(787812)
            headers(19) = StringTable.ReadString(1154492)
            headers(20) = StringTable.ReadString(1060101)
            headers(21) = StringTable.ReadString(1154511)
            headers(22) = StringTable.ReadString(916379)
            headers(23) = StringTable.ReadString(1154534)
            headers(24) = StringTable.ReadString(1154547)
            headers(25) = StringTable.ReadString(1154574)
            headers(26) = StringTable.ReadString(888720)
            headers(27) = StringTable.ReadString(888739)
            headers(28) = StringTable.ReadString(888758)
            headers(29) = StringTable.ReadString(888777)
            headers(30) = StringTable.ReadString(888796)
            headers(31) = StringTable.ReadString(787492)
            headers(32) = StringTable.ReadString(1154591)
            headers(33) = StringTable.ReadString(922042)

            ' Only three type strings occur. Entries equal to 107892 take the amount-formatting
            ' path, entries equal to 107705 take the date path, and all others take the text path
            ' with length cutting.
            headerstype(0) = StringTable.ReadString(95057)
            headerstype(1) = StringTable.ReadString(107892)
            headerstype(2) = StringTable.ReadString(95057)
            headerstype(3) = StringTable.ReadString(95057)
            headerstype(4) = StringTable.ReadString(107892)
            headerstype(5) = StringTable.ReadString(95057)
            headerstype(6) = StringTable.ReadString(107892)
            headerstype(7) = StringTable.ReadString(107892)
            headerstype(8) = StringTable.ReadString(95057)
            headerstype(9) = StringTable.ReadString(107892)
            headerstype(10) = StringTable.ReadString(95057)
            headerstype(11) = StringTable.ReadString(107892)
            headerstype(12) = StringTable.ReadString(95057)
            headerstype(13) = StringTable.ReadString(107892)
            headerstype(14) = StringTable.ReadString(95057)
            headerstype(15) = StringTable.ReadString(95057)
            headerstype(16) = StringTable.ReadString(107892)
            headerstype(17) = StringTable.ReadString(107892)
            headerstype(18) = StringTable.ReadString(95057)
            headerstype(19) = StringTable.ReadString(107892)
            headerstype(20) = StringTable.ReadString(107892)
            headerstype(21) = StringTable.ReadString(107892)
            headerstype(22) = StringTable.ReadString(107705)
            headerstype(23) = StringTable.ReadString(107705)
            headerstype(24) = StringTable.ReadString(107892)
            headerstype(25) = StringTable.ReadString(107705)
            headerstype(26) = StringTable.ReadString(95057)
            headerstype(27) = StringTable.ReadString(95057)
            headerstype(28) = StringTable.ReadString(95057)
            headerstype(29) = StringTable.ReadString(95057)
            headerstype(30) = StringTable.ReadString(95057)
            headerstype(31) = StringTable.ReadString(95057)
            headerstype(32) = StringTable.ReadString(107705)
            headerstype(33) = StringTable.ReadString(95057)

            ' Only the text path reads these limits, where it cuts a value to this many
            ' characters; numeric and date entries never use theirs. For example, headers(0) text
            ' is cut to 17 characters.
            headerlen(0) = 17
            headerlen(1) = 2
            headerlen(2) = 30
            headerlen(3) = 15
            headerlen(4) = 21
            headerlen(5) = 8
            headerlen(6) = 21
            headerlen(7) = 21
            headerlen(8) = 10
            headerlen(9) = 4
            headerlen(10) = 75
            headerlen(11) = 4
            headerlen(12) = 75
            headerlen(13) = 1
            headerlen(14) = 20
            headerlen(15) = 20
            headerlen(16) = 21
            headerlen(17) = 2
            headerlen(18) = 15
            headerlen(19) = 1
            headerlen(20) = 4
            headerlen(21) = 1
            headerlen(22) = 16
            headerlen(23) = 16
            headerlen(24) = 4
            headerlen(25) = 16
            headerlen(26) = 50
            headerlen(27) = 50
            headerlen(28) = 50
            headerlen(29) = 8000
            headerlen(30) = 8000
            headerlen(31) = 15
            headerlen(32) = 16
            headerlen(33) = 8000

            ' Reads document number, type and site from the window once. Number and type are
            ' written back to the window after the batch, and the site is the fill-in for blank
            ' values in one column.
            If existsdoctype = 0 Then
                docnum = DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString
                dtype = DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value
                template = DictionaryAddIn.IvTransactionWindow.LocalDefaultSite.Value.ToString
            End If

            'Dejamos el primer renglon vacio para pasar a ver que puros strings en ellos sea el header
            Try
                ' Renames each pasted column whose row-0 token is a substring of one list string
                ' and longer than two characters. The first matching branch wins, and unmatched
                ' columns keep their pasted names, so they never reach the batch unless a name
                ' happens to equal a header.
                For l As Integer = 0 To table.Columns.Count - 1
                    campo = LookupHandlers.ExtractAlphanumericToken(table.Rows(0)(l).ToString())
                    If StringTable.ReadString(913249).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(787492)
                    ElseIf StringTable.ReadString(1154606).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(787819)
                    ElseIf StringTable.ReadString(1154725).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(787836)
                    ElseIf StringTable.ReadString(1154850).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154591)
                    ElseIf StringTable.ReadString(1154897).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(922042)
                    ElseIf StringTable.ReadString(1022115).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(1154948).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1053827)
                    ElseIf StringTable.ReadString(1155003).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(787853)
                    ElseIf StringTable.ReadString(919570).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(915880)
                    ElseIf StringTable.ReadString(1155100).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154373)
                    ElseIf StringTable.ReadString(919623).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(915889)
                    ElseIf StringTable.ReadString(1155189).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154386)
                    ElseIf StringTable.ReadString(1155325).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154403)
                    ElseIf StringTable.ReadString(1155398).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(915847)
                    ElseIf StringTable.ReadString(1155596).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154420)
                    ElseIf StringTable.ReadString(1155693).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1060134)
                    ElseIf StringTable.ReadString(1155891).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154437)
                    ElseIf StringTable.ReadString(1155964).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(787175)
                    ElseIf StringTable.ReadString(1156091).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(787158)
                    ElseIf StringTable.ReadString(1156174).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154460)
                    ElseIf StringTable.ReadString(1156386).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154477)
                    ElseIf StringTable.ReadString(1156437).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(787812)
                    ElseIf StringTable.ReadString(1156458).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154492)
                    ElseIf StringTable.ReadString(1156519).Contains(campo) And campo.Length > 2 Then
                        ' Gives a second marker list the same target name as an earlier branch. If
                        ' both markers appear in one paste, the second rename repeats a column
                        ' name, which DataTable rejects with an exception that lands in the outer
                        ' Catch.
                        table.Columns(l).ColumnName = StringTable.ReadString(787853)
                    ElseIf StringTable.ReadString(1156608).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1060101)
                    ElseIf StringTable.ReadString(1156458).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154492)
                    ElseIf StringTable.ReadString(1156709).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154511)
                    ElseIf StringTable.ReadString(1156828).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(916379)
                    ElseIf StringTable.ReadString(1156881).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154534)
                    ElseIf StringTable.ReadString(1156936).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154547)
                    ElseIf StringTable.ReadString(1157027).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(1154574)
                    ElseIf StringTable.ReadString(1157050).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(1157141).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(1157232).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(1157323).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(1157414).Contains(campo) And campo.Length > 2 Then
                        table.Columns(l).ColumnName = StringTable.ReadString(888796)
                    End If
                Next

                ' And binds tighter than Or, so the template test only qualifies the third column.
                ' A paste missing either of the first two columns always stops here, and a missing
                ' third column is accepted only when the window supplied a site.
                If table.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or table.Columns.IndexOf(StringTable.ReadString(1154373)) = -1 Or table.Columns.IndexOf(StringTable.ReadString(1154386)) = -1 And template.ToString().Trim = "" Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1157505), StringTable.ReadString(1153866), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                Dim SuggestedVals As String = ""
                Dim plcount As Integer
                Dim lvseq As Integer
                ' A non-empty result from BuildFieldList is shown for confirmation, and any answer
                ' other than 6 stops the import before the table is changed further.
                SuggestedVals = BuildFieldList(table, headers)

                If SuggestedVals <> "" Then

                    If CShort(DictionaryAddIn.PromptLogin(SuggestedVals, StringTable.ReadString(1023725) & DictionaryAddIn.MessageKey20, "", 4, 16, "", Color.Gold, StringTable.ReadString(12546), "", "", "")) <> 6 Then
                        Exit Sub
                    End If
                End If

                ' Adds every header the paste lacked, so each row can be indexed by all 34 names.
                ' Cells in added columns are DBNull, which read as empty and become the
                ' empty-value text later.
                For l As Integer = 0 To headers.Length - 1
                    If table.Columns.IndexOf(headers(l)) = -1 Then
                        Dim d As DataColumn = table.Columns.Add(headers(l))
                    End If
                Next

                'Fin de proceso de la primera fila
                sqlCommand1.Connection = DictionaryAddIn.Connection
                sqlCommand1.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                sqlCommand1.CommandType = CommandType.Text

                ' The batch is built in three parts: four fixed head strings, one statement per
                ' data row, and a fixed tail.
                query = StringTable.ReadString(1157721)
                query &= StringTable.ReadString(1157887)
                query &= StringTable.ReadString(1158063)
                query &= StringTable.ReadString(1063538)
                ' plcount numbers the document groups, and lvseq is the line position inside the
                ' current group. Both are reset per call.
                plcount = 0
                lvseq = 1
                Currclass = ""
                ' Starts at 1 to skip the header row. A paste holding only the header row produces
                ' a batch with no row statements.
                For x As Integer = 1 To table.Rows.Count - 1
                    ' Each row statement lists all 34 header names, then the values in the same
                    ' order, so headers and the value loop below must stay aligned.
                    query &= StringTable.ReadString(1160167)
                    For y As Integer = 0 To headers.Length - 1
                        query &= headers(y).ToString().Trim() & StringTable.ReadString(798982)
                    Next
                    ' Drops the last two characters of the text appended after the final header
                    ' name before the closing string is added.
                    query = Mid(query, 1, Len(query) - 2) & StringTable.ReadString(928945)

                    ' A new group starts when the grouping value is non-blank and differs from the
                    ' previous row, or when it is blank but the pasted document column has a
                    ' value. For example, grouping values A, A, B give plcount 1, 1, 2, and lvseq
                    ' restarts at the third row.
                    If (table.Rows(x)(StringTable.ReadString(787819)).ToString.Trim <> "" And Currclass <> table.Rows(x)(StringTable.ReadString(787819)).ToString.ToUpper.Trim) Or table.Rows(x)(StringTable.ReadString(787819)).ToString.Trim = "" And table.Rows(x)(StringTable.ReadString(787492)).ToString.Trim <> "" Then
                        plcount = plcount + 1
                        lvseq = 1
                    End If
                    ' Str puts a leading space before a positive number, which the trims remove.
                    ' Right then keeps seven characters, so a counter of 12 yields the prefix
                    ' string's last five characters followed by 12.
                    query &= Right(StringTable.ReadString(123825) & LTrim(RTrim(Str(plcount))), 7) & StringTable.ReadString(928970)
                    ' Overwrites any pasted value in this column with 16384 times the line's number
                    ' in its document, set after the group check above restarts it at 1, so a
                    ' document's lines get 16384, 32768, 49152 and so on.
                    table.Rows(x)(StringTable.ReadString(787853)) = 16384 * (lvseq)
                    lvseq = lvseq + 1

                    For y As Integer = 0 To headers.Length - 1
                        ' A DBNull cell reads as an empty string here.
                        fieldname = table.Rows(x)(headers(y)).ToString().Trim()

                        ' Overrides apply only when the window supplies the document. Grouping
                        ' above still used the pasted value, while the value sent below comes from
                        ' the window.
                        If existsdoctype = 0 Then
                            If headers(y) = StringTable.ReadString(787819) Then
                                ' Every row gets the same document number, cut to the first 17
                                ' characters, which is also that column's headerlen.
                                fieldname = LookupHandlers.ExtractLeadingSegment(docnum.Trim, 17, "")
                            End If
                            ' For this column the value finally sent is the window's numeric
                            ' document type, whatever text was pasted.
                            If headers(y) = StringTable.ReadString(787836) Then
                                Select Case fieldname.ToUpper().Trim()
                                    Case StringTable.ReadString(13381)
                                        fieldname = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1160256)
                                        fieldname = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1160277)
                                        fieldname = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1160280)
                                        fieldname = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1160293)
                                        fieldname = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(13384)
                                        fieldname = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(1160300)
                                        fieldname = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(1160317)
                                        fieldname = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(865737)
                                        fieldname = StringTable.ReadString(13384)
                                End Select
                                fieldname = dtype.ToString
                            End If

                            ' With a site on the window, a blank cell or one already holding the
                            ' empty-value text is replaced by that site. Rows that state their own
                            ' value keep it.
                            If headers(y) = StringTable.ReadString(1154386) And template.ToString().Trim <> "" And (fieldname.ToString.Trim = "" Or fieldname.ToString.Trim = StringTable.ReadString(841564)) Then
                                fieldname = template.ToString().Trim
                            End If

                        End If

                        ' Chooses the formatting path from the column's type string, and the
                        ' chosen path also decides below whether the value is wrapped as text.
                        If headerstype(y) = StringTable.ReadString(107892) Then

                            ' headers(6) and headers(7) are formatted with 5 as the last argument;
                            ' every other numeric column uses 2. Both calls pass the empty-value
                            ' text as the second argument.
                            If headers(y) = StringTable.ReadString(1154373) Or headers(y) = StringTable.ReadString(915889) Then
                                fieldname = LookupHandlers.FormatAmount2(fieldname, StringTable.ReadString(841564), 5)
                            Else
                                fieldname = LookupHandlers.FormatAmount2(fieldname, StringTable.ReadString(841564), 2)
                            End If

                        ElseIf headerstype(y) = StringTable.ReadString(107705) Then

                            ' An empty date becomes the empty-value text. Otherwise the formatted
                            ' date has its single quotes doubled and is wrapped between two fixed
                            ' strings.
                            fieldname = If(fieldname = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(fieldname, StringTable.ReadString(95327)).Replace("'", "''") & StringTable.ReadString(892273))

                        Else
                            ' An empty text value becomes the empty-value text; any other is cut
                            ' to the column's headerlen.
                            fieldname = If(fieldname = "", StringTable.ReadString(841564), LookupHandlers.ExtractLeadingSegment(fieldname, headerlen(y), ""))
                        End If

                        ' The empty-value text, numbers and dates are appended bare. Only the text
                        ' path is wrapped, with single quotes doubled so that an embedded quote
                        ' stays part of the value.
                        If fieldname = StringTable.ReadString(841564) Then

                            query &= fieldname & StringTable.ReadString(798982)
                        ElseIf headerstype(y) = StringTable.ReadString(107892) Then

                            query &= fieldname & StringTable.ReadString(798982)
                        ElseIf headerstype(y) = StringTable.ReadString(107705) Then

                            query &= fieldname & StringTable.ReadString(798982)
                        Else
                            query &= StringTable.ReadString(18808) & fieldname.Replace("'", "''") & StringTable.ReadString(827095)
                        End If

                    Next
                    ' Trims the last two characters, left by the final value's separator, and
                    ' closes the row statement.
                    query = Mid(query, 1, Len(query) - 2) & StringTable.ReadString(794957)
                    ' Updated only after the row is written, so the group test for the next row
                    ' compares against this row's value.
                    Currclass = table.Rows(x)(StringTable.ReadString(787819)).ToString().ToUpper().Trim()
                Next

                ' Fixed tail of the batch. One of its strings has a placeholder replaced with
                ' DictionaryAddIn.ServerName2.
                query &= StringTable.ReadString(1063644)
                query &= StringTable.ReadString(1063663)
                query &= StringTable.ReadString(1160320)
                query &= StringTable.ReadString(1063924)
                query &= StringTable.ReadString(1160558)
                query &= StringTable.ReadString(99594)
                query &= StringTable.ReadString(1160595).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                query &= StringTable.ReadString(100603)
                query &= StringTable.ReadString(1205683)
                query &= StringTable.ReadString(910160)

                If existsdoctype = 0 Then
                    ' Runs the window's save validation before anything is sent, and only when the
                    ' window supplies the document.
                    DictionaryAddIn.IvTransactionWindow.SaveButton.RunValidate()
                End If

                DictionaryAddIn.EnsureConnected(False)

                Dim setupRows As Integer
                'Ejecutamos Insert
                sqlCommand1.Connection = DictionaryAddIn.Connection
                ' Set again after EnsureConnected, so the command uses whatever
                ' DictionaryAddIn.Connection holds at execution time.
                sqlCommand1.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                sqlCommand1.CommandType = CommandType.Text

                ' This statement runs once before the batch and again right after it, also when the
                ' batch throws.
                sqlCommand1.CommandText = StringTable.ReadString(910211)
                setupRows = sqlCommand1.ExecuteNonQuery()

                ' This second setup statement runs only once, before the batch.
                sqlCommand1.CommandText = StringTable.ReadString(910425)
                setupRows = sqlCommand1.ExecuteNonQuery()

                sqlCommand1.CommandText = query

                ' The batch receives DictionaryAddIn.UserDate through this DateTime input
                ' parameter.
                sqlCommand1.Parameters.Add(StringTable.ReadString(1205857), SqlDbType.DateTime)
                sqlCommand1.Parameters(StringTable.ReadString(1205857)).Direction = ParameterDirection.Input
                sqlCommand1.Parameters(StringTable.ReadString(1205857)).Value = DictionaryAddIn.UserDate

                ' The batch returns its reply text, up to 4000 characters, through this output
                ' parameter.
                sqlCommand1.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                sqlCommand1.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                ' BypassTriggers is raised just before the batch and lowered right after it
                ' returns or throws.
                DictionaryAddIn.BypassTriggers = True
                Dim msg As String
                Try
                    Dim inserted As Integer = sqlCommand1.ExecuteNonQuery()
                    ' msg is assigned only when ExecuteNonQuery returns normally. On an exception,
                    ' control goes through Finally to the outer Catch, which never reads msg.
                    msg = sqlCommand1.Parameters(StringTable.ReadString(912677)).Value.ToString
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    ' The closing statement runs on the same command, with both parameters still
                    ' attached.
                    sqlCommand1.CommandText = StringTable.ReadString(910211)
                    Dim clearedRows As Integer = sqlCommand1.ExecuteNonQuery()
                End Try

                If existsdoctype = 0 Then
                    ' Writes the captured type and number back to the window and revalidates each,
                    ' so the window shows the document the rows were sent under.
                    DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value = CShort(dtype)
                    DictionaryAddIn.IvTransactionWindow.IvDocumentType.RunValidate()

                    DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value = docnum
                    DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.RunValidate()
                End If

                ' The message is shown, and the clipboard cleared, only when the batch returned
                ' non-blank text. A blank reply ends the import silently and leaves the clipboard
                ' as it was.
                If msg.Trim <> "" Then
                    DictionaryAddIn.ShowMessage(msg.Trim, StringTable.ReadString(1205878), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                    Clipboard.Clear()
                End If

            Catch ex As Exception
                ' Lowered here as well, since failures before the inner Try never pass through its
                ' Finally. The window is then restored just as on success.
                DictionaryAddIn.BypassTriggers = False
                If existsdoctype = 0 Then
                    DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value = CShort(dtype)
                    DictionaryAddIn.IvTransactionWindow.IvDocumentType.RunValidate()

                    DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value = docnum
                    DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.RunValidate()

                End If
                ' Shows only the exception text, and the clipboard is left as it was.
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1205933), 0, 0, "", Color.Red, StringTable.ReadString(12546))
            End Try
        End Sub
#End Region
    End Class
End Namespace
