Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub ImportSiteTransfer(ByVal sender As Object, ByVal e As EventArgs)
        Dim command As New SqlClient.SqlCommand
        Dim sql As String
        Dim table As New DataTable
        Dim documentNumber As String
        Dim fromSite As String
        Dim hasHeader As Integer
        Dim toSite As String
        Dim returnValue As String
        Dim headerText As String
        Dim fieldValue As String
        Dim previousVendor As String = ""

        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If
        If Not LookupHandlers.PasteClipboardIntoTable(table) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1059094), StringTable.ReadString(1059334), 0, 4, 16) = 6 Then
                ClipboardReporter.CreateReceiptsDocumentFromExcel()
                Exit Sub
            End If
        Else
            If DictionaryAddIn.HasErrors Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            If DictionaryAddIn.IsProcessing Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            hasHeader = 0
            Dim x As Integer

            ' does header exist
            For x = 0 To table.Columns.Count - 1
                If StringTable.ReadString(913249).Contains(CStr(LookupHandlers.ExtractAlphanumericToken(table.Rows(0)(x).ToString()))) And CStr(LookupHandlers.ExtractAlphanumericToken(table.Rows(0)(x).ToString())).Length > 2 Then
                    hasHeader = 1
                End If
            Next
            If hasHeader = 0 Then
                If DictionaryAddIn.EntryWindow.BatchNumber.Value.Trim() = "" Or DictionaryAddIn.EntryWindow.IvDocumentNumber.Value.Trim() = "" Or DictionaryAddIn.EntryWindow.IvDocumentType.Value.ToString().Trim() = "" Then
                    Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1256814), StringTable.ReadString(1257152), 0, 16, StringTable.ReadString(1154356), Color.Gold, StringTable.ReadString(12546))
                    Exit Sub
                End If
            End If
            Dim columnNames(35) As String
            Dim columnLengths(35) As Integer
            Dim columnTypes(35) As String
            columnNames(0) = StringTable.ReadString(787492)
            columnNames(1) = StringTable.ReadString(1154591)
            columnNames(2) = StringTable.ReadString(922042)
            columnNames(3) = StringTable.ReadString(787819)
            columnNames(4) = StringTable.ReadString(787853)
            columnNames(5) = StringTable.ReadString(787124)
            columnNames(6) = StringTable.ReadString(1053827)
            columnNames(7) = StringTable.ReadString(1060032)
            columnNames(8) = StringTable.ReadString(1060080)
            columnNames(9) = StringTable.ReadString(1154547)
            columnNames(10) = StringTable.ReadString(1060101)
            columnNames(11) = StringTable.ReadString(787909)
            columnNames(12) = StringTable.ReadString(787924)
            columnNames(13) = StringTable.ReadString(1154492)
            columnNames(14) = StringTable.ReadString(916379)
            columnNames(15) = StringTable.ReadString(915847)
            columnNames(16) = StringTable.ReadString(1060134)
            columnNames(17) = StringTable.ReadString(1154403)
            columnNames(18) = StringTable.ReadString(1154420)
            columnNames(19) = StringTable.ReadString(787158)
            columnNames(20) = StringTable.ReadString(1154534)
            columnNames(21) = StringTable.ReadString(1154511)
            columnNames(22) = StringTable.ReadString(1154437)
            columnNames(23) = StringTable.ReadString(916354)
            columnNames(24) = StringTable.ReadString(787175)
            columnNames(25) = StringTable.ReadString(1257241)
            columnNames(26) = StringTable.ReadString(1257264)
            columnNames(27) = StringTable.ReadString(1154373)
            columnNames(28) = StringTable.ReadString(915889)
            columnNames(29) = StringTable.ReadString(1257283)
            columnNames(30) = StringTable.ReadString(888720)
            columnNames(31) = StringTable.ReadString(888739)
            columnNames(32) = StringTable.ReadString(888758)
            columnNames(33) = StringTable.ReadString(888777)
            columnNames(34) = StringTable.ReadString(888796)
            columnNames(35) = StringTable.ReadString(915880)
            columnTypes(0) = StringTable.ReadString(95057)
            columnTypes(1) = StringTable.ReadString(107705)
            columnTypes(2) = StringTable.ReadString(95057)
            columnTypes(3) = StringTable.ReadString(95057)
            columnTypes(4) = StringTable.ReadString(107892)
            columnTypes(5) = StringTable.ReadString(95057)
            columnTypes(6) = StringTable.ReadString(95057)
            columnTypes(7) = StringTable.ReadString(95057)
            columnTypes(8) = StringTable.ReadString(95057)
            columnTypes(9) = StringTable.ReadString(107892)
            columnTypes(10) = StringTable.ReadString(107892)
            columnTypes(11) = StringTable.ReadString(95057)
            columnTypes(12) = StringTable.ReadString(95057)
            columnTypes(13) = StringTable.ReadString(107892)
            columnTypes(14) = StringTable.ReadString(107705)
            columnTypes(15) = StringTable.ReadString(95057)
            columnTypes(16) = StringTable.ReadString(95057)
            columnTypes(17) = StringTable.ReadString(107892)
            columnTypes(18) = StringTable.ReadString(107892)
            columnTypes(19) = StringTable.ReadString(95057)
            columnTypes(20) = StringTable.ReadString(107705)
            columnTypes(21) = StringTable.ReadString(107892)
            columnTypes(22) = StringTable.ReadString(107892)
            columnTypes(23) = StringTable.ReadString(107892)
            columnTypes(24) = StringTable.ReadString(95057)
            columnTypes(25) = StringTable.ReadString(107892)
            columnTypes(26) = StringTable.ReadString(107892)
            columnTypes(27) = StringTable.ReadString(107892)
            columnTypes(28) = StringTable.ReadString(107892)
            columnTypes(29) = StringTable.ReadString(107705)
            columnTypes(30) = StringTable.ReadString(95057)
            columnTypes(31) = StringTable.ReadString(95057)
            columnTypes(32) = StringTable.ReadString(95057)
            columnTypes(33) = StringTable.ReadString(95057)
            columnTypes(34) = StringTable.ReadString(95057)
            columnTypes(35) = StringTable.ReadString(95057)
            columnLengths(0) = 15
            columnLengths(1) = 16
            columnLengths(2) = 8000
            columnLengths(3) = 17
            columnLengths(4) = 21
            columnLengths(5) = 30
            columnLengths(6) = 15
            columnLengths(7) = 10
            columnLengths(8) = 10
            columnLengths(9) = 4
            columnLengths(10) = 4
            columnLengths(11) = 15
            columnLengths(12) = 15
            columnLengths(13) = 1
            columnLengths(14) = 16
            columnLengths(15) = 75
            columnLengths(16) = 75
            columnLengths(17) = 4
            columnLengths(18) = 4
            columnLengths(19) = 20
            columnLengths(20) = 16
            columnLengths(21) = 1
            columnLengths(22) = 1
            columnLengths(23) = 2
            columnLengths(24) = 20
            columnLengths(25) = 2
            columnLengths(26) = 2
            columnLengths(27) = 21
            columnLengths(28) = 21
            columnLengths(29) = 16
            columnLengths(30) = 50
            columnLengths(31) = 50
            columnLengths(32) = 50
            columnLengths(33) = 8000
            columnLengths(34) = 8000
            columnLengths(35) = 8
            Try
                For x = 0 To table.Columns.Count - 1
                    headerText = CStr(LookupHandlers.ExtractAlphanumericToken(table.Rows(0)(x).ToString()))
                    If StringTable.ReadString(913249).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(787492)
                    ElseIf StringTable.ReadString(1154850).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154591)
                    ElseIf StringTable.ReadString(1257300).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(922042)
                    ElseIf StringTable.ReadString(1257361).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(787819)
                    ElseIf StringTable.ReadString(1155003).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(787853)
                    ElseIf StringTable.ReadString(1060179).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(1060248).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1053827)
                    ElseIf StringTable.ReadString(1257503).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154547)
                    ElseIf StringTable.ReadString(1156608).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1060101)
                    ElseIf StringTable.ReadString(1257592).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(915880)
                    ElseIf StringTable.ReadString(1257643).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(787909)
                    ElseIf StringTable.ReadString(1156458).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154492)
                    ElseIf StringTable.ReadString(1156828).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(916379)
                    ElseIf StringTable.ReadString(1061084).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(915847)
                    ElseIf StringTable.ReadString(1061226).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1060134)
                    ElseIf StringTable.ReadString(1155325).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154403)
                    ElseIf StringTable.ReadString(1155596).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154420)
                    ElseIf StringTable.ReadString(1257670).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(787158)
                    ElseIf StringTable.ReadString(1156881).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154534)
                    ElseIf StringTable.ReadString(1257719).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154511)
                    ElseIf StringTable.ReadString(1257836).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154437)
                    ElseIf StringTable.ReadString(921327).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(1061364).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(787175)
                    ElseIf StringTable.ReadString(1257907).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154460)
                    ElseIf StringTable.ReadString(1257994).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(787924)
                    ElseIf StringTable.ReadString(1258013).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1257241)
                    ElseIf StringTable.ReadString(1258227).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1257264)
                    ElseIf StringTable.ReadString(1258421).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1060032)
                    ElseIf StringTable.ReadString(1258621).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1060080)
                    ElseIf StringTable.ReadString(1258736).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1154373)
                    ElseIf StringTable.ReadString(1258833).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(915889)
                    ElseIf StringTable.ReadString(1258882).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(1257283)
                    ElseIf StringTable.ReadString(1258923).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(1258974).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(1259025).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(1259076).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(1259127).Contains(headerText) And headerText.Length > 2 Then
                        table.Columns(x).ColumnName = StringTable.ReadString(888796)
                    End If
                Next

                documentNumber = DictionaryAddIn.EntryWindow.IvDocumentNumber.Value.ToString()
                fromSite = DictionaryAddIn.EntryWindow.LocalFromDefaultSite.Value.ToString().Trim()
                toSite = DictionaryAddIn.EntryWindow.LocalToDefaultSite.Value.ToString().Trim()
                If table.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or table.Columns.IndexOf(StringTable.ReadString(1154373)) = -1 Or _
                table.Columns.IndexOf(StringTable.ReadString(1060032)) = -1 And fromSite.ToString().Trim() = "" Or _
                table.Columns.IndexOf(StringTable.ReadString(1060080)) = -1 And toSite.ToString().Trim() = "" Then
                    Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1061463), StringTable.ReadString(1061663), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                For x = 0 To columnNames.Length - 1
                    If table.Columns.IndexOf(columnNames(x)) = -1 Then
                        Dim newColumn As DataColumn = table.Columns.Add(columnNames(x))
                    End If
                Next
                command.Connection = DictionaryAddIn.Connection
                command.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                command.CommandType = CommandType.Text
                sql = StringTable.ReadString(1157721)
                sql += StringTable.ReadString(1259178)
                sql += StringTable.ReadString(1259342)
                sql += StringTable.ReadString(1063538)
                Dim vendorCounter, lineCounter As Integer

                vendorCounter = 0
                lineCounter = 1
                previousVendor = ""

                For rowIndex As Integer = 1 To table.Rows.Count - 1
                    table.Rows(rowIndex)(StringTable.ReadString(787853)) = 16384 * rowIndex
                    sql += StringTable.ReadString(1261514)
                    For x = 0 To columnNames.Length - 1
                        sql = sql & columnNames(x).ToString().Trim() & StringTable.ReadString(798982)
                    Next
                    sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(928945)

                    If table.Rows(rowIndex)(StringTable.ReadString(787819)).ToString().Trim() <> "" And previousVendor <> table.Rows(rowIndex)(StringTable.ReadString(787819)).ToString().ToUpper().Trim() Or table.Rows(rowIndex)(StringTable.ReadString(787819)).ToString().Trim() = "" And table.Rows(rowIndex)(StringTable.ReadString(787492)).ToString().Trim() <> "" Then
                        vendorCounter = vendorCounter + 1
                        lineCounter = 0
                    End If
                    sql = sql & Right(StringTable.ReadString(123825) & LTrim(RTrim(Str(vendorCounter))), 7) & StringTable.ReadString(928970)
                    lineCounter = lineCounter + 1
                    For x = 0 To columnNames.Length - 1
                        If columnTypes(x) = StringTable.ReadString(107892) Then
                            fieldValue = CStr(LookupHandlers.FormatAmount2(table.Rows(rowIndex)(columnNames(x)).ToString().Trim(), StringTable.ReadString(841564), 2))
                        ElseIf columnTypes(x) = StringTable.ReadString(107705) Then
                            fieldValue = If(table.Rows(rowIndex)(columnNames(x)).ToString().Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & EscapeSqlLiteral(LookupHandlers.FormatDate(table.Rows(rowIndex)(columnNames(x)).ToString().Trim(), StringTable.ReadString(95327))) & StringTable.ReadString(892273))
                        Else
                            fieldValue = If(table.Rows(rowIndex)(columnNames(x)).ToString().Trim() = "", StringTable.ReadString(841564), LookupHandlers.ExtractLeadingSegment(table.Rows(rowIndex)(columnNames(x)).ToString().Trim(), columnLengths(x), ""))
                        End If

                        If columnNames(x) = StringTable.ReadString(787819) AndAlso hasHeader = 0 Then
                            fieldValue = LookupHandlers.ExtractLeadingSegment(documentNumber.Trim(), 17, "")
                        End If
                        If hasHeader = 0 Then
                            If columnNames(x) = StringTable.ReadString(1154386) And fromSite.ToString().Trim() <> "" And (fieldValue.ToString().Trim() = "" Or fieldValue.ToString().Trim() = StringTable.ReadString(841564)) Then
                                fieldValue = fromSite.ToString().Trim()
                            End If

                            If columnNames(x) = StringTable.ReadString(1261597) And toSite.ToString().Trim() <> "" And (fieldValue.ToString().Trim() = "" Or fieldValue.ToString().Trim() = StringTable.ReadString(841564)) Then
                                fieldValue = toSite.ToString().Trim()
                            End If
                        End If
                        If fieldValue = StringTable.ReadString(841564) Then
                            sql = sql & fieldValue & StringTable.ReadString(798982)
                        ElseIf columnTypes(x) = StringTable.ReadString(107892) Then
                            sql = sql & fieldValue & StringTable.ReadString(798982)
                        ElseIf columnTypes(x) = StringTable.ReadString(107705) Then
                            sql = sql & fieldValue & StringTable.ReadString(798982)
                        Else
                            sql = sql & StringTable.ReadString(18808) & EscapeSqlLiteral(fieldValue) & StringTable.ReadString(827095)
                        End If
                    Next

                    sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
                    previousVendor = table.Rows(rowIndex)(StringTable.ReadString(787819)).ToString().ToUpper().Trim()

                Next

                sql += StringTable.ReadString(1063644)
                sql += StringTable.ReadString(1063663)
                sql += StringTable.ReadString(1160320)
                sql += StringTable.ReadString(1063924)
                sql += StringTable.ReadString(1160558)
                sql = sql & StringTable.ReadString(1261614).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                sql += StringTable.ReadString(1318628)
                sql += StringTable.ReadString(910160)
                If hasHeader = 0 Then
                    DictionaryAddIn.EntryWindow.SaveButton.RunValidate()
                End If
                DictionaryAddIn.EnsureConnected(False)
                command.Connection = DictionaryAddIn.Connection
                command.CommandType = CommandType.Text
                command.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                command.CommandText = StringTable.ReadString(910211)
                Dim deletedCount As Integer = command.ExecuteNonQuery()
                command.CommandText = StringTable.ReadString(910425)
                command.ExecuteNonQuery()
                command.CommandText = sql
                Dim userDateParameter As SqlClient.SqlParameter = command.Parameters.Add(StringTable.ReadString(1205857), SqlDbType.DateTime)
                command.Parameters(StringTable.ReadString(1205857)).Direction = ParameterDirection.Input
                command.Parameters(StringTable.ReadString(1205857)).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value
                Dim returnParameter As SqlClient.SqlParameter = command.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                command.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                DictionaryAddIn.BypassTriggers = True
                Dim insertedCount As Integer = command.ExecuteNonQuery()
                DictionaryAddIn.BypassTriggers = False
                If hasHeader = 0 Then
                    DictionaryAddIn.EntryWindow.IvDocumentNumber.Value = documentNumber
                    DictionaryAddIn.EntryWindow.IvDocumentNumber.RunValidate()
                End If
                returnValue = command.Parameters(StringTable.ReadString(912677)).Value.ToString()
                command.CommandText = StringTable.ReadString(910211)
                Dim cleanupCount As Integer = command.ExecuteNonQuery()
                If returnValue.Trim() <> "" Then
                    Dim shown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(1318790) & returnValue.Trim(), StringTable.ReadString(1318821), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                    Clipboard.Clear()
                End If

            Catch ex As Exception
                DictionaryAddIn.BypassTriggers = False
                Call DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1061663), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                Err.Clear()
            End Try
        End If

    End Sub

    Private Shared Function EscapeSqlLiteral(ByVal value As String) As String
        If value Is Nothing Then
            Return value
        End If
        Return value.Replace("'", "''")
    End Function
End Class
End Namespace
