' Builds a text report from string-table entries, the assembly version, flags on DictionaryAddIn,
' one row of a database query and a client-name lookup, then hands the result to
' CopyFormattedText. BuildReport first runs a query whose text comes from the string table over
' the add-in's shared connection and clears the clipboard. It then appends fragments in a fixed
' order, and which fragments appear depends on IncludeExtended, IncludeDetail, IsImporting,
' IncludeSecondary and IncludeTertiary. The first half of the fragments and the second half test
' the same flags in the same order, so the two halves vary together. The reader and command are
' released in the Finally block whether or not the build succeeds.
Namespace App
Partial Friend Class ClipboardReporter

    ''' <summary>
    ''' Takes no arguments and returns nothing; its only output is the call to CopyFormattedText,
    ''' and any exception thrown while querying or building ends the method without reaching that
    ''' call.
    ''' </summary>
    Public Shared Sub BuildReport()

        ' report is first assigned at the header step, so nothing reads it before then; sql holds
        ' the query text only until it is placed on the command.
        Dim report As String, sql As String

        Dim cmd As New SqlClient.SqlCommand
        ' dr starts as Nothing so the Finally block can tell whether ExecuteReader was reached; if
        ' the string lookup or the connection step throws, dr is still Nothing and closing it is
        ' skipped.
        Dim dr As SqlClient.SqlDataReader = Nothing

        Try

            ' The query text is the string-table entry with this id, so changing the query means
            ' changing that entry, and the column names read in the detail section must match its
            ' result columns.
            sql = StringTable.ReadString(246102)

            ' The shared connection is prepared before the command is bound to it; the command
            ' borrows DictionaryAddIn.Connection rather than opening its own.
            DictionaryAddIn.EnsureConnected(False)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            ' ExecuteReader runs the query before any text is built, and the reader stays open
            ' until the end of the build; its rows are looked at only in the detail section.
            dr = cmd.ExecuteReader

            ' The clipboard is emptied before the build starts, so if a later step throws, the
            ' clipboard is left empty rather than holding its previous contents.
            Clipboard.Clear()
            ' The header joins string-table text with the executing assembly's version, whose
            ' ToString gives four dot-separated numbers, major.minor.build.revision. IIf evaluates
            ' both branches, so the extended entry is read from the table even when
            ' IncludeExtended is False; only its use depends on the flag.
            report = StringTable.ReadString(246508) & IIf(DictionaryAddIn.IncludeExtended, StringTable.ReadString(246597), "") & StringTable.ReadString(246612) & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString() & StringTable.ReadString(127907)
            ' Entry 127946 is appended both before and after the next two entries, framing them.
            report = report & StringTable.ReadString(127946)
            report = report & StringTable.ReadString(246768)
            report = report & StringTable.ReadString(128097)
            report = report & StringTable.ReadString(127946)


            ' Records the flag settings: one of two entries chosen by IsImporting, then one entry
            ' for each of IncludeExtended, IncludeDetail, IncludeSecondary and IncludeTertiary
            ' that is True. With only IncludeDetail True, the pieces are 128333, 128425, 128457,
            ' then 128566. IIf returns Object, so these + joins resolve at run time.
            ' IncludeSecondary and IncludeTertiary are tested only here.
            report = report + StringTable.ReadString(128333) + IIf(DictionaryAddIn.IsImporting, StringTable.ReadString(128408), StringTable.ReadString(128425)) + IIf(DictionaryAddIn.IncludeExtended, StringTable.ReadString(128440), "") + IIf(DictionaryAddIn.IncludeDetail, StringTable.ReadString(128457), "") + IIf(DictionaryAddIn.IncludeSecondary, StringTable.ReadString(128488), "") + IIf(DictionaryAddIn.IncludeTertiary, StringTable.ReadString(128535), "") + StringTable.ReadString(128566)

            report = report & StringTable.ReadString(128589)
            report = report & StringTable.ReadString(128620)
            report = report & StringTable.ReadString(246934)

            report = report & StringTable.ReadString(246934)

            report = report & StringTable.ReadString(129652)

            ' From here, entry 154625 is appended under flag tests that recur in the same order in
            ' the second half: this IncludeExtended pair matches the later IncludeExtended pair,
            ' and each following guarded run matches the later run under the same test.
            If DictionaryAddIn.IncludeExtended Then

                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
            End If

            ' Entered when either flag is True, so with both False the whole block is skipped.
            ' Inside it, a False IncludeExtended can only occur together with a True
            ' IncludeDetail.
            If DictionaryAddIn.IncludeDetail = True Or DictionaryAddIn.IncludeExtended = True Then

                report = report & StringTable.ReadString(246953)

                ' Entries guarded by IncludeExtended = False appear only in the detail-only case,
                ' so the extended form has fewer entries at these points, not more.
                If DictionaryAddIn.IncludeExtended = False Then

                    report = report & StringTable.ReadString(154625)

                End If

                report = report & StringTable.ReadString(247117)

                If DictionaryAddIn.IncludeExtended = False Then

                    report = report & StringTable.ReadString(154625)

                    If DictionaryAddIn.IncludeDetail = True Then

                        report = report & StringTable.ReadString(154625)

                    End If

                End If

                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)

                If DictionaryAddIn.IncludeExtended = False Then

                    report = report & StringTable.ReadString(154625)
                End If

                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)

                ' Because IsImporting is combined with IncludeExtended by Or, these four entries
                ' appear either when importing or in the extended form; this run ends with two
                ' copies of entry 247200 rather than 154625.
                If DictionaryAddIn.IsImporting Or DictionaryAddIn.IncludeExtended = True Then

                    report = report & StringTable.ReadString(154625)
                    report = report & StringTable.ReadString(154625)
                    report = report & StringTable.ReadString(247200)
                    report = report & StringTable.ReadString(247200)

                End If

                report = report & StringTable.ReadString(154625)

                report = report & StringTable.ReadString(154625)

            End If

            ' Runs only when IncludeExtended is False, including when every flag is False. It
            ' appends 5 entries, entry 247360, then 12 more, 18 in all, matching the 18 entries
            ' the second half appends under the same test.
            If DictionaryAddIn.IncludeExtended = False Then

                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)

                report = report & StringTable.ReadString(247360)

                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)

            End If

            ' Seven entries when importing, matching the seven appended later under the same test.
            If DictionaryAddIn.IsImporting Then

                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)

            End If

            ' Unguarded: these 10 entries, and the 13 after the next test, appear in every report.
            ' Each count matches the unguarded run at the same place in the second half.
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)

            ' Three extra entries in the extended form, paired with the three appended later when
            ' IncludeExtended is True.
            If DictionaryAddIn.IncludeExtended Then

                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)

            End If

            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)
            report = report & StringTable.ReadString(154625)

            ' Eleven entries under the detail-or-extended test. The later detail section emits the
            ' same count when the query returns a row: its opening entry plus ten per-column
            ' entries.
            If DictionaryAddIn.IncludeDetail = True Or DictionaryAddIn.IncludeExtended = True Then

                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
                report = report & StringTable.ReadString(154625)
            End If

            ' From here the 154625 pattern ends and each id is a distinct entry, apart from a few
            ' repeats: 154594 three times and 177574 twice.
            report = report & StringTable.ReadString(247437)

            report = report & StringTable.ReadString(154594)

            report = report & StringTable.ReadString(154594)

            report = report & StringTable.ReadString(177574)

            report = report & StringTable.ReadString(177574)

            report = report & StringTable.ReadString(154594)

            report = report & StringTable.ReadString(154625)

            report = report & StringTable.ReadString(247571)

            report = report & StringTable.ReadString(247715)

            report = report & StringTable.ReadString(247820)

            report = report & StringTable.ReadString(247859)


            ' LookupValue2 is called with two table entries, the client name, an empty string and
            ' two False arguments, and entry 248136 is added only when its result equals entry
            ' 39355. The same call is made again further down rather than stored, so each test
            ' makes its own call.
            If LookupHandlers.LookupValue2(StringTable.ReadString(248089), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                report = report & StringTable.ReadString(248136)
            End If

            ' When importing, one more entry follows the lookup-dependent one.
            If DictionaryAddIn.IsImporting Then
                report = report & StringTable.ReadString(248278)

            End If

            ' Entry 130777 is appended here unconditionally and again at the end of the extended
            ' tail.
            report = report & StringTable.ReadString(130777)

            report = report & StringTable.ReadString(248365)

            ' The second half's guarded runs start here, in the same order as the first half's.
            If DictionaryAddIn.IncludeExtended Then

                report = report & StringTable.ReadString(248392)

                report = report & StringTable.ReadString(248664)

            End If

            ' Same test and same nesting as the earlier detail block. A False IncludeExtended adds
            ' 249286, 249918 and 251852, and within that branch IncludeDetail adds 250278.
            If DictionaryAddIn.IncludeDetail = True Or DictionaryAddIn.IncludeExtended = True Then

                report = report & StringTable.ReadString(248940)
                If DictionaryAddIn.IncludeExtended = False Then
                    report = report & StringTable.ReadString(249286)
                End If

                report = report & StringTable.ReadString(249558)

                If DictionaryAddIn.IncludeExtended = False Then

                    report = report & StringTable.ReadString(249918)

                    If DictionaryAddIn.IncludeDetail = True Then

                        report = report & StringTable.ReadString(250278)

                    End If
                End If

                report = report & StringTable.ReadString(250564)
                report = report & StringTable.ReadString(250854)
                report = report & StringTable.ReadString(251208)
                report = report & StringTable.ReadString(251562)

                If DictionaryAddIn.IncludeExtended = False Then

                    report = report & StringTable.ReadString(251852)

                End If

                report = report & StringTable.ReadString(252134)
                report = report & StringTable.ReadString(252416)
                report = report & StringTable.ReadString(252702)
                report = report & StringTable.ReadString(253000)
                report = report & StringTable.ReadString(253292)
                report = report & StringTable.ReadString(253578)
                report = report & StringTable.ReadString(253864)
                report = report & StringTable.ReadString(254150)
                report = report & StringTable.ReadString(254446)
                report = report & StringTable.ReadString(254734)
                report = report & StringTable.ReadString(255010)
                report = report & StringTable.ReadString(255288)
                report = report & StringTable.ReadString(255572)
                report = report & StringTable.ReadString(255854)
                report = report & StringTable.ReadString(256136)
                report = report & StringTable.ReadString(256420)
                report = report & StringTable.ReadString(256716)


                ' As in the first half, importing or the extended form adds four entries here.
                If DictionaryAddIn.IsImporting Or DictionaryAddIn.IncludeExtended = True Then

                    report = report & StringTable.ReadString(257024)
                    report = report & StringTable.ReadString(257312)
                    report = report & StringTable.ReadString(257612)
                    report = report & StringTable.ReadString(257902)

                End If


                report = report & StringTable.ReadString(258204)

                report = report & StringTable.ReadString(258480)

            End If

            ' 18 entries when IncludeExtended is False: 15 consecutive ids, then 233250, 263156
            ' and 263436.
            If DictionaryAddIn.IncludeExtended = False Then

                report = report & StringTable.ReadString(258790)
                report = report & StringTable.ReadString(259140)
                report = report & StringTable.ReadString(259422)
                report = report & StringTable.ReadString(259690)
                report = report & StringTable.ReadString(259982)
                report = report & StringTable.ReadString(260256)
                report = report & StringTable.ReadString(260566)
                report = report & StringTable.ReadString(260920)
                report = report & StringTable.ReadString(261198)
                report = report & StringTable.ReadString(261478)
                report = report & StringTable.ReadString(261754)
                report = report & StringTable.ReadString(262038)
                report = report & StringTable.ReadString(262316)
                report = report & StringTable.ReadString(262606)
                report = report & StringTable.ReadString(262878)

                report = report & StringTable.ReadString(233250)

                report = report & StringTable.ReadString(263156)

                report = report & StringTable.ReadString(263436)

            End If

            If DictionaryAddIn.IsImporting Then

                report = report & StringTable.ReadString(263716)
                report = report & StringTable.ReadString(263992)
                report = report & StringTable.ReadString(264270)
                report = report & StringTable.ReadString(264552)
                report = report & StringTable.ReadString(264828)
                report = report & StringTable.ReadString(265126)
                report = report & StringTable.ReadString(265408)

            End If


            report = report & StringTable.ReadString(265710)
            report = report & StringTable.ReadString(265990)
            report = report & StringTable.ReadString(266268)
            report = report & StringTable.ReadString(266546)
            report = report & StringTable.ReadString(266824)
            report = report & StringTable.ReadString(267102)
            report = report & StringTable.ReadString(267378)
            report = report & StringTable.ReadString(267652)
            report = report & StringTable.ReadString(267926)
            report = report & StringTable.ReadString(268200)

            ' The extended form appends 263992, 264270 and 265126 again. These ids also appear in
            ' the importing run above, so a report with both IsImporting and IncludeExtended True
            ' contains each of them twice.
            If DictionaryAddIn.IncludeExtended = True Then

                report = report & StringTable.ReadString(263992)
                report = report & StringTable.ReadString(264270)
                report = report & StringTable.ReadString(265126)

            End If

            report = report & StringTable.ReadString(268474)
            report = report & StringTable.ReadString(268754)
            report = report & StringTable.ReadString(269052)
            report = report & StringTable.ReadString(269324)
            report = report & StringTable.ReadString(269604)
            report = report & StringTable.ReadString(269880)
            report = report & StringTable.ReadString(270154)
            report = report & StringTable.ReadString(270436)
            report = report & StringTable.ReadString(270712)
            report = report & StringTable.ReadString(271002)
            report = report & StringTable.ReadString(271294)
            report = report & StringTable.ReadString(271570)
            report = report & StringTable.ReadString(271846)


            ' The detail section adds its opening entry, then, if the reader yields a row, one
            ' piece for each of ten columns of that row.
            If DictionaryAddIn.IncludeDetail = True Or DictionaryAddIn.IncludeExtended = True Then

                report = report & StringTable.ReadString(272132)

                ' Read is called once, so only the first result row is used. With no rows, only
                ' the opening entry is added and all per-column branches are skipped.
                If dr.Read = True Then

                    ' Each column is looked up by a name taken from the string table, converted
                    ' with ToString and trimmed. A database NULL becomes an empty string through
                    ' DBNull.ToString, so NULL and blank values both take the Else branch and get
                    ' that column's own alternative entry. A column name absent from the result
                    ' makes Item throw, which ends the build before anything is copied.
                    If Not dr.Item(StringTable.ReadString(272422)).ToString.Trim = "" Then
                        ' A non-empty value is placed between a prefix and entry 272667. The first
                        ' two columns use prefix 272439 and the other eight use 273302, and each
                        ' value is read from the reader a second time for the append.
                        report = report & StringTable.ReadString(272439) & dr.Item(StringTable.ReadString(272422)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(272700)
                    End If
                    If Not dr.Item(StringTable.ReadString(272984)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(272439) & dr.Item(StringTable.ReadString(272984)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(273001)
                    End If
                    If Not dr.Item(StringTable.ReadString(273285)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(273302) & dr.Item(StringTable.ReadString(273285)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(273530)
                    End If
                    If Not dr.Item(StringTable.ReadString(273802)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(273302) & dr.Item(StringTable.ReadString(273802)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(273819)
                    End If
                    If Not dr.Item(StringTable.ReadString(274091)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(273302) & dr.Item(StringTable.ReadString(274091)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(274108)
                    End If
                    If Not dr.Item(StringTable.ReadString(274380)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(273302) & dr.Item(StringTable.ReadString(274380)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(274397)
                    End If
                    If Not dr.Item(StringTable.ReadString(274681)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(273302) & dr.Item(StringTable.ReadString(274681)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(274698)
                    End If
                    If Not dr.Item(StringTable.ReadString(274982)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(273302) & dr.Item(StringTable.ReadString(274982)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(274999)
                    End If
                    If Not dr.Item(StringTable.ReadString(275283)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(273302) & dr.Item(StringTable.ReadString(275283)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(275300)
                    End If
                    If Not dr.Item(StringTable.ReadString(275584)).ToString.Trim = "" Then
                        report = report & StringTable.ReadString(273302) & dr.Item(StringTable.ReadString(275584)).ToString.Trim & StringTable.ReadString(272667)
                    Else
                        report = report & StringTable.ReadString(275601)
                    End If
                End If

            End If

            ' Eleven entries follow the detail section in every report.
            report = report & StringTable.ReadString(275885)
            report = report & StringTable.ReadString(276159)
            report = report & StringTable.ReadString(276429)
            report = report & StringTable.ReadString(276707)
            report = report & StringTable.ReadString(276977)
            report = report & StringTable.ReadString(277259)
            report = report & StringTable.ReadString(277541)
            report = report & StringTable.ReadString(277841)
            report = report & StringTable.ReadString(278113)
            report = report & StringTable.ReadString(278387)
            report = report & StringTable.ReadString(278657)



            ' Repeats the earlier lookup test with the same arguments, this time to decide whether
            ' entry 278951 is added.
            If LookupHandlers.LookupValue2(StringTable.ReadString(248089), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False) = StringTable.ReadString(39355) Then
                report = report & StringTable.ReadString(278951)
            End If

            ' Importing adds entry 279233, mirroring the importing-only entry that follows the
            ' first lookup test.
            If DictionaryAddIn.IsImporting Then
                report = report & StringTable.ReadString(279233)
            End If

            ' The extended form ends with three entries, the last being 130777, the same entry
            ' appended unconditionally after the first lookup section.
            If DictionaryAddIn.IncludeExtended Then

                report = report & StringTable.ReadString(224497)

                report = report & StringTable.ReadString(279503)

                report = report & StringTable.ReadString(130777)

            End If

            ' The reader is closed here on the success path and again in the Finally block on any
            ' path. Setting the command to Nothing only drops this reference.
            dr.Close()
            cmd = Nothing
            ' Entry 135409 closes every report. It is appended after the reader is closed, so it
            ' never depends on the query.
            report = report & StringTable.ReadString(135409)

            ' The finished text goes to CopyFormattedText in one call, and nothing is copied if
            ' any earlier step threw.
            CopyFormattedText(report)

        Catch ex As Exception

        Finally
            ' Runs on success and failure alike. dr is Nothing only if the failure came before
            ' ExecuteReader returned.
            If dr IsNot Nothing Then dr.Close()
            If cmd IsNot Nothing Then cmd.Dispose()
        End Try

    End Sub


End Class
End Namespace
