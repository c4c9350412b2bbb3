Imports Microsoft.Dexterity.Bridge
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub ExportGridToSql(sender As Object, e As EventArgs)
            Dim cmdCarga As New SqlCommand
            Dim strSQL As String

            Dim dt As New DataTable()

            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))

            Else
                If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
                    If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3597355), StringTable.ReadString(3597597), 0, 4, 16) = 6 Then
                        ClipboardReporter.ResetForm()
                    End If
                Else

                    If DictionaryAddIn.HasErrors Then

                        Dim x As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    ElseIf DictionaryAddIn.IsProcessing Then
                        Dim y As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))


                    Else
                        DictionaryAddIn.EnsureConnected(False)
                        If CType(DictionaryAddIn.ActiveWindow, WindowProxy).IsChanged Then
                            Dim diferencias As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3024554), StringTable.ReadString(3597634), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Else

                            Try
                                Dim campo1 As String
                                Dim x As Integer
                                Dim fileColumnA(13) As String
                                Dim limitar_texto(13) As Integer
                                Dim inKeyValueA(13) As String

                                fileColumnA(0) = StringTable.ReadString(787124)
                                fileColumnA(1) = StringTable.ReadString(787761)
                                fileColumnA(2) = StringTable.ReadString(787744)
                                fileColumnA(3) = StringTable.ReadString(3025760)
                                fileColumnA(4) = StringTable.ReadString(3025777)
                                fileColumnA(5) = StringTable.ReadString(3597677)
                                fileColumnA(6) = StringTable.ReadString(3597694)
                                fileColumnA(7) = StringTable.ReadString(3597711)
                                fileColumnA(8) = StringTable.ReadString(3597726)
                                fileColumnA(9) = StringTable.ReadString(3597737)
                                fileColumnA(10) = StringTable.ReadString(915880)
                                fileColumnA(11) = StringTable.ReadString(3025823)
                                fileColumnA(12) = StringTable.ReadString(3597754)
                                fileColumnA(13) = StringTable.ReadString(3597771)

                                inKeyValueA(0) = StringTable.ReadString(95057)
                                inKeyValueA(1) = StringTable.ReadString(95057)
                                inKeyValueA(2) = StringTable.ReadString(95057)
                                inKeyValueA(3) = StringTable.ReadString(107892)
                                inKeyValueA(4) = StringTable.ReadString(95057)
                                inKeyValueA(5) = StringTable.ReadString(107892)
                                inKeyValueA(6) = StringTable.ReadString(107892)
                                inKeyValueA(7) = StringTable.ReadString(107892)
                                inKeyValueA(8) = StringTable.ReadString(107892)
                                inKeyValueA(9) = StringTable.ReadString(107892)
                                inKeyValueA(10) = StringTable.ReadString(95057)
                                inKeyValueA(11) = StringTable.ReadString(95057)
                                inKeyValueA(12) = StringTable.ReadString(107892)
                                inKeyValueA(13) = StringTable.ReadString(95057)

                                limitar_texto(0) = 30
                                limitar_texto(1) = 15
                                limitar_texto(2) = 10
                                limitar_texto(3) = 8
                                limitar_texto(4) = 10
                                limitar_texto(5) = 8
                                limitar_texto(6) = 2
                                limitar_texto(7) = 2
                                limitar_texto(8) = 8
                                limitar_texto(9) = 2
                                limitar_texto(10) = 8
                                limitar_texto(11) = 8
                                limitar_texto(12) = 8
                                limitar_texto(13) = 10
                                For x = 0 To dt.Columns.Count - 1
                                    campo1 = LookupHandlers.ExtractAlphanumericToken(dt.Rows(0).Item(x).ToString())
                                    If StringTable.ReadString(3597790).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(787124)
                                    End If
                                    If StringTable.ReadString(3597857).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3025760)
                                    End If
                                    If StringTable.ReadString(3597922).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3025777)
                                    End If
                                    If StringTable.ReadString(3031499).Contains(campo1) And campo1.Length > 2 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3025823)
                                    End If
                                    If StringTable.ReadString(3597947).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3597771)
                                    End If
                                    If StringTable.ReadString(3598058).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(787761)
                                    End If
                                    If StringTable.ReadString(3598115).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(787744)
                                    End If
                                    If StringTable.ReadString(3598160).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(915880)
                                    End If
                                    If StringTable.ReadString(3598175).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3597726)
                                    End If
                                    If StringTable.ReadString(3598228).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3597754)
                                    End If
                                    If StringTable.ReadString(3598283).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3597677)
                                    End If
                                    If StringTable.ReadString(3598342).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3597694)
                                    End If
                                    If StringTable.ReadString(3598387).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3597711)
                                    End If
                                    If StringTable.ReadString(3598430).Contains(campo1) And campo1.Length > 1 Then
                                        dt.Columns(x).ColumnName = StringTable.ReadString(3597737)
                                    End If

                                Next


                                If dt.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Then  ' Validar que la columna existe actualmente en la tabla

                                    Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3032373), StringTable.ReadString(3597634), 0, 16, "", Nothing, StringTable.ReadString(12546))
                                    Exit Sub


                                End If

                                For x = 0 To fileColumnA.Length - 1
                                    If dt.Columns.IndexOf(fileColumnA(x)) = -1 Then
                                        Dim fileColumn As DataColumn = dt.Columns.Add(fileColumnA(x))

                                    End If


                                Next

                                cmdCarga.Connection = DictionaryAddIn.Connection
                                cmdCarga.CommandType = CommandType.Text

                                strSQL = StringTable.ReadString(3598541)
                                strSQL += StringTable.ReadString(3598687)

                                For y As Integer = 1 To dt.Rows.Count - 1
                                    strSQL += StringTable.ReadString(3599439)
                                    For x = 0 To fileColumnA.Length - 1
                                        strSQL = strSQL & fileColumnA(x).ToString().Trim() & StringTable.ReadString(798982)
                                    Next
                                    strSQL = Mid(strSQL, 1, Len(strSQL) - 2) & StringTable.ReadString(892211)
                                    For x = 0 To fileColumnA.Length - 1
                                        If inKeyValueA(x) = StringTable.ReadString(107892) Then
                                            strSQL = strSQL + LookupHandlers.FormatAmount2(dt.Rows(y).Item(fileColumnA(x)).ToString().Trim(), StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                                        ElseIf inKeyValueA(x) = StringTable.ReadString(107705) Then
                                            strSQL = strSQL & If(dt.Rows(y).Item(fileColumnA(x)).ToString().Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(928979) & LookupHandlers.FormatDate(dt.Rows(y).Item(fileColumnA(x)).ToString().Trim(), StringTable.ReadString(841564)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                                        ElseIf inKeyValueA(x) = StringTable.ReadString(95057) Then
                                            strSQL = strSQL & LookupHandlers.FormatQuotedSegment(dt.Rows(y).Item(fileColumnA(x)).ToString().Trim(), limitar_texto(x), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                                        Else
                                            strSQL = strSQL & If(dt.Rows(y).Item(fileColumnA(x)).ToString().Trim() = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(y).Item(fileColumnA(x)).ToString().Trim(), limitar_texto(x), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                                        End If
                                    Next
                                    strSQL = Mid(strSQL, 1, Len(strSQL) - 2) & StringTable.ReadString(794957)
                                Next
                                strSQL = strSQL & StringTable.ReadString(3599492).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                                strSQL += StringTable.ReadString(3616036)
                                strSQL += StringTable.ReadString(910160)

                                DictionaryAddIn.EnsureConnected(False)
                                cmdCarga.Connection = DictionaryAddIn.Connection
                                cmdCarga.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                                cmdCarga.CommandType = CommandType.Text
                                cmdCarga.CommandText = StringTable.ReadString(910211)

                                cmdCarga.ExecuteNonQuery()

                                cmdCarga.CommandText = StringTable.ReadString(910425)
                                Dim setupRows As Integer = cmdCarga.ExecuteNonQuery()

                                cmdCarga.CommandText = strSQL
                                Dim rowCount As Integer

                                Dim outParamResultados As SqlParameter = cmdCarga.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)

                                Dim outParamResultadosparamValue As String

                                cmdCarga.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                                DictionaryAddIn.BypassTriggers = True
                                Try
                                    rowCount = cmdCarga.ExecuteNonQuery()
                                    outParamResultadosparamValue = cmdCarga.Parameters(StringTable.ReadString(912677)).Value.ToString()
                                Finally
                                    DictionaryAddIn.BypassTriggers = False
                                    cmdCarga.CommandText = StringTable.ReadString(910211)
                                    rowCount = cmdCarga.ExecuteNonQuery
                                End Try
                                Dim mensaje As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3616178) & outParamResultadosparamValue.Trim(), StringTable.ReadString(3616235), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                                System.Windows.Forms.Clipboard.Clear()
                            Catch ex As Exception
                                Dim mensajeError As Boolean = DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3616290), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                            End Try

                        End If


                    End If


                End If

            End If
        End Sub
    End Class
End Namespace
