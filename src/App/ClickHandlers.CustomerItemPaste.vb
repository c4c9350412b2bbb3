Namespace App
Partial Friend Class ClickHandlers
    Public Shared Sub OpenMessageForm(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim keyForm As New KeyEntryForm
        With keyForm
            .Action = StringTable.ReadString(3406581)
            .KeyValue = ""
        End With
        keyForm.Show()
    End Sub
    Public Shared Sub PasteCustomerItems(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim importCommand As New System.Data.SqlClient.SqlCommand
        Dim sqlText As String
        Dim sheetTable As New System.Data.DataTable

        DictionaryAddIn.Importing = False

        If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, System.Drawing.Color.Red, StringTable.ReadString(12546))
            Exit Sub
        End If

        If Not LookupHandlers.PasteClipboardIntoTable(sheetTable) Then
            If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3406606), StringTable.ReadString(3406852), 0, 4, 16) = 6 Then
                ClipboardReporter.ShowReport()
                Exit Sub
            End If
        Else
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            If DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            DictionaryAddIn.EnsureConnected(False)
            If DictionaryAddIn.HostWindow.IsChanged Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3406899), StringTable.ReadString(3406988), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If
            Try
                Dim headerToken As String
                Dim columnIndex As Integer
                Dim columnNames As [String]() = New [String](13) {}
                Dim columnTypes As [String]() = New [String](13) {}
                Dim columnWidths As Integer() = New Integer(13) {}
                columnNames(0) = StringTable.ReadString(787124)
                columnNames(1) = StringTable.ReadString(787107)
                columnNames(2) = StringTable.ReadString(3407029)
                columnNames(3) = StringTable.ReadString(3407054)
                columnNames(4) = StringTable.ReadString(3407079)
                columnNames(5) = StringTable.ReadString(3407112)
                columnNames(6) = StringTable.ReadString(3407151)
                columnNames(7) = StringTable.ReadString(3407166)
                columnNames(8) = StringTable.ReadString(1093302)
                columnNames(9) = StringTable.ReadString(1093319)
                columnNames(10) = StringTable.ReadString(1093336)
                columnNames(11) = StringTable.ReadString(3407181)
                columnNames(12) = StringTable.ReadString(1446707)
                columnNames(13) = StringTable.ReadString(3407204)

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
                columnTypes(12) = StringTable.ReadString(107705)
                columnTypes(13) = StringTable.ReadString(107705)

                columnWidths(0) = 30
                columnWidths(1) = 15
                columnWidths(2) = 30
                columnWidths(3) = 50
                columnWidths(4) = 15
                columnWidths(5) = 10
                columnWidths(6) = 20
                columnWidths(7) = 20
                columnWidths(8) = 20
                columnWidths(9) = 20
                columnWidths(10) = 20
                columnWidths(11) = 30
                columnWidths(12) = 8
                columnWidths(13) = 8

                For columnIndex = 0 To sheetTable.Columns.Count - 1
                    headerToken = LookupHandlers.ExtractAlphanumericToken(sheetTable.Rows(0).Item(columnIndex).ToString())
                    If StringTable.ReadString(1233428).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(3407219).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(787107)
                    ElseIf StringTable.ReadString(3407298).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(3407029)
                    ElseIf StringTable.ReadString(3407393).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(3407054)
                    ElseIf StringTable.ReadString(3407537).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(3407079)
                    ElseIf StringTable.ReadString(3407667).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(3407112)
                    ElseIf StringTable.ReadString(3407742).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(3407151)
                    ElseIf StringTable.ReadString(3407787).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(3407166)
                    ElseIf StringTable.ReadString(1096692).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(1093302)
                    ElseIf StringTable.ReadString(1096739).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(1093319)
                    ElseIf StringTable.ReadString(1096786).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(1093336)
                    ElseIf StringTable.ReadString(3407832).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(3407181)
                    ElseIf StringTable.ReadString(3407923).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(1446707)
                    ElseIf StringTable.ReadString(3408050).Contains(headerToken) And headerToken.Length > 2 Then
                        sheetTable.Columns(columnIndex).ColumnName = StringTable.ReadString(3407204)
                    End If
                Next

                If sheetTable.Columns.IndexOf(StringTable.ReadString(787107)) = -1 Or sheetTable.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3408167), StringTable.ReadString(3406988), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                For columnIndex = 0 To columnNames.Length - 1
                    If sheetTable.Columns.IndexOf(columnNames(columnIndex)) = -1 Then
                        sheetTable.Columns.Add(columnNames(columnIndex))
                    End If
                Next


                sqlText = StringTable.ReadString(890561)

                sqlText += StringTable.ReadString(3408359)
                sqlText += StringTable.ReadString(3408531)
                For xx_rws As Integer = 1 To sheetTable.Rows.Count - 1
                    sqlText += StringTable.ReadString(3409429)

                    For columnIndex = 0 To columnNames.Length - 1
                        sqlText += columnNames(columnIndex).ToString.Trim & StringTable.ReadString(798982)
                    Next

                    sqlText = Mid(sqlText, 1, Len(sqlText) - 2)
                    sqlText += StringTable.ReadString(892211)

                    For columnIndex = 0 To columnNames.Length - 1
                        If columnTypes(columnIndex) = StringTable.ReadString(107892) Then
                            'Monto
                            sqlText = sqlText + LookupHandlers.FormatAmount2(sheetTable.Rows(xx_rws).Item(columnNames(columnIndex)).ToString.Trim(), StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                        ElseIf columnTypes(columnIndex) = StringTable.ReadString(107705) Then
                            'Fechas
                            sqlText += If(sheetTable.Rows(xx_rws).Item(columnNames(columnIndex)).ToString.Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(sheetTable.Rows(xx_rws).Item(columnNames(columnIndex)).ToString.Trim(), StringTable.ReadString(841564)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                        ElseIf columnTypes(columnIndex) = StringTable.ReadString(95057) Then
                            'Entero
                            sqlText += LookupHandlers.FormatQuotedSegment(sheetTable.Rows(xx_rws).Item(columnNames(columnIndex)).ToString.Trim(), columnWidths(columnIndex), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            'Cadena derecha
                            sqlText += If(sheetTable.Rows(xx_rws).Item(columnNames(columnIndex)).ToString.Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(sheetTable.Rows(xx_rws).Item(columnNames(columnIndex)).ToString.Trim(), columnWidths(columnIndex), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If
                    Next
                    sqlText = Mid(sqlText, 1, Len(sqlText) - 2)
                    sqlText += StringTable.ReadString(794957)
                Next
                sqlText += StringTable.ReadString(3409492).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                sqlText += StringTable.ReadString(3425854)
                sqlText += StringTable.ReadString(910160)


                With importCommand
                    .Connection = DictionaryAddIn.Connection
                    .CommandType = CommandType.Text
                    .CommandText = StringTable.ReadString(910211)
                    .ExecuteNonQuery()
                    .CommandText = StringTable.ReadString(910425)

                    Dim setupRows As Integer = importCommand.ExecuteNonQuery()

                    .CommandText = sqlText
                    Dim messageParameter As System.Data.SqlClient.SqlParameter = importCommand.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    .Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                    .CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    DictionaryAddIn.BypassTriggers = True

                    Dim resultMessage As String
                    Try
                        Dim loadedRows As Integer = importCommand.ExecuteNonQuery()
                        resultMessage = .Parameters(StringTable.ReadString(912677)).Value.ToString
                    Finally
                        DictionaryAddIn.BypassTriggers = False
                        .CommandText = StringTable.ReadString(910211)
                        Dim cleanupRows As Integer = importCommand.ExecuteNonQuery()
                    End Try

                    Dim shown As Boolean = DictionaryAddIn.ShowMessage(resultMessage.Trim(), StringTable.ReadString(3426024), 0, 0, "", System.Drawing.Color.LimeGreen, StringTable.ReadString(12546))


                End With

            Catch x As Exception

                DictionaryAddIn.BypassTriggers = False
                Dim shownError As Boolean = DictionaryAddIn.ShowMessage(x.Message, StringTable.ReadString(3406852), 0, 16, "", System.Drawing.Color.Red, StringTable.ReadString(12546))

            Finally
                importCommand.Dispose()
            End Try
        End If



    End Sub
    Public Shared Sub OnNoOpClick(ByVal sender As Object, ByVal e As System.EventArgs)


    End Sub

End Class
End Namespace
