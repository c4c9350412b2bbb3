Imports System.Data.SqlClient

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub ShowItemNumberForm(sender As Object, e As EventArgs)
            Dim itemForm As New KeyEntryForm()
            With itemForm
                .Action = StringTable.ReadString(3175391)
                .KeyValue = DictionaryAddIn.PurchaseOrderItems_RM00202.ItemNumber.Value.Trim
                .PendingText = ""
                .Show()
            End With
        End Sub

        Public Shared Sub PastePurchaseOrderLines(sender As Object, e As EventArgs)
            Dim cmdSq As SqlCommand = New SqlCommand
            Dim sqlStrX As String
            Dim myDtable As New DataTable

            DictionaryAddIn.CreatePOITrxType = False
            If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If
            '*** validate Clipboard before paste
            If Not LookupHandlers.PasteClipboardIntoTable(myDtable) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3175416), StringTable.ReadString(3175662), 0, 4, 16) = 6 Then

                    ClipboardReporter.CopyPastePurchaseOrder_Click()
                End If
                Exit Sub
            End If
            If DictionaryAddIn.POTypeIsInvoice Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            ElseIf DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub

            End If

            DictionaryAddIn.EnsureConnected(False)
            If DictionaryAddIn.PurchaseOrderEntry.IsChanged Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3148507), StringTable.ReadString(3175721), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            Try

                Dim Warning As String
                Dim I As Integer
                Dim MyColumns(2) As String
                Dim MyColumnsFields(2) As String
                Dim MyColumnsSize(2) As Integer
                MyColumns(0) = StringTable.ReadString(787141)
                MyColumns(1) = StringTable.ReadString(787812)
                MyColumns(2) = StringTable.ReadString(3175774)
                MyColumnsFields(0) = StringTable.ReadString(95057)
                MyColumnsFields(1) = StringTable.ReadString(95057)
                MyColumnsFields(2) = StringTable.ReadString(95057)
                MyColumnsSize(0) = 10
                MyColumnsSize(1) = 15
                MyColumnsSize(2) = 15
                For I = 0 To myDtable.Columns.Count - 1 Step 1
                    Warning = StringTable.ReadString(108849) & UCase(Replace(Replace(myDtable.Rows(0).Item(I).ToString.ToUpper.TrimEnd, StringTable.ReadString(13808), ""), StringTable.ReadString(108849), "")) & StringTable.ReadString(108849)
                    Warning = LookupHandlers.ExtractAlphanumericToken(myDtable.Rows(0).Item(I).ToString)
                    If StringTable.ReadString(3175789).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(787141)
                    ElseIf StringTable.ReadString(3175916).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(787812)
                    ElseIf StringTable.ReadString(2093010).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(3175774)
                    ElseIf StringTable.ReadString(3032298).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(2977766).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(2977829).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(2977892).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(2977955).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(2978018).Contains(Warning) And Warning.Length > 2 Then
                        myDtable.Columns(I).ColumnName = StringTable.ReadString(888796)
                    End If

                Next
                If myDtable.Columns.IndexOf(StringTable.ReadString(787141)) = -1 Or myDtable.Columns.IndexOf(StringTable.ReadString(787812)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3175935), StringTable.ReadString(3175721), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                For I = 0 To MyColumns.Length - 1 Step 1
                    If myDtable.Columns.IndexOf(MyColumns(I)) = -1 Then
                        myDtable.Columns.Add(MyColumns(I))
                    End If

                Next

                sqlStrX = StringTable.ReadString(890561)
                sqlStrX = sqlStrX & StringTable.ReadString(3176109)
                sqlStrX = sqlStrX & StringTable.ReadString(3176277)

                For RowIndex As Integer = 1 To myDtable.Rows.Count - 1 Step 1
                    sqlStrX = sqlStrX & StringTable.ReadString(3176455)
                    For I = 0 To MyColumns.Length - 1 Step 1
                        sqlStrX = sqlStrX & MyColumns(I).ToString.Trim & StringTable.ReadString(798982)

                    Next
                    sqlStrX = Mid(sqlStrX, 1, Len(sqlStrX) - 2) & StringTable.ReadString(892211)
                    For I = 0 To MyColumns.Length - 1 Step 1

                        If MyColumnsFields(I) = StringTable.ReadString(107892) Then
                            sqlStrX = sqlStrX + LookupHandlers.FormatAmount2(myDtable.Rows(RowIndex).Item(MyColumns(I)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf MyColumnsFields(I) = StringTable.ReadString(107705) Then
                            sqlStrX = sqlStrX & If(myDtable.Rows(RowIndex).Item(MyColumns(I)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(myDtable.Rows(RowIndex).Item(MyColumns(I)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf MyColumnsFields(I) = StringTable.ReadString(95057) Then
                            sqlStrX = sqlStrX & LookupHandlers.FormatQuotedSegment(myDtable.Rows(RowIndex).Item(MyColumns(I)).ToString.Trim, MyColumnsSize(I), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            sqlStrX = sqlStrX & If(myDtable.Rows(RowIndex).Item(MyColumns(I)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(myDtable.Rows(RowIndex).Item(MyColumns(I)).ToString.Trim, MyColumnsSize(I), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If
                    Next
                    sqlStrX = Mid(sqlStrX, 1, Len(sqlStrX) - 2) & StringTable.ReadString(794957)

                Next

                sqlStrX = sqlStrX & StringTable.ReadString(3176516).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                sqlStrX = sqlStrX & StringTable.ReadString(3186680)
                sqlStrX = sqlStrX & StringTable.ReadString(910160)

                DictionaryAddIn.EnsureConnected(False)
                cmdSq.Connection = DictionaryAddIn.Connection
                cmdSq.CommandText = StringTable.ReadString(910211)
                Dim clearedRows As Integer = cmdSq.ExecuteNonQuery
                cmdSq.CommandText = StringTable.ReadString(910425)
                Dim setupRows As Integer = cmdSq.ExecuteNonQuery

                cmdSq.Connection = DictionaryAddIn.Connection
                cmdSq.CommandType = CommandType.Text
                cmdSq.CommandText = sqlStrX
                Dim messageParameter As SqlParameter = cmdSq.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)

                cmdSq.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                cmdSq.CommandTimeout = DictionaryAddIn.PrintReportTimeoutSeconds

                DictionaryAddIn.UsedInParsingStoredProcedureOnly = True
                cmdSq.ExecuteNonQuery()
                DictionaryAddIn.UsedInParsingStoredProcedureOnly = False
                Dim resultMessage As String = cmdSq.Parameters(StringTable.ReadString(912677)).Value.ToString
                cmdSq.CommandText = StringTable.ReadString(910211)

                cmdSq.ExecuteNonQuery()
                DictionaryAddIn.ShowMessage(resultMessage.Trim, StringTable.ReadString(3186846), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                Clipboard.Clear()

            Catch ex As Exception

                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3186921), 0, 16, "", Color.Red, StringTable.ReadString(12546))

            End Try

        End Sub

        Public Shared Sub ShowAltItemNumberForm(sender As Object, e As EventArgs)
            Dim itemForm As New KeyEntryForm()
            With itemForm
                .Action = StringTable.ReadString(3186982)
                .KeyValue = DictionaryAddIn.AlternateItemWindow.ItemNumber.Value.Trim
                .PendingText = ""
                .Show()
            End With
        End Sub

    End Class
End Namespace
