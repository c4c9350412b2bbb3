Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class ClickHandlers
    Public Shared Sub ImportSheet(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim cmd As New SqlCommand
        Dim sql As String
        Dim dt As New DataTable
        Dim sError As String
        DictionaryAddIn.Importing = False
        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If
        If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3545007), StringTable.ReadString(3545251), 0, 4, 16) = 6 Then
                Call ClipboardReporter.ShowClipboardContents()
            End If
            Exit Sub
        Else
            If DictionaryAddIn.HasErrors Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            ElseIf DictionaryAddIn.IsProcessing Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            Call DictionaryAddIn.EnsureConnected(False)
            If CType(DictionaryAddIn.AccountWindow, WindowProxy).IsChanged Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3545292), StringTable.ReadString(3545375), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            Try
                '**********************************************************************
                'Prepare data to import

                Dim columnsDB(42) As String
                Dim columnsMask(42) As String
                Dim columnsLength(42) As Integer

                columnsDB(0) = StringTable.ReadString(787241)
                columnsDB(1) = StringTable.ReadString(787258)
                columnsDB(2) = StringTable.ReadString(787209)
                columnsDB(3) = StringTable.ReadString(787192)
                columnsDB(4) = StringTable.ReadString(3545410)
                columnsDB(5) = StringTable.ReadString(3545427)
                columnsDB(6) = StringTable.ReadString(3545444)
                columnsDB(7) = StringTable.ReadString(1092845)
                columnsDB(8) = StringTable.ReadString(1092862)
                columnsDB(9) = StringTable.ReadString(1092879)
                columnsDB(10) = StringTable.ReadString(1092896)
                columnsDB(11) = StringTable.ReadString(883893)
                columnsDB(12) = StringTable.ReadString(1092905)
                columnsDB(13) = StringTable.ReadString(1092912)
                columnsDB(14) = StringTable.ReadString(1446388)
                columnsDB(15) = StringTable.ReadString(1446401)
                columnsDB(16) = StringTable.ReadString(1446414)
                columnsDB(17) = StringTable.ReadString(1446427)
                columnsDB(18) = StringTable.ReadString(1142074)
                columnsDB(19) = StringTable.ReadString(3545461)
                columnsDB(20) = StringTable.ReadString(3545478)
                columnsDB(21) = StringTable.ReadString(3545495)
                columnsDB(22) = StringTable.ReadString(1320273)
                columnsDB(23) = StringTable.ReadString(3545512)
                columnsDB(24) = StringTable.ReadString(3545529)
                columnsDB(25) = StringTable.ReadString(3545546)
                columnsDB(26) = StringTable.ReadString(3545563)
                columnsDB(27) = StringTable.ReadString(3545580)
                columnsDB(28) = StringTable.ReadString(3545597)
                columnsDB(29) = StringTable.ReadString(3545614)
                columnsDB(30) = StringTable.ReadString(3545631)
                columnsDB(31) = StringTable.ReadString(3025204)
                columnsDB(32) = StringTable.ReadString(3025221)
                columnsDB(33) = StringTable.ReadString(2785631)
                columnsDB(34) = StringTable.ReadString(2785614)
                columnsDB(35) = StringTable.ReadString(3545648)
                columnsDB(36) = StringTable.ReadString(1093407)
                columnsDB(37) = StringTable.ReadString(916354)
                columnsDB(38) = StringTable.ReadString(888720)
                columnsDB(39) = StringTable.ReadString(888739)
                columnsDB(40) = StringTable.ReadString(888758)
                columnsDB(41) = StringTable.ReadString(888777)
                columnsDB(42) = StringTable.ReadString(888796)

                columnsMask(0) = StringTable.ReadString(95057)
                columnsMask(1) = StringTable.ReadString(95057)
                columnsMask(2) = StringTable.ReadString(95057)
                columnsMask(3) = StringTable.ReadString(95057)
                columnsMask(4) = StringTable.ReadString(95057)
                columnsMask(5) = StringTable.ReadString(95057)
                columnsMask(6) = StringTable.ReadString(95057)
                columnsMask(7) = StringTable.ReadString(95057)
                columnsMask(8) = StringTable.ReadString(95057)
                columnsMask(9) = StringTable.ReadString(95057)
                columnsMask(10) = StringTable.ReadString(95057)
                columnsMask(11) = StringTable.ReadString(95057)
                columnsMask(12) = StringTable.ReadString(95057)
                columnsMask(13) = StringTable.ReadString(95057)
                columnsMask(14) = StringTable.ReadString(95057)
                columnsMask(15) = StringTable.ReadString(95057)
                columnsMask(16) = StringTable.ReadString(95057)
                columnsMask(17) = StringTable.ReadString(95057)
                columnsMask(18) = StringTable.ReadString(107892)
                columnsMask(19) = StringTable.ReadString(95057)
                columnsMask(20) = StringTable.ReadString(107892)
                columnsMask(21) = StringTable.ReadString(107892)
                columnsMask(22) = StringTable.ReadString(107892)
                columnsMask(23) = StringTable.ReadString(107892)
                columnsMask(24) = StringTable.ReadString(107892)
                columnsMask(25) = StringTable.ReadString(107892)
                columnsMask(26) = StringTable.ReadString(107892)
                columnsMask(27) = StringTable.ReadString(107892)
                columnsMask(28) = StringTable.ReadString(107892)
                columnsMask(29) = StringTable.ReadString(107892)
                columnsMask(30) = StringTable.ReadString(107892)
                columnsMask(31) = StringTable.ReadString(107892)
                columnsMask(32) = StringTable.ReadString(107892)
                columnsMask(33) = StringTable.ReadString(107705)
                columnsMask(34) = StringTable.ReadString(107705)
                columnsMask(35) = StringTable.ReadString(107892)
                columnsMask(36) = StringTable.ReadString(107892)
                columnsMask(37) = StringTable.ReadString(107892)
                columnsMask(38) = StringTable.ReadString(95057)
                columnsMask(39) = StringTable.ReadString(95057)
                columnsMask(40) = StringTable.ReadString(95057)
                columnsMask(41) = StringTable.ReadString(95057)
                columnsMask(42) = StringTable.ReadString(95057)
                columnsLength(0) = 15
                columnsLength(1) = 15
                columnsLength(2) = 15
                columnsLength(3) = 15
                columnsLength(4) = 15
                columnsLength(5) = 15
                columnsLength(6) = 20
                columnsLength(7) = 60
                columnsLength(8) = 60
                columnsLength(9) = 60
                columnsLength(10) = 35
                columnsLength(11) = 29
                columnsLength(12) = 10
                columnsLength(13) = 60
                columnsLength(14) = 21
                columnsLength(15) = 21
                columnsLength(16) = 21
                columnsLength(17) = 21
                columnsLength(18) = 1
                columnsLength(19) = 15
                columnsLength(20) = 21
                columnsLength(21) = 21
                columnsLength(22) = 2
                columnsLength(23) = 21
                columnsLength(24) = 21
                columnsLength(25) = 21
                columnsLength(26) = 21
                columnsLength(27) = 21
                columnsLength(28) = 21
                columnsLength(29) = 21
                columnsLength(30) = 21
                columnsLength(31) = 1
                columnsLength(32) = 1
                columnsLength(33) = 16
                columnsLength(34) = 16
                columnsLength(35) = 2
                columnsLength(36) = 1
                columnsLength(37) = 2
                columnsLength(38) = 50
                columnsLength(39) = 50
                columnsLength(40) = 50
                columnsLength(41) = 8000
                columnsLength(42) = 8000

                For i As Integer = 0 To dt.Columns.Count - 1 Step 1
                    Dim value As String = LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(i).ToString)
                    If StringTable.ReadString(3321412).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(787241)
                    ElseIf StringTable.ReadString(3545665).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(787258)
                    ElseIf StringTable.ReadString(1448411).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(787209)
                    ElseIf StringTable.ReadString(918280).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(787192)
                    ElseIf StringTable.ReadString(3545742).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545410)
                    ElseIf StringTable.ReadString(3545851).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545427)
                    ElseIf StringTable.ReadString(3545964).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545444)
                    ElseIf StringTable.ReadString(3546069).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1092845)
                    ElseIf StringTable.ReadString(3546132).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1092862)
                    ElseIf StringTable.ReadString(3546195).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1092879)
                    ElseIf StringTable.ReadString(1448915).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1092896)
                    ElseIf StringTable.ReadString(1448940).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(883893)
                    ElseIf StringTable.ReadString(3546258).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1092905)
                    ElseIf StringTable.ReadString(1449039).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1092912)
                    ElseIf StringTable.ReadString(3546295).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1446388)
                    ElseIf StringTable.ReadString(3546342).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1446401)
                    ElseIf StringTable.ReadString(3546389).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1446414)
                    ElseIf StringTable.ReadString(3320880).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1446427)
                    ElseIf StringTable.ReadString(3546436).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1142074)
                    ElseIf StringTable.ReadString(3546517).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545461)
                    ElseIf StringTable.ReadString(3546570).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545478)
                    ElseIf StringTable.ReadString(3546629).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545495)
                    ElseIf StringTable.ReadString(3546704).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1320273)
                    ElseIf StringTable.ReadString(3546803).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545512)
                    ElseIf StringTable.ReadString(3546848).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545529)
                    ElseIf StringTable.ReadString(3546897).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545546)
                    ElseIf StringTable.ReadString(3546966).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545563)
                    ElseIf StringTable.ReadString(3547039).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545580)
                    ElseIf StringTable.ReadString(3547110).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545597)
                    ElseIf StringTable.ReadString(3547185).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545614)
                    ElseIf StringTable.ReadString(3547262).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545631)
                    ElseIf StringTable.ReadString(3547343).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3025204)
                    ElseIf StringTable.ReadString(3547406).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3025221)
                    ElseIf StringTable.ReadString(3547509).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(3545648)
                    ElseIf StringTable.ReadString(3547576).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(1093407)
                    ElseIf StringTable.ReadString(921327).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(921400).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(921493).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(921586).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(3547685).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(921772).Contains(value) And value.Length > 2 Then
                        dt.Columns(i).ColumnName = StringTable.ReadString(888796)
                    End If
                Next
                If dt.Columns.IndexOf(StringTable.ReadString(787241)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(787258)) = -1 Then
                    Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3547776), StringTable.ReadString(3547988), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                'Add the missing columns
                For i As Integer = 0 To columnsDB.Length - 1 Step 1
                    If dt.Columns.IndexOf(columnsDB(i)) = -1 Then
                        dt.Columns.Add(columnsDB(i))
                    End If
                Next

                sql = StringTable.ReadString(890561)
                sql += StringTable.ReadString(3548025)
                sql += StringTable.ReadString(3548189)
                For i As Integer = 1 To dt.Rows.Count - 1
                    sql += StringTable.ReadString(3550451)
                    For j As Integer = 0 To columnsDB.Length - 1
                        sql &= columnsDB(j).ToString.Trim & StringTable.ReadString(798982)
                    Next
                    sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(892211)
                    For j As Integer = 0 To columnsDB.Length - 1 Step 1
                        If (columnsDB(j) = StringTable.ReadString(1446388) Or columnsDB(j) = StringTable.ReadString(1446401) Or columnsDB(j) = StringTable.ReadString(1446414) Or columnsDB(j) = StringTable.ReadString(1446427)) And Not IsDBNull(dt.Rows(i)(columnsDB(j))) Then
                            dt.Rows(i)(columnsDB(j)) = CallByName(CallByName(CallByName(CallByName(CallByName(dt.Rows(i)(columnsDB(j)), StringTable.ReadString(798273), CallType.Method, StringTable.ReadString(108101), ""), StringTable.ReadString(2118308), CallType.Method, StringTable.ReadString(113201), ""), StringTable.ReadString(2118323), CallType.Method, StringTable.ReadString(12139), ""), StringTable.ReadString(798273), CallType.Method, StringTable.ReadString(108849), ""), StringTable.ReadString(798273), CallType.Method, StringTable.ReadString(1461514), "").ToString.ToUpper.Trim
                        End If
                        'for wrong condition
                        If columnsDB(j) = StringTable.ReadString(1142074) Then
                            Dim condition As String = dt.Rows(i)(columnsDB(j)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                            If condition <> StringTable.ReadString(1053814) AndAlso condition <> StringTable.ReadString(1160277) AndAlso condition <> StringTable.ReadString(13378) Then
                                If condition = StringTable.ReadString(1142074) OrElse condition = StringTable.ReadString(782546) OrElse condition = StringTable.ReadString(13381) Then
                                    dt.Rows(i)(columnsDB(j)) = StringTable.ReadString(13381)
                                Else
                                    dt.Rows(i)(columnsDB(j)) = ""
                                End If
                            Else
                                dt.Rows(i)(columnsDB(j)) = StringTable.ReadString(13378)
                            End If
                        End If
                        'for wrong choices
                        If columnsDB(j) = StringTable.ReadString(3025221) Then
                            Dim choicevalue As String = dt.Rows(i)(columnsDB(j)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                            If choicevalue <> StringTable.ReadString(94529) AndAlso choicevalue <> StringTable.ReadString(107892) AndAlso choicevalue <> StringTable.ReadString(13378) Then
                                If choicevalue = StringTable.ReadString(821403) OrElse choicevalue = StringTable.ReadString(1236031) OrElse choicevalue = StringTable.ReadString(13381) Then
                                    dt.Rows(i)(columnsDB(j)) = StringTable.ReadString(13381)
                                Else
                                    dt.Rows(i)(columnsDB(j)) = ""
                                End If
                            Else
                                dt.Rows(i)(columnsDB(j)) = StringTable.ReadString(13378)
                            End If
                        End If
                        If columnsDB(j) = StringTable.ReadString(3025204) Then
                            Dim choicevalue As String = dt.Rows(i)(columnsDB(j)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                            If choicevalue <> StringTable.ReadString(94529) AndAlso choicevalue <> StringTable.ReadString(107892) AndAlso choicevalue <> StringTable.ReadString(13378) Then
                                If choicevalue = StringTable.ReadString(821403) OrElse choicevalue = StringTable.ReadString(1236031) OrElse choicevalue = StringTable.ReadString(13381) Then
                                    dt.Rows(i)(columnsDB(j)) = StringTable.ReadString(13381)
                                Else
                                    dt.Rows(i)(columnsDB(j)) = ""
                                End If
                            Else
                                dt.Rows(i)(columnsDB(j)) = StringTable.ReadString(13378)
                            End If
                        End If
                        If columnsMask(j) = StringTable.ReadString(107892) Then
                            sql = sql + LookupHandlers.FormatAmount2(dt.Rows(i)(columnsDB(j)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf columnsMask(j) = StringTable.ReadString(107705) Then
                            sql &= If(dt.Rows(i)(columnsDB(j)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dt.Rows(i)(columnsDB(j)).ToString.Trim, StringTable.ReadString(841564)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf columnsMask(j) = StringTable.ReadString(95057) Then
                            sql &= LookupHandlers.FormatQuotedSegment(dt.Rows(i)(columnsDB(j)).ToString.Trim, columnsLength(j), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            sql &= If(dt.Rows(i)(columnsDB(j)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(i)(columnsDB(j)).ToString.Trim, columnsLength(j), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If
                    Next
                    sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
                Next
                sql &= StringTable.ReadString(3550510).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                sql += StringTable.ReadString(3579058)
                sql += StringTable.ReadString(910160)

                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = StringTable.ReadString(910211)
                Dim clearedRows As Integer = cmd.ExecuteNonQuery
                cmd.CommandText = StringTable.ReadString(910425)
                Dim setupRows As Integer = cmd.ExecuteNonQuery

                cmd.CommandText = sql
                Dim messageParameter As SqlParameter = cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                DictionaryAddIn.BypassTriggers = True
                Dim loadedRows As Integer
                Try
                    loadedRows = cmd.ExecuteNonQuery
                    sError = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    cmd.CommandText = StringTable.ReadString(910211)
                    Dim cleanupRows As Integer = cmd.ExecuteNonQuery
                End Try

                If DictionaryAddIn.ShowMessage(StringTable.ReadString(3289914) & sError.Trim, StringTable.ReadString(3579222), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546)) Then
                End If
                Clipboard.Clear()
            Catch ex As Exception
                DictionaryAddIn.BypassTriggers = False
                If DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3579279), 0, 16, "", Color.Red, StringTable.ReadString(12546)) Then
                End If
            End Try
        End If
    End Sub
End Class
End Namespace
