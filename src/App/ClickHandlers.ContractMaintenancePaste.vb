Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class ClickHandlers


#Region "EventHandlers"

        Public Shared Sub PasteContractMaintenance(sender As Object, e As EventArgs)
            Dim cmd As New SqlCommand
            Dim strsql2 As String
            Dim dt As New DataTable

            DictionaryAddIn.Importing = False
            If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
                If (DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))) Then

                End If
            Else
                If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
                    If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(1982307), StringTable.ReadString(1982551), 0, 4, 16) = 6 Then
                        ClipboardReporter.ShowReport()
                    End If
                Else
                    If DictionaryAddIn.HasErrors = True Then
                        If (DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))) Then

                        End If
                    ElseIf DictionaryAddIn.IsProcessing = True Then
                        If (DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))) Then

                        End If
                    Else


                        DictionaryAddIn.EnsureConnected(False)
                        If DirectCast(DictionaryAddIn.ContractMaintenanceWindow, WindowProxy).IsChanged = True Then
                            DictionaryAddIn.ShowMessage(StringTable.ReadString(1982592), StringTable.ReadString(1982669), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Else

                            Try
                                Dim campos(40) As String
                                Dim Formula(40) As String
                                Dim longitud(40) As Integer
                                Dim i As Integer
                                Dim descripcionTexto As String
                                Dim Resultado As String
                                Dim resultMessage As String
                                Dim resultados2 As Integer

                                campos(0) = StringTable.ReadString(1982704)
                                campos(1) = StringTable.ReadString(1982717)
                                campos(2) = StringTable.ReadString(1319406)
                                campos(3) = StringTable.ReadString(1982732)
                                campos(4) = StringTable.ReadString(786958)
                                campos(5) = StringTable.ReadString(1700922)
                                campos(6) = StringTable.ReadString(1982759)
                                campos(7) = StringTable.ReadString(1982776)
                                campos(8) = StringTable.ReadString(1982791)
                                campos(9) = StringTable.ReadString(1982804)
                                campos(10) = StringTable.ReadString(1982819)
                                campos(11) = StringTable.ReadString(1982836)
                                campos(12) = StringTable.ReadString(1982853)
                                campos(13) = StringTable.ReadString(787192)
                                campos(14) = StringTable.ReadString(787241)
                                campos(15) = StringTable.ReadString(1982870)
                                campos(16) = StringTable.ReadString(1982885)
                                campos(17) = StringTable.ReadString(1982898)
                                campos(18) = StringTable.ReadString(1982915)
                                campos(19) = StringTable.ReadString(1982928)
                                campos(20) = StringTable.ReadString(787761)
                                campos(21) = StringTable.ReadString(1982943)
                                campos(22) = StringTable.ReadString(1982958)
                                campos(23) = StringTable.ReadString(787107)
                                campos(24) = StringTable.ReadString(1982975)
                                campos(25) = StringTable.ReadString(1982988)
                                campos(26) = StringTable.ReadString(1983003)
                                campos(27) = StringTable.ReadString(1983018)
                                campos(28) = StringTable.ReadString(1983031)
                                campos(29) = StringTable.ReadString(1983062)
                                campos(30) = StringTable.ReadString(1983093)
                                campos(31) = StringTable.ReadString(1983132)
                                campos(32) = StringTable.ReadString(1983155)
                                campos(33) = StringTable.ReadString(1983194)
                                campos(34) = StringTable.ReadString(1983231)
                                campos(35) = StringTable.ReadString(1983264)
                                campos(36) = StringTable.ReadString(1983301)
                                campos(37) = StringTable.ReadString(1983350)
                                campos(38) = StringTable.ReadString(1983385)
                                campos(39) = StringTable.ReadString(1983430)
                                campos(40) = StringTable.ReadString(1983469)

                                Formula(0) = StringTable.ReadString(107892)
                                Formula(1) = StringTable.ReadString(95057)
                                Formula(2) = StringTable.ReadString(95057)
                                Formula(3) = StringTable.ReadString(107892)
                                Formula(4) = StringTable.ReadString(95057)
                                Formula(5) = StringTable.ReadString(95057)
                                Formula(6) = StringTable.ReadString(95057)
                                Formula(7) = StringTable.ReadString(107892)
                                Formula(8) = StringTable.ReadString(107892)
                                Formula(9) = StringTable.ReadString(107892)
                                Formula(10) = StringTable.ReadString(107892)
                                Formula(11) = StringTable.ReadString(107892)
                                Formula(12) = StringTable.ReadString(107892)
                                Formula(13) = StringTable.ReadString(95057)
                                Formula(14) = StringTable.ReadString(95057)
                                Formula(15) = StringTable.ReadString(107705)
                                Formula(16) = StringTable.ReadString(107705)
                                Formula(17) = StringTable.ReadString(107892)
                                Formula(18) = StringTable.ReadString(107892)
                                Formula(19) = StringTable.ReadString(95057)
                                Formula(20) = StringTable.ReadString(95057)
                                Formula(21) = StringTable.ReadString(95057)
                                Formula(22) = StringTable.ReadString(95057)
                                Formula(23) = StringTable.ReadString(95057)
                                Formula(24) = StringTable.ReadString(107705)
                                Formula(25) = StringTable.ReadString(95057)
                                Formula(26) = StringTable.ReadString(107892)
                                Formula(27) = StringTable.ReadString(107892)
                                Formula(28) = StringTable.ReadString(107892)
                                Formula(29) = StringTable.ReadString(107892)
                                Formula(30) = StringTable.ReadString(107892)
                                Formula(31) = StringTable.ReadString(107892)
                                Formula(32) = StringTable.ReadString(107705)
                                Formula(33) = StringTable.ReadString(107892)
                                Formula(34) = StringTable.ReadString(95057)
                                Formula(35) = StringTable.ReadString(107892)
                                Formula(36) = StringTable.ReadString(95057)
                                Formula(37) = StringTable.ReadString(107892)
                                Formula(38) = StringTable.ReadString(107892)
                                Formula(39) = StringTable.ReadString(107892)
                                Formula(40) = StringTable.ReadString(107892)

                                longitud(0) = 21
                                longitud(1) = 11
                                longitud(2) = 15
                                longitud(3) = 2
                                longitud(4) = 15
                                longitud(5) = 21
                                longitud(6) = 31
                                longitud(7) = 21
                                longitud(8) = 21
                                longitud(9) = 21
                                longitud(10) = 21
                                longitud(11) = 21
                                longitud(12) = 21
                                longitud(13) = 15
                                longitud(14) = 15
                                longitud(15) = 8
                                longitud(16) = 8
                                longitud(17) = 2
                                longitud(18) = 21
                                longitud(19) = 61
                                longitud(20) = 15
                                longitud(21) = 11
                                longitud(22) = 11
                                longitud(23) = 15
                                longitud(24) = 8
                                longitud(25) = 11
                                longitud(26) = 2
                                longitud(27) = 21
                                longitud(28) = 2
                                longitud(29) = 2
                                longitud(30) = 2
                                longitud(31) = 2
                                longitud(32) = 8
                                longitud(33) = 21
                                longitud(34) = 15
                                longitud(35) = 2
                                longitud(36) = 15
                                longitud(37) = 2
                                longitud(38) = 2
                                longitud(39) = 21
                                longitud(40) = 2


                                For i = 0 To dt.Columns.Count - 1
                                    descripcionTexto = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0).Item(i).ToString))
                                    If StringTable.ReadString(1983500).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982704)
                                    ElseIf StringTable.ReadString(1983539).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982717)
                                    ElseIf StringTable.ReadString(1983588).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1319406)
                                    ElseIf StringTable.ReadString(1983637).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982732)
                                    ElseIf StringTable.ReadString(1983686).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(786958)
                                    ElseIf StringTable.ReadString(1983727).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1700922)
                                    ElseIf StringTable.ReadString(1983776).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982759)
                                    ElseIf StringTable.ReadString(1983821).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982776)
                                    ElseIf StringTable.ReadString(1983860).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982791)
                                    ElseIf StringTable.ReadString(1983897).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982804)
                                    ElseIf StringTable.ReadString(1983946).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982819)
                                    ElseIf StringTable.ReadString(1983993).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982836)
                                    ElseIf StringTable.ReadString(1984030).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982853)
                                    ElseIf StringTable.ReadString(1552479).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(787192)
                                    ElseIf StringTable.ReadString(1984067).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(787241)
                                    ElseIf StringTable.ReadString(1984116).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982870)
                                    ElseIf StringTable.ReadString(1984161).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982885)
                                    ElseIf StringTable.ReadString(1984200).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982898)
                                    ElseIf StringTable.ReadString(1984249).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982915)
                                    ElseIf StringTable.ReadString(1984294).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982928)
                                    ElseIf StringTable.ReadString(1822982).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(787761)
                                    ElseIf StringTable.ReadString(1984329).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982943)
                                    ElseIf StringTable.ReadString(1984374).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982958)
                                    ElseIf StringTable.ReadString(1984415).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(787107)
                                    ElseIf StringTable.ReadString(1984458).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982975)
                                    ElseIf StringTable.ReadString(1984521).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1982988)
                                    ElseIf StringTable.ReadString(1984564).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983003)
                                    ElseIf StringTable.ReadString(1984603).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983018)
                                    ElseIf StringTable.ReadString(1984656).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983031)
                                    ElseIf StringTable.ReadString(1984721).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983062)
                                    ElseIf StringTable.ReadString(1984786).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983093)
                                    ElseIf StringTable.ReadString(1984857).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983132)
                                    ElseIf StringTable.ReadString(1984906).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983155)
                                    ElseIf StringTable.ReadString(1984973).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983194)
                                    ElseIf StringTable.ReadString(1985042).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983231)
                                    ElseIf StringTable.ReadString(1985109).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983264)
                                    ElseIf StringTable.ReadString(1985178).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983301)
                                    ElseIf StringTable.ReadString(1985259).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983350)
                                    ElseIf StringTable.ReadString(1985326).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983385)
                                    ElseIf StringTable.ReadString(1985395).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983430)
                                    ElseIf StringTable.ReadString(1985476).Contains(descripcionTexto) And descripcionTexto.Length > 2 Then
                                        dt.Columns(i).ColumnName = StringTable.ReadString(1983469)
                                    End If
                                Next


                                If dt.Columns.IndexOf(StringTable.ReadString(1982704)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(787107)) = -1 Then
                                    DictionaryAddIn.ShowMessage(StringTable.ReadString(1985555), StringTable.ReadString(1982669), 0, 16, "", Nothing, StringTable.ReadString(12546))
                                Else
                                    Dim Cuenta As Integer

                                    For Cuenta = 0 To campos.Length - 1
                                        If dt.Columns.IndexOf(campos(Cuenta)) = -1 Then
                                            Dim newCol As DataColumn = dt.Columns.Add(campos(Cuenta))
                                        End If
                                    Next

                                    strsql2 = StringTable.ReadString(96495)
                                    strsql2 = strsql2 & StringTable.ReadString(1985771)
                                    strsql2 = strsql2 & StringTable.ReadString(1985931)

                                    Dim j As Integer
                                    For j = 1 To dt.Rows.Count - 1
                                        strsql2 = strsql2 & StringTable.ReadString(1988181)

                                        For Cuenta = 0 To campos.Length - 1
                                            strsql2 = strsql2 & campos(Cuenta).ToString.Trim & StringTable.ReadString(798982)
                                        Next
                                        strsql2 = Mid(strsql2, 1, Len(strsql2) - 2) & StringTable.ReadString(892211)
                                        For Cuenta = 0 To campos.Length - 1

                                            If Formula(Cuenta) = StringTable.ReadString(107892) Then
                                                Resultado = CStr(LookupHandlers.FormatAmount2(dt.Rows(j)(campos(Cuenta)).ToString.Trim, StringTable.ReadString(841564), 2))
                                            ElseIf Formula(Cuenta) = StringTable.ReadString(107705) Then
                                                If dt.Rows(j)(campos(Cuenta)).ToString.Trim = "" Then
                                                    Resultado = StringTable.ReadString(841564)
                                                Else
                                                    Resultado = StringTable.ReadString(928979) & LookupHandlers.FormatDate(dt.Rows(j)(campos(Cuenta)).ToString.Trim, StringTable.ReadString(95327)).Replace("'", "''") & StringTable.ReadString(892273)
                                                End If
                                            Else
                                                If dt.Rows(j)(campos(Cuenta)).ToString.Trim = "" Then
                                                    Resultado = StringTable.ReadString(841564)
                                                Else
                                                    Resultado = LookupHandlers.ExtractLeadingSegment(dt.Rows(j)(campos(Cuenta)).ToString.Trim, longitud(Cuenta), "")
                                                End If
                                            End If

                                            If campos(Cuenta) = StringTable.ReadString(1982704) Then
                                                Select Case Resultado.Replace(StringTable.ReadString(108849), "").ToUpper.Trim
                                                    Case StringTable.ReadString(1988238), StringTable.ReadString(1556902)
                                                        Resultado = CStr(1)
                                                    Case StringTable.ReadString(871868), StringTable.ReadString(782728), StringTable.ReadString(1988249), StringTable.ReadString(1988258)
                                                        Resultado = CStr(2)
                                                    Case StringTable.ReadString(1988265), StringTable.ReadString(5582), StringTable.ReadString(1988282)
                                                        Resultado = CStr(3)
                                                    Case StringTable.ReadString(1988291), StringTable.ReadString(1461713), StringTable.ReadString(1988306), StringTable.ReadString(1988315)
                                                        Resultado = CStr(4)
                                                End Select
                                            End If

                                            If campos(Cuenta) = StringTable.ReadString(1983031) Then
                                                Select Case Resultado.Replace(StringTable.ReadString(108849), "").ToUpper.Trim
                                                    Case StringTable.ReadString(872720), StringTable.ReadString(107705)
                                                        Resultado = CStr(1)
                                                    Case StringTable.ReadString(1988322), StringTable.ReadString(95048)
                                                        Resultado = CStr(2)
                                                    Case StringTable.ReadString(1988335), StringTable.ReadString(1236031)
                                                        Resultado = CStr(3)
                                                End Select
                                            End If

                                            If campos(Cuenta) = StringTable.ReadString(1982915) Then
                                                Select Case Resultado.Replace(StringTable.ReadString(108849), "").ToUpper.Trim
                                                    Case StringTable.ReadString(872720), StringTable.ReadString(107705)
                                                        Resultado = CStr(1)
                                                    Case StringTable.ReadString(1988322), StringTable.ReadString(95048)
                                                        Resultado = CStr(2)
                                                    Case StringTable.ReadString(1988335), StringTable.ReadString(1236031)
                                                        Resultado = CStr(3)
                                                End Select
                                            End If

                                            If campos(Cuenta) = StringTable.ReadString(1983430) Then
                                                Select Case Resultado.Replace(StringTable.ReadString(108849), "").ToUpper.Trim
                                                    Case StringTable.ReadString(869940), StringTable.ReadString(1160277)
                                                        Resultado = CStr(1)
                                                    Case StringTable.ReadString(1988346), StringTable.ReadString(107747)
                                                        Resultado = CStr(2)
                                                End Select
                                            End If

                                            If campos(Cuenta) = StringTable.ReadString(1983018) Then
                                                Select Case Resultado.Replace(StringTable.ReadString(108849), "").ToUpper.Trim
                                                    Case StringTable.ReadString(872720), StringTable.ReadString(107705)
                                                        Resultado = CStr(1)
                                                    Case StringTable.ReadString(1988357), StringTable.ReadString(95051)
                                                        Resultado = CStr(2)
                                                    Case StringTable.ReadString(1988322), StringTable.ReadString(95048)
                                                        Resultado = CStr(3)
                                                    Case StringTable.ReadString(1988335), StringTable.ReadString(1236031)
                                                        Resultado = CStr(4)
                                                End Select
                                            End If

                                            If campos(Cuenta) = StringTable.ReadString(1983194) Then
                                                Select Case Resultado.Replace(StringTable.ReadString(108849), "").Replace(StringTable.ReadString(108101), "").ToUpper.Trim
                                                    Case StringTable.ReadString(1988368), StringTable.ReadString(95057), StringTable.ReadString(1461919)
                                                        Resultado = CStr(1)
                                                    Case StringTable.ReadString(1988393), StringTable.ReadString(1461669), StringTable.ReadString(1988412)
                                                        Resultado = CStr(2)
                                                    Case StringTable.ReadString(1988417), StringTable.ReadString(5582)
                                                        Resultado = CStr(3)
                                                    Case StringTable.ReadString(1988436), StringTable.ReadString(95048)
                                                        Resultado = CStr(4)
                                                End Select
                                            End If


                                            If Resultado = StringTable.ReadString(841564) Then
                                                strsql2 = strsql2 & Resultado & StringTable.ReadString(798982)
                                            ElseIf Formula(Cuenta) = StringTable.ReadString(107892) Then
                                                strsql2 = strsql2 + LookupHandlers.FormatAmount2(Resultado, StringTable.ReadString(13378), 2) + StringTable.ReadString(798982)
                                            ElseIf Formula(Cuenta) = StringTable.ReadString(107705) Then
                                                strsql2 = strsql2 & Resultado & StringTable.ReadString(798982)
                                            Else
                                                strsql2 = strsql2 & StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(Resultado, 100, "").Replace("'", "''") & StringTable.ReadString(827095)
                                            End If
                                        Next
                                        strsql2 = Mid(strsql2, 1, Len(strsql2) - 2) & StringTable.ReadString(794957)
                                    Next

                                    strsql2 = strsql2 & StringTable.ReadString(1988451).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)

                                    strsql2 = strsql2 & StringTable.ReadString(2012895)
                                    strsql2 = strsql2 & StringTable.ReadString(910160)


                                    DictionaryAddIn.EnsureConnected(False)

                                    cmd.Connection = DictionaryAddIn.Connection
                                    cmd.CommandType = Data.CommandType.Text
                                    cmd.CommandText = StringTable.ReadString(910211)
                                    cmd.ExecuteNonQuery()

                                    cmd.CommandText = StringTable.ReadString(910425)
                                    cmd.ExecuteNonQuery()

                                    cmd.CommandText = strsql2
                                    Dim returnParameter As SqlParameter = cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                                    cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                                    DictionaryAddIn.BypassTriggers = True
                                    Try
                                        resultados2 = cmd.ExecuteNonQuery
                                        resultMessage = cmd.Parameters(StringTable.ReadString(912677)).Value.ToString
                                    Finally
                                        DictionaryAddIn.BypassTriggers = False
                                        cmd.CommandText = StringTable.ReadString(910211)
                                        resultados2 = cmd.ExecuteNonQuery
                                    End Try

                                    DictionaryAddIn.ShowMessage(StringTable.ReadString(2013053) & resultMessage.Trim, StringTable.ReadString(2013092), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))


                                    Clipboard.Clear()
                                End If
                            Catch ex As Exception
                                DictionaryAddIn.BypassTriggers = False
                                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(2013149) & ex.Message, 0, 16, "", Color.Red, StringTable.ReadString(12546))
                            End Try
                        End If
                    End If
                End If
            End If
        End Sub

#End Region

    End Class
End Namespace
