Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Namespace App

    Partial Friend Class ClickHandlers

        Public Shared Sub PasteCashApply(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim command As New System.Data.SqlClient.SqlCommand
            Dim sql As String = ""
            Dim table As New System.Data.DataTable
            If Not LookupHandlers.PasteClipboardIntoTable(table) Then

                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1423697), StringTable.ReadString(1423933), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyCompactReport()
                End If
                Return
            End If

            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
                Return
            End If

            If DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Color.Empty, StringTable.ReadString(12546))
                Return
            End If

            If DictionaryAddIn.PaRmApplyDocumentWindow.IsChanged Then
                DictionaryAddIn.ShowMessage("There are unsaved changes in the current window. Please save before running a Batch Upload.", "Action Denied", 0, 16, "", Color.Empty, StringTable.ReadString(12546))
                Return
            End If

            Dim header As String
            Dim message As String
            Dim columnNames(10) As String
            Dim columnWidths(10) As Integer
            Dim columnTypes(10) As String

            'Storing column names in array
            columnNames(0) = StringTable.ReadString(787426)
            columnNames(1) = StringTable.ReadString(787409)
            columnNames(2) = StringTable.ReadString(1424070)
            columnNames(3) = StringTable.ReadString(1424087)
            columnNames(4) = StringTable.ReadString(1424104)
            columnNames(5) = StringTable.ReadString(1319814)
            columnNames(6) = StringTable.ReadString(1319831)
            columnNames(7) = StringTable.ReadString(1424121)
            columnNames(8) = StringTable.ReadString(1392291)
            columnNames(9) = StringTable.ReadString(113204)
            columnNames(10) = StringTable.ReadString(787107)

            ' Storing column types in array
            columnTypes(0) = StringTable.ReadString(95057)
            columnTypes(1) = StringTable.ReadString(95057)
            columnTypes(2) = StringTable.ReadString(107892)
            columnTypes(3) = StringTable.ReadString(107892)
            columnTypes(4) = StringTable.ReadString(107892)
            columnTypes(5) = StringTable.ReadString(107892)
            columnTypes(6) = StringTable.ReadString(107892)
            columnTypes(7) = StringTable.ReadString(107705)
            columnTypes(8) = StringTable.ReadString(107705)
            columnTypes(9) = StringTable.ReadString(95057)
            columnTypes(10) = StringTable.ReadString(95057)

            columnWidths(0) = 21
            columnWidths(1) = 21
            columnWidths(2) = 21
            columnWidths(3) = 4
            columnWidths(4) = 4
            columnWidths(5) = 21
            columnWidths(6) = 21
            columnWidths(7) = 8
            columnWidths(8) = 8
            columnWidths(9) = 8
            columnWidths(10) = 15

            For columnIndex As Integer = 0 To table.Columns.Count - 1

                header = CStr(LookupHandlers.ExtractAlphanumericToken(table.Rows(0).Item(columnIndex).ToString()))
                If StringTable.ReadString(1424140).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(0)

                ElseIf StringTable.ReadString(1424320).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(1)

                ElseIf StringTable.ReadString(1424524).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(2)

                ElseIf StringTable.ReadString(1424609).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(3)

                ElseIf StringTable.ReadString(1424839).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(4)

                ElseIf StringTable.ReadString(1425049).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(5)

                ElseIf StringTable.ReadString(1425118).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(6)

                ElseIf StringTable.ReadString(1425169).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(7)

                ElseIf StringTable.ReadString(1425212).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(8)

                ElseIf StringTable.ReadString(1425267).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(9)

                ElseIf StringTable.ReadString(1425286).Contains(header) And header.Length > 2 Then
                    table.Columns(columnIndex).ColumnName = columnNames(10)

                End If

            Next

            If table.Columns.IndexOf(columnNames(0)) = -1 Or table.Columns.IndexOf(columnNames(1)) = -1 Or table.Columns.IndexOf(columnNames(2)) = -1 Or table.Columns.IndexOf(columnNames(3)) = -1 Or table.Columns.IndexOf(columnNames(4)) = -1 Then
                DictionaryAddIn.ShowMessage("No records found in the batch.", "Batch Add Status", 0, 16, "", Color.Empty, StringTable.ReadString(12546))
                Return
            End If

            For i As Integer = 0 To columnNames.Length - 1 ' To add the extra column in DT which is missing in batch
                If table.Columns.IndexOf(columnNames(i)) = -1 Then
                    table.Columns.Add(columnNames(i))
                End If

            Next

            Dim customerNumber As String = ""
            Dim documentNumber As String = ""
            Try

                sql = StringTable.ReadString(890561)
                sql = sql + StringTable.ReadString(1425683)
                sql = sql + StringTable.ReadString(1425831)
                Dim value As String = ""
                For rowIndex As Integer = 1 To table.Rows.Count - 1
                    sql = sql + StringTable.ReadString(1426523)
                    For nameIndex As Integer = 0 To columnNames.Length - 1
                        sql = sql + columnNames(nameIndex).ToString().Trim() + StringTable.ReadString(798982)
                    Next
                    sql = Mid(sql, 1, Len(sql) - 2) + StringTable.ReadString(892211)
                    For valueIndex As Integer = 0 To columnNames.Length - 1
                        If columnTypes(valueIndex) = StringTable.ReadString(107892) Then
                            value = CStr(LookupHandlers.FormatAmount2(table.Rows(rowIndex).Item(columnNames(valueIndex)).ToString().Trim(), StringTable.ReadString(13378), 2))
                        ElseIf columnTypes(valueIndex) = StringTable.ReadString(107705) Then
                            value = If(table.Rows(rowIndex).Item(columnNames(valueIndex)).ToString().Trim() = "", StringTable.ReadString(1025913), StringTable.ReadString(928979) + LookupHandlers.FormatDate(table.Rows(rowIndex).Item(columnNames(valueIndex)).ToString().Trim(), StringTable.ReadString(95327)) + StringTable.ReadString(892273))
                        Else
                            value = LookupHandlers.ExtractLeadingSegment(table.Rows(rowIndex).Item(columnNames(valueIndex)).ToString().Trim(), columnWidths(valueIndex), "")
                        End If

                        Dim flagText As String
                        If columnNames(valueIndex) = StringTable.ReadString(113204) Then
                            flagText = value.ToUpper().Trim()
                            Select Case flagText
                                Case StringTable.ReadString(1426574), StringTable.ReadString(1160277), ""
                                    value = StringTable.ReadString(1426574)
                                Case StringTable.ReadString(1426585), StringTable.ReadString(1426600)
                                    value = StringTable.ReadString(1426585)
                            End Select
                        End If

                        Dim codeText As String
                        If columnNames(valueIndex) = StringTable.ReadString(1424087) Then
                            codeText = value.ToUpper().Replace(StringTable.ReadString(108849), "").Trim()
                            Select Case codeText

                                Case StringTable.ReadString(782694), StringTable.ReadString(1426603), StringTable.ReadString(782715), StringTable.ReadString(1100630)
                                    value = StringTable.ReadString(1100630)

                                Case StringTable.ReadString(782656), StringTable.ReadString(782684), StringTable.ReadString(782691), StringTable.ReadString(1100653)
                                    value = StringTable.ReadString(1100653)

                                Case StringTable.ReadString(1426608), StringTable.ReadString(1329026), StringTable.ReadString(1426631), StringTable.ReadString(1426646), StringTable.ReadString(1100682)
                                    value = StringTable.ReadString(1100682)

                            End Select
                        End If

                        If columnNames(valueIndex) = StringTable.ReadString(1424104) Then
                            Dim typeText As String = value.ToUpper().Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(114459), "").Trim()
                            Select Case typeText

                                Case StringTable.ReadString(1328774), StringTable.ReadString(782524), StringTable.ReadString(1426651), StringTable.ReadString(13381)
                                    value = StringTable.ReadString(13381)

                                Case StringTable.ReadString(1328799), StringTable.ReadString(1426656), StringTable.ReadString(1328818), StringTable.ReadString(13387)
                                    value = StringTable.ReadString(13387)

                                Case StringTable.ReadString(782549), StringTable.ReadString(1426661), StringTable.ReadString(1426674), StringTable.ReadString(782576), StringTable.ReadString(13390)
                                    value = StringTable.ReadString(13390)

                                Case StringTable.ReadString(1328842), StringTable.ReadString(1426693), StringTable.ReadString(881908), StringTable.ReadString(1328869), StringTable.ReadString(1328882), StringTable.ReadString(13393)
                                    value = StringTable.ReadString(13393)

                                Case StringTable.ReadString(1328887), StringTable.ReadString(1426708), StringTable.ReadString(95051), StringTable.ReadString(842347)
                                    value = StringTable.ReadString(842347)

                            End Select
                        End If

                        If columnTypes(valueIndex) = StringTable.ReadString(107892) Then
                            sql = sql + value + StringTable.ReadString(798982)
                        ElseIf columnTypes(valueIndex) = StringTable.ReadString(107705) Then
                            sql = sql + value + StringTable.ReadString(798982)
                        Else
                            sql = sql + StringTable.ReadString(18808) + value.Replace("'", "''") + StringTable.ReadString(827095)
                        End If

                    Next

                    sql = Mid(sql, 1, Len(sql) - 2) + StringTable.ReadString(794957)
                Next
                sql = sql + StringTable.ReadString(1426717).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) + StringTable.ReadString(87886)
                sql = sql + StringTable.ReadString(1445503)
                sql = sql + StringTable.ReadString(1052672)
                DictionaryAddIn.EnsureConnected(False)

                command.Connection = DictionaryAddIn.Connection
                command.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                command.CommandType = System.Data.CommandType.Text
                command.CommandText = StringTable.ReadString(910211)
                command.ExecuteNonQuery()

                command.CommandText = StringTable.ReadString(910425)
                Dim deletedRows As Integer = command.ExecuteNonQuery()
                command.CommandText = sql
                customerNumber = DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.Value

                If Not customerNumber.Trim = "" Then
                    documentNumber = DictionaryAddIn.PaRmApplyDocumentWindow.DocumentNumber.Value
                    DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.Value = ""
                    DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.RunValidate()
                End If
                Dim userDateParameter As SqlParameter = command.Parameters.Add("@UserDate", Data.SqlDbType.DateTime)
                command.Parameters("@UserDate").Direction = System.Data.ParameterDirection.Input
                command.Parameters("@UserDate").Value = Dynamics.Globals.UserDate.Value
                Dim messageParameter As SqlParameter = command.Parameters.Add("@ProcessingMessage_RET", Data.SqlDbType.VarChar, 4000)
                command.Parameters("@ProcessingMessage_RET").Direction = System.Data.ParameterDirection.Output

                DictionaryAddIn.BypassTriggers = True

                Try
                    Dim affectedRows As Integer = command.ExecuteNonQuery()
                    message = command.Parameters("@ProcessingMessage_RET").Value.ToString()
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    command.CommandText = StringTable.ReadString(910211)
                    Dim finalResult As Integer = command.ExecuteNonQuery()
                End Try

                Dim completed As Boolean = DictionaryAddIn.ShowMessage("Batch Upload completed." + vbCrLf + message.Trim(), StringTable.ReadString(1445722), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                Clipboard.Clear()

                If Not customerNumber.Trim = "" Then
                    DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.Value = customerNumber
                    DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.RunValidate()

                    If Not documentNumber.Trim = "" Then
                        DictionaryAddIn.PaRmApplyDocumentWindow.DocumentNumber.Value = documentNumber
                        DictionaryAddIn.PaRmApplyDocumentWindow.DocumentNumber.RunValidate()
                    End If
                End If

            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message, "Error", 0, 16, "", Color.Red, StringTable.ReadString(12546))
                If Not customerNumber.Trim = "" AndAlso DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.Value.Trim = "" Then
                    DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.Value = customerNumber
                    DictionaryAddIn.PaRmApplyDocumentWindow.CustomerNumber.RunValidate()

                    If Not documentNumber.Trim = "" Then
                        DictionaryAddIn.PaRmApplyDocumentWindow.DocumentNumber.Value = documentNumber
                        DictionaryAddIn.PaRmApplyDocumentWindow.DocumentNumber.RunValidate()
                    End If
                End If
            End Try

        End Sub

    End Class

End Namespace
