Imports System.Data.SqlClient

Namespace App

    Partial Friend Class ClickHandlers

        Public Shared Sub PastePriceSheet(sender As Object, e As EventArgs)

            Dim Command As New SqlCommand
            Dim SQLInsert As String
            Dim dtXMLPrices As New DataTable
            Dim PriceSheetDefault As String
            Dim Result As String

            DictionaryAddIn.Importing = False

            If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            'Import some data into a datatable
            If Not LookupHandlers.PasteClipboardIntoTable(dtXMLPrices) Then

                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3616331), StringTable.ReadString(3616573), 0, 4, 16) = vbYes Then
                    ClipboardReporter.CopyBasicReport()
                End If

                Exit Sub
            End If

            If DictionaryAddIn.HasErrors = True Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            If DictionaryAddIn.IsProcessing = True Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            DictionaryAddIn.EnsureConnected(False)

            If DictionaryAddIn.PriceSheetWindow.IsChanged Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3616612), StringTable.ReadString(3616693), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            Try

                PriceSheetDefault = DictionaryAddIn.PriceSheetWindow.PriceSheetId.Value.ToString.Trim

                Dim fieldNames(0 To 15), fieldTypes(0 To 15) As String
                Dim fieldLengths(0 To 15) As Integer
                Dim headerToken, u, c As String
                Dim v As Integer

                fieldNames(0) = StringTable.ReadString(787729)
                fieldNames(1) = StringTable.ReadString(787629)
                fieldNames(2) = StringTable.ReadString(3616728)
                fieldNames(3) = StringTable.ReadString(787124)
                fieldNames(4) = StringTable.ReadString(3616745)
                fieldNames(5) = StringTable.ReadString(1053814)
                fieldNames(6) = StringTable.ReadString(3616762)
                fieldNames(7) = StringTable.ReadString(3616779)
                fieldNames(8) = StringTable.ReadString(3616796)
                fieldNames(9) = StringTable.ReadString(3616813)
                fieldNames(10) = StringTable.ReadString(915880)
                fieldNames(11) = StringTable.ReadString(3616830)
                fieldNames(12) = StringTable.ReadString(3616845)
                fieldNames(13) = StringTable.ReadString(3616856)
                fieldNames(14) = StringTable.ReadString(3616873)
                fieldNames(15) = StringTable.ReadString(3616890)

                fieldTypes(0) = StringTable.ReadString(95057)
                fieldTypes(1) = StringTable.ReadString(107892)
                fieldTypes(2) = StringTable.ReadString(95057)
                fieldTypes(3) = StringTable.ReadString(95057)
                fieldTypes(4) = StringTable.ReadString(107892)
                fieldTypes(5) = StringTable.ReadString(107892)
                fieldTypes(6) = StringTable.ReadString(95057)
                fieldTypes(7) = StringTable.ReadString(95057)
                fieldTypes(8) = StringTable.ReadString(95057)
                fieldTypes(9) = StringTable.ReadString(107892)
                fieldTypes(10) = StringTable.ReadString(95057)
                fieldTypes(11) = StringTable.ReadString(107892)
                fieldTypes(12) = StringTable.ReadString(107892)
                fieldTypes(13) = StringTable.ReadString(107892)
                fieldTypes(14) = StringTable.ReadString(107892)
                fieldTypes(15) = StringTable.ReadString(107892)


                fieldLengths(0) = 16
                fieldLengths(1) = 21
                fieldLengths(2) = 1
                fieldLengths(3) = 32
                fieldLengths(4) = 4
                fieldLengths(5) = 4
                fieldLengths(6) = 10
                fieldLengths(7) = 2
                fieldLengths(8) = 20
                fieldLengths(9) = 2
                fieldLengths(10) = 10
                fieldLengths(11) = 21
                fieldLengths(12) = 21
                fieldLengths(13) = 21
                fieldLengths(14) = 21
                fieldLengths(15) = 21


                For v = 0 To dtXMLPrices.Columns.Count - 1

                    headerToken = CStr(LookupHandlers.ExtractAlphanumericToken(dtXMLPrices.Rows(0).Item(v).ToString))

                    If StringTable.ReadString(3616907).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(787729)
                    ElseIf StringTable.ReadString(3616976).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(787629)
                    ElseIf StringTable.ReadString(3617029).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(3616728)
                    ElseIf StringTable.ReadString(3617086).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(3617216).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(1053814)
                    ElseIf StringTable.ReadString(3617249).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(3616779)
                    ElseIf StringTable.ReadString(3617300).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(3616813)
                    ElseIf StringTable.ReadString(3617377).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(3616745)
                    ElseIf StringTable.ReadString(3617539).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(3616762)
                    ElseIf StringTable.ReadString(3617580).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(915880)
                    ElseIf StringTable.ReadString(3617605).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(3616830)
                    ElseIf StringTable.ReadString(3617686).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(3616845)
                    ElseIf StringTable.ReadString(3617751).Contains(headerToken) And headerToken.Length > 2 Then
                        dtXMLPrices.Columns.Item(v).ColumnName = StringTable.ReadString(3616856)
                    End If

                Next

                If dtXMLPrices.Columns.IndexOf(StringTable.ReadString(787729)) = -1 And DictionaryAddIn.PriceSheetWindow.PriceSheetId.Value.ToString.Trim = "" Or dtXMLPrices.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3617881), StringTable.ReadString(3618095), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                For v = 0 To fieldNames.Length - 1
                    If dtXMLPrices.Columns.IndexOf(fieldNames(v)) = -1 Then
                        Dim Cols As DataColumn = dtXMLPrices.Columns.Add(fieldNames(v))
                    End If
                Next

                SQLInsert = StringTable.ReadString(96495)
                SQLInsert = SQLInsert & StringTable.ReadString(3618128)
                SQLInsert = SQLInsert & StringTable.ReadString(3618288)

                For r = 1 To dtXMLPrices.Rows.Count - 1

                    SQLInsert = SQLInsert & StringTable.ReadString(3619234)


                    For v = 0 To fieldNames.Length - 1
                        SQLInsert = SQLInsert & fieldNames(v).ToString.Trim & StringTable.ReadString(798982)
                    Next

                    SQLInsert = Mid(SQLInsert, 1, Len(SQLInsert) - 2)
                    SQLInsert = SQLInsert & StringTable.ReadString(892211)

                    For v = 0 To fieldNames.Length - 1
                        If fieldNames(v) = StringTable.ReadString(1053814) Then
                            If Left(dtXMLPrices.Rows(r).Item(fieldNames(v)).ToString.ToUpper.Trim, 1) = StringTable.ReadString(107892) Or Left(dtXMLPrices.Rows(r).Item(fieldNames(v)).ToString.ToUpper.Trim, 1) = StringTable.ReadString(782546) Or Left(dtXMLPrices.Rows(r).Item(fieldNames(v)).ToString.ToUpper.Trim, 1) = StringTable.ReadString(13378) Then
                                dtXMLPrices.Rows(r).Item(fieldNames(v)) = StringTable.ReadString(13378)
                            Else
                                dtXMLPrices.Rows(r).Item(fieldNames(v)) = StringTable.ReadString(13381)
                            End If
                        End If

                        If fieldTypes(v) = StringTable.ReadString(107892) Then

                            Result = CStr(LookupHandlers.FormatAmount2(dtXMLPrices.Rows(r).Item(fieldNames(v)).ToString.Trim, StringTable.ReadString(841564), 2))

                        End If

                        If fieldTypes(v) = StringTable.ReadString(107705) Then

                            If dtXMLPrices.Rows(r).Item(fieldNames(v)).ToString.Trim = "" Then
                                Result = StringTable.ReadString(841564)
                            Else
                                Result = StringTable.ReadString(928979) & LookupHandlers.FormatDate(dtXMLPrices.Rows(r).Item(fieldNames(v)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)
                            End If

                        Else
                            If dtXMLPrices.Rows(r).Item(fieldNames(v)).ToString.Trim = "" Then
                                Result = StringTable.ReadString(841564)
                            Else
                                Result = LookupHandlers.ExtractLeadingSegment(dtXMLPrices.Rows(r).Item(fieldNames(v)).ToString.Trim, fieldLengths(v), "")
                            End If
                        End If

                        If fieldNames(v) = (StringTable.ReadString(787729)) And (Result.ToString.Trim = "" Or Result.ToString.Trim = StringTable.ReadString(841564)) Then
                            Result = DictionaryAddIn.PriceSheetWindow.PriceSheetId.Value.ToString.Trim
                        End If

                        If fieldNames(v) = (StringTable.ReadString(3616728)) And Result <> StringTable.ReadString(841564) Then
                            Result = Left(Result.ToUpper.Trim, 1)
                        End If


                        If fieldNames(v) = (StringTable.ReadString(3616779)) Then
                            u = Result.Replace(StringTable.ReadString(108849), "").ToUpper
                            Select Case u

                                Case StringTable.ReadString(3619291), StringTable.ReadString(107892), StringTable.ReadString(13381)
                                    Result = StringTable.ReadString(107892)

                                Case StringTable.ReadString(3619308), StringTable.ReadString(842010), StringTable.ReadString(13384)
                                    Result = StringTable.ReadString(842010)

                                Case StringTable.ReadString(3619335), StringTable.ReadString(885400), StringTable.ReadString(1160317), StringTable.ReadString(13387)
                                    Result = StringTable.ReadString(1160317)

                                Case StringTable.ReadString(3619352), StringTable.ReadString(1233186), StringTable.ReadString(3619377), StringTable.ReadString(1556902), StringTable.ReadString(3619386), StringTable.ReadString(13390)
                                    Result = StringTable.ReadString(1556902)

                                Case Else
                                    Result = StringTable.ReadString(107892)
                            End Select

                        End If


                        If fieldNames(v) = (StringTable.ReadString(3616813)) Then
                            c = Result.Replace(StringTable.ReadString(108849), "").ToUpper
                            Select Case c

                                Case StringTable.ReadString(3619391), StringTable.ReadString(3619428), StringTable.ReadString(95057), StringTable.ReadString(3619439), StringTable.ReadString(13381)
                                    Result = CStr(1)

                                Case StringTable.ReadString(3619446), StringTable.ReadString(3619481), StringTable.ReadString(1461669), StringTable.ReadString(3619490), StringTable.ReadString(13384)
                                    Result = CStr(2)

                                Case StringTable.ReadString(3619497), StringTable.ReadString(3619524), StringTable.ReadString(13387)
                                    Result = CStr(3)

                                Case Else
                                    Result = CStr(0)

                            End Select

                        End If


                        If Result = StringTable.ReadString(841564) Then
                            SQLInsert = SQLInsert & Result & StringTable.ReadString(798982)
                        ElseIf fieldTypes(v) = StringTable.ReadString(107892) Then
                            SQLInsert = CStr(SQLInsert + LookupHandlers.FormatAmount2(Result, StringTable.ReadString(13378), 2) + StringTable.ReadString(798982))
                        ElseIf fieldTypes(v) = StringTable.ReadString(107705) Then
                            SQLInsert = SQLInsert & Result & StringTable.ReadString(798982)
                        Else
                            SQLInsert = SQLInsert & StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(Result, 100, "").Replace("'", "''") & StringTable.ReadString(827095)
                        End If


                    Next

                    SQLInsert = Mid(SQLInsert, 1, Len(SQLInsert) - 2)
                    SQLInsert = SQLInsert & StringTable.ReadString(794957)

                Next

                SQLInsert = SQLInsert & StringTable.ReadString(3619533).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2)
                SQLInsert = SQLInsert & StringTable.ReadString(87886)

                SQLInsert = SQLInsert & StringTable.ReadString(3650443)

                SQLInsert = SQLInsert & StringTable.ReadString(910160)

                If DictionaryAddIn.PriceSheetWindow.PriceSheetId.Value.ToString.Trim <> "" Then
                    DictionaryAddIn.PriceSheetWindow.SaveButton.RunValidate()
                End If

                DictionaryAddIn.EnsureConnected(False)


                Command.Connection = DictionaryAddIn.Connection
                Command.CommandType = CommandType.Text
                Command.CommandText = StringTable.ReadString(910211)
                Command.ExecuteNonQuery()

                Command.CommandText = StringTable.ReadString(910425)
                Command.ExecuteNonQuery()


                Command.CommandText = SQLInsert

                ' Add return value parameter
                Command.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                Command.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                DictionaryAddIn.BypassTriggers = True
                Try
                    Command.ExecuteNonQuery()
                Finally
                    DictionaryAddIn.BypassTriggers = False
                End Try

                DictionaryAddIn.PriceSheetWindow.PriceSheetId.Value = PriceSheetDefault
                DictionaryAddIn.PriceSheetWindow.PriceSheetId.RunValidate()

                ' Get the result value and display it
                Result = Command.Parameters(StringTable.ReadString(912677)).Value.ToString()

                Command.CommandText = StringTable.ReadString(910211)
                Command.ExecuteNonQuery()

                DictionaryAddIn.ShowMessage(StringTable.ReadString(3650601) & Result.Trim, StringTable.ReadString(3650650), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

                Clipboard.Clear()

            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3650705), 0, 16, "", Color.Red, StringTable.ReadString(12546))
            End Try

        End Sub

    End Class

End Namespace
