Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub PasteSerialMaintenance(ByVal sender As Object, ByVal e As EventArgs)

        Dim cmd As New SqlCommand
        Dim sql, rowPrefix As String
        Dim table As New DataTable
        Dim headerToken As String
        Dim cellValue As String = ""

        DictionaryAddIn.Importing = False

        If Not DictionaryAddIn.FlagBit1 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(887872), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Not LookupHandlers.PasteClipboardIntoTable(table) Then

            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1092317), StringTable.ReadString(1092581), 0, 4, 16) = MsgBoxResult.Yes Then
                ClipboardReporter.ShowReport()
            End If

            Exit Sub
        End If

        If DictionaryAddIn.HasErrors Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        If DictionaryAddIn.IsProcessing Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        DictionaryAddIn.EnsureConnected(False)

        If DirectCast(DictionaryAddIn.SerialMaintenanceWindow, WindowProxy).IsChanged Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(1092656),
                           StringTable.ReadString(1092743), 0, 16, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        Try

            Dim i As Integer
            Dim columnNames As String()
            Dim columnTypes As String()
            Dim columnSizes As Integer()
            ReDim columnNames(47)
            ReDim columnTypes(47)
            ReDim columnSizes(47)
            columnNames(0) = StringTable.ReadString(787175)
            columnNames(1) = StringTable.ReadString(787124)
            columnNames(2) = StringTable.ReadString(1092798)
            columnNames(3) = StringTable.ReadString(1092815)
            columnNames(4) = StringTable.ReadString(1092830)
            columnNames(5) = StringTable.ReadString(787107)
            columnNames(6) = StringTable.ReadString(786958)
            columnNames(7) = StringTable.ReadString(1092845)
            columnNames(8) = StringTable.ReadString(1092862)
            columnNames(9) = StringTable.ReadString(1092879)
            columnNames(10) = StringTable.ReadString(1092896)
            columnNames(11) = StringTable.ReadString(883893)
            columnNames(12) = StringTable.ReadString(1092905)
            columnNames(13) = StringTable.ReadString(1092912)
            columnNames(14) = StringTable.ReadString(1092927)
            columnNames(15) = StringTable.ReadString(1092944)
            columnNames(16) = StringTable.ReadString(1092959)
            columnNames(17) = StringTable.ReadString(1092984)
            columnNames(18) = StringTable.ReadString(1093019)
            columnNames(19) = StringTable.ReadString(1093036)
            columnNames(20) = StringTable.ReadString(1093055)
            columnNames(21) = StringTable.ReadString(1093068)
            columnNames(22) = StringTable.ReadString(1093079)
            columnNames(23) = StringTable.ReadString(1093094)
            columnNames(24) = StringTable.ReadString(787192)
            columnNames(25) = StringTable.ReadString(1093111)
            columnNames(26) = StringTable.ReadString(1093126)
            columnNames(27) = StringTable.ReadString(1093145)
            columnNames(28) = StringTable.ReadString(1093160)
            columnNames(29) = StringTable.ReadString(1093175)
            columnNames(30) = StringTable.ReadString(1093194)
            columnNames(31) = StringTable.ReadString(1093209)
            columnNames(32) = StringTable.ReadString(1093224)
            columnNames(33) = StringTable.ReadString(1093247)
            columnNames(34) = StringTable.ReadString(1093268)
            columnNames(35) = StringTable.ReadString(1093285)
            columnNames(36) = StringTable.ReadString(1093302)
            columnNames(37) = StringTable.ReadString(1093319)
            columnNames(38) = StringTable.ReadString(1093336)
            columnNames(39) = StringTable.ReadString(1093353)
            columnNames(40) = StringTable.ReadString(1093380)
            columnNames(41) = StringTable.ReadString(1093407)
            columnNames(42) = StringTable.ReadString(916354)
            columnNames(43) = StringTable.ReadString(888720)
            columnNames(44) = StringTable.ReadString(888739)
            columnNames(45) = StringTable.ReadString(888758)
            columnNames(46) = StringTable.ReadString(888777)
            columnNames(47) = StringTable.ReadString(888796)
            columnTypes(0) = StringTable.ReadString(95057)
            columnTypes(1) = StringTable.ReadString(95057)
            columnTypes(2) = StringTable.ReadString(95057)
            columnTypes(3) = StringTable.ReadString(95057)
            columnTypes(4) = StringTable.ReadString(95057)
            columnTypes(5) = StringTable.ReadString(95057)
            columnTypes(6) = StringTable.ReadString(95057)
            columnTypes(7) = StringTable.ReadString(95057)
            columnTypes(8) = StringTable.ReadString(95057)
            columnTypes(9) = StringTable.ReadString(95057)
            columnTypes(10) = StringTable.ReadString(95057)
            columnTypes(11) = StringTable.ReadString(95057)
            columnTypes(12) = StringTable.ReadString(95057)
            columnTypes(13) = StringTable.ReadString(95057)
            columnTypes(14) = StringTable.ReadString(95057)
            columnTypes(15) = StringTable.ReadString(107705)
            columnTypes(16) = StringTable.ReadString(107705)
            columnTypes(17) = StringTable.ReadString(107705)
            columnTypes(18) = StringTable.ReadString(107705)
            columnTypes(19) = StringTable.ReadString(107705)
            columnTypes(20) = StringTable.ReadString(95057)
            columnTypes(21) = StringTable.ReadString(95057)
            columnTypes(22) = StringTable.ReadString(95057)
            columnTypes(23) = StringTable.ReadString(95057)
            columnTypes(24) = StringTable.ReadString(95057)
            columnTypes(25) = StringTable.ReadString(95057)
            columnTypes(26) = StringTable.ReadString(107705)
            columnTypes(27) = StringTable.ReadString(107705)
            columnTypes(28) = StringTable.ReadString(95057)
            columnTypes(29) = StringTable.ReadString(107705)
            columnTypes(30) = StringTable.ReadString(107705)
            columnTypes(31) = StringTable.ReadString(95057)
            columnTypes(32) = StringTable.ReadString(107892)
            columnTypes(33) = StringTable.ReadString(107892)
            columnTypes(34) = StringTable.ReadString(95057)
            columnTypes(35) = StringTable.ReadString(95057)
            columnTypes(36) = StringTable.ReadString(95057)
            columnTypes(37) = StringTable.ReadString(95057)
            columnTypes(38) = StringTable.ReadString(95057)
            columnTypes(39) = StringTable.ReadString(95057)
            columnTypes(40) = StringTable.ReadString(95057)
            columnTypes(41) = StringTable.ReadString(107892)
            columnTypes(42) = StringTable.ReadString(107892)
            columnTypes(43) = StringTable.ReadString(95057)
            columnTypes(44) = StringTable.ReadString(95057)
            columnTypes(45) = StringTable.ReadString(95057)
            columnTypes(46) = StringTable.ReadString(95057)
            columnTypes(47) = StringTable.ReadString(95057)
            columnSizes(0) = 21
            columnSizes(1) = 31
            columnSizes(2) = 31
            columnSizes(3) = 31
            columnSizes(4) = 11
            columnSizes(5) = 15
            columnSizes(6) = 15
            columnSizes(7) = 61
            columnSizes(8) = 61
            columnSizes(9) = 61
            columnSizes(10) = 35
            columnSizes(11) = 29
            columnSizes(12) = 11
            columnSizes(13) = 61
            columnSizes(14) = 61
            columnSizes(15) = 8
            columnSizes(16) = 8
            columnSizes(17) = 8
            columnSizes(18) = 8
            columnSizes(19) = 8
            columnSizes(20) = 11
            columnSizes(21) = 11
            columnSizes(22) = 11
            columnSizes(23) = 3
            columnSizes(24) = 15
            columnSizes(25) = 11
            columnSizes(26) = 8
            columnSizes(27) = 8
            columnSizes(28) = 11
            columnSizes(29) = 8
            columnSizes(30) = 8
            columnSizes(31) = 2000
            columnSizes(32) = 2
            columnSizes(33) = 2
            columnSizes(34) = 21
            columnSizes(35) = 21
            columnSizes(36) = 21
            columnSizes(37) = 21
            columnSizes(38) = 21
            columnSizes(39) = 21
            columnSizes(40) = 21
            columnSizes(41) = 1
            columnSizes(42) = 2
            columnSizes(43) = 50
            columnSizes(44) = 50
            columnSizes(45) = 50
            columnSizes(46) = 8000
            columnSizes(47) = 8000

            For i = 0 To table.Columns.Count - 1
                headerToken = LookupHandlers.ExtractAlphanumericToken(table.Rows(0).Item(i).ToString)

                If StringTable.ReadString(1093436).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(787175)

                ElseIf StringTable.ReadString(1093483).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(787124)

                ElseIf StringTable.ReadString(1093526).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092798)

                ElseIf StringTable.ReadString(1093603).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092815)

                ElseIf StringTable.ReadString(1093672).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092830)

                ElseIf StringTable.ReadString(1093739).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(787107)

                ElseIf StringTable.ReadString(1093790).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(786958)

                ElseIf StringTable.ReadString(1093851).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092845)

                ElseIf StringTable.ReadString(1093914).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092862)

                ElseIf StringTable.ReadString(1093977).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092879)

                ElseIf StringTable.ReadString(1094040).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092896)

                ElseIf StringTable.ReadString(1094079).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(883893)

                ElseIf StringTable.ReadString(1094130).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092905)

                ElseIf StringTable.ReadString(1094173).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092912)

                ElseIf StringTable.ReadString(1094224).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092927)

                ElseIf StringTable.ReadString(1094289).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092944)

                ElseIf StringTable.ReadString(1094372).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092959)

                ElseIf StringTable.ReadString(1094461).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1092984)

                ElseIf StringTable.ReadString(1094566).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093019)

                ElseIf StringTable.ReadString(1094714).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093036)

                ElseIf StringTable.ReadString(1094819).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093055)

                ElseIf StringTable.ReadString(1094930).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093068)

                ElseIf StringTable.ReadString(1095035).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093079)

                ElseIf StringTable.ReadString(1095144).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093094)

                ElseIf StringTable.ReadString(1095243).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(787192)

                ElseIf StringTable.ReadString(1095370).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093111)

                ElseIf StringTable.ReadString(1095487).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093126)

                ElseIf StringTable.ReadString(1095602).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093145)

                ElseIf StringTable.ReadString(1095709).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093160)

                ElseIf StringTable.ReadString(1095917).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093175)

                ElseIf StringTable.ReadString(1096032).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093194)

                ElseIf StringTable.ReadString(1096139).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093209)

                ElseIf StringTable.ReadString(1096180).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093224)

                ElseIf StringTable.ReadString(1096382).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093247)

                ElseIf StringTable.ReadString(1096598).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093268)

                ElseIf StringTable.ReadString(1096645).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093285)

                ElseIf StringTable.ReadString(1096692).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093302)

                ElseIf StringTable.ReadString(1096739).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093319)

                ElseIf StringTable.ReadString(1096786).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093336)

                ElseIf StringTable.ReadString(1096833).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093353)

                ElseIf StringTable.ReadString(1096946).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093380)

                ElseIf StringTable.ReadString(1097031).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(1093407)

                ElseIf StringTable.ReadString(1097138).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(916354)

                ElseIf StringTable.ReadString(889603).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(888720)

                ElseIf StringTable.ReadString(889694).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(888739)

                ElseIf StringTable.ReadString(889785).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(888758)

                ElseIf StringTable.ReadString(889876).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(888777)

                ElseIf StringTable.ReadString(889967).Contains(headerToken) And
                   headerToken.Length > 2 Then
                    table.Columns(i).ColumnName = StringTable.ReadString(888796)

                End If


            Next

            For i = 0 To columnNames.Length - 1

                If table.Columns.IndexOf(columnNames(i)) = -1 AndAlso i <> 0 AndAlso i <> 1 AndAlso i <> 5 AndAlso i <> 6 Then
                    table.Columns.Add(columnNames(i))
                End If
            Next


            If table.Columns.IndexOf(StringTable.ReadString(787175)) = -1 Or
               table.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or
               table.Columns.IndexOf(StringTable.ReadString(787107)) = -1 Or
               table.Columns.IndexOf(StringTable.ReadString(786958)) = -1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(1097209), StringTable.ReadString(1097495), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            sql = StringTable.ReadString(890561)

            sql &= StringTable.ReadString(1097556)

            sql &= StringTable.ReadString(1097776)

            rowPrefix = StringTable.ReadString(1100432)

            For i = 0 To columnNames.Length - 1
                rowPrefix &= columnNames(i).ToString.Trim & StringTable.ReadString(798982)
            Next

            rowPrefix = Mid(rowPrefix, 1, Len(rowPrefix) - 2) & StringTable.ReadString(892211)

            For rowIndex As Integer = 1 To table.Rows.Count - 1
                sql &= rowPrefix
                For i = 0 To columnNames.Length - 1
                    cellValue = table.Rows(rowIndex).Item(columnNames(i)).ToString.Trim


                    If columnNames(i) = StringTable.ReadString(1093224) Then

                        Select Case UCase(Replace(Replace(cellValue, StringTable.ReadString(108849), "", 1, -1),
                            StringTable.ReadString(114459), ""))

                            Case StringTable.ReadString(1100509), StringTable.ReadString(1100524), StringTable.ReadString(13381)
                                cellValue = StringTable.ReadString(13381)

                            Case StringTable.ReadString(1100531), StringTable.ReadString(1100548), StringTable.ReadString(13384)
                                cellValue = StringTable.ReadString(13384)

                            Case StringTable.ReadString(1100555), StringTable.ReadString(1100566), StringTable.ReadString(13387)
                                cellValue = StringTable.ReadString(13387)

                            Case StringTable.ReadString(1100573), StringTable.ReadString(1100584), StringTable.ReadString(13390)
                                cellValue = StringTable.ReadString(13390)

                            Case StringTable.ReadString(1100591), StringTable.ReadString(13393)
                                cellValue = StringTable.ReadString(13393)

                            Case StringTable.ReadString(1100598), StringTable.ReadString(1100607), StringTable.ReadString(842347)
                                cellValue = StringTable.ReadString(842347)

                            Case StringTable.ReadString(1100614), StringTable.ReadString(1100623), StringTable.ReadString(1100630)
                                cellValue = StringTable.ReadString(1100630)

                            Case StringTable.ReadString(1100633), StringTable.ReadString(1100646), StringTable.ReadString(1100653)
                                cellValue = StringTable.ReadString(1100653)

                            Case StringTable.ReadString(1100656), StringTable.ReadString(1100675), StringTable.ReadString(1100682)
                                cellValue = StringTable.ReadString(1100682)

                            Case StringTable.ReadString(1100685), StringTable.ReadString(1100700), StringTable.ReadString(1100707)
                                cellValue = StringTable.ReadString(1100707)

                            Case StringTable.ReadString(1100712), StringTable.ReadString(1100729), StringTable.ReadString(1100736)
                                cellValue = StringTable.ReadString(1100736)

                            Case StringTable.ReadString(1100741), StringTable.ReadString(872830), StringTable.ReadString(1100758)
                                cellValue = StringTable.ReadString(1100758)

                        End Select

                    End If

                    If columnTypes(i) = StringTable.ReadString(107892) Then

                        sql = sql + LookupHandlers.FormatAmount2(cellValue, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)

                    ElseIf columnTypes(i) = StringTable.ReadString(107705) Then

                        sql &= If(cellValue = "", StringTable.ReadString(841564),
                            StringTable.ReadString(892234) & LookupHandlers.FormatDate(cellValue, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)

                    ElseIf columnTypes(i) = StringTable.ReadString(95057) Then

                        sql &= LookupHandlers.FormatQuotedSegment(cellValue, columnSizes(i),
                                                                 StringTable.ReadString(841564)) & StringTable.ReadString(798982)

                    Else
                        sql &= If(cellValue = "", StringTable.ReadString(841564),
                            StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(cellValue, columnSizes(i), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)

                    End If

                Next

                sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)

            Next

            sql = sql & StringTable.ReadString(1100763).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
            sql &= StringTable.ReadString(1123935)
            sql &= StringTable.ReadString(910160)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandText = StringTable.ReadString(910211)
            cmd.ExecuteNonQuery()
            cmd.CommandText = StringTable.ReadString(910425)
            cmd.ExecuteNonQuery()
            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql

            cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
            cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
            cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

            DictionaryAddIn.BypassTriggers = True
            Dim rowsAffected As Integer
            Try
                rowsAffected = cmd.ExecuteNonQuery
            Catch
                cmd.CommandText = StringTable.ReadString(910211)
                cmd.ExecuteNonQuery()
                Throw
            Finally
                DictionaryAddIn.BypassTriggers = False
            End Try

            Dim resultMessage As String = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString

            cmd.CommandText = StringTable.ReadString(910211)
            cmd.ExecuteNonQuery()

            DictionaryAddIn.ShowMessage(resultMessage.Trim, StringTable.ReadString(1124133), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

        Catch ex As Exception

            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1097495), 0, 16, "", Color.Red, StringTable.ReadString(12546))

        End Try

    End Sub


End Class
End Namespace
