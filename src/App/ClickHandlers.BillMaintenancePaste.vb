' Handles a click that reads clipboard rows into a DataTable and turns them into one SQL batch
' that builds a bill. The first pasted row supplies captions, which are matched to known column
' names; each later row adds a line block, and a header block is added first whenever the grouping
' column changes. Amounts and dates are formatted straight into the SQL text, while plain text
' values become numbered parameters on the same command through AddTextParameter. The batch then
' either runs as a reader shown in a results form, or runs with input and output parameters. In
' the second case the returned number and state are written back into the entry window.
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class ClickHandlers

    ''' <summary>
    ''' Event handler whose sender and e are never read. It returns nothing; every outcome is
    ''' reported through a message, a dialog or the entry window fields. The guards are tested in
    ''' order, and the first one that applies ends the handler without touching the database.
    ''' </summary>
    Public Shared Sub RunBillImport(ByVal sender As Object, ByVal e As EventArgs)
        ' One command object serves both the builder and the executor. AddTextParameter attaches
        ' parameters to it while the SQL text is assembled, so the same instance must run the
        ' final batch for those parameter names to resolve.
        Dim cmd As New SqlClient.SqlCommand
        Dim SQLstr As String
        ' Filled by PasteClipboardIntoTable. Row 0 holds the captions used for column matching,
        ' and data rows start at index 1.
        Dim dt As New DataTable
        ' Reset before any guard runs, so it is False afterwards whichever branch is taken.
        DictionaryAddIn.Importing = False
        ' And evaluates both flags. The message appears only when both are False; if either one is
        ' True, the handler moves on to the paste.
        If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, "0", Color.Red, StringTable.ReadString(12546))
        ElseIf Not LookupHandlers.PasteClipboardIntoTable(dt) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3186989), StringTable.ReadString(3187241), 0, 4, 16) = 6 Then
                ClipboardReporter.ShowClipboardHelp()
            End If
        ElseIf DictionaryAddIn.HasErrors = True Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
        ElseIf DictionaryAddIn.IsProcessing = True Then
            Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
        ElseIf DictionaryAddIn.BillEntryWindow.ItemNumber.Value.Trim <> "" Then
            Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3187294), StringTable.ReadString(3187514), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
        Else
            ' The connection is checked here and again just before execution, because building the
            ' batch can take a while.
            DictionaryAddIn.EnsureConnected(False)

            Dim ILH As String
            Dim ErrorMessage As String
            ' Header group counter. It goes up once per new grouping value and is written into
            ' every header and line block, which ties each line to the most recent header.
            Dim irc As Integer = 0
            Dim OldIL As String = ""
            Try

                Dim i As Integer
                Dim SQLNUMBER As String
                Dim SQLSTATE As Integer
                ' Describes the six-column header block. headercls holds the column names,
                ' stypecls selects how each value is formatted, and lengthcls holds the maximum
                ' text lengths; all three arrays must stay index-aligned.
                Dim headercls(5) As String
                Dim stypecls(5) As String
                Dim lengthcls(5) As Integer

                headercls(0) = StringTable.ReadString(787124)
                headercls(1) = StringTable.ReadString(3187583)
                headercls(2) = StringTable.ReadString(3187606)
                headercls(3) = StringTable.ReadString(3187641)
                headercls(4) = StringTable.ReadString(3187674)
                headercls(5) = StringTable.ReadString(3187705)

                stypecls(0) = StringTable.ReadString(95057)
                stypecls(1) = StringTable.ReadString(107892)
                stypecls(2) = StringTable.ReadString(107705)
                stypecls(3) = StringTable.ReadString(107705)
                stypecls(4) = StringTable.ReadString(107892)
                stypecls(5) = StringTable.ReadString(95057)

                ' A length is read only when its column's type reaches the final Else branch of
                ' the formatter, as indices 0 and 5 do here. There the value is cut to that length
                ' and the parameter is sized with it.
                lengthcls(0) = 31
                lengthcls(1) = 2
                lengthcls(2) = 8
                lengthcls(3) = 8
                lengthcls(4) = 2
                lengthcls(5) = 4000

                ' Twelve-column line block, with the same alignment rule across header, stype and
                ' length.
                Dim header(11) As String
                Dim stype(11) As String
                Dim length(11) As Integer

                header(0) = StringTable.ReadString(787682)
                header(1) = StringTable.ReadString(3187728)
                header(2) = StringTable.ReadString(787571)
                header(3) = StringTable.ReadString(3187749)
                header(4) = StringTable.ReadString(3187782)
                header(5) = StringTable.ReadString(3187809)
                header(6) = StringTable.ReadString(3187828)
                header(7) = StringTable.ReadString(3187849)
                header(8) = StringTable.ReadString(915880)
                header(9) = StringTable.ReadString(3187882)
                header(10) = StringTable.ReadString(3187919)
                header(11) = StringTable.ReadString(2612182)

                stype(0) = StringTable.ReadString(95057)
                stype(1) = StringTable.ReadString(107892)
                stype(2) = StringTable.ReadString(107892)
                stype(3) = StringTable.ReadString(107892)
                stype(4) = StringTable.ReadString(107892)
                stype(5) = StringTable.ReadString(107892)
                stype(6) = StringTable.ReadString(107892)
                stype(7) = StringTable.ReadString(842010)
                stype(8) = StringTable.ReadString(95057)
                stype(9) = StringTable.ReadString(107705)
                stype(10) = StringTable.ReadString(107705)
                stype(11) = StringTable.ReadString(95057)

                ' Of these lengths, only those for indices 0, 8 and 11 are used, since those are
                ' the text-type entries. Indices 1 to 6 go through FormatAmount2 with 5 decimals,
                ' index 7 through FormatAmount with 2, and indices 9 and 10 are dates.
                length(0) = 31
                length(1) = 4
                length(2) = 4
                length(3) = 2
                length(4) = 2
                length(5) = 2
                length(6) = 9
                length(7) = 2
                length(8) = 9
                length(9) = 8
                length(10) = 8
                length(11) = 4000


                ' Each pasted column is renamed by the first branch whose reference string
                ' contains its caption token. Because the test is a substring match, branch order
                ' decides any token found in more than one list. Tokens of two characters or fewer
                ' never match, and unmatched columns keep their names. If two captions map to the
                ' same name, the second rename throws DuplicateNameException, which the outer
                ' Catch reports.
                For i = 0 To dt.Columns.Count - 1
                    ILH = StringTable.ReadString(108849) & UCase(Replace(Replace(dt.Rows(0)(i).ToString.ToUpper.TrimEnd, StringTable.ReadString(13808), ""), StringTable.ReadString(108849), "")) & StringTable.ReadString(108849)
                    ' The token compared in the chain below is what ExtractAlphanumericToken
                    ' returns for the raw caption in row 0.
                    ILH = LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(i).ToString)
                    If StringTable.ReadString(3187954).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(3188086).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187583)
                    ElseIf StringTable.ReadString(3188135).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187728)
                    ElseIf StringTable.ReadString(2620014).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(787571)
                    ElseIf StringTable.ReadString(3188174).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(787682)
                    ElseIf StringTable.ReadString(3188243).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187749)
                    ElseIf StringTable.ReadString(3188312).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187782)
                    ElseIf StringTable.ReadString(3188373).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187809)
                    ElseIf StringTable.ReadString(3188414).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187828)
                    ElseIf StringTable.ReadString(3188469).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187849)
                    ElseIf StringTable.ReadString(3188538).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187606)
                    ElseIf StringTable.ReadString(3188744).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187641)
                    ElseIf StringTable.ReadString(3188940).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187882)
                    ElseIf StringTable.ReadString(3189025).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187919)
                    ElseIf StringTable.ReadString(2787182).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(915880)
                    ElseIf StringTable.ReadString(3189106).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187674)
                    ElseIf StringTable.ReadString(3189195).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3187705)
                    ElseIf StringTable.ReadString(3189276).Contains(ILH) And ILH.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(2612182)
                    End If
                Next

                ' Grouping depends on the column named by headercls(0). Without it the handler
                ' shows a message and stops before any SQL is built.
                If dt.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Then
                    Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3189440), StringTable.ReadString(3189618), 0, 16, "", Color.Empty, StringTable.ReadString(12546))
                    Exit Sub
                End If

                ' Any expected header column that is missing is added empty, so the later lookups
                ' by name cannot fail. Its cells are DBNull, and ToString turns them into "", so
                ' they take the blank-value path.
                For i = 0 To headercls.Length - 1
                    If dt.Columns.IndexOf(headercls(i)) = -1 Then
                        Dim dc As DataColumn = dt.Columns.Add(headercls(i))
                    End If
                Next

                ' IndexOf also skips names already added by the header loop, so a name shared by
                ' both arrays is added only once.
                For i = 0 To header.Length - 1
                    If dt.Columns.IndexOf(header(i)) = -1 Then
                        dt.Columns.Add(header(i))
                    End If
                Next

                ' The batch opens with fixed fragments. Two of them are appended again after the
                ' blocks in the non-diagnostic path.
                SQLstr = StringTable.ReadString(890561)
                SQLstr += StringTable.ReadString(3189665)
                SQLstr += StringTable.ReadString(3189809)
                SQLstr += StringTable.ReadString(3189953)
                SQLstr += StringTable.ReadString(3190481)

                irc = 0
                ' Seeding with a looked-up string rather than blank lets the first non-blank
                ' grouping value differ from it and open header 1.
                OldIL = StringTable.ReadString(12026)
                ' Starts at 1 so the caption row is skipped. With only a caption row the loop
                ' never runs, and the batch holds just the fixed fragments.
                For i = 1 To dt.Rows.Count - 1
                    ' A header block opens only for a non-blank grouping value that differs from
                    ' the previous row's value, compared after uppercasing and trimming. Only the
                    ' previous row is compared: keys A, A, B give headers 1, 1, 2, but A, B, A
                    ' gives three headers.
                    If OldIL <> dt.Rows(i)(StringTable.ReadString(787124)).ToString.ToUpper.Trim And dt.Rows(i)(StringTable.ReadString(787124)).ToString.ToUpper.Trim <> "" Then
                        OldIL = dt.Rows(i)(StringTable.ReadString(787124)).ToString.ToUpper.Trim
                        irc += 1
                        SQLstr += StringTable.ReadString(3191263)

                        For k = 0 To headercls.Length - 1
                            ' Appends each column name followed by a separator piece.
                            SQLstr += headercls(k).ToString.Trim() & StringTable.ReadString(798982)
                        Next
                        ' Drops the last two characters, so the separator appended after the final
                        ' name must be exactly two characters for the text to stay well formed.
                        ' The group number is then padded: Str(12) is " 12", the trims make it
                        ' "12", and Right keeps the last seven characters of the prefix joined
                        ' with those digits.
                        SQLstr = Mid(SQLstr, 1, Len(SQLstr) - 2) & StringTable.ReadString(928945) & Right(StringTable.ReadString(123825) & LTrim(RTrim(Str(irc))), 7) & StringTable.ReadString(827095)

                        For k = 0 To headercls.Length - 1
                            ' Rewrites the cell in place to one of three canonical values, after
                            ' removing two looked-up substrings and uppercasing. Anything not
                            ' listed becomes the first canonical value. This runs before the
                            ' formatting step in the same iteration, so the canonical value is
                            ' what goes into the SQL.
                            If headercls(k) = StringTable.ReadString(3187749) Or headercls(k) = StringTable.ReadString(3187583) Then
                                Dim NameTyp As String = dt.Rows(i)(headercls(k)).ToString.ToUpper.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(113338), "").Trim
                                Select Case NameTyp
                                    Case StringTable.ReadString(1053814)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(3191328)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1160277)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(13381)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)

                                    Case StringTable.ReadString(3191335)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3191350)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3191359)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(842010)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(13384)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)

                                    Case StringTable.ReadString(3191366)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(3191383)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(1235911)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(13387)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13387)
                                    Case Else
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                End Select
                            End If
                            ' Same mapping pattern, except that an unrecognised value becomes a
                            ' fourth looked-up value instead of the first canonical one.
                            If headercls(k) = StringTable.ReadString(3191390) Then
                                Dim PostingTyp As String = dt.Rows(i)(headercls(k)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(113338), "").Trim
                                Select Case PostingTyp
                                    Case StringTable.ReadString(3191415)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(3191328)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1160277)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(13381)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)

                                    Case StringTable.ReadString(3191335)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3191350)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3191359)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(842010)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(13384)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)

                                    Case StringTable.ReadString(3191366)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(3191383)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(1235911)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(13387)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13387)
                                    Case Else
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13378)
                                End Select
                            End If
                            ' Two-group mapping; any value not listed falls back to the first
                            ' group's value.
                            If headercls(k) = StringTable.ReadString(3187809) Then
                                Dim CUR As String = dt.Rows(i)(headercls(k)).ToString.ToUpper.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(113338), "").Trim
                                Select Case CUR
                                    Case StringTable.ReadString(3191448)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(3191463)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1714216)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(13381)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)

                                    Case StringTable.ReadString(3191468)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(95057)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3191479)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(13384)
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13384)

                                    Case Else
                                        dt.Rows(i)(headercls(k)) = StringTable.ReadString(13381)
                                End Select
                            End If

                            ' Amount types are inlined through the two amount formatters with 5 or
                            ' 2 decimals. Dates are wrapped between two looked-up pieces after
                            ' FormatDate, which is given a fallback value. A blank date or text
                            ' cell is written as the same fallback piece that the amount
                            ' formatters receive.
                            If stypecls(k) = StringTable.ReadString(107892) Then
                                SQLstr = SQLstr + LookupHandlers.FormatAmount2(dt.Rows(i)(headercls(k)).ToString.Trim, StringTable.ReadString(841564), 5) + StringTable.ReadString(798982)
                            ElseIf stypecls(k) = StringTable.ReadString(842010) Then
                                SQLstr = SQLstr + LookupHandlers.FormatAmount(dt.Rows(i)(headercls(k)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                            ElseIf stypecls(k) = StringTable.ReadString(107705) Then
                                SQLstr += If(dt.Rows(i)(headercls(k)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(dt.Rows(i)(headercls(k)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                            Else
                                ' A text value is first cut to its column length, and only the
                                ' generated parameter name goes into the SQL text; the value
                                ' itself travels as a parameter.
                                SQLstr += If(dt.Rows(i)(headercls(k)).ToString.Trim = "", StringTable.ReadString(841564), AddTextParameter(cmd, LookupHandlers.ExtractLeadingSegment(dt.Rows(i)(headercls(k)).ToString.Trim, lengthcls(k), ""), lengthcls(k))) & StringTable.ReadString(798982)
                            End If

                        Next

                        ' Removes the separator left after the last value and closes the header
                        ' block.
                        SQLstr = Mid(SQLstr, 1, Len(SQLstr) - 2) & StringTable.ReadString(794957)
                    End If

                    ' Updated on every row, blank rows included. A blank row therefore resets the
                    ' comparison, so keys A, blank, A open two headers.
                    OldIL = dt.Rows(i)(StringTable.ReadString(787124)).ToString.ToUpper.Trim
                    ' Every data row adds a line block tagged with the current counter. Rows that
                    ' come before the first non-blank grouping value carry group 0.
                    SQLstr += StringTable.ReadString(3191484)

                    For k = 0 To header.Length - 1
                        SQLstr += header(k).ToString.Trim() & StringTable.ReadString(798982)
                    Next
                    SQLstr = Mid(SQLstr, 1, Len(SQLstr) - 2) & StringTable.ReadString(928945) & Right(StringTable.ReadString(123825) & LTrim(RTrim(Str(irc))), 7) & StringTable.ReadString(827095)

                    For k = 0 To header.Length - 1
                        If header(k) = StringTable.ReadString(3187749) Or header(k) = StringTable.ReadString(3187583) Then
                            ' Unlike the header mapping, this one only uppercases and trims. A
                            ' value that still contains the characters stripped there falls to
                            ' Case Else.
                            Dim NameTyp As String = dt.Rows(i)(header(k)).ToString.ToUpper.Trim
                            Select Case NameTyp
                                Case StringTable.ReadString(1053814)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(3191328)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1160277)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(13381)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)

                                Case StringTable.ReadString(3191335)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(3191350)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(3191359)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(842010)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(13384)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)

                                Case StringTable.ReadString(3191366)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(3191383)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(1235911)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(13387)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13387)
                                Case Else
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)
                            End Select
                        End If
                        If header(k) = StringTable.ReadString(3187809) Then
                            ' Only one looked-up substring is removed here, after trimming.
                            Dim LineCur As String = dt.Rows(i)(header(k)).ToString.ToUpper.Trim.Replace(StringTable.ReadString(108849), "")
                            Select Case LineCur
                                Case StringTable.ReadString(3191448)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(3191463)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1714216)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(13381)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)

                                Case StringTable.ReadString(3191468)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(95057)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(3191479)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(13384)
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13384)
                                Case Else
                                    dt.Rows(i)(header(k)) = StringTable.ReadString(13381)
                            End Select
                        End If

                        ' Blank cells in these columns are filled with the same fallback string
                        ' that FormatDate receives. For the date-typed line columns this means the
                        ' blank branch at the date formatter is never reached, and every value
                        ' goes through FormatDate.
                        If header(k) = StringTable.ReadString(3187606) Or header(k) = StringTable.ReadString(3187882) Then
                            If dt.Rows(i)(header(k)).ToString.ToUpper.Trim = "" Then dt.Rows(i)(header(k)) = StringTable.ReadString(95327)
                        End If
                        If header(k) = StringTable.ReadString(3187641) Or header(k) = StringTable.ReadString(3187919) Then
                            If dt.Rows(i)(header(k)).ToString.ToUpper.Trim = "" Then dt.Rows(i)(header(k)) = StringTable.ReadString(95327)
                        End If

                        If stype(k) = StringTable.ReadString(107892) Then
                            SQLstr = SQLstr + LookupHandlers.FormatAmount2(dt.Rows(i)(header(k)).ToString.Trim, StringTable.ReadString(841564), 5) + StringTable.ReadString(798982)
                        ElseIf stype(k) = StringTable.ReadString(842010) Then
                            SQLstr = SQLstr + LookupHandlers.FormatAmount(dt.Rows(i)(header(k)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf stype(k) = StringTable.ReadString(107705) Then
                            SQLstr += If(dt.Rows(i)(header(k)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(dt.Rows(i)(header(k)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        Else
                            ' Same text handling as in the header block, using the line column
                            ' lengths.
                            SQLstr += If(dt.Rows(i)(header(k)).ToString.Trim = "", StringTable.ReadString(841564), AddTextParameter(cmd, LookupHandlers.ExtractLeadingSegment(dt.Rows(i)(header(k)).ToString.Trim, length(k), ""), length(k))) & StringTable.ReadString(798982)
                        End If
                    Next
                    ' Removes the trailing separator and closes the line block. One line block is
                    ' produced per data row, whatever its grouping value.
                    SQLstr = Mid(SQLstr, 1, Len(SQLstr) - 2) & StringTable.ReadString(794957)
                Next
                ' The command is bound to the shared add-in connection for both execution paths.
                DictionaryAddIn.EnsureConnected(False)

                cmd.Connection = DictionaryAddIn.Connection
                ' Diagnostic path: a looked-up tail is appended and the batch runs as a reader.
                ' The reader is handed to a results form and closed after Show returns. This path
                ' ends here, without the output parameters or the entry window update.
                If DictionaryAddIn.ShowErrorMessages = True Then
                    cmd.CommandText = SQLstr & StringTable.ReadString(3191549)
                    Dim ir As SqlClient.SqlDataReader = cmd.ExecuteReader
                    Dim DG As New ResultsForm2
                    DG._reader = ir
                    DG.Show()
                    ir.Close()
                    Exit Sub
                Else
                    ' The server-name placeholder in the tail is replaced with ServerName2 before
                    ' the fixed fragments are appended again.
                    SQLstr += StringTable.ReadString(3191650).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                    SQLstr += StringTable.ReadString(3189665)
                    SQLstr += StringTable.ReadString(3189809)
                    SQLstr += StringTable.ReadString(910160)
                    ' Two setup statements run before the batch. The text parameters already added
                    ' go along with these calls as well.
                    cmd.CommandText = StringTable.ReadString(910211)
                    Dim receivingperiodupd As Integer = cmd.ExecuteNonQuery()

                    cmd.CommandText = StringTable.ReadString(910425)
                    cmd.ExecuteNonQuery()

                    cmd.Connection = DictionaryAddIn.Connection

                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = SQLstr
                    ' Input parameters carry the user date and the SQL session id from the
                    ' application globals. They are added after every AddTextParameter call, so
                    ' their names never collide with the numbered text names.
                    Dim pUserDate As SqlClient.SqlParameter = cmd.Parameters.Add(StringTable.ReadString(1205857), SqlDbType.DateTime)
                    cmd.Parameters(StringTable.ReadString(1205857)).Direction = ParameterDirection.Input
                    cmd.Parameters(StringTable.ReadString(1205857)).Value = Dynamics.Globals.UserDate.Value

                    cmd.Parameters.Add(StringTable.ReadString(3222026), SqlDbType.Int)
                    cmd.Parameters(StringTable.ReadString(3222026)).Direction = ParameterDirection.Input
                    cmd.Parameters(StringTable.ReadString(3222026)).Value = Dynamics.Globals.SqlSessionId.Value

                    ' The output parameters return the created number (up to 31 characters), a
                    ' state code and a message (up to 4000 characters).
                    Dim pNumber As SqlClient.SqlParameter = cmd.Parameters.Add(StringTable.ReadString(3222053), SqlDbType.VarChar, 31)
                    cmd.Parameters(StringTable.ReadString(3222053)).Direction = ParameterDirection.Output
                    Dim pState As SqlClient.SqlParameter = cmd.Parameters.Add(StringTable.ReadString(3222070), SqlDbType.Int)
                    cmd.Parameters(StringTable.ReadString(3222070)).Direction = ParameterDirection.Output
                    Dim pMessage As SqlClient.SqlParameter = cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                    ' The batch uses the add-in's configured timeout rather than the command's
                    ' default.
                    cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

                    ' Triggers are bypassed only while the batch runs. Finally clears the flag and
                    ' re-runs the first setup statement even if the batch throws, and the
                    ' exception then reaches the outer Catch.
                    DictionaryAddIn.BypassTriggers = True
                    Try
                        Dim j As Integer = cmd.ExecuteNonQuery
                        ErrorMessage = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                        ' An output parameter left as DBNull gives "", which sends the flow to the
                        ' message branch below.
                        SQLNUMBER = cmd.Parameters(StringTable.ReadString(3222053)).Value.ToString
                        ' The string is converted implicitly to Integer. An empty state value
                        ' makes the conversion throw, and the outer Catch reports it.
                        SQLSTATE = cmd.Parameters(StringTable.ReadString(3222070)).Value.ToString
                    Finally
                        DictionaryAddIn.BypassTriggers = False
                        cmd.CommandText = StringTable.ReadString(910211)
                        Dim cleared As Integer = cmd.ExecuteNonQuery()
                    End Try

                    ' A returned number fills the entry window's number and then its status, each
                    ' followed by RunValidate so the window runs its own field logic. Without a
                    ' number, the batch's message is shown instead.
                    If SQLNUMBER.Trim <> "" Then
                        DictionaryAddIn.BillEntryWindow.ItemNumber.Value = SQLNUMBER.Trim
                        DictionaryAddIn.BillEntryWindow.ItemNumber.RunValidate()
                        DictionaryAddIn.BillEntryWindow.BillStatus.Value = SQLSTATE
                        DictionaryAddIn.BillEntryWindow.BillStatus.RunValidate()
                    Else
                        Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(ErrorMessage.Trim, StringTable.ReadString(3187514), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                    End If
                End If

            Catch ex As Exception
                ' Any exception from guards past the paste, renaming, building, setup or execution
                ' lands here. The bypass flag is cleared again in case the failure happened
                ' outside the inner Finally.
                DictionaryAddIn.BypassTriggers = False
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3187241), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Adds a text value as an NVarChar input parameter and returns its name for inlining into the
    ''' SQL text. The size is clamped to the range 1 to 4000: 31 stays 31, 0 becomes 1 and 5000
    ''' becomes 4000. A Nothing value is stored as "".
    ''' </summary>
    Private Shared Function AddTextParameter(ByVal cmd As SqlClient.SqlCommand, ByVal value As String, ByVal size As Integer) As String
        ' The suffix is the current parameter count, so on a fresh command the calls yield
        ' @ImportText0, @ImportText1 and so on. Each name is unique as long as nothing removes
        ' parameters in between.
        Dim name As String = "@ImportText" & cmd.Parameters.Count.ToString(Globalization.CultureInfo.InvariantCulture)
        Dim p As SqlClient.SqlParameter = cmd.Parameters.Add(name, SqlDbType.NVarChar, Math.Max(1, Math.Min(size, 4000)))
        p.Direction = ParameterDirection.Input
        p.Value = If(value, "")
        Return name
    End Function

End Class
End Namespace
