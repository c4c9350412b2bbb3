Imports System.Data.SqlClient

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub PastePurchaseInvoice(sender As Object, e As EventArgs)
            Dim cmd As New SqlCommand
            Dim sql As String = ""
            Dim table As New DataTable

            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            ElseIf Not LookupHandlers.PasteClipboardIntoTable(table) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1020759), StringTable.ReadString(1021013), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyExtendedReport()
                End If
            ElseIf DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            ElseIf DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Else
                Dim receiptNumber As String = DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString
                Dim token, result As String
                Dim columnNames(), columnTypes() As String
                Dim columnSizes() As Integer
                Dim fieldList As String

                If DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString.Trim = "" Or DictionaryAddIn.PaPopInvoiceEntryWindow.BatchNumber.Value.ToString.Trim = "" Or DictionaryAddIn.PaPopInvoiceEntryWindow.ReceiptDate.Value.ToString.Trim = "" Or DictionaryAddIn.PaPopInvoiceEntryWindow.VendorName.Value.ToString.Trim = "" Or DictionaryAddIn.PaPopInvoiceEntryWindow.VendorId.Value.ToString.Trim = "" Or DictionaryAddIn.PaPopInvoiceEntryWindow.VendorDocumentNumber.Value.ToString.Trim = "" Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1021070), StringTable.ReadString(1021380), 0, 0, "", Color.Gold, StringTable.ReadString(12546))
                Else
                    ReDim columnNames(32)
                    ReDim columnTypes(32)
                    ReDim columnSizes(32)

                    columnNames(0) = StringTable.ReadString(787595)
                    columnNames(1) = StringTable.ReadString(1021433)
                    columnNames(2) = StringTable.ReadString(1021462)
                    columnNames(3) = StringTable.ReadString(787578)
                    columnNames(4) = StringTable.ReadString(915999)
                    columnNames(5) = StringTable.ReadString(1021487)
                    columnNames(6) = StringTable.ReadString(787124)
                    columnNames(7) = StringTable.ReadString(787192)
                    columnNames(8) = StringTable.ReadString(787612)
                    columnNames(9) = StringTable.ReadString(787712)
                    columnNames(10) = StringTable.ReadString(915798)
                    columnNames(11) = StringTable.ReadString(1021522)
                    columnNames(12) = StringTable.ReadString(915880)
                    columnNames(13) = StringTable.ReadString(915889)
                    columnNames(14) = StringTable.ReadString(915906)
                    columnNames(15) = StringTable.ReadString(915923)
                    columnNames(16) = StringTable.ReadString(916016)
                    columnNames(17) = StringTable.ReadString(916033)
                    columnNames(18) = StringTable.ReadString(916082)
                    columnNames(19) = StringTable.ReadString(916131)
                    columnNames(20) = StringTable.ReadString(916180)
                    columnNames(21) = StringTable.ReadString(916354)
                    columnNames(22) = StringTable.ReadString(916236)
                    columnNames(23) = StringTable.ReadString(1021553)
                    columnNames(24) = StringTable.ReadString(787761)
                    columnNames(25) = StringTable.ReadString(1021576)
                    columnNames(26) = StringTable.ReadString(916276)
                    columnNames(27) = StringTable.ReadString(916291)
                    columnNames(28) = StringTable.ReadString(888720)
                    columnNames(29) = StringTable.ReadString(888739)
                    columnNames(30) = StringTable.ReadString(888758)
                    columnNames(31) = StringTable.ReadString(888777)
                    columnNames(32) = StringTable.ReadString(888796)

                    columnTypes(0) = StringTable.ReadString(95057)
                    columnTypes(1) = StringTable.ReadString(95057)
                    columnTypes(2) = StringTable.ReadString(107892)
                    columnTypes(3) = StringTable.ReadString(95057)
                    columnTypes(4) = StringTable.ReadString(107892)
                    columnTypes(5) = StringTable.ReadString(107892)
                    columnTypes(6) = StringTable.ReadString(95057)
                    columnTypes(7) = StringTable.ReadString(95057)
                    columnTypes(8) = StringTable.ReadString(107892)
                    columnTypes(9) = StringTable.ReadString(95057)
                    columnTypes(10) = StringTable.ReadString(95057)
                    columnTypes(11) = StringTable.ReadString(95057)
                    columnTypes(12) = StringTable.ReadString(95057)
                    columnTypes(13) = StringTable.ReadString(107892)
                    columnTypes(14) = StringTable.ReadString(107892)
                    columnTypes(15) = StringTable.ReadString(107892)
                    columnTypes(16) = StringTable.ReadString(107892)
                    columnTypes(17) = StringTable.ReadString(107892)
                    columnTypes(18) = StringTable.ReadString(95057)
                    columnTypes(19) = StringTable.ReadString(95057)
                    columnTypes(20) = StringTable.ReadString(107892)
                    columnTypes(21) = StringTable.ReadString(107892)
                    columnTypes(22) = StringTable.ReadString(107892)
                    columnTypes(23) = StringTable.ReadString(107892)
                    columnTypes(24) = StringTable.ReadString(95057)
                    columnTypes(25) = StringTable.ReadString(107892)
                    columnTypes(26) = StringTable.ReadString(95057)
                    columnTypes(27) = StringTable.ReadString(95057)
                    columnTypes(28) = StringTable.ReadString(95057)
                    columnTypes(29) = StringTable.ReadString(95057)
                    columnTypes(30) = StringTable.ReadString(95057)
                    columnTypes(31) = StringTable.ReadString(95057)
                    columnTypes(32) = StringTable.ReadString(95057)

                    columnSizes(0) = 17
                    columnSizes(1) = 17
                    columnSizes(2) = 4
                    columnSizes(3) = 17
                    columnSizes(4) = 21
                    columnSizes(5) = 2
                    columnSizes(6) = 30
                    columnSizes(7) = 15
                    columnSizes(8) = 4
                    columnSizes(9) = 30
                    columnSizes(10) = 100
                    columnSizes(11) = 75
                    columnSizes(12) = 8
                    columnSizes(13) = 21
                    columnSizes(14) = 21
                    columnSizes(15) = 2
                    columnSizes(16) = 4
                    columnSizes(17) = 2
                    columnSizes(18) = 15
                    columnSizes(19) = 15
                    columnSizes(20) = 21
                    columnSizes(21) = 2
                    columnSizes(22) = 4
                    columnSizes(23) = 2
                    columnSizes(24) = 15
                    columnSizes(25) = 2
                    columnSizes(26) = 15
                    columnSizes(27) = 15
                    columnSizes(28) = 50
                    columnSizes(29) = 50
                    columnSizes(30) = 50
                    columnSizes(31) = 8000
                    columnSizes(32) = 8000

                    For v As Integer = 0 To table.Columns.Count - 1
                        token = CStr(LookupHandlers.ExtractAlphanumericToken(table.Rows(0)(v).ToString))
                        If StringTable.ReadString(1021597).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(787595)
                        ElseIf StringTable.ReadString(1021716).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(1021433)
                        ElseIf StringTable.ReadString(1021803).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(1021462)
                        ElseIf StringTable.ReadString(1021876).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(787578)
                        ElseIf StringTable.ReadString(1021955).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(915999)
                        ElseIf StringTable.ReadString(1022040).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(1021487)
                        ElseIf StringTable.ReadString(1022115).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(787124)
                        ElseIf StringTable.ReadString(918280).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(787192)
                        ElseIf StringTable.ReadString(1022182).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(787612)
                        ElseIf StringTable.ReadString(1022239).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(787712)
                        ElseIf StringTable.ReadString(919067).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(915798)
                        ElseIf StringTable.ReadString(1022296).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(1021522)
                        ElseIf StringTable.ReadString(1022365).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(915880)
                        ElseIf StringTable.ReadString(1022406).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(915889)
                        ElseIf StringTable.ReadString(919664).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(915906)
                        ElseIf StringTable.ReadString(1022427).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(915923)
                        ElseIf StringTable.ReadString(1022500).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916016)
                        ElseIf StringTable.ReadString(920145).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916033)
                        ElseIf StringTable.ReadString(1022589).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916082)
                        ElseIf StringTable.ReadString(1022745).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916131)
                        ElseIf StringTable.ReadString(920617).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916180)
                        ElseIf StringTable.ReadString(921327).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916354)
                        ElseIf StringTable.ReadString(1022901).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916236)
                        ElseIf StringTable.ReadString(1023039).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(1021553)
                        ElseIf StringTable.ReadString(921003).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(787761)
                        ElseIf StringTable.ReadString(1023102).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(1021576)
                        ElseIf StringTable.ReadString(1023151).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916276)
                        ElseIf StringTable.ReadString(921131).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(916291)
                        ElseIf StringTable.ReadString(1023200).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(888720)
                        ElseIf StringTable.ReadString(1023261).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(888739)
                        ElseIf StringTable.ReadString(1023322).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(888758)
                        ElseIf StringTable.ReadString(1023383).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(888777)
                        ElseIf StringTable.ReadString(1023444).Contains(token) And token.Length > 2 Then
                            table.Columns(v).ColumnName = StringTable.ReadString(888796)
                        End If
                    Next

                    If table.Columns.IndexOf(StringTable.ReadString(915999)) = -1 Or table.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or table.Columns.IndexOf(StringTable.ReadString(915889)) = -1 Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(1023505), StringTable.ReadString(1021013), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Else
                        fieldList = ""
                        fieldList = BuildFieldList(table, columnNames)
                        If fieldList = "" OrElse CShort(DictionaryAddIn.PromptLogin(fieldList, StringTable.ReadString(1023725) & DictionaryAddIn.MessageKey51, "", 4, 16, "", Color.Gold, StringTable.ReadString(12546), "", "", "")) = 6 Then
                            For x As Integer = 0 To columnNames.Length - 1
                                If table.Columns.IndexOf(columnNames(x)) = -1 Then
                                    table.Columns.Add(columnNames(x))
                                End If
                            Next

                            Try
                                sql = StringTable.ReadString(890561)
                                sql += StringTable.ReadString(1023738)
                                sql += StringTable.ReadString(1023896)
                                Dim value As String = ""
                                For rowIndex As Integer = 1 To table.Rows.Count - 1
                                    sql += StringTable.ReadString(1025854)
                                    For colIndex As Integer = 0 To columnNames.Length - 1
                                        sql = sql & columnNames(colIndex).ToString.Trim & StringTable.ReadString(798982)
                                    Next
                                    sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(892211)
                                    For colIndex As Integer = 0 To columnNames.Length - 1
                                        If columnNames(colIndex) = StringTable.ReadString(787595) Then
                                            table.Rows(rowIndex)(columnNames(colIndex)) = DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value.ToString.Trim
                                        End If
                                        If columnNames(colIndex) = StringTable.ReadString(787192) Then
                                            table.Rows(rowIndex)(columnNames(colIndex)) = DictionaryAddIn.PaPopInvoiceEntryWindow.VendorId.Value.ToString.Trim
                                        End If
                                        If columnNames(colIndex) = StringTable.ReadString(916016) Then
                                            If table.Rows(rowIndex)(StringTable.ReadString(916016)).ToString.Trim = "" And table.Rows(rowIndex)(StringTable.ReadString(915889)).ToString.Trim = "" Then
                                                table.Rows(rowIndex)(columnNames(colIndex)) = StringTable.ReadString(13381)
                                            End If
                                        End If
                                        If columnTypes(colIndex) = StringTable.ReadString(107892) Then
                                            value = CStr(LookupHandlers.FormatAmount2(table.Rows(rowIndex)(columnNames(colIndex)).ToString.Trim, StringTable.ReadString(13378), 2))
                                        ElseIf columnTypes(colIndex) = StringTable.ReadString(107705) Then
                                            value = If(table.Rows(rowIndex)(columnNames(colIndex)).ToString.Trim = "", StringTable.ReadString(1025913), StringTable.ReadString(928979) & LookupHandlers.FormatDate(table.Rows(rowIndex)(columnNames(colIndex)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273))
                                        Else
                                            value = LookupHandlers.ExtractLeadingSegment(table.Rows(rowIndex)(columnNames(colIndex)).ToString.Trim, columnSizes(colIndex), "")
                                        End If
                                        If columnTypes(colIndex) = StringTable.ReadString(107892) Then
                                            sql = sql & value & StringTable.ReadString(798982)
                                        ElseIf columnTypes(colIndex) = StringTable.ReadString(107705) Then
                                            sql = sql & value & StringTable.ReadString(798982)
                                        Else
                                            sql = sql & StringTable.ReadString(18808) & value.Replace("'", "''") & StringTable.ReadString(827095)
                                        End If
                                    Next
                                    sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
                                Next
                                sql = sql & StringTable.ReadString(1025974).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                                sql += StringTable.ReadString(1052512)
                                sql += StringTable.ReadString(1052672)

                                DictionaryAddIn.EnsureConnected(False)
                                DictionaryAddIn.PaPopInvoiceEntryWindow.SaveButton.RunValidate()

                                cmd.Connection = DictionaryAddIn.Connection
                                cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                                cmd.CommandType = CommandType.Text
                                cmd.CommandText = StringTable.ReadString(910211)
                                cmd.ExecuteNonQuery()
                                cmd.CommandText = StringTable.ReadString(910425)
                                cmd.ExecuteNonQuery()
                                cmd.CommandText = sql
                                cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                                cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                                DictionaryAddIn.BypassTriggers = True
                                Try
                                    cmd.ExecuteNonQuery()
                                    result = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                                Finally
                                    DictionaryAddIn.BypassTriggers = False
                                    cmd.CommandText = StringTable.ReadString(910211)
                                    cmd.ExecuteNonQuery()
                                End Try

                                DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.Value = receiptNumber
                                DictionaryAddIn.PaPopInvoiceEntryWindow.PopReceiptNumber.RunValidate()
                                DictionaryAddIn.ShowMessage(StringTable.ReadString(1052727) & result.Trim, StringTable.ReadString(1052822), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                                Clipboard.Clear()
                            Catch ex As Exception
                                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1052895), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                            End Try
                        End If
                    End If
                End If
            End If
        End Sub

    End Class
End Namespace
