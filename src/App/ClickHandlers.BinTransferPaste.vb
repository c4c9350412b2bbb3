Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Namespace App
    Partial Friend Class ClickHandlers

        Public Shared Sub PasteBinTransfer(ByVal sender As Object, ByVal e As EventArgs)

            Dim CmdInsert As SqlCommand = New SqlCommand()

            Dim ssql As String


            Dim dtdownloadexcel As New DataTable

            If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If
            If Not LookupHandlers.PasteClipboardIntoTable(dtdownloadexcel) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1232825), StringTable.ReadString(1233079), 0, 4, 16) = 6 Then
                    ClipboardReporter.ReportClipboard()
                End If
                Exit Sub
            End If


            If DictionaryAddIn.HasErrors Then

                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))

                Exit Sub

            ElseIf DictionaryAddIn.IsProcessing Then

                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))

                Exit Sub
            End If

            Dim resultMessage As String

            'analizar si contiene todos los campos necesarios
            Dim campo As Integer
            Dim existentrec As Boolean

            For campo = 0 To dtdownloadexcel.Columns.Count - 1

                existentrec = StringTable.ReadString(913249).Contains(CStr(LookupHandlers.ExtractAlphanumericToken(dtdownloadexcel.Rows(0).Item(campo).ToString))) And dtdownloadexcel.Rows(0).Item(campo).ToString.Trim.Length > 2

            Next


            Dim CamposTable(21) As String
            Dim Longitudcampos(21) As Integer
            Dim campotype(21) As String
            CamposTable(0) = StringTable.ReadString(787870)
            CamposTable(1) = StringTable.ReadString(1233144)
            CamposTable(2) = StringTable.ReadString(1053827)
            CamposTable(3) = StringTable.ReadString(787124)
            CamposTable(4) = StringTable.ReadString(787141)
            CamposTable(5) = StringTable.ReadString(1233171)
            CamposTable(6) = StringTable.ReadString(915880)
            CamposTable(7) = StringTable.ReadString(787812)
            CamposTable(8) = StringTable.ReadString(1233186)
            CamposTable(9) = StringTable.ReadString(787924)
            CamposTable(10) = StringTable.ReadString(1154492)
            CamposTable(11) = StringTable.ReadString(1233203)
            CamposTable(12) = StringTable.ReadString(1233220)
            CamposTable(13) = StringTable.ReadString(1233249)
            CamposTable(14) = StringTable.ReadString(916379)
            CamposTable(15) = StringTable.ReadString(916354)
            CamposTable(16) = StringTable.ReadString(787986)
            CamposTable(17) = StringTable.ReadString(888720)
            CamposTable(18) = StringTable.ReadString(888739)
            CamposTable(19) = StringTable.ReadString(888758)
            CamposTable(20) = StringTable.ReadString(888777)
            CamposTable(21) = StringTable.ReadString(888796)

            campotype(0) = StringTable.ReadString(95057)
            campotype(1) = StringTable.ReadString(107705)
            campotype(2) = StringTable.ReadString(95057)
            campotype(3) = StringTable.ReadString(95057)
            campotype(4) = StringTable.ReadString(95057)
            campotype(5) = StringTable.ReadString(107892)
            campotype(6) = StringTable.ReadString(95057)
            campotype(7) = StringTable.ReadString(95057)
            campotype(8) = StringTable.ReadString(107892)
            campotype(9) = StringTable.ReadString(95057)
            campotype(10) = StringTable.ReadString(107892)
            campotype(11) = StringTable.ReadString(107892)
            campotype(12) = StringTable.ReadString(107892)
            campotype(13) = StringTable.ReadString(95057)
            campotype(14) = StringTable.ReadString(107705)
            campotype(15) = StringTable.ReadString(107892)
            campotype(16) = StringTable.ReadString(95057)
            campotype(17) = StringTable.ReadString(95057)
            campotype(18) = StringTable.ReadString(95057)
            campotype(19) = StringTable.ReadString(95057)
            campotype(20) = StringTable.ReadString(95057)
            campotype(21) = StringTable.ReadString(95057)

            Longitudcampos(0) = 17
            Longitudcampos(1) = 8
            Longitudcampos(2) = 15
            Longitudcampos(3) = 30
            Longitudcampos(4) = 10
            Longitudcampos(5) = 2
            Longitudcampos(6) = 8
            Longitudcampos(7) = 15
            Longitudcampos(8) = 21
            Longitudcampos(9) = 15
            Longitudcampos(10) = 1
            Longitudcampos(11) = 1
            Longitudcampos(12) = 1
            Longitudcampos(13) = 20
            Longitudcampos(14) = 8
            Longitudcampos(15) = 2
            Longitudcampos(16) = 15
            Longitudcampos(17) = 50
            Longitudcampos(18) = 50
            Longitudcampos(19) = 50
            Longitudcampos(20) = 8000
            Longitudcampos(21) = 8000

            Try
                'estandarizar la tabla
                For campo = 0 To dtdownloadexcel.Columns.Count - 1
                    Dim headerToken As String = CStr(LookupHandlers.ExtractAlphanumericToken(dtdownloadexcel.Rows(0).Item(campo).ToString))

                    If StringTable.ReadString(1233270).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(787870)
                    ElseIf StringTable.ReadString(1233355).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(1233144)
                    ElseIf StringTable.ReadString(1154948).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(1053827)
                    ElseIf StringTable.ReadString(1233428).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(787124)
                    ElseIf StringTable.ReadString(1053960).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(787141)
                    ElseIf StringTable.ReadString(1233485).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(1233171)
                    ElseIf StringTable.ReadString(1060317).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(915880)
                    ElseIf StringTable.ReadString(1233530).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(787812)
                    ElseIf StringTable.ReadString(1233583).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(1233186)
                    ElseIf StringTable.ReadString(1233622).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(787924)
                    ElseIf StringTable.ReadString(1233673).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(1154492)
                    ElseIf StringTable.ReadString(1233732).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(1233203)
                    ElseIf StringTable.ReadString(1233789).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(1233220)
                    ElseIf StringTable.ReadString(1233923).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(1233249)
                    ElseIf StringTable.ReadString(1234018).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(916379)
                    ElseIf StringTable.ReadString(1097138).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(1234085).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(787986)
                    ElseIf StringTable.ReadString(889603).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(889694).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(889785).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(889876).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(889967).Contains(headerToken) And headerToken.Length > 2 Then
                        dtdownloadexcel.Columns(campo).ColumnName = StringTable.ReadString(888796)
                    End If

                Next

                If dtdownloadexcel.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or dtdownloadexcel.Columns.IndexOf(StringTable.ReadString(1233186)) = -1 Or
                   dtdownloadexcel.Columns.IndexOf(StringTable.ReadString(787141)) = -1 Or dtdownloadexcel.Columns.IndexOf(StringTable.ReadString(787812)) = -1 Or
                   dtdownloadexcel.Columns.IndexOf(StringTable.ReadString(787924)) = -1 Then

                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1234116), StringTable.ReadString(1233079), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If


                Dim Campo1 As Integer

                For Campo1 = 0 To CamposTable.Length - 1
                    If dtdownloadexcel.Columns.IndexOf(CamposTable(Campo1)) = -1 Then
                        Dim column As DataColumn = dtdownloadexcel.Columns.Add(CamposTable(Campo1))
                    End If
                Next


                CmdInsert.Connection = DictionaryAddIn.Connection
                CmdInsert.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                CmdInsert.CommandType = CommandType.Text

                ssql = StringTable.ReadString(1157721)
                ssql = ssql + StringTable.ReadString(1234348)
                ssql = ssql + StringTable.ReadString(1234544)
                ssql = ssql + StringTable.ReadString(1063538)


                For ff = 1 To dtdownloadexcel.Rows.Count - 1


                    ssql = ssql + StringTable.ReadString(1235834)

                    For Campo1 = 0 To CamposTable.Length - 1


                        ssql = ssql + CamposTable(Campo1).ToString.Trim + StringTable.ReadString(798982)


                    Next
                    ssql = Mid(ssql, 1, Len(ssql) - 2) + StringTable.ReadString(892211)

                    For Campo1 = 0 To CamposTable.Length - 1

                        Dim cellValue As String = dtdownloadexcel.Rows(ff)(CamposTable(Campo1)).ToString.Trim
                        Select Case CamposTable(Campo1)

                            Case StringTable.ReadString(1233171)

                                Select Case cellValue.ToUpper
                                    Case "", StringTable.ReadString(1235911), StringTable.ReadString(1235914), StringTable.ReadString(1235919), StringTable.ReadString(1235932)

                                        cellValue = StringTable.ReadString(13381)
                                    Case StringTable.ReadString(782691), StringTable.ReadString(782684), StringTable.ReadString(782656), StringTable.ReadString(1235943)

                                        cellValue = StringTable.ReadString(13384)
                                    Case StringTable.ReadString(1235960), StringTable.ReadString(1235971), StringTable.ReadString(94507)

                                        cellValue = StringTable.ReadString(13387)
                                    Case StringTable.ReadString(1235976), StringTable.ReadString(1235981), StringTable.ReadString(1235992), StringTable.ReadString(1236005), StringTable.ReadString(881908)

                                        cellValue = StringTable.ReadString(13390)

                                End Select


                            Case StringTable.ReadString(1154492)

                                Select Case cellValue.ToUpper
                                    Case StringTable.ReadString(13378), StringTable.ReadString(95054), StringTable.ReadString(1236024), StringTable.ReadString(89498), StringTable.ReadString(107892), StringTable.ReadString(94529)

                                        cellValue = StringTable.ReadString(13378)

                                    Case StringTable.ReadString(13381), StringTable.ReadString(5582), StringTable.ReadString(39355), StringTable.ReadString(1236031), StringTable.ReadString(821403)

                                        cellValue = StringTable.ReadString(13381)

                                End Select


                            Case StringTable.ReadString(1233203)

                                Select Case cellValue.ToUpper
                                    Case StringTable.ReadString(13378), StringTable.ReadString(1236034), StringTable.ReadString(1236041), StringTable.ReadString(878397), StringTable.ReadString(1236052), StringTable.ReadString(1236073), StringTable.ReadString(1236100)

                                        cellValue = StringTable.ReadString(13378)

                                    Case StringTable.ReadString(13381), StringTable.ReadString(5582), StringTable.ReadString(39355), StringTable.ReadString(1236031), StringTable.ReadString(821403), StringTable.ReadString(1236137), StringTable.ReadString(880961), StringTable.ReadString(1236142), StringTable.ReadString(1236157), StringTable.ReadString(1236174)

                                        cellValue = StringTable.ReadString(13381)

                                End Select


                            Case StringTable.ReadString(1233220)

                                Select Case cellValue.ToUpper
                                    Case StringTable.ReadString(13378), StringTable.ReadString(95054), StringTable.ReadString(1236024), StringTable.ReadString(89498), StringTable.ReadString(107892), StringTable.ReadString(94529), StringTable.ReadString(1236041), StringTable.ReadString(1236034), StringTable.ReadString(1236201)

                                        cellValue = StringTable.ReadString(13378)

                                    Case StringTable.ReadString(13381), StringTable.ReadString(5582), StringTable.ReadString(39355), StringTable.ReadString(1236031), StringTable.ReadString(821403), StringTable.ReadString(1236222)

                                        cellValue = StringTable.ReadString(13381)

                                End Select

                        End Select

                        If campotype(Campo1) = StringTable.ReadString(107892) Then
                            If CamposTable(Campo1) = StringTable.ReadString(1233186) Then
                                cellValue = CStr(LookupHandlers.FormatAmount2(cellValue, StringTable.ReadString(841564), 5))
                            Else
                                cellValue = CStr(LookupHandlers.FormatAmount2(cellValue, StringTable.ReadString(841564), 2))
                            End If
                        ElseIf campotype(Campo1) = StringTable.ReadString(107705) Then
                            cellValue = If(cellValue = "", StringTable.ReadString(841564), StringTable.ReadString(928979) + LookupHandlers.FormatDate(cellValue, StringTable.ReadString(95327)) + StringTable.ReadString(892273))
                        Else
                            cellValue = If(cellValue = "", StringTable.ReadString(841564), LookupHandlers.ExtractLeadingSegment(cellValue, Longitudcampos(Campo1), ""))
                        End If

                        If cellValue = StringTable.ReadString(841564) Then

                            ssql = ssql + cellValue + StringTable.ReadString(798982)

                        ElseIf campotype(Campo1) = StringTable.ReadString(107892) Then
                            ssql = ssql + cellValue + StringTable.ReadString(798982)

                        ElseIf campotype(Campo1) = StringTable.ReadString(107705) Then
                            ssql = ssql + cellValue + StringTable.ReadString(798982)

                        Else
                            ssql = ssql + StringTable.ReadString(18808) + cellValue.Replace("'", "''") + StringTable.ReadString(827095)
                        End If

                    Next

                    ssql = Mid(ssql, 1, Len(ssql) - 2) + StringTable.ReadString(794957)


                Next

                ssql = ssql + StringTable.ReadString(1063644)
                ssql = ssql + StringTable.ReadString(1063663)
                ssql = ssql + StringTable.ReadString(1160320)
                ssql = ssql + StringTable.ReadString(1063924)
                ssql = ssql + StringTable.ReadString(1160558)
                ssql = ssql + StringTable.ReadString(99594)
                ssql = ssql + StringTable.ReadString(1236233).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) + StringTable.ReadString(87886)
                ssql = ssql + StringTable.ReadString(100603)
                ssql = ssql + StringTable.ReadString(1256457)
                ssql = ssql + StringTable.ReadString(910160)

                DictionaryAddIn.EnsureConnected(False)

                CmdInsert.Connection = DictionaryAddIn.Connection
                CmdInsert.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                CmdInsert.CommandType = CommandType.Text
                CmdInsert.CommandText = StringTable.ReadString(910211)

                Dim clearedRows As Integer = CmdInsert.ExecuteNonQuery
                CmdInsert.CommandText = StringTable.ReadString(910425)

                CmdInsert.ExecuteNonQuery()

                CmdInsert.CommandText = ssql

                Dim userDateParameter = CmdInsert.Parameters.Add(StringTable.ReadString(1205857), SqlDbType.DateTime)


                CmdInsert.Parameters(StringTable.ReadString(1205857)).Direction = ParameterDirection.Input
                CmdInsert.Parameters(StringTable.ReadString(1205857)).Value = Dynamics.Globals.UserDate.Value


                Dim messageParameter = CmdInsert.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                CmdInsert.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output

                DictionaryAddIn.BypassTriggers = True

                Try
                    Dim loadedRows = CmdInsert.ExecuteNonQuery()
                    resultMessage = CmdInsert.Parameters(StringTable.ReadString(912677)).Value.ToString
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    CmdInsert.CommandText = StringTable.ReadString(910211)
                    CmdInsert.ExecuteNonQuery()
                End Try

                If resultMessage.Trim <> "" Then
                    DictionaryAddIn.ShowMessage(resultMessage.Trim, StringTable.ReadString(1256651), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                    Clipboard.Clear()

                End If


            Catch ex As Exception
                DictionaryAddIn.BypassTriggers = False
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(1256722), 0, 0, "", Color.Red, StringTable.ReadString(12546))

            End Try


        End Sub


    End Class
End Namespace
