Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class ClickHandlers

    Public Shared Sub PasteLocationSetup(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim oSqlCommand As New SqlClient.SqlCommand
        Dim SQLStr As String
        Dim dt As New DataTable
        DictionaryAddIn.Importing = False

        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            Dim bResp = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3148269), StringTable.ReadString(1091320) & DictionaryAddIn.MessageKey44, 0, 4, 16) = 6 Then
                ClipboardReporter.CopyReportExtended()
            End If
            Exit Sub
        End If

        If DictionaryAddIn.HasErrors Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
            Exit Sub
        End If

        If DictionaryAddIn.IsProcessing Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
            Exit Sub
        End If

        DictionaryAddIn.EnsureConnected(False)


        If CType(DictionaryAddIn.fmParentWindow, WindowProxy).IsChanged Then
            Dim bResp = DictionaryAddIn.ShowMessage(StringTable.ReadString(3148507), StringTable.ReadString(1023725) & DictionaryAddIn.MessageKey44, 0, 16, "", Color.Empty, StringTable.ReadString(12546))
            Exit Sub
        End If

        Try
            Dim n, j As Integer

            Dim aColumnsTarget(30) As String
            Dim aColumnsType(30) As String
            Dim aColumnsLength(30) As Integer

            aColumnsTarget(0) = StringTable.ReadString(787141)
            aColumnsTarget(1) = StringTable.ReadString(3148542)
            aColumnsTarget(2) = StringTable.ReadString(1092845)
            aColumnsTarget(3) = StringTable.ReadString(1092862)
            aColumnsTarget(4) = StringTable.ReadString(1092879)
            aColumnsTarget(5) = StringTable.ReadString(1092896)
            aColumnsTarget(6) = StringTable.ReadString(883893)
            aColumnsTarget(7) = StringTable.ReadString(1446360)
            aColumnsTarget(8) = StringTable.ReadString(1092912)
            aColumnsTarget(9) = StringTable.ReadString(1446388)
            aColumnsTarget(10) = StringTable.ReadString(1446401)
            aColumnsTarget(11) = StringTable.ReadString(1446414)
            aColumnsTarget(12) = StringTable.ReadString(2094373)
            aColumnsTarget(13) = StringTable.ReadString(3148559)
            aColumnsTarget(14) = StringTable.ReadString(3148592)
            aColumnsTarget(15) = StringTable.ReadString(3148609)
            aColumnsTarget(16) = StringTable.ReadString(3148626)
            aColumnsTarget(17) = StringTable.ReadString(2610527)
            aColumnsTarget(18) = StringTable.ReadString(3148655)
            aColumnsTarget(19) = StringTable.ReadString(3148680)
            aColumnsTarget(20) = StringTable.ReadString(3148701)
            aColumnsTarget(21) = StringTable.ReadString(3148734)
            aColumnsTarget(22) = StringTable.ReadString(3148757)
            aColumnsTarget(23) = StringTable.ReadString(3148778)
            aColumnsTarget(24) = StringTable.ReadString(3148811)
            aColumnsTarget(25) = StringTable.ReadString(3148836)
            aColumnsTarget(26) = StringTable.ReadString(888720)
            aColumnsTarget(27) = StringTable.ReadString(888739)
            aColumnsTarget(28) = StringTable.ReadString(888758)
            aColumnsTarget(29) = StringTable.ReadString(888777)
            aColumnsTarget(30) = StringTable.ReadString(888796)


            aColumnsType(0) = StringTable.ReadString(95057)
            aColumnsType(1) = StringTable.ReadString(95057)
            aColumnsType(2) = StringTable.ReadString(95057)
            aColumnsType(3) = StringTable.ReadString(95057)
            aColumnsType(4) = StringTable.ReadString(95057)
            aColumnsType(5) = StringTable.ReadString(95057)
            aColumnsType(6) = StringTable.ReadString(95057)
            aColumnsType(7) = StringTable.ReadString(95057)
            aColumnsType(8) = StringTable.ReadString(95057)
            aColumnsType(9) = StringTable.ReadString(95057)
            aColumnsType(10) = StringTable.ReadString(95057)
            aColumnsType(11) = StringTable.ReadString(95057)
            aColumnsType(12) = StringTable.ReadString(95057)
            aColumnsType(13) = StringTable.ReadString(95057)
            aColumnsType(14) = StringTable.ReadString(95057)
            aColumnsType(15) = StringTable.ReadString(95057)
            aColumnsType(16) = StringTable.ReadString(107892)
            aColumnsType(17) = StringTable.ReadString(95057)
            aColumnsType(18) = StringTable.ReadString(95057)
            aColumnsType(19) = StringTable.ReadString(95057)
            aColumnsType(20) = StringTable.ReadString(95057)
            aColumnsType(21) = StringTable.ReadString(95057)
            aColumnsType(22) = StringTable.ReadString(95057)
            aColumnsType(23) = StringTable.ReadString(95057)
            aColumnsType(24) = StringTable.ReadString(95057)
            aColumnsType(25) = StringTable.ReadString(95057)
            aColumnsType(26) = StringTable.ReadString(95057)
            aColumnsType(27) = StringTable.ReadString(95057)
            aColumnsType(28) = StringTable.ReadString(95057)
            aColumnsType(29) = StringTable.ReadString(95057)
            aColumnsType(30) = StringTable.ReadString(95057)

            aColumnsLength(0) = 10
            aColumnsLength(1) = 30
            aColumnsLength(2) = 60
            aColumnsLength(3) = 60
            aColumnsLength(4) = 60
            aColumnsLength(5) = 35
            aColumnsLength(6) = 29
            aColumnsLength(7) = 10
            aColumnsLength(8) = 60
            aColumnsLength(9) = 20
            aColumnsLength(10) = 20
            aColumnsLength(11) = 20
            aColumnsLength(12) = 20
            aColumnsLength(13) = 66
            aColumnsLength(14) = 15
            aColumnsLength(15) = 15
            aColumnsLength(16) = 1
            aColumnsLength(17) = 6
            aColumnsLength(18) = 15
            aColumnsLength(19) = 15
            aColumnsLength(20) = 15
            aColumnsLength(21) = 15
            aColumnsLength(22) = 15
            aColumnsLength(23) = 15
            aColumnsLength(24) = 15
            aColumnsLength(25) = 15
            aColumnsLength(26) = 50
            aColumnsLength(27) = 50
            aColumnsLength(28) = 50
            aColumnsLength(29) = 8000
            aColumnsLength(30) = 8000

            Dim sHeader As String

            For n = 0 To dt.Columns.Count - 1
                sHeader = StringTable.ReadString(108849) & UCase(Replace(Replace(dt.Rows(0)(n).ToString.ToUpper.TrimEnd, StringTable.ReadString(13808), ""), StringTable.ReadString(108849), "")) & StringTable.ReadString(108849)
                sHeader = LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(n).ToString)

                If StringTable.ReadString(3148867).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(787141)

                ElseIf StringTable.ReadString(3148968).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148542)

                ElseIf StringTable.ReadString(3149085).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1092845)

                ElseIf StringTable.ReadString(3149124).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1092862)

                ElseIf StringTable.ReadString(3149163).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1092879)

                ElseIf StringTable.ReadString(3149202).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1092896)

                ElseIf StringTable.ReadString(3149225).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(883893)

                ElseIf StringTable.ReadString(3149252).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1446360)

                ElseIf StringTable.ReadString(3149287).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1092912)

                ElseIf StringTable.ReadString(3149322).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1446388)

                ElseIf StringTable.ReadString(3149353).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1446401)

                ElseIf StringTable.ReadString(3149384).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(1446414)

                ElseIf StringTable.ReadString(3149415).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(2094373)

                ElseIf StringTable.ReadString(3149456).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148559)

                ElseIf StringTable.ReadString(3149525).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148592)

                ElseIf StringTable.ReadString(3149618).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148609)

                ElseIf StringTable.ReadString(3149727).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148626)

                ElseIf StringTable.ReadString(2613021).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(2610527)

                ElseIf StringTable.ReadString(3149796).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148655)

                ElseIf StringTable.ReadString(3149863).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148680)

                ElseIf StringTable.ReadString(3149924).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148701)

                ElseIf StringTable.ReadString(3150011).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148734)

                ElseIf StringTable.ReadString(3150080).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148757)

                ElseIf StringTable.ReadString(3150145).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148778)

                ElseIf StringTable.ReadString(3150218).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148811)

                ElseIf StringTable.ReadString(3150297).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(3148836)

                ElseIf StringTable.ReadString(2977766).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(888720)

                ElseIf StringTable.ReadString(2977829).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(888739)

                ElseIf StringTable.ReadString(2977892).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(888758)

                ElseIf StringTable.ReadString(2977955).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(888777)

                ElseIf StringTable.ReadString(2978018).Contains(sHeader) And sHeader.Length > 2 Then
                    dt.Columns(n).ColumnName = StringTable.ReadString(888796)

                End If

            Next


            If dt.Columns.IndexOf(StringTable.ReadString(787141)) = -1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3150364), StringTable.ReadString(1023725) & DictionaryAddIn.MessageKey44, 0, 16, "", Color.Empty, StringTable.ReadString(12546))
                Exit Sub
            End If

            For n = 0 To aColumnsTarget.Length - 1
                If dt.Columns.IndexOf(aColumnsTarget(n)) = -1 Then
                    dt.Columns.Add(aColumnsTarget(n))
                End If
            Next

            SQLStr = StringTable.ReadString(890561)
            SQLStr &= StringTable.ReadString(3150516)
            SQLStr &= StringTable.ReadString(3150672)

            For j = 1 To dt.Rows.Count - 1
                SQLStr &= StringTable.ReadString(3152376)

                For n = 0 To aColumnsTarget.Length - 1
                    SQLStr &= aColumnsTarget(n).ToString.Trim & StringTable.ReadString(798982)
                Next

                SQLStr = Mid(SQLStr, 1, Len(SQLStr) - 2)

                SQLStr &= StringTable.ReadString(892211)

                For n = 0 To aColumnsTarget.Length - 1

                    If aColumnsType(n) = StringTable.ReadString(107892) Then
                        SQLStr = SQLStr + LookupHandlers.FormatAmount2(dt.Rows(j).Item(aColumnsTarget(n)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)

                    ElseIf aColumnsType(n) = StringTable.ReadString(107705) Then
                        SQLStr &= If(dt.Rows(j).Item(aColumnsTarget(n)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(dt.Rows(j).Item(aColumnsTarget(n)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                    ElseIf aColumnsType(n) = StringTable.ReadString(95057) Then
                        SQLStr &= LookupHandlers.FormatQuotedSegment(dt.Rows(j).Item(aColumnsTarget(n)).ToString.Trim, aColumnsLength(n), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                    Else
                        SQLStr &= If(dt.Rows(j).Item(aColumnsTarget(n)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(j).Item(aColumnsTarget(n)).ToString.Trim, aColumnsLength(n), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                    End If

                Next

                SQLStr = Mid(SQLStr, 1, Len(SQLStr) - 2)
                SQLStr &= StringTable.ReadString(794957)
            Next

            SQLStr &= StringTable.ReadString(3152431).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)

            SQLStr &= StringTable.ReadString(3175117)
            SQLStr &= StringTable.ReadString(910160)

            DictionaryAddIn.EnsureConnected(False)

            oSqlCommand.Connection = DictionaryAddIn.Connection
            oSqlCommand.CommandText = StringTable.ReadString(910211)
            Dim QueryResult = oSqlCommand.ExecuteNonQuery()

            oSqlCommand.CommandText = StringTable.ReadString(910425)
            oSqlCommand.ExecuteNonQuery()

            oSqlCommand.Connection = DictionaryAddIn.Connection
            oSqlCommand.CommandType = CommandType.Text
            oSqlCommand.CommandText = SQLStr

            oSqlCommand.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
            oSqlCommand.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
            oSqlCommand.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

            DictionaryAddIn.BypassTriggers = True
            Dim resultMessage As String
            Try
                oSqlCommand.ExecuteNonQuery()
                resultMessage = oSqlCommand.Parameters(StringTable.ReadString(912677)).Value.ToString
            Finally
                DictionaryAddIn.BypassTriggers = False
                oSqlCommand.CommandText = StringTable.ReadString(910211)
                QueryResult = oSqlCommand.ExecuteNonQuery()
            End Try

            Dim bResp = DictionaryAddIn.ShowMessage(resultMessage.Trim, StringTable.ReadString(3175271), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

            Clipboard.Clear()

        Catch ex As Exception
            Dim bResp = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3175338), 0, 16, "", Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub


End Class
End Namespace
