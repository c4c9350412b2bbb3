Imports System.Data.SqlClient

Namespace App
Partial Friend Class ClickHandlers
    Public Shared Sub HandleClosed(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Shared Function EscapeQuoted(ByVal value As String) As String
        Dim Quote As String = StringTable.ReadString(18808)
        If String.IsNullOrEmpty(value) OrElse String.IsNullOrEmpty(Quote) Then Return value
        Return value.Replace(Quote, Quote & Quote)
    End Function
    Public Shared Sub HandleShown(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Public Shared Sub PasteItemCurrency(ByVal sender As Object, ByVal e As EventArgs)

        Dim SQLCmd As New SqlCommand
        Dim sqlScript, insertHeader As String
        Dim Dt_LoadData As New DataTable
        DictionaryAddIn.Importing = False
        If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
            Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If
        If Not LookupHandlers.PasteClipboardIntoTable(Dt_LoadData) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3094887), StringTable.ReadString(3095135), 0, 4, 16) = 6 Then
                ClipboardReporter.ShowClipboardReport()
                Exit Sub
            End If
        Else
            If DictionaryAddIn.HasErrors Then
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            If DictionaryAddIn.IsProcessing Then
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            DictionaryAddIn.EnsureConnected(False)
            If DictionaryAddIn.GpWindow.IsChanged Then
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3095194), StringTable.ReadString(3095265), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            Try
                Dim TmpStr As String
                Dim i As Integer
                Dim arr1(10) As String
                Dim arr3(10) As String
                Dim arrInt1(10) As Integer
                arr1(0) = StringTable.ReadString(787124)
                arr1(1) = StringTable.ReadString(787761)
                arr1(2) = StringTable.ReadString(2118218)
                arr1(3) = StringTable.ReadString(3024852)
                arr1(4) = StringTable.ReadString(1093407)
                arr1(5) = StringTable.ReadString(916354)
                arr1(6) = StringTable.ReadString(888720)
                arr1(7) = StringTable.ReadString(888739)
                arr1(8) = StringTable.ReadString(888758)
                arr1(9) = StringTable.ReadString(888777)
                arr1(10) = StringTable.ReadString(888796)

                arr3(0) = StringTable.ReadString(95057)
                arr3(1) = StringTable.ReadString(95057)
                arr3(2) = StringTable.ReadString(107892)
                arr3(3) = StringTable.ReadString(107892)
                arr3(4) = StringTable.ReadString(107892)
                arr3(5) = StringTable.ReadString(107892)
                arr3(6) = StringTable.ReadString(95057)
                arr3(7) = StringTable.ReadString(95057)
                arr3(8) = StringTable.ReadString(95057)
                arr3(9) = StringTable.ReadString(95057)
                arr3(10) = StringTable.ReadString(95057)
                arrInt1(0) = 30
                arrInt1(1) = 15
                arrInt1(2) = 2
                arrInt1(3) = 21
                arrInt1(4) = 1
                arrInt1(5) = 2
                arrInt1(6) = 50
                arrInt1(7) = 50
                arrInt1(8) = 50
                arrInt1(9) = 8000
                arrInt1(10) = 8000

                For i = 0 To Dt_LoadData.Columns.Count - 1
                    TmpStr = LookupHandlers.ExtractAlphanumericToken(Dt_LoadData.Rows(0).Item(i).ToString)
                    If StringTable.ReadString(1093483).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(1822982).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(787761)
                    ElseIf StringTable.ReadString(3095304).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(2118218)
                    ElseIf StringTable.ReadString(3095369).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(3024852)
                    ElseIf StringTable.ReadString(3095410).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(1093407)
                    ElseIf StringTable.ReadString(1097138).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(889603).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(889694).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(889785).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(889876).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(889967).Contains(TmpStr) And TmpStr.Length > 2 Then
                        Dt_LoadData.Columns(i).ColumnName = StringTable.ReadString(888796)
                    End If
                Next

                If Dt_LoadData.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or Dt_LoadData.Columns.IndexOf(StringTable.ReadString(787761)) = -1 Then
                    Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3095523), StringTable.ReadString(3095721), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                For i = 0 To arr1.Length - 1
                    If Dt_LoadData.Columns.IndexOf(arr1(i)) = -1 Then
                        Dt_LoadData.Columns.Add(arr1(i))
                    End If
                Next

                sqlScript = StringTable.ReadString(890561)
                sqlScript = sqlScript & StringTable.ReadString(3095766)
                sqlScript = sqlScript & StringTable.ReadString(3095954)

                insertHeader = StringTable.ReadString(3096672)
                For i = 0 To arr1.Length - 1
                    insertHeader = insertHeader & arr1(i).ToString.Trim & StringTable.ReadString(798982)
                Next
                insertHeader = Mid(insertHeader, 1, Len(insertHeader) - 2) & StringTable.ReadString(892211)

                For rowIndex As Integer = 1 To Dt_LoadData.Rows.Count - 1

                    sqlScript = sqlScript & insertHeader

                    For i = 0 To arr1.Length - 1

                        If arr3(i) = StringTable.ReadString(107892) Then
                            sqlScript = sqlScript + LookupHandlers.FormatAmount2(Dt_LoadData.Rows(rowIndex).Item(arr1(i)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf arr3(i) = StringTable.ReadString(107705) Then
                            sqlScript = sqlScript & If(Dt_LoadData.Rows(rowIndex).Item(arr1(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(Dt_LoadData.Rows(rowIndex).Item(arr1(i)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        Else
                            sqlScript = sqlScript & If(Dt_LoadData.Rows(rowIndex).Item(arr1(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & EscapeQuoted(LookupHandlers.ExtractLeadingSegment(Dt_LoadData.Rows(rowIndex).Item(arr1(i)).ToString.Trim, arrInt1(i), "")) & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If

                    Next

                    sqlScript = Mid(sqlScript, 1, Len(sqlScript) - 2) & StringTable.ReadString(794957)

                Next

                sqlScript = sqlScript & StringTable.ReadString(3096733).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)

                sqlScript = sqlScript & StringTable.ReadString(3108033)

                sqlScript = sqlScript & StringTable.ReadString(910160)

                SQLCmd.Connection = DictionaryAddIn.Connection

                SQLCmd.CommandText = StringTable.ReadString(910211)

                Dim clearedRows As Integer = SQLCmd.ExecuteNonQuery

                SQLCmd.CommandText = StringTable.ReadString(910425)

                Dim setupRows As Integer = SQLCmd.ExecuteNonQuery

                SQLCmd.Connection = DictionaryAddIn.Connection
                SQLCmd.CommandType = CommandType.Text
                SQLCmd.CommandText = sqlScript

                Dim Errorparam As SqlParameter = SQLCmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                SQLCmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                SQLCmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds

                DictionaryAddIn.BypassTriggers = True
                Dim ErrorString As String
                Try
                    Dim loadedRows As Integer = SQLCmd.ExecuteNonQuery
                    ErrorString = SQLCmd.Parameters(StringTable.ReadString(912677)).Value.ToString()
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    SQLCmd.CommandText = StringTable.ReadString(910211)
                    Dim cleanupRows As Integer = SQLCmd.ExecuteNonQuery
                End Try

                Dim Done As Boolean = DictionaryAddIn.ShowMessage(ErrorString.Trim, StringTable.ReadString(3108199), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

                System.Windows.Forms.Clipboard.Clear()
            Catch ex As Exception
                DictionaryAddIn.BypassTriggers = False
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3095721), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            Finally
                SQLCmd.Dispose()
            End Try
        End If

    End Sub
End Class
End Namespace
