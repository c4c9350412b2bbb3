Imports System.Data.SqlClient
Imports System.Resources

Namespace App

Partial Friend Class ClickHandlers

    Public Shared Sub ShowInfoForm(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim keyForm As New KeyEntryForm
        With keyForm
            .Action = StringTable.ReadString(3290097)
            .KeyValue = ""
            .PendingText = ""
        End With
        keyForm.Show()

    End Sub

    Public Shared Sub ExportDataToSql(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim command As New SqlCommand
        Dim sql As String
        Dim table As New DataTable
        DictionaryAddIn.Importing = False

        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Drawing.Color.Red, StringTable.ReadString(12546))
            Return
        End If

        If Not LookupHandlers.PasteClipboardIntoTable(table) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3290118), StringTable.ReadString(3290364), 0, MsgBoxStyle.YesNo, MsgBoxStyle.Critical) = MsgBoxResult.Yes Then ClipboardReporter.BuildSummaryReport()
            Return
        End If

        If DictionaryAddIn.HasErrors Then
            Dim errorsShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, MsgBoxStyle.OkOnly, "", Nothing, StringTable.ReadString(12546))
            Return
        ElseIf DictionaryAddIn.IsProcessing Then
            Dim processingShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, MsgBoxStyle.OkOnly, "", Nothing, StringTable.ReadString(12546))
            Return
        End If

        DictionaryAddIn.EnsureConnected(False)
        If DictionaryAddIn.CurrentWindow.IsChanged Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3290407), StringTable.ReadString(3290500), 0, MsgBoxStyle.Critical, "", Nothing, StringTable.ReadString(12546))
            Return
        End If

        Try
            Dim token As String
            Dim resultMessage As String
            Dim columnIndex As Integer

            Dim columnNames(23) As String
            Dim columnTypes(23) As String
            Dim columnSizes(23) As Integer
            ' Field names
            columnNames(0) = StringTable.ReadString(787124)
            columnNames(1) = StringTable.ReadString(787192)
            columnNames(2) = StringTable.ReadString(787712)
            columnNames(3) = StringTable.ReadString(3222694)
            columnNames(4) = StringTable.ReadString(3290559)
            columnNames(5) = StringTable.ReadString(3290576)
            columnNames(6) = StringTable.ReadString(3290593)
            columnNames(7) = StringTable.ReadString(3290610)
            columnNames(8) = StringTable.ReadString(3290629)
            columnNames(9) = StringTable.ReadString(915798)
            columnNames(10) = StringTable.ReadString(3290646)
            columnNames(11) = StringTable.ReadString(3290689)
            columnNames(12) = StringTable.ReadString(2611329)
            columnNames(13) = StringTable.ReadString(3025702)
            columnNames(14) = StringTable.ReadString(3290722)
            columnNames(15) = StringTable.ReadString(3223052)
            columnNames(16) = StringTable.ReadString(3290755)
            columnNames(17) = StringTable.ReadString(1093407)
            columnNames(18) = StringTable.ReadString(916354)
            columnNames(19) = StringTable.ReadString(888720)
            columnNames(20) = StringTable.ReadString(888739)
            columnNames(21) = StringTable.ReadString(888758)
            columnNames(22) = StringTable.ReadString(888777)
            columnNames(23) = StringTable.ReadString(888796)
            ' Field types
            columnTypes(0) = StringTable.ReadString(95057)
            columnTypes(1) = StringTable.ReadString(95057)
            columnTypes(2) = StringTable.ReadString(95057)
            columnTypes(3) = StringTable.ReadString(107892)
            columnTypes(4) = StringTable.ReadString(107892)
            columnTypes(5) = StringTable.ReadString(107892)
            columnTypes(6) = StringTable.ReadString(107892)
            columnTypes(7) = StringTable.ReadString(107892)
            columnTypes(8) = StringTable.ReadString(107892)
            columnTypes(9) = StringTable.ReadString(95057)
            columnTypes(10) = StringTable.ReadString(107892)
            columnTypes(11) = StringTable.ReadString(95057)
            columnTypes(12) = StringTable.ReadString(107892)
            columnTypes(13) = StringTable.ReadString(95057)
            columnTypes(14) = StringTable.ReadString(107892)
            columnTypes(15) = StringTable.ReadString(107892)
            columnTypes(16) = StringTable.ReadString(95057)
            columnTypes(17) = StringTable.ReadString(107892)
            columnTypes(18) = StringTable.ReadString(107892)
            columnTypes(19) = StringTable.ReadString(95057)
            columnTypes(20) = StringTable.ReadString(95057)
            columnTypes(21) = StringTable.ReadString(95057)
            columnTypes(22) = StringTable.ReadString(95057)
            columnTypes(23) = StringTable.ReadString(95057)
            ' Field sizes
            columnSizes(0) = 30
            columnSizes(1) = 15
            columnSizes(2) = 30
            columnSizes(3) = 21
            columnSizes(4) = 4
            columnSizes(5) = 2
            columnSizes(6) = 21
            columnSizes(7) = 21
            columnSizes(8) = 21
            columnSizes(9) = 100
            columnSizes(10) = 21
            columnSizes(11) = 15
            columnSizes(12) = 2
            columnSizes(13) = 8
            columnSizes(14) = 2
            columnSizes(15) = 21
            columnSizes(16) = 30
            columnSizes(17) = 1
            columnSizes(18) = 2
            columnSizes(19) = 50
            columnSizes(20) = 50
            columnSizes(21) = 50
            columnSizes(22) = 8000
            columnSizes(23) = 8000

            For columnIndex = 0 To table.Columns.Count - 1
                token = LookupHandlers.ExtractAlphanumericToken(table.Rows(0).Item(columnIndex).ToString)
                If StringTable.ReadString(1022115).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(787124)
                ElseIf StringTable.ReadString(918280).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(787192)
                ElseIf StringTable.ReadString(3290782).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(787712)
                ElseIf StringTable.ReadString(3290885).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3222694)
                ElseIf StringTable.ReadString(3290986).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290559)
                ElseIf StringTable.ReadString(3291041).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290576)
                ElseIf StringTable.ReadString(3291154).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290593)
                ElseIf StringTable.ReadString(3291247).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290610)
                ElseIf StringTable.ReadString(3291342).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290629)
                ElseIf StringTable.ReadString(919067).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(915798)
                ElseIf StringTable.ReadString(3291439).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290646)
                ElseIf StringTable.ReadString(3291528).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290689)
                ElseIf StringTable.ReadString(3291597).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(2611329)
                ElseIf StringTable.ReadString(3291650).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3025702)
                ElseIf StringTable.ReadString(3291761).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290722)
                ElseIf StringTable.ReadString(3291834).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3223052)
                ElseIf StringTable.ReadString(3291895).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(3290755)
                ElseIf StringTable.ReadString(3224342).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(1093407)
                ElseIf StringTable.ReadString(921327).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(916354)
                ElseIf StringTable.ReadString(921400).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(888720)
                ElseIf StringTable.ReadString(921493).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(888739)
                ElseIf StringTable.ReadString(921586).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(888758)
                ElseIf StringTable.ReadString(921679).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(888777)
                ElseIf StringTable.ReadString(921772).Contains(token) And token.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = StringTable.ReadString(888796)
                End If
            Next

            If table.Columns.IndexOf(StringTable.ReadString(787124)) = -1 And table.Columns.IndexOf(StringTable.ReadString(787192)) = -1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3291998), StringTable.ReadString(3290500), 0, MsgBoxStyle.Critical, "", Nothing, StringTable.ReadString(12546))
                Return
            End If

            For columnIndex = 0 To columnNames.Length - 1
                If table.Columns.IndexOf(columnNames(columnIndex)) = -1 Then
                    table.Columns.Add(columnNames(columnIndex))
                End If
            Next

            sql = StringTable.ReadString(890561)
            sql += StringTable.ReadString(3292196)
            sql += StringTable.ReadString(3292356)

            For rowIndex As Integer = 1 To table.Rows.Count - 1
                sql += StringTable.ReadString(3293768)

                For columnIndex = 0 To columnNames.Length - 1
                    sql += columnNames(columnIndex).ToString.Trim & StringTable.ReadString(798982)
                Next
                sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(892211)

                For columnIndex = 0 To columnNames.Length - 1
                    If columnTypes(columnIndex) = StringTable.ReadString(107892) Then
                        sql = sql + LookupHandlers.FormatAmount2(table.Rows(rowIndex).Item(columnNames(columnIndex)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                    ElseIf columnTypes(columnIndex) = StringTable.ReadString(107705) Then
                        sql += If(table.Rows(rowIndex).Item(columnNames(columnIndex)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(table.Rows(rowIndex).Item(columnNames(columnIndex)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                    ElseIf columnTypes(columnIndex) = StringTable.ReadString(95057) Then
                        sql += LookupHandlers.FormatQuotedSegment(table.Rows(rowIndex).Item(columnNames(columnIndex)).ToString.Trim, columnSizes(columnIndex), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                    Else
                        sql += If(table.Rows(rowIndex).Item(columnNames(columnIndex)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(table.Rows(rowIndex).Item(columnNames(columnIndex)).ToString.Trim, columnSizes(columnIndex), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                    End If
                Next
                sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
            Next

            sql += StringTable.ReadString(3293825).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
            sql += StringTable.ReadString(3317391)
            sql += StringTable.ReadString(910160)

            DictionaryAddIn.EnsureConnected(False)

            command.Connection = DictionaryAddIn.Connection
            command.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
            command.CommandType = CommandType.Text

            command.CommandText = StringTable.ReadString(910211)
            Dim firstResult As Integer = command.ExecuteNonQuery

            command.CommandText = StringTable.ReadString(910425)
            Dim secondResult As Integer = command.ExecuteNonQuery

            command.CommandText = sql

            Dim outputParameter As SqlParameter = command.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
            command.Parameters.Item(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
            DictionaryAddIn.BypassTriggers = True
            Try
                Dim insertResult As Integer = command.ExecuteNonQuery
                resultMessage = command.Parameters.Item(StringTable.ReadString(912677)).Value.ToString
            Finally
                DictionaryAddIn.BypassTriggers = False
                command.CommandText = StringTable.ReadString(910211)
                Dim finalResult As Integer = command.ExecuteNonQuery
            End Try

            DictionaryAddIn.ShowMessage(StringTable.ReadString(3317551) & resultMessage.Trim, StringTable.ReadString(3317610), 0, 0, "", Drawing.Color.LimeGreen, StringTable.ReadString(12546))

            System.Windows.Forms.Clipboard.Clear()

        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3317669), 0, MsgBoxStyle.Critical, "", Drawing.Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub

    Public Shared Sub ShowAboutForm(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim aboutForm As New KeyEntryForm
        With aboutForm
            .Action = StringTable.ReadString(3037899)
            .KeyValue = ""
        End With
        aboutForm.Show()

    End Sub

End Class

End Namespace
