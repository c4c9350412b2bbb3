' Loads tabular clipboard data into a DataTable and turns each data row into one batch of
' fixed-asset records run against the SQL connection. Row 0 holds the header cells, which are
' matched against known column names; any expected column that is missing is then added empty. The
' data rows are walked in order: three choice columns are normalized, and each cell is formatted
' by its type code into the sValues text. In the same pass, sHeader collects a pre-check query
' keyed on each row's asset id. If that query returns rows, the user must confirm before sValues
' runs. The shared CO_tgpPasteRecords text is updated at each stage for the optional progress
' thread to display.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    ''' <summary>
    ''' Has an event-handler signature, but neither argument is read; all input comes from the
    ''' clipboard and shared state in CO_advTitaniumGP_TitaniumGP.
    ''' </summary>
    Public Shared Sub CO_FixedAssetPaste(ByVal e As Object, ByVal g As EventArgs)
        Dim s As String
        Dim ssCmd As New SqlClient.SqlCommand()
        Dim tblTempPaste As New DataTable
        ' Created here so the Finally block can always test it. It is replaced by a freshly
        ' started thread only when the progress window is wanted.
        Dim thrProgress As New System.Threading.Thread(AddressOf CO_ShowProgress)
        Dim cnt, row As Integer
        Dim sResponse, X As String
        Dim fadoFxRs As SqlDataReader
        Dim sValues, sHeader As String
        Dim dtpStart As Date
        Dim tsTime As TimeSpan
        Dim iRecords As Integer
        Dim sChoice1, sChoice2, sChoice3 As String
        Dim exp As Exception
        Dim clrMessage As Color

        ' Cleared on every paste attempt, before any check can exit early.
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False
        ' When both copy/paste flags are set, the paste is refused with a red message and nothing
        ' is read from the clipboard.
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ic10, "", 0, 0, 0, Color.Red, cds16354)
            Exit Sub
        End If

        ' A False result means the clipboard could not be read as a table. The template is then
        ' offered instead, and it is fetched only when CO_advTemplate returns 65.
        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(tblTempPaste) Then
            'Template Paste Section
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(cds142, cds256, 0, 0, 0) = 65 Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetAssetGeneralTemplate()
            End If
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(cds64, cds200, 0, 0, "", clrMessage, cds16354)
            Exit Sub
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(cds65, cds200, 0, 0, "", clrMessage, cds16354)
            Exit Sub
        Else
            ' The connection is opened before the window check, so the early exit below leaves it
            ' in whatever state CO_sConnOpen put it.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
            ' Pasting is refused while the asset general window has unsaved changes or already
            ' shows an asset id, so the batch never runs beside a record that is being edited.
            If CO_advTitaniumGP_TitaniumGP.CO_tnAssetGeneralWindow.IsChanged Or (CO_advTitaniumGP_TitaniumGP.CO_tnAssetGeneralWindow.AssetId.Value.Trim <> "") Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(cds143, cds144, 0, 0, "", clrMessage, cds16354)
                Exit Sub
            End If

            Try
                ' These three arrays are parallel, with 39 slots each. Index i gives the target
                ' column name, its format code and the size passed to the prep functions. Adding
                ' or moving a column means changing all three at the same index and adding a
                ' matching branch in the header loop.
                Dim stringDB(38), formatText(38) As String
                Dim inDB(38) As Integer

                stringDB(0) = cds105
                stringDB(1) = cds145
                stringDB(2) = cds146
                stringDB(3) = cds147
                stringDB(4) = cds148
                stringDB(5) = cds149
                stringDB(6) = cds150
                stringDB(7) = cds151
                stringDB(8) = "Asset_Capitalization_Date"
                stringDB(9) = cds152
                stringDB(10) = cds153
                stringDB(11) = cds154
                stringDB(12) = cds155
                stringDB(13) = cds156
                stringDB(14) = cds157
                stringDB(15) = cds158
                stringDB(16) = cds159
                stringDB(17) = cds160
                stringDB(18) = cds161
                stringDB(19) = cds162
                stringDB(20) = cds163
                stringDB(21) = cds164
                stringDB(22) = cds165
                stringDB(23) = cds224
                stringDB(24) = cds225
                stringDB(25) = cds226
                stringDB(26) = cds227
                stringDB(27) = cds228
                stringDB(28) = cds229
                stringDB(29) = cds230
                stringDB(30) = cds231
                stringDB(31) = cds232
                stringDB(32) = cds233
                stringDB(33) = cds234
                stringDB(34) = cds70
                stringDB(35) = cds74
                stringDB(36) = cds75
                stringDB(37) = cds166
                stringDB(38) = cds167
                ' The row loop reads these codes: cds131 goes through CO_PrepAmount, cds129
                ' through CO_PrepDate, and cds140 through CO_PrepString.
                formatText(0) = cds140
                formatText(1) = cds131
                formatText(2) = cds140
                formatText(3) = cds140
                formatText(4) = cds140
                formatText(5) = cds140
                formatText(6) = cds140
                formatText(7) = cds140
                formatText(8) = cds140
                formatText(9) = cds129
                formatText(10) = cds131
                formatText(11) = cds131
                formatText(12) = cds131
                formatText(13) = cds131
                formatText(14) = cds131
                formatText(15) = cds131
                formatText(16) = cds131
                formatText(17) = cds131
                formatText(18) = cds131
                formatText(19) = cds129
                formatText(20) = cds131
                formatText(21) = cds140
                formatText(22) = cds140
                formatText(23) = cds140
                formatText(24) = cds129
                formatText(25) = cds140
                formatText(26) = cds129
                formatText(27) = cds129
                formatText(28) = cds140
                formatText(29) = cds140
                formatText(30) = cds129
                formatText(31) = cds140
                formatText(32) = cds140
                formatText(33) = cds131
                formatText(34) = cds140
                formatText(35) = cds140
                formatText(36) = cds140
                formatText(37) = cds140
                formatText(38) = cds140
                ' CInt throws if a constant is not numeric text. That exception lands in the Catch
                ' below before any row is processed.
                inDB(0) = CInt(cds602526)
                inDB(1) = CInt(cds11075)
                inDB(2) = CInt(cds602526)
                inDB(3) = CInt(cds2612997)
                inDB(4) = CInt(cds2612997)
                inDB(5) = CInt(cds602578)
                inDB(6) = CInt(cds1768091)
                inDB(7) = CInt(cds602526)
                inDB(8) = CInt(cds602526)
                inDB(9) = CInt(cds374552)
                inDB(10) = CInt(cds602598)
                inDB(11) = CInt(cds11075)
                inDB(12) = CInt(cds11075)
                inDB(13) = CInt(cds11075)
                inDB(14) = CInt(cds11081)
                inDB(15) = CInt(cds11081)
                inDB(16) = CInt(cds602598)
                inDB(17) = CInt(cds602598)
                inDB(18) = CInt(cds602598)
                inDB(19) = CInt(cds374552)
                inDB(20) = CInt(cds602598)
                inDB(21) = CInt(cds1768101)
                inDB(22) = CInt(cds93572)
                inDB(23) = CInt(cds93572)
                inDB(24) = CInt(cds374552)
                inDB(25) = CInt(cds1768101)
                inDB(26) = CInt(cds374552)
                inDB(27) = CInt(cds374552)
                inDB(28) = CInt(cds602526)
                inDB(29) = CInt(cds602578)
                inDB(30) = CInt(cds374552)
                inDB(31) = CInt(cds602526)
                inDB(32) = CInt(cds602526)
                inDB(33) = CInt(cds11072)
                inDB(34) = CInt(cds1768106)
                inDB(35) = CInt(cds1768106)
                inDB(36) = CInt(cds1768106)
                inDB(37) = CInt(cds1768118)
                inDB(38) = CInt(cds1768118)

                ' Renames each clipboard column whose header cell, in row 0, matches a known name.
                ' Columns that match nothing keep their original names and are never read later,
                ' because only stringDB names are looked up.
                For cnt = 0 To tblTempPaste.Columns.Count - 1
                    tsTime = Now() - dtpStart
                    CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = cds182526 & tsTime.Duration.ToString & cds89200
                    ' DoEvents lets the UI repaint between columns, since this runs on the UI
                    ' thread.
                    System.Windows.Forms.Application.DoEvents()
                    X = cds152975 & UCase(Replace(Replace(tblTempPaste.Rows(0)(cnt).ToString.ToUpper.TrimEnd(), cds175607, ""), cds152975, "")) & cds152975
                    ' X takes the normalized header from CO_FixColumnName; the matching below uses
                    ' only that value.
                    X = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(tblTempPaste.Rows(0)(cnt).ToString)

                    ' A match means X occurs inside the candidate string and is longer than 5
                    ' characters, so a header that normalizes to, say, 4 characters is never
                    ' renamed. The first branch that matches wins. If two headers map to the same
                    ' name, the second rename throws DuplicateNameException, which the Catch
                    ' reports.
                    If cds152740.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds105
                    ElseIf cds152759.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds145
                    ElseIf cds152812.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds146
                    ElseIf cds152855.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds147
                    ElseIf cds152910.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds148
                    ElseIf cds152930.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds149
                    ElseIf cds153009.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds150
                    ElseIf cds153054.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds151
                    ElseIf cds2613328.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = "Asset_Capitalization_Date"
                    ElseIf cds2613371.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds152
                    ElseIf cds2613422.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds153
                    ElseIf cds2613457.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds154
                    ElseIf cds2613480.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds155
                    ElseIf cds2613507.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds156
                    ElseIf cds2613554.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds157
                    ElseIf cds2613593.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds158
                    ElseIf cds2613656.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds159
                    ElseIf cds2613735.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds160
                    ElseIf cds2613796.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds161
                    ElseIf cds2613857.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds162
                    ElseIf cds2613928.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds163
                    ElseIf cds2613959.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds164
                    ElseIf cds367335.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds165
                    ElseIf cds2614016.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds224
                    ElseIf cds2614067.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds225
                    ElseIf cds2614147.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds226
                    ElseIf cds2614170.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds227
                    ElseIf cds2614193.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds228
                    ElseIf cds2614220.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds229
                    ElseIf cds2614261.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds230
                    ElseIf cds2614286.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds231
                    ElseIf cds2614315.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds232
                    ElseIf cds2614326.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds233
                    ElseIf cds2614379.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds234
                    ElseIf cds1089303.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds70
                    ElseIf cds2614414.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds74
                    ElseIf cds2614439.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds75
                    ElseIf cds2614464.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds166
                    ElseIf cds2614489.Contains(X) And X.Length > 5 Then
                        tblTempPaste.Columns(cnt).ColumnName = cds167
                    End If
                Next

                ' The asset id column is the only one required. Without it the paste stops with a
                ' message before any SQL is built.
                If tblTempPaste.Columns.IndexOf(cds105) = -1 Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(cds152857, cds152996, 0, 0, "", clrMessage, cds16354)
                    Exit Sub
                End If
                ' Adds every expected column the clipboard lacked. New cells are DBNull, and
                ' ToString turns that into "", so those columns go out as empty or default values.
                For cnt = 0 To stringDB.Length - 1
                    If tblTempPaste.Columns.IndexOf(stringDB(cnt)) = -1 Then
                        Dim dcSt = tblTempPaste.Columns.Add(stringDB(cnt))
                    End If
                Next

                ' Elapsed times in the progress text are measured from here.
                dtpStart = Now()
                CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = ""
                ' The progress thread starts only in the web client, when the table has more than
                ' 5 rows including the header row, and when the config check returns cds88872. STA
                ' is set because that thread shows UI. As a foreground thread it keeps running
                ' until it ends or is aborted below.
                If CO_advTitaniumGP_TitaniumGP.CO_InWebClient And tblTempPaste.Rows.Count > 5 And CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("FA_Asset_Info", CO_advTitaniumGP_TitaniumGP.CO_sWNFAGeneral, Dynamics.Globals.UserId.Value.ToString.Trim, "", False, False) = cds88872 Then
                    thrProgress = New System.Threading.Thread(AddressOf CO_ShowProgress)
                    thrProgress.SetApartmentState(System.Threading.ApartmentState.STA)
                    thrProgress.IsBackground = False
                    thrProgress.Start()
                End If

                ' sValues starts with fixed opening text; each data row then appends its own
                ' column list and value list.
                sValues = cds153015
                sValues += cds153162
                sValues += cds153329

                ' sHeader becomes the pre-check query; each row adds its asset id to it.
                sHeader = cds153345 + cds153439 + cds574

                ' Starts at 1 because row 0 holds the header cells, not data.
                For row = 1 To tblTempPaste.Rows.Count - 1
                    tsTime = Now() - dtpStart
                    ' Progress text shows the current row, the total row count (which includes the
                    ' header row) and the elapsed time.
                    CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = row.ToString & cds88929 & tblTempPaste.Rows.Count.ToString & cds79168 _
                        & tsTime.Duration.ToString & cds89200
                    System.Windows.Forms.Application.DoEvents()

                    ' Every row repeats the full 39-name column list, each name followed by the
                    ' cds153151 separator.
                    sValues += cds153595
                    For cnt = 0 To stringDB.Length - 1
                        sValues += stringDB(cnt).ToString.Trim & cds153151
                    Next
                    ' Cuts CO_tgpCRLF34 characters off the end of the text before closing the
                    ' column list. The value list is trimmed the same way at the end of each row.
                    sValues = Mid(sValues, 1, Len(sValues) - CO_tgpCRLF34) & cds179577
                    For cnt = 0 To stringDB.Length - 1
                        ' Adds this row's asset id to the pre-check query, prepared with the asset
                        ' id size in inDB(0) and wrapped between cds18300 and cds90571.
                        If stringDB(cnt) = cds105 Then sHeader = sHeader & cds18300 & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(tblTempPaste.Rows(row)(stringDB(cnt)).ToString.Trim, inDB(0), "") & cds90571

                        ' The choice cleanup runs before the formatting step of the same index, so
                        ' the formatted text uses the normalized code. Input is upper-cased,
                        ' cds152975 is stripped and the result is trimmed. Each accepted spelling
                        ' maps to one canonical code, and anything unknown becomes "".
                        If stringDB(cnt) = cds154 Then
                            sChoice1 = tblTempPaste.Rows(row)(stringDB(cnt)).ToString.ToUpper.Replace(cds152975, "").Trim
                            If sChoice1 = cds483514 OrElse sChoice1 = cds131 OrElse sChoice1 = cds11072 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11072
                            ElseIf sChoice1 = cds400312 OrElse sChoice1 = cds697153 OrElse sChoice1 = cds11075 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11075
                            ElseIf sChoice1 = cds2617308 OrElse sChoice1 = cds2617321 OrElse sChoice1 = cds11078 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11078
                            Else
                                tblTempPaste.Rows(row)(stringDB(cnt)) = ""
                            End If
                        End If

                        ' Works the same way as the first choice column, but with four accepted
                        ' groups. Both this column and the first are amount-formatted, so the
                        ' canonical code passes through CO_PrepAmount.
                        If stringDB(cnt) = cds155 Then
                            sChoice2 = tblTempPaste.Rows(row)(stringDB(cnt)).ToString.ToUpper.Replace(cds152975, "").Trim
                            If sChoice2 = cds327717 OrElse sChoice2 = cds434116 OrElse sChoice2 = cds11072 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11072
                            ElseIf sChoice2 = cds2617324 OrElse sChoice2 = cds129 OrElse sChoice2 = cds11075 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11075
                            ElseIf sChoice2 = cds2617339 OrElse sChoice2 = cds119811 OrElse sChoice2 = cds2617362 OrElse sChoice2 = cds11078 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11078
                            ElseIf sChoice2 = cds730466 OrElse sChoice2 = cds483566 OrElse sChoice2 = cds11081 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11081
                            Else
                                tblTempPaste.Rows(row)(stringDB(cnt)) = ""
                            End If
                        End If

                        ' Third choice column, with nine accepted groups. One spelling constant
                        ' appears in more than one group across these blocks, so each column keeps
                        ' its own mapping.
                        If stringDB(cnt) = cds156 Then
                            sChoice3 = tblTempPaste.Rows(row)(stringDB(cnt)).ToString.ToUpper.Replace(cds152975, "").Trim
                            If sChoice3 = cds1184017 OrElse sChoice3 = cds119811 OrElse sChoice3 = cds11072 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11072
                            ElseIf sChoice3 = cds2617367 OrElse sChoice3 = cds2617396 OrElse sChoice3 = cds11075 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11075
                            ElseIf sChoice3 = cds2617401 OrElse sChoice3 = cds483566 OrElse sChoice3 = cds11078 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11078
                            ElseIf sChoice3 = cds2617410 OrElse sChoice3 = cds2617431 OrElse sChoice3 = cds11081 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11081
                            ElseIf sChoice3 = cds2617436 OrElse sChoice3 = cds2617469 OrElse sChoice3 = cds11084 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds11084
                            ElseIf sChoice3 = cds2617474 OrElse sChoice3 = cds2617495 OrElse sChoice3 = cds121153 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds121153
                            ElseIf sChoice3 = cds2617500 OrElse sChoice3 = cds2617519 OrElse sChoice3 = cds374529 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds374529
                            ElseIf sChoice3 = cds2617524 OrElse sChoice3 = cds2617565 OrElse sChoice3 = cds374552 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds374552
                            ElseIf sChoice3 = cds2617574 OrElse sChoice3 = cds434116 OrElse sChoice3 = cds374581 Then
                                tblTempPaste.Rows(row)(stringDB(cnt)) = cds374581
                            Else
                                tblTempPaste.Rows(row)(stringDB(cnt)) = ""
                            End If
                        End If

                        ' Amount cells are handled by CO_PrepAmount, which receives cds60020 and
                        ' cds36962 along with the trimmed text.
                        If formatText(cnt) = cds131 Then
                            sValues = sValues + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(tblTempPaste.Rows(row)(stringDB(cnt)).ToString.Trim, cds60020, cds36962) + cds153151
                        ElseIf formatText(cnt) = cds129 Then
                            ' An empty date cell becomes cds60020. Otherwise the value from
                            ' CO_PrepDate is wrapped between cds30674 and cds30695.
                            sValues += If(tblTempPaste.Rows(row)(stringDB(cnt)).ToString.Trim = "", cds60020, cds30674 & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(tblTempPaste.Rows(row)(stringDB(cnt)).ToString.Trim, cds53455) & cds30695) & cds153151
                        ElseIf formatText(cnt) = cds140 Then
                            ' String cells are prepared with this column's size from inDB, with
                            ' cds60020 passed for the empty case.
                            sValues += CO_advTitaniumGP_tgpFunctions.CO_PrepString(tblTempPaste.Rows(row)(stringDB(cnt)).ToString.Trim, inDB(cnt), cds60020) & cds153151
                        Else
                            ' Every shown formatText entry is one of the three codes tested above,
                            ' so this quoted fallback runs only if the array gains another code.
                            sValues += If(tblTempPaste.Rows(row)(stringDB(cnt)).ToString.Trim = "", cds60020, cds18300 & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(tblTempPaste.Rows(row)(stringDB(cnt)).ToString.Trim, inDB(cnt), "") & cds18300) & cds153151
                        End If
                    Next
                    ' Drops the trailing separator from the row's value list and closes the row
                    ' with cds153775.
                    sValues = Mid(sValues, 1, Len(sValues) - CO_tgpCRLF34) & cds153775
                Next

                ' Fixed closing text goes after the last row. With no data rows, sValues holds
                ' only the opening and closing pieces.
                sValues += cds153789
                sValues += cds153823
                sValues += cds153862

                ' Tests the last 4 characters of the trimmed text and removes 2 characters when
                ' they match, so the asset id list does not end with a dangling separator.
                If Right(sHeader.Trim, 4) = cds51102 Then
                    sHeader = sHeader.Substring(0, sHeader.Length - 2)
                End If

                sHeader += cds89200
                ' Called again because the connection is about to be used for the first command.
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)

                ' The timeout comes from the shared setting and applies to every command run
                ' through ssCmd.
                ssCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn : ssCmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout : ssCmd.CommandType = CommandType.Text
                ssCmd.CommandText = sHeader

                ' The reader must be closed before the same connection runs another command, so no
                ' command is sent until it is closed.
                fadoFxRs = ssCmd.ExecuteReader

                s = cds154351
                iRecords = 0
                ' Counts every returned row but lists only the first ten. When the count reaches
                ' exactly 10, cds84 is appended once. For example, 25 rows give 10 listed rows,
                ' one cds84 and a total of 25 in the prompt.
                Do While fadoFxRs.Read
                    If iRecords < 10 Then
                        s = s & fadoFxRs(0).ToString & cds66717 & fadoFxRs(1).ToString & cds104571
                    End If
                    If iRecords = 10 Then
                        s += cds84
                    End If
                    iRecords = iRecords + 1
                Loop
                fadoFxRs.Close()

                If iRecords > 0 Then
                    ' No is the default button, so pressing Enter cancels. Exit Sub still runs the
                    ' Finally block, which stops the progress thread.
                    If MessageBox.Show(cds79186 & iRecords.ToString & cds79176 & s & cds154613, cds154641, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                        Exit Sub
                    End If
                End If

                ' Progress text changes before the setup commands run.
                CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = cds154709

                ' The same cds154721 command runs both before and after the batch, with cds154747
                ' run between it and the batch.
                ssCmd.CommandText = cds154721
                ssCmd.ExecuteNonQuery()
                ssCmd.CommandText = cds154747
                ssCmd.ExecuteNonQuery()

                ' The command object is reused. It stays a text command and it now
                ' carries the built sValues text.
                ssCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn : ssCmd.CommandType = CommandType.Text

                ' Because the column list is repeated per row, sValues is as long as the pasted
                ' row count makes it. CommandTimeout is set again just before this run.
                ssCmd.CommandText = sValues

                ' Added once, on a command that has carried no parameters until now. Up to 500
                ' characters can come back through this output parameter.
                Dim param As SqlClient.SqlParameter = ssCmd.Parameters.Add(cds154775, SqlDbType.VarChar, 500)
                ssCmd.Parameters(cds154775).Direction = ParameterDirection.Output
                ssCmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout : ssCmd.ExecuteNonQuery()

                ' Read after ExecuteNonQuery, once the value has been returned. If nothing was
                ' set, DBNull.ToString gives "", and the success message is empty.
                sResponse = ssCmd.Parameters(cds154775).Value.ToString
                ssCmd.CommandText = cds154721
                ssCmd.ExecuteNonQuery()

                ' In the web client the final text gets one second to display before the progress
                ' thread is aborted.
                If CO_advTitaniumGP_TitaniumGP.CO_InWebClient Then
                    CO_advTitaniumGP_TitaniumGP.CO_tgpPasteRecords = cds155047
                    System.Threading.Thread.Sleep(1000)
                    If thrProgress Is Nothing = False Then
                        thrProgress.Abort()
                    End If
                End If

                ' The returned text, trimmed, is the success message, shown in green.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(sResponse.Trim, cds155182, 0, 0, "", Color.LimeGreen, cds16354)

            Catch exp
                ' Any exception from the steps above is shown in red with its own message. This
                ' routine does no rollback, so commands already executed stay applied.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(exp.Message, cds155385, 0, 0, "", Color.Red, cds16354)
            Finally
                ' Runs on every exit from the Try, whether by success, Exit Sub or error. IsAlive
                ' is False for the thread that was created but never started, so only a started
                ' progress thread is aborted.
                If thrProgress IsNot Nothing AndAlso thrProgress.IsAlive Then thrProgress.Abort()
            End Try
        End If
    End Sub

End Class
End Namespace
