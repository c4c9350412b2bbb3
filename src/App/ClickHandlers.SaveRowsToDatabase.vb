Imports Microsoft.Dexterity.Bridge

Namespace App

    Partial Friend Class ClickHandlers

        Public Shared Sub SaveRowsToDatabase(ByVal sender As Object, ByVal e As System.EventArgs)

            Dim sqlcmd As New Data.SqlClient.SqlCommand
            Dim dt As New DataTable

            DictionaryAddIn.Importing = False

            If Not DictionaryAddIn.FlagBit1 Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(887872), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If

            'LEER DE EXCEL
            If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3108260), StringTable.ReadString(3108512), 0, 4, 16) = 6 Then
                    ClipboardReporter.CopyReportBasic()
                    Exit Sub
                End If
            Else

                '**********************| VERIFICACIONES Y PROCESOS|**************************
                If DictionaryAddIn.HasErrors Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                If DictionaryAddIn.IsProcessing Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                DictionaryAddIn.EnsureConnected(False)

                'Comprobar si hay cambios en la ventana si es asi mostrar mensaje de que Existen cambios sin guardar y que deben Almacenarlos
                If CType(DictionaryAddIn.TargetWindow, WindowProxy).IsChanged Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3108577), StringTable.ReadString(3108654), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If
                '                                    +-----------------------------------+
                '*************************************|  REALIZAR LA IMPORTACION A GP     |***********************************
                '                                    +-----------------------------------+
                Try

                    Dim campo As String
                    Dim i As Integer

                    Dim camposCola(55) As String
                    Dim Tipo(55) As String
                    Dim Largo(55) As Integer

                    camposCola(0) = StringTable.ReadString(3024683)
                    camposCola(1) = StringTable.ReadString(3108699)
                    camposCola(2) = StringTable.ReadString(3108716)
                    camposCola(3) = StringTable.ReadString(3024700)
                    camposCola(4) = StringTable.ReadString(1053574)
                    camposCola(5) = StringTable.ReadString(3024903)
                    camposCola(6) = StringTable.ReadString(3024918)
                    camposCola(7) = StringTable.ReadString(3024939)
                    camposCola(8) = StringTable.ReadString(3025221)
                    camposCola(9) = StringTable.ReadString(3025238)
                    camposCola(10) = StringTable.ReadString(3025204)
                    camposCola(11) = StringTable.ReadString(3025255)
                    camposCola(12) = StringTable.ReadString(3025029)
                    camposCola(13) = StringTable.ReadString(3024666)
                    camposCola(14) = StringTable.ReadString(3024717)
                    camposCola(15) = StringTable.ReadString(1912094)
                    camposCola(16) = StringTable.ReadString(3024777)
                    camposCola(17) = StringTable.ReadString(916082)
                    camposCola(18) = StringTable.ReadString(1912032)
                    camposCola(19) = StringTable.ReadString(2785777)
                    camposCola(20) = StringTable.ReadString(3025078)
                    camposCola(21) = StringTable.ReadString(3025099)
                    camposCola(22) = StringTable.ReadString(3025120)
                    camposCola(23) = StringTable.ReadString(3025141)
                    camposCola(24) = StringTable.ReadString(3025162)
                    camposCola(25) = StringTable.ReadString(3025183)
                    camposCola(26) = StringTable.ReadString(1053557)
                    camposCola(27) = StringTable.ReadString(3108733)
                    camposCola(28) = StringTable.ReadString(3108762)
                    camposCola(29) = StringTable.ReadString(3108805)
                    camposCola(30) = StringTable.ReadString(3108852)
                    camposCola(31) = StringTable.ReadString(3108873)
                    camposCola(32) = StringTable.ReadString(3108902)
                    camposCola(33) = StringTable.ReadString(3108939)
                    camposCola(34) = StringTable.ReadString(3108962)
                    camposCola(35) = StringTable.ReadString(3108993)
                    camposCola(36) = StringTable.ReadString(3109018)
                    camposCola(37) = StringTable.ReadString(3109045)
                    camposCola(38) = StringTable.ReadString(3109086)
                    camposCola(39) = StringTable.ReadString(3109143)
                    camposCola(40) = StringTable.ReadString(3109222)
                    camposCola(41) = StringTable.ReadString(3109267)
                    camposCola(42) = StringTable.ReadString(787744)
                    camposCola(43) = StringTable.ReadString(3025777)
                    camposCola(44) = StringTable.ReadString(3025760)
                    camposCola(45) = StringTable.ReadString(1021487)
                    camposCola(46) = StringTable.ReadString(3025719)
                    camposCola(47) = StringTable.ReadString(3109312)
                    camposCola(48) = StringTable.ReadString(3109357)
                    camposCola(49) = StringTable.ReadString(3109404)
                    camposCola(50) = StringTable.ReadString(3109451)
                    camposCola(51) = StringTable.ReadString(888720)
                    camposCola(52) = StringTable.ReadString(888739)
                    camposCola(53) = StringTable.ReadString(888758)
                    camposCola(54) = StringTable.ReadString(888777)
                    camposCola(55) = StringTable.ReadString(888796)

                    Tipo(0) = StringTable.ReadString(95057)
                    Tipo(1) = StringTable.ReadString(95057)
                    Tipo(2) = StringTable.ReadString(107892)
                    Tipo(3) = StringTable.ReadString(107892)
                    Tipo(4) = StringTable.ReadString(107892)
                    Tipo(5) = StringTable.ReadString(95057)
                    Tipo(6) = StringTable.ReadString(107892)
                    Tipo(7) = StringTable.ReadString(107892)
                    Tipo(8) = StringTable.ReadString(107892)
                    Tipo(9) = StringTable.ReadString(107892)
                    Tipo(10) = StringTable.ReadString(107892)
                    Tipo(11) = StringTable.ReadString(107892)
                    Tipo(12) = StringTable.ReadString(107892)
                    Tipo(13) = StringTable.ReadString(95057)
                    Tipo(14) = StringTable.ReadString(107892)
                    Tipo(15) = StringTable.ReadString(95057)
                    Tipo(16) = StringTable.ReadString(107892)
                    Tipo(17) = StringTable.ReadString(95057)
                    Tipo(18) = StringTable.ReadString(95057)
                    Tipo(19) = StringTable.ReadString(107892)
                    Tipo(20) = StringTable.ReadString(95057)
                    Tipo(21) = StringTable.ReadString(95057)
                    Tipo(22) = StringTable.ReadString(95057)
                    Tipo(23) = StringTable.ReadString(95057)
                    Tipo(24) = StringTable.ReadString(95057)
                    Tipo(25) = StringTable.ReadString(95057)
                    Tipo(26) = StringTable.ReadString(107892)
                    Tipo(27) = StringTable.ReadString(95057)
                    Tipo(28) = StringTable.ReadString(95057)
                    Tipo(29) = StringTable.ReadString(95057)
                    Tipo(30) = StringTable.ReadString(95057)
                    Tipo(31) = StringTable.ReadString(95057)
                    Tipo(32) = StringTable.ReadString(95057)
                    Tipo(33) = StringTable.ReadString(95057)
                    Tipo(34) = StringTable.ReadString(95057)
                    Tipo(35) = StringTable.ReadString(95057)
                    Tipo(36) = StringTable.ReadString(95057)
                    Tipo(37) = StringTable.ReadString(95057)
                    Tipo(38) = StringTable.ReadString(95057)
                    Tipo(39) = StringTable.ReadString(95057)
                    Tipo(40) = StringTable.ReadString(95057)
                    Tipo(41) = StringTable.ReadString(95057)
                    Tipo(42) = StringTable.ReadString(95057)
                    Tipo(43) = StringTable.ReadString(95057)
                    Tipo(44) = StringTable.ReadString(107892)
                    Tipo(45) = StringTable.ReadString(107892)
                    Tipo(46) = StringTable.ReadString(107892)
                    Tipo(47) = StringTable.ReadString(107892)
                    Tipo(48) = StringTable.ReadString(107892)
                    Tipo(49) = StringTable.ReadString(107892)
                    Tipo(50) = StringTable.ReadString(107892)
                    Tipo(51) = StringTable.ReadString(95057)
                    Tipo(52) = StringTable.ReadString(95057)
                    Tipo(53) = StringTable.ReadString(95057)
                    Tipo(54) = StringTable.ReadString(95057)
                    Tipo(55) = StringTable.ReadString(95057)

                    Largo(0) = 10
                    Largo(1) = 30
                    Largo(2) = 1
                    Largo(3) = 2
                    Largo(4) = 2
                    Largo(5) = 10
                    Largo(6) = 1
                    Largo(7) = 2
                    Largo(8) = 1
                    Largo(9) = 1
                    Largo(10) = 1
                    Largo(11) = 1
                    Largo(12) = 1
                    Largo(13) = 10
                    Largo(14) = 2
                    Largo(15) = 15
                    Largo(16) = 2
                    Largo(17) = 15
                    Largo(18) = 11
                    Largo(19) = 2
                    Largo(20) = 10
                    Largo(21) = 10
                    Largo(22) = 10
                    Largo(23) = 10
                    Largo(24) = 10
                    Largo(25) = 10
                    Largo(26) = 2
                    Largo(27) = 75
                    Largo(28) = 75
                    Largo(29) = 75
                    Largo(30) = 75
                    Largo(31) = 75
                    Largo(32) = 75
                    Largo(33) = 75
                    Largo(34) = 75
                    Largo(35) = 75
                    Largo(36) = 75
                    Largo(37) = 75
                    Largo(38) = 75
                    Largo(39) = 75
                    Largo(40) = 75
                    Largo(41) = 75
                    Largo(42) = 10
                    Largo(43) = 10
                    Largo(44) = 2
                    Largo(45) = 1
                    Largo(46) = 4
                    Largo(47) = 1
                    Largo(48) = 1
                    Largo(49) = 4
                    Largo(50) = 4
                    Largo(51) = 50
                    Largo(52) = 50
                    Largo(53) = 50
                    Largo(54) = 8000
                    Largo(55) = 8000

                    'renombrar si existen columnas equivalentes
                    For i = 0 To dt.Columns.Count - 1
                        campo = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0).Item(i).ToString))
                        If StringTable.ReadString(3109500).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024683)
                        ElseIf StringTable.ReadString(3109545).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108699)
                        ElseIf StringTable.ReadString(3109608).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108716)
                        ElseIf StringTable.ReadString(3109655).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024700)
                        ElseIf StringTable.ReadString(3109694).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1053574)
                        ElseIf StringTable.ReadString(3109753).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024903)
                        ElseIf StringTable.ReadString(3109796).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024918)
                        ElseIf StringTable.ReadString(3109857).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024939)
                        ElseIf StringTable.ReadString(3109932).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025221)
                        ElseIf StringTable.ReadString(3109989).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025238)
                        ElseIf StringTable.ReadString(3110056).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025204)
                        ElseIf StringTable.ReadString(3110117).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025255)
                        ElseIf StringTable.ReadString(3110186).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025029)
                        ElseIf StringTable.ReadString(3110239).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024666)
                        ElseIf StringTable.ReadString(3110306).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024717)
                        ElseIf StringTable.ReadString(3110359).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1912094)
                        ElseIf StringTable.ReadString(3110418).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3024777)
                        ElseIf StringTable.ReadString(3110501).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(916082)
                        ElseIf StringTable.ReadString(3110598).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1912032)
                        ElseIf StringTable.ReadString(3110667).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(2785777)
                        ElseIf StringTable.ReadString(3110720).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025078)
                        ElseIf StringTable.ReadString(3110771).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025099)
                        ElseIf StringTable.ReadString(3110822).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025120)
                        ElseIf StringTable.ReadString(3110873).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025141)
                        ElseIf StringTable.ReadString(3110924).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025162)
                        ElseIf StringTable.ReadString(3110975).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025183)
                        ElseIf StringTable.ReadString(3111026).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1053557)
                        ElseIf StringTable.ReadString(3111091).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108733)
                        ElseIf StringTable.ReadString(3111158).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108762)
                        ElseIf StringTable.ReadString(3111251).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108805)
                        ElseIf StringTable.ReadString(3111348).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108852)
                        ElseIf StringTable.ReadString(3111399).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108873)
                        ElseIf StringTable.ReadString(3111466).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108902)
                        ElseIf StringTable.ReadString(3111547).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108939)
                        ElseIf StringTable.ReadString(3111600).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108962)
                        ElseIf StringTable.ReadString(3111669).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3108993)
                        ElseIf StringTable.ReadString(3111728).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109018)
                        ElseIf StringTable.ReadString(3111791).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109045)
                        ElseIf StringTable.ReadString(3111878).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109086)
                        ElseIf StringTable.ReadString(3111997).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109143)
                        ElseIf StringTable.ReadString(3112159).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109222)
                        ElseIf StringTable.ReadString(3112256).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109267)
                        ElseIf StringTable.ReadString(2100321).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(787744)
                        ElseIf StringTable.ReadString(3112353).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025777)
                        ElseIf StringTable.ReadString(3112400).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025760)
                        ElseIf StringTable.ReadString(3112445).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(1021487)
                        ElseIf StringTable.ReadString(3112518).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3025719)
                        ElseIf StringTable.ReadString(3112603).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109312)
                        ElseIf StringTable.ReadString(3112708).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109357)
                        ElseIf StringTable.ReadString(3112817).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109404)
                        ElseIf StringTable.ReadString(3112926).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(3109451)
                        ElseIf StringTable.ReadString(889603).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888720)
                        ElseIf StringTable.ReadString(889694).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888739)
                        ElseIf StringTable.ReadString(889785).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888758)
                        ElseIf StringTable.ReadString(889876).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888777)
                        ElseIf StringTable.ReadString(889967).Contains(campo) And campo.Length > 2 Then
                            dt.Columns(i).ColumnName = StringTable.ReadString(888796)
                        End If
                    Next

                    If dt.Columns.IndexOf(StringTable.ReadString(3024683)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(3108699)) = -1 Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(3113039), StringTable.ReadString(3113263), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub

                    End If

                    For i = 0 To camposCola.Length - 1
                        If dt.Columns.IndexOf(camposCola(i)) = -1 Then
                            dt.Columns.Add(camposCola(i))
                        End If
                    Next

                    'CREAR LOS INSERT
                    Dim sqlScript As String
                    Dim insertHeader As String
                    sqlScript = StringTable.ReadString(890561)
                    sqlScript &= StringTable.ReadString(3113314)
                    sqlScript &= StringTable.ReadString(3113510)
                    insertHeader = StringTable.ReadString(3116946)

                    For t = 0 To camposCola.Length - 1
                        insertHeader &= camposCola(t).ToString.Trim & StringTable.ReadString(798982)
                    Next t
                    insertHeader = Mid(insertHeader, 1, Len(insertHeader) - 2) & StringTable.ReadString(892211)

                    For f = 1 To dt.Rows.Count - 1
                        sqlScript &= insertHeader
                        For i = 0 To camposCola.Length - 1
                            If Tipo(i) = StringTable.ReadString(107892) Then
                                sqlScript = sqlScript + LookupHandlers.FormatAmount2(dt.Rows(f).Item(camposCola(i)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)
                            ElseIf Tipo(i) = StringTable.ReadString(107705) Then
                                sqlScript &= If(dt.Rows(f).Item(camposCola(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(dt.Rows(f).Item(camposCola(i)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)
                            ElseIf Tipo(i) = StringTable.ReadString(95057) Then
                                sqlScript &= LookupHandlers.FormatQuotedSegment(dt.Rows(f).Item(camposCola(i)).ToString.Trim, Largo(i), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                            Else
                                sqlScript &= If(dt.Rows(f).Item(camposCola(i)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(dt.Rows(f).Item(camposCola(i)).ToString.Trim, Largo(i), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                            End If
                        Next i
                        sqlScript = Mid(sqlScript, 1, Len(sqlScript) - 2) & StringTable.ReadString(794957)
                    Next f

                    sqlScript &= StringTable.ReadString(3117011).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                    sqlScript &= StringTable.ReadString(3148009)
                    sqlScript &= StringTable.ReadString(910160)
                    sqlcmd.Connection = DictionaryAddIn.Connection
                    sqlcmd.CommandText = StringTable.ReadString(910211)

                    Dim x As Integer

                    x = sqlcmd.ExecuteNonQuery
                    sqlcmd.CommandText = StringTable.ReadString(910425)
                    x = sqlcmd.ExecuteNonQuery

                    sqlcmd.Connection = DictionaryAddIn.Connection
                    sqlcmd.CommandType = Data.CommandType.Text

                    sqlcmd.CommandText = sqlScript

                    Dim messageParameter As SqlClient.SqlParameter = sqlcmd.Parameters.Add(StringTable.ReadString(912677), Data.SqlDbType.VarChar, 4000)
                    sqlcmd.Parameters(StringTable.ReadString(912677)).Direction = Data.ParameterDirection.Output
                    sqlcmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    DictionaryAddIn.BypassTriggers = True
                    Dim salidamsg As String
                    Try
                        x = sqlcmd.ExecuteNonQuery
                        salidamsg = sqlcmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                    Finally
                        DictionaryAddIn.BypassTriggers = False
                        sqlcmd.CommandText = StringTable.ReadString(910211)
                        x = sqlcmd.ExecuteNonQuery
                    End Try

                    DictionaryAddIn.ShowMessage(salidamsg.Trim, StringTable.ReadString(3148183), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))

                    Clipboard.Clear()

                Catch ex As Exception
                    DictionaryAddIn.BypassTriggers = False

                    DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3113263), 0, 16, "", Color.Red, StringTable.ReadString(12546))

                End Try
            End If
        End Sub

    End Class

End Namespace
