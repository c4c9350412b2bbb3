Namespace App
    Partial Friend Class ClickHandlers

#Region "[EVENTS]"

        Public Shared Sub PasteAssetBook(sender As Object, e As EventArgs)

            Dim sqlcmd As New SqlClient.SqlCommand
            Dim strSqlCommand As String
            Dim sqldt As New DataTable

            DictionaryAddIn.Importing = False

            If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
                Exit Sub
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(sqldt) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3681532), StringTable.ReadString(3681774), 0, 4, 16) = 6 Then
                    ClipboardReporter.ShowClipboardReport()
                End If
                Exit Sub
            ElseIf DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            ElseIf DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            DictionaryAddIn.EnsureConnected(False)

            If DictionaryAddIn.BookMaintenanceWindow.IsChanged Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3681827), StringTable.ReadString(3681892), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            Try
                Dim strField(29) As String
                Dim strTAble(29) As String
                Dim itFieldordinal(29) As Integer

                strField(0) = StringTable.ReadString(788118)
                strField(1) = StringTable.ReadString(3651198)
                strField(2) = StringTable.ReadString(3681925)
                strField(3) = StringTable.ReadString(3681938)
                strField(4) = StringTable.ReadString(3651685)
                strField(5) = StringTable.ReadString(3681963)
                strField(6) = StringTable.ReadString(3681984)
                strField(7) = StringTable.ReadString(3682003)
                strField(8) = StringTable.ReadString(3682028)
                strField(9) = StringTable.ReadString(3682049)

                strField(10) = StringTable.ReadString(3682070)
                strField(11) = StringTable.ReadString(3682107)
                strField(12) = StringTable.ReadString(3682134)
                strField(13) = StringTable.ReadString(3682155)
                strField(14) = StringTable.ReadString(3682190)
                strField(15) = StringTable.ReadString(3682223)
                strField(16) = StringTable.ReadString(3682256)
                strField(17) = StringTable.ReadString(3682293)
                strField(18) = StringTable.ReadString(3682338)
                strField(19) = StringTable.ReadString(3682365)

                strField(20) = StringTable.ReadString(3682398)
                strField(21) = StringTable.ReadString(3682419)
                strField(22) = StringTable.ReadString(3682442)
                strField(23) = StringTable.ReadString(787986)
                strField(24) = StringTable.ReadString(1093407)
                strField(25) = StringTable.ReadString(888720)
                strField(26) = StringTable.ReadString(888739)
                strField(27) = StringTable.ReadString(888758)
                strField(28) = StringTable.ReadString(888777)
                strField(29) = StringTable.ReadString(888796)

                strTAble(0) = StringTable.ReadString(95057)
                strTAble(1) = StringTable.ReadString(107892)
                strTAble(2) = StringTable.ReadString(95057)
                strTAble(3) = StringTable.ReadString(107705)
                strTAble(4) = StringTable.ReadString(107705)
                strTAble(5) = StringTable.ReadString(107705)
                strTAble(6) = StringTable.ReadString(107892)
                strTAble(7) = StringTable.ReadString(107892)
                strTAble(8) = StringTable.ReadString(107892)
                strTAble(9) = StringTable.ReadString(107892)

                strTAble(10) = StringTable.ReadString(107892)
                strTAble(11) = StringTable.ReadString(107892)
                strTAble(12) = StringTable.ReadString(107892)
                strTAble(13) = StringTable.ReadString(107892)
                strTAble(14) = StringTable.ReadString(107892)
                strTAble(15) = StringTable.ReadString(107892)
                strTAble(16) = StringTable.ReadString(107892)
                strTAble(17) = StringTable.ReadString(107892)
                strTAble(18) = StringTable.ReadString(107892)
                strTAble(19) = StringTable.ReadString(107892)

                strTAble(20) = StringTable.ReadString(107892)
                strTAble(21) = StringTable.ReadString(107892)
                strTAble(22) = StringTable.ReadString(107892)
                strTAble(23) = StringTable.ReadString(95057)
                strTAble(24) = StringTable.ReadString(107892)
                strTAble(25) = StringTable.ReadString(95057)
                strTAble(26) = StringTable.ReadString(95057)
                strTAble(27) = StringTable.ReadString(95057)
                strTAble(28) = StringTable.ReadString(95057)
                strTAble(29) = StringTable.ReadString(95057)


                itFieldordinal(0) = CInt(StringTable.ReadString(1329156))
                itFieldordinal(1) = CInt(StringTable.ReadString(13384))
                itFieldordinal(2) = CInt(StringTable.ReadString(1329156))
                itFieldordinal(3) = CInt(StringTable.ReadString(1100653))
                itFieldordinal(4) = CInt(StringTable.ReadString(1100653))
                itFieldordinal(5) = CInt(StringTable.ReadString(1100653))
                itFieldordinal(6) = CInt(StringTable.ReadString(1329233))
                itFieldordinal(7) = CInt(StringTable.ReadString(1329233))
                itFieldordinal(8) = CInt(StringTable.ReadString(1329233))
                itFieldordinal(9) = CInt(StringTable.ReadString(1329233))

                itFieldordinal(10) = CInt(StringTable.ReadString(13384))
                itFieldordinal(11) = CInt(StringTable.ReadString(13384))
                itFieldordinal(12) = CInt(StringTable.ReadString(13384))
                itFieldordinal(13) = CInt(StringTable.ReadString(13384))
                itFieldordinal(14) = CInt(StringTable.ReadString(13384))
                itFieldordinal(15) = CInt(StringTable.ReadString(13384))
                itFieldordinal(16) = CInt(StringTable.ReadString(1329233))
                itFieldordinal(17) = CInt(StringTable.ReadString(1329233))
                itFieldordinal(18) = CInt(StringTable.ReadString(13384))
                itFieldordinal(19) = CInt(StringTable.ReadString(1329233))

                itFieldordinal(20) = CInt(StringTable.ReadString(13384))
                itFieldordinal(21) = CInt(StringTable.ReadString(13381))
                itFieldordinal(22) = CInt(StringTable.ReadString(13381))
                itFieldordinal(23) = CInt(StringTable.ReadString(1329156))
                itFieldordinal(24) = CInt(StringTable.ReadString(13381))
                itFieldordinal(25) = CInt(StringTable.ReadString(2612277))
                itFieldordinal(26) = CInt(StringTable.ReadString(2612277))
                itFieldordinal(27) = CInt(StringTable.ReadString(2612277))
                itFieldordinal(28) = CInt(StringTable.ReadString(2612289))
                itFieldordinal(29) = CInt(StringTable.ReadString(2612289))

                Dim strColumn As String
                Dim intCOuntr As Integer

                For intCOuntr = 0 To sqldt.Columns.Count - 1
                    strColumn = StringTable.ReadString(108849) & UCase(Replace(Replace(sqldt.Rows(0)(intCOuntr).ToString.ToUpper.TrimEnd, StringTable.ReadString(13808), ""), StringTable.ReadString(108849), "")) & StringTable.ReadString(108849)
                    strColumn = LookupHandlers.ExtractAlphanumericToken(sqldt.Rows(0)(intCOuntr).ToString)
                    If StringTable.ReadString(3651847).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(788118)
                    ElseIf StringTable.ReadString(3682461).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3651198)
                    ElseIf StringTable.ReadString(3682492).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3681925)
                    ElseIf StringTable.ReadString(3682509).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3681938)
                    ElseIf StringTable.ReadString(3652990).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3651685)
                    ElseIf StringTable.ReadString(3682550).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3681963)
                    ElseIf StringTable.ReadString(3682587).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3681984)
                    ElseIf StringTable.ReadString(3682610).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682003)
                    ElseIf StringTable.ReadString(3682639).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682028)
                    ElseIf StringTable.ReadString(3682674).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682049)
                    ElseIf StringTable.ReadString(3682709).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682070)
                    ElseIf StringTable.ReadString(3682750).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682107)
                    ElseIf StringTable.ReadString(3682793).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682134)
                    ElseIf StringTable.ReadString(3682818).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682155)
                    ElseIf StringTable.ReadString(3682857).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682190)
                    ElseIf StringTable.ReadString(3682894).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682223)
                    ElseIf StringTable.ReadString(3682931).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682256)
                    ElseIf StringTable.ReadString(3682994).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682293)
                    ElseIf StringTable.ReadString(3683051).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682338)
                    ElseIf StringTable.ReadString(3683112).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682365)
                    ElseIf StringTable.ReadString(3683193).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682398)
                    ElseIf StringTable.ReadString(3683218).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682419)
                    ElseIf StringTable.ReadString(3683255).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(3682442)
                    ElseIf StringTable.ReadString(3683296).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(787986)
                    ElseIf StringTable.ReadString(3683337).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(1093407)
                    ElseIf StringTable.ReadString(3683414).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(3683414).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(3683414).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(3683414).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(3683414).Contains(strColumn) And strColumn.Length > 2 Then
                        sqldt.Columns(intCOuntr).ColumnName = StringTable.ReadString(888796)
                    End If

                Next


                For intCOuntr = 0 To strField.Length - 1
                    If sqldt.Columns.IndexOf(strField(intCOuntr)) = -1 Then
                        sqldt.Columns.Add(strField(intCOuntr))
                    End If
                Next

                If sqldt.Columns.IndexOf(StringTable.ReadString(788118)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3653334), StringTable.ReadString(3653494), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                Else
                    strSqlCommand = StringTable.ReadString(890561)
                    strSqlCommand = strSqlCommand + StringTable.ReadString(3683487)
                    strSqlCommand = strSqlCommand + StringTable.ReadString(3683663)

                    For iRowd As Integer = 1 To sqldt.Rows.Count - 1

                        Dim strcolValue As String
                        strSqlCommand = strSqlCommand + StringTable.ReadString(3685105)
                        For intCOuntr = 0 To strField.Length - 1
                            strSqlCommand = strSqlCommand & strField(intCOuntr).ToString.Trim & StringTable.ReadString(798982)
                        Next
                        strSqlCommand = Mid(strSqlCommand, 1, Len(strSqlCommand) - 2) & StringTable.ReadString(892211)

                        For intCOuntr = 0 To strField.Length - 1

                            If strField(intCOuntr) = StringTable.ReadString(3682070) Then
                                strcolValue = sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(795734), "").Trim
                                Select Case strcolValue
                                    Case StringTable.ReadString(3685170), StringTable.ReadString(3685187), StringTable.ReadString(13381)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(3685192), StringTable.ReadString(3685225), StringTable.ReadString(3685248), StringTable.ReadString(13384)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3685255), StringTable.ReadString(3685278), StringTable.ReadString(3685289), StringTable.ReadString(13387)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(3685296), StringTable.ReadString(3685321), StringTable.ReadString(3685334), StringTable.ReadString(13390)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13390)
                                    Case StringTable.ReadString(3685343), StringTable.ReadString(3685364), StringTable.ReadString(3685377), StringTable.ReadString(13393)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13393)
                                    Case StringTable.ReadString(3685382), StringTable.ReadString(3685401), StringTable.ReadString(3685416), StringTable.ReadString(842347)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(842347)
                                    Case StringTable.ReadString(3685421), StringTable.ReadString(3685440), StringTable.ReadString(3685455), StringTable.ReadString(1100630)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100630)
                                    Case StringTable.ReadString(3685460), StringTable.ReadString(3685477), StringTable.ReadString(3685490), StringTable.ReadString(1100653)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100653)
                                    Case StringTable.ReadString(3685495), StringTable.ReadString(3685512), StringTable.ReadString(3685525), StringTable.ReadString(1100682)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100682)
                                    Case StringTable.ReadString(3685530), StringTable.ReadString(3685561), StringTable.ReadString(3685584), StringTable.ReadString(1100707)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100707)
                                    Case StringTable.ReadString(878344), StringTable.ReadString(107892), StringTable.ReadString(1100736)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100736)
                                    Case StringTable.ReadString(3685593), StringTable.ReadString(3685614), StringTable.ReadString(3685629), StringTable.ReadString(1100758)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100758)
                                    Case StringTable.ReadString(3685634), StringTable.ReadString(3685655), StringTable.ReadString(3685670), StringTable.ReadString(1329137)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1329137)
                                    Case Else
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = ""
                                End Select
                            End If

                            If strField(intCOuntr) = StringTable.ReadString(3682107) Then
                                strcolValue = sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(795734), "").Trim
                                Select Case strcolValue
                                    Case StringTable.ReadString(3685675), StringTable.ReadString(3685724), StringTable.ReadString(3685765), StringTable.ReadString(13381)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(3685774), StringTable.ReadString(3685825), StringTable.ReadString(3685864), StringTable.ReadString(13384)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(3685873), StringTable.ReadString(3685884), StringTable.ReadString(13387)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(3685891), StringTable.ReadString(3685902), StringTable.ReadString(13390)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13390)
                                    Case StringTable.ReadString(3685909), StringTable.ReadString(3685920), StringTable.ReadString(13393)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13393)
                                    Case StringTable.ReadString(3685927), StringTable.ReadString(3685938), StringTable.ReadString(842347)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(842347)
                                    Case StringTable.ReadString(3685945), StringTable.ReadString(3685964), StringTable.ReadString(3685977), StringTable.ReadString(1100630)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100630)
                                    Case StringTable.ReadString(3685984), StringTable.ReadString(3686011), StringTable.ReadString(3656242), StringTable.ReadString(1100653)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100653)
                                    Case StringTable.ReadString(3686030), StringTable.ReadString(3686055), StringTable.ReadString(3686064), StringTable.ReadString(1100682)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100682)
                                    Case StringTable.ReadString(3686069), StringTable.ReadString(3686094), StringTable.ReadString(3686111), StringTable.ReadString(1100707)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100707)
                                    Case StringTable.ReadString(3686116), StringTable.ReadString(3686133), StringTable.ReadString(1100736)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100736)
                                    Case StringTable.ReadString(3686138), StringTable.ReadString(3686161), StringTable.ReadString(1100758)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100758)
                                    Case StringTable.ReadString(3686168), StringTable.ReadString(3686191), StringTable.ReadString(1329137)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1329137)
                                    Case StringTable.ReadString(3686198), StringTable.ReadString(3686229), StringTable.ReadString(3686242), StringTable.ReadString(1329151)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1329151)
                                    Case StringTable.ReadString(3686249), StringTable.ReadString(3686278), StringTable.ReadString(3686291), StringTable.ReadString(3686302), StringTable.ReadString(1329156)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1329156)
                                    Case StringTable.ReadString(3686307), StringTable.ReadString(3686340), StringTable.ReadString(3686353), StringTable.ReadString(1329172)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1329172)
                                    Case Else
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = ""
                                End Select
                            End If

                            If strField(intCOuntr) = StringTable.ReadString(3682134) Then
                                strcolValue = sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(795734), "").Trim
                                Select Case strcolValue
                                    Case StringTable.ReadString(3686358), StringTable.ReadString(3686375), StringTable.ReadString(13381)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1988368), StringTable.ReadString(3686380), StringTable.ReadString(13384)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13384)
                                    Case Else
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = ""
                                End Select
                            End If

                            If strField(intCOuntr) = StringTable.ReadString(3682223) Then
                                strcolValue = sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                                Select Case strcolValue
                                    Case StringTable.ReadString(879178), StringTable.ReadString(3461889), StringTable.ReadString(842010), StringTable.ReadString(842347)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(842347)
                                    Case StringTable.ReadString(3686414), StringTable.ReadString(782691), StringTable.ReadString(1100630)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(1100630)
                                    Case StringTable.ReadString(878344), StringTable.ReadString(107892), StringTable.ReadString(13378)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13378)
                                    Case StringTable.ReadString(3686385), StringTable.ReadString(107705), StringTable.ReadString(13381)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(1556773), StringTable.ReadString(1556786), StringTable.ReadString(95051), StringTable.ReadString(13384)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(1556854), StringTable.ReadString(1556869), StringTable.ReadString(95048), StringTable.ReadString(13387)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(1556876), StringTable.ReadString(1556895), StringTable.ReadString(1556902), StringTable.ReadString(13390)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13390)
                                    Case StringTable.ReadString(3686396), StringTable.ReadString(3686409), StringTable.ReadString(1236031), StringTable.ReadString(13393)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13393)
                                    Case Else
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = ""
                                End Select
                            End If

                            If strField(intCOuntr) = StringTable.ReadString(3682338) Then
                                strcolValue = sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                                Select Case strcolValue
                                    Case StringTable.ReadString(89498), StringTable.ReadString(95054), StringTable.ReadString(13381)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(39355), StringTable.ReadString(5582), StringTable.ReadString(13384)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13384)
                                    Case Else
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = ""
                                End Select
                            End If

                            If strField(intCOuntr) = StringTable.ReadString(3682398) Then
                                strcolValue = sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                                Select Case strcolValue
                                    Case StringTable.ReadString(89498), StringTable.ReadString(95054), StringTable.ReadString(13381)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(39355), StringTable.ReadString(5582), StringTable.ReadString(13384)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13384)
                                    Case Else
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = ""
                                End Select
                            End If

                            If strField(intCOuntr) = StringTable.ReadString(3682419) Then
                                strcolValue = sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                                Select Case strcolValue
                                    Case StringTable.ReadString(89498), StringTable.ReadString(95054), StringTable.ReadString(13378)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13378)
                                    Case StringTable.ReadString(39355), StringTable.ReadString(5582), StringTable.ReadString(13381)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13381)
                                    Case Else
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = ""
                                End Select
                            End If

                            If strField(intCOuntr) = StringTable.ReadString(3682442) Then
                                strcolValue = sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                                Select Case strcolValue
                                    Case StringTable.ReadString(89498), StringTable.ReadString(95054), StringTable.ReadString(13378)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13378)
                                    Case StringTable.ReadString(39355), StringTable.ReadString(5582), StringTable.ReadString(13381)
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = StringTable.ReadString(13381)
                                    Case Else
                                        sqldt.Rows(iRowd)(strField(intCOuntr)) = ""
                                End Select
                            End If

                            If strTAble(intCOuntr) = StringTable.ReadString(107892) Then
                                strSqlCommand = strSqlCommand + LookupHandlers.FormatAmount2(sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                            ElseIf strTAble(intCOuntr) = StringTable.ReadString(107705) Then
                                strSqlCommand = strSqlCommand & StringTable.ReadString(892234) & LookupHandlers.FormatDate(sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(3686423)
                            ElseIf strTAble(intCOuntr) = StringTable.ReadString(95057) Then
                                strSqlCommand = strSqlCommand & LookupHandlers.FormatQuotedSegment(sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.Trim, itFieldordinal(intCOuntr), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                            Else
                                strSqlCommand = strSqlCommand & If(sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(sqldt.Rows(iRowd)(strField(intCOuntr)).ToString.Trim, itFieldordinal(intCOuntr), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                            End If
                        Next
                        strSqlCommand = Mid(strSqlCommand, 1, Len(strSqlCommand) - 2) & StringTable.ReadString(794957)

                    Next
                    strSqlCommand = strSqlCommand & StringTable.ReadString(3686432).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)

                    strSqlCommand = strSqlCommand + StringTable.ReadString(3710652)

                    strSqlCommand = strSqlCommand + StringTable.ReadString(910160)

                    sqlcmd.Connection = DictionaryAddIn.Connection
                    sqlcmd.CommandText = StringTable.ReadString(910211)
                    sqlcmd.ExecuteNonQuery()
                    sqlcmd.CommandText = StringTable.ReadString(910425)
                    sqlcmd.ExecuteNonQuery()

                    sqlcmd.Connection = DictionaryAddIn.Connection
                    sqlcmd.CommandType = CommandType.Text
                    sqlcmd.CommandText = strSqlCommand

                    Dim prm As System.Data.SqlClient.SqlParameter
                    prm = sqlcmd.Parameters.Add(StringTable.ReadString(912677), System.Data.SqlDbType.VarChar, 4000)
                    sqlcmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                    sqlcmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    DictionaryAddIn.BypassTriggers = True
                    Dim strResultV As String
                    Try
                        sqlcmd.ExecuteNonQuery()
                        strResultV = sqlcmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                    Finally
                        DictionaryAddIn.BypassTriggers = False
                        sqlcmd.CommandText = StringTable.ReadString(910211)
                        sqlcmd.ExecuteNonQuery()
                    End Try

                    DictionaryAddIn.ShowMessage(strResultV.Trim, StringTable.ReadString(3681411), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

                End If

            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3681470), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            End Try

        End Sub

#End Region

    End Class
End Namespace
