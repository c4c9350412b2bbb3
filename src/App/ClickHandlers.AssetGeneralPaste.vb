Namespace App
    Partial Friend Class ClickHandlers
        Public Shared Sub PasteAssetGeneral(sender As Object, e As System.EventArgs)
            Dim startTime As DateTime = Now()

            Dim command As New SqlClient.SqlCommand
            Dim reader As SqlClient.SqlDataReader
            Dim statusValue As String
            Dim existingList As String
            Dim checkSql As String
            Dim index As Integer
            Dim importTable As New DataTable
            Dim normalizedText As String
            Dim elapsed As TimeSpan
            Dim importSql As String

            Dim progressThread As New Threading.Thread(AddressOf ImportWorker.Instance.Idle)

            DictionaryAddIn.Importing = False

            '----------------------------------------------------------------------
            '20090903-Adicionado o componente de login
            'Valida se o Usuário tem licença para importar Arquivos...
            If DictionaryAddIn.DeferredFlag = False And DictionaryAddIn.FlagBit1 = False Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, 0, Drawing.Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If
            '----------------------------------------------------------------------


            If Not LookupHandlers.PasteClipboardIntoTable(importTable) Then
                If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(3650789), StringTable.ReadString(3651035), 0, 4, 16) = 6 Then
                    Call ClipboardReporter.CopySummaryReport()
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
            If DictionaryAddIn.GeneralMaintenanceWindow.IsChanged Or DictionaryAddIn.GeneralMaintenanceWindow.AssetId.Value.Trim <> "" Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(3651094), StringTable.ReadString(3651161), 0, 16, "", Nothing, StringTable.ReadString(12546))
                Exit Sub
            End If

            Try
                '----------------------------------------------------------------------
                '20090903
                Dim columnNames(0 To 38) As String
                Dim columnTypes(0 To 38) As String
                Dim columnSizes(0 To 38) As Integer

                columnNames(0) = StringTable.ReadString(788118)
                columnNames(1) = StringTable.ReadString(3651198)
                columnNames(2) = StringTable.ReadString(3318185)
                columnNames(3) = StringTable.ReadString(3651219)
                columnNames(4) = StringTable.ReadString(3651238)
                columnNames(5) = StringTable.ReadString(3651263)
                columnNames(6) = StringTable.ReadString(3651294)
                columnNames(7) = StringTable.ReadString(788133)
                columnNames(8) = StringTable.ReadString(1446629)
                columnNames(9) = StringTable.ReadString(3651317)
                columnNames(10) = StringTable.ReadString(3651332)
                columnNames(11) = StringTable.ReadString(3651365)
                columnNames(12) = StringTable.ReadString(3651384)
                columnNames(13) = StringTable.ReadString(3651407)
                columnNames(14) = StringTable.ReadString(3651424)
                columnNames(15) = StringTable.ReadString(3651441)
                columnNames(16) = StringTable.ReadString(3651464)
                columnNames(17) = StringTable.ReadString(3651493)
                columnNames(18) = StringTable.ReadString(3651520)
                columnNames(19) = StringTable.ReadString(3651547)
                columnNames(20) = StringTable.ReadString(3651574)
                columnNames(21) = StringTable.ReadString(3651601)
                columnNames(22) = StringTable.ReadString(787175)
                columnNames(23) = StringTable.ReadString(3651618)
                columnNames(24) = StringTable.ReadString(3651641)
                columnNames(25) = StringTable.ReadString(3651666)
                columnNames(26) = StringTable.ReadString(3651685)
                columnNames(27) = StringTable.ReadString(3651704)
                columnNames(28) = StringTable.ReadString(3651725)
                columnNames(29) = StringTable.ReadString(3651766)
                columnNames(30) = StringTable.ReadString(3651789)
                columnNames(31) = StringTable.ReadString(3651816)
                columnNames(32) = StringTable.ReadString(3651823)
                columnNames(33) = StringTable.ReadString(1093407)
                columnNames(34) = StringTable.ReadString(888720)
                columnNames(35) = StringTable.ReadString(888739)
                columnNames(36) = StringTable.ReadString(888758)
                columnNames(37) = StringTable.ReadString(888777)
                columnNames(38) = StringTable.ReadString(888796)

                columnTypes(0) = StringTable.ReadString(95057)
                columnTypes(1) = StringTable.ReadString(107892)
                columnTypes(2) = StringTable.ReadString(95057)
                columnTypes(3) = StringTable.ReadString(95057)
                columnTypes(4) = StringTable.ReadString(95057)
                columnTypes(5) = StringTable.ReadString(95057)
                columnTypes(6) = StringTable.ReadString(95057)
                columnTypes(7) = StringTable.ReadString(95057)
                columnTypes(8) = StringTable.ReadString(95057)
                columnTypes(9) = StringTable.ReadString(107705)
                columnTypes(10) = StringTable.ReadString(107892)
                columnTypes(11) = StringTable.ReadString(107892)
                columnTypes(12) = StringTable.ReadString(107892)
                columnTypes(13) = StringTable.ReadString(107892)
                columnTypes(14) = StringTable.ReadString(107892)
                columnTypes(15) = StringTable.ReadString(107892)
                columnTypes(16) = StringTable.ReadString(107892)
                columnTypes(17) = StringTable.ReadString(107892)
                columnTypes(18) = StringTable.ReadString(107892)
                columnTypes(19) = StringTable.ReadString(107705)
                columnTypes(20) = StringTable.ReadString(107892)
                columnTypes(21) = StringTable.ReadString(95057)
                columnTypes(22) = StringTable.ReadString(95057)
                columnTypes(23) = StringTable.ReadString(95057)
                columnTypes(24) = StringTable.ReadString(107705)
                columnTypes(25) = StringTable.ReadString(95057)
                columnTypes(26) = StringTable.ReadString(107705)
                columnTypes(27) = StringTable.ReadString(107705)
                columnTypes(28) = StringTable.ReadString(95057)
                columnTypes(29) = StringTable.ReadString(95057)
                columnTypes(30) = StringTable.ReadString(107705)
                columnTypes(31) = StringTable.ReadString(95057)
                columnTypes(32) = StringTable.ReadString(95057)
                columnTypes(33) = StringTable.ReadString(107892)
                columnTypes(34) = StringTable.ReadString(95057)
                columnTypes(35) = StringTable.ReadString(95057)
                columnTypes(36) = StringTable.ReadString(95057)
                columnTypes(37) = StringTable.ReadString(95057)
                columnTypes(38) = StringTable.ReadString(95057)

                columnSizes(0) = StringTable.ReadString(1329156)
                columnSizes(1) = StringTable.ReadString(13384)
                columnSizes(2) = StringTable.ReadString(1329156)
                columnSizes(3) = StringTable.ReadString(3651842)
                columnSizes(4) = StringTable.ReadString(3651842)
                columnSizes(5) = StringTable.ReadString(1329213)
                columnSizes(6) = StringTable.ReadString(2612262)
                columnSizes(7) = StringTable.ReadString(1329156)
                columnSizes(8) = StringTable.ReadString(1329156)
                columnSizes(9) = StringTable.ReadString(1100653)
                columnSizes(10) = StringTable.ReadString(1329233)
                columnSizes(11) = StringTable.ReadString(13384)
                columnSizes(12) = StringTable.ReadString(13384)
                columnSizes(13) = StringTable.ReadString(13384)
                columnSizes(14) = StringTable.ReadString(13390)
                columnSizes(15) = StringTable.ReadString(13390)
                columnSizes(16) = StringTable.ReadString(1329233)
                columnSizes(17) = StringTable.ReadString(1329233)
                columnSizes(18) = StringTable.ReadString(1329233)
                columnSizes(19) = StringTable.ReadString(1100653)
                columnSizes(20) = StringTable.ReadString(1329233)
                columnSizes(21) = StringTable.ReadString(2612272)
                columnSizes(22) = StringTable.ReadString(16902)
                columnSizes(23) = StringTable.ReadString(16902)
                columnSizes(24) = StringTable.ReadString(1100653)
                columnSizes(25) = StringTable.ReadString(2612272)
                columnSizes(26) = StringTable.ReadString(1100653)
                columnSizes(27) = StringTable.ReadString(1100653)
                columnSizes(28) = StringTable.ReadString(1329156)
                columnSizes(29) = StringTable.ReadString(1329213)
                columnSizes(30) = StringTable.ReadString(1100653)
                columnSizes(31) = StringTable.ReadString(1329156)
                columnSizes(32) = StringTable.ReadString(1329156)
                columnSizes(33) = StringTable.ReadString(13381)
                columnSizes(34) = StringTable.ReadString(2612277)
                columnSizes(35) = StringTable.ReadString(2612277)
                columnSizes(36) = StringTable.ReadString(2612277)
                columnSizes(37) = StringTable.ReadString(2612289)
                columnSizes(38) = StringTable.ReadString(2612289)

                For index = 0 To importTable.Columns.Count - 1
                    elapsed = Now - startTime
                    DictionaryAddIn.StatusMessage = StringTable.ReadString(2095800) & elapsed.Duration.ToString() & StringTable.ReadString(12139) 'Tempo em execução...
                    Application.DoEvents()

                    normalizedText = StringTable.ReadString(108849) & UCase(Replace(Replace(importTable.Rows(0).Item(index).ToString.ToUpper.TrimEnd(), StringTable.ReadString(13808), ""), StringTable.ReadString(108849), "")) & StringTable.ReadString(108849)    'Remove traço
                    normalizedText = LookupHandlers.ExtractAlphanumericToken(importTable.Rows(0).Item(index).ToString()) 'Remove pontos
                    If StringTable.ReadString(3651847).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(788118)
                    ElseIf StringTable.ReadString(3651866).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651198)
                    ElseIf StringTable.ReadString(3651919).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3318185)
                    ElseIf StringTable.ReadString(3651960).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651219)
                    ElseIf StringTable.ReadString(3652017).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651238)
                    ElseIf StringTable.ReadString(3652086).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651263)
                    ElseIf StringTable.ReadString(3652117).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651294)
                    ElseIf StringTable.ReadString(3652144).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(788133)
                    ElseIf StringTable.ReadString(3652173).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(1446629)
                    ElseIf StringTable.ReadString(3652216).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651317)
                    ElseIf StringTable.ReadString(3652267).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651332)
                    ElseIf StringTable.ReadString(3652302).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651365)
                    ElseIf StringTable.ReadString(3652325).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651384)
                    ElseIf StringTable.ReadString(3652352).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651407)
                    ElseIf StringTable.ReadString(3652399).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651424)
                    ElseIf StringTable.ReadString(3652438).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651441)
                    ElseIf StringTable.ReadString(3652501).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651464)
                    ElseIf StringTable.ReadString(3652580).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651493)
                    ElseIf StringTable.ReadString(3652641).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651520)
                    ElseIf StringTable.ReadString(3652702).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651547)
                    ElseIf StringTable.ReadString(3652773).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651574)
                    ElseIf StringTable.ReadString(3652804).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651601)
                    ElseIf StringTable.ReadString(1093436).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(787175)
                    ElseIf StringTable.ReadString(3652861).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651618)
                    ElseIf StringTable.ReadString(3652912).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651641)
                    ElseIf StringTable.ReadString(3652967).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651666)
                    ElseIf StringTable.ReadString(3652990).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651685)
                    ElseIf StringTable.ReadString(3653013).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651704)
                    ElseIf StringTable.ReadString(3653040).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651725)
                    ElseIf StringTable.ReadString(3653081).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651766)
                    ElseIf StringTable.ReadString(3653106).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651789)
                    ElseIf StringTable.ReadString(3653135).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651816)
                    ElseIf StringTable.ReadString(3653146).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(3651823)
                    ElseIf StringTable.ReadString(3653199).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(1093407)
                    ElseIf StringTable.ReadString(1824125).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(3653234).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(3653259).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(3653284).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(3653309).Contains(normalizedText) = True And normalizedText.Length > 2 Then
                        importTable.Columns(index).ColumnName = StringTable.ReadString(888796)
                    End If
                Next




                For index = 0 To columnNames.Length - 1
                    If importTable.Columns.IndexOf(columnNames(index)) = -1 Then
                        Dim newColumn As DataColumn
                        newColumn = importTable.Columns.Add(columnNames(index))
                    End If
                Next


                If importTable.Columns.IndexOf(StringTable.ReadString(788118)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(3653334), StringTable.ReadString(3653494), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                startTime = Now()
                DictionaryAddIn.StatusMessage = ""
                If DictionaryAddIn.UseDexWarnings = False And importTable.Rows.Count > 20 And LookupHandlers.LookupValue2(StringTable.ReadString(1706733), DictionaryAddIn.Choice43, DictionaryAddIn.ClientName, "", False, False) <> StringTable.ReadString(89498) Then
                    progressThread = New Threading.Thread(AddressOf StartMainForm)
                    progressThread.SetApartmentState(Threading.ApartmentState.STA)
                    progressThread.IsBackground = True
                    progressThread.Start()
                End If

                importSql = StringTable.ReadString(890561)
                importSql &= StringTable.ReadString(3653523)
                importSql &= StringTable.ReadString(3653687)
                checkSql = StringTable.ReadString(3655889)

                For curItem As Integer = 1 To importTable.Rows.Count - 1
                    elapsed = Now - startTime
                    DictionaryAddIn.StatusMessage = curItem.ToString & StringTable.ReadString(1713860) & importTable.Rows.Count.ToString & StringTable.ReadString(113201) & elapsed.Duration.ToString() & StringTable.ReadString(12139)
                    Application.DoEvents()
                    importSql &= StringTable.ReadString(3656069)

                    For index = 0 To columnNames.Length - 1
                        importSql &= columnNames(index).ToString.Trim & StringTable.ReadString(798982)
                    Next
                    importSql = Mid(importSql, 1, Len(importSql) - 2) & StringTable.ReadString(892211)


                    For index = 0 To columnNames.Length - 1
                        If columnNames(index) = StringTable.ReadString(788118) Then
                            checkSql &= StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(importTable.Rows(curItem).Item(columnNames(index)).ToString().Trim, columnSizes(0), "") & StringTable.ReadString(794799)
                        End If


                        If columnNames(index) = StringTable.ReadString(3651365) Then

                            statusValue = importTable.Rows(curItem).Item(columnNames(index)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                            Select Case statusValue
                                Case StringTable.ReadString(1209950)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(107892)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(13381)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1126395)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(1426600)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(13384)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(3656128)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(3656141)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(13387)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case Else
                                    importTable.Rows(curItem).Item(columnNames(index)) = ""
                            End Select
                        End If


                        If columnNames(index) = StringTable.ReadString(3651384) Then

                            normalizedText = importTable.Rows(curItem).Item(columnNames(index)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                            Select Case normalizedText
                                Case StringTable.ReadString(1053814)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(1160277)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(13381)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(3656144)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(107705)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(13384)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(3656159)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(842010)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(3656182)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(13387)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(1462308)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13390)
                                Case StringTable.ReadString(782691)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13390)
                                Case StringTable.ReadString(13390)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13390)
                                Case Else
                                    importTable.Rows(curItem).Item(columnNames(index)) = ""
                            End Select
                        End If


                        If columnNames(index) = StringTable.ReadString(3651407) Then

                            'Referente a informações da coluna...
                            Dim providerValue As String
                            providerValue = importTable.Rows(curItem).Item(columnNames(index)).ToString.ToUpper.Replace(StringTable.ReadString(108849), "").Trim
                            Select Case providerValue
                                Case StringTable.ReadString(1920030)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(842010)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(13381)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13381)
                                Case StringTable.ReadString(3656187)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(3656216)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(13384)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13384)
                                Case StringTable.ReadString(880123)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(782691)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(13387)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13387)
                                Case StringTable.ReadString(3656221)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13390)
                                Case StringTable.ReadString(3656242)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13390)
                                Case StringTable.ReadString(13390)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13390)
                                Case StringTable.ReadString(3656247)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13393)
                                Case StringTable.ReadString(3656280)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13393)
                                Case StringTable.ReadString(13393)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(13393)
                                Case StringTable.ReadString(3656285)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(842347)
                                Case StringTable.ReadString(3656306)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(842347)
                                Case StringTable.ReadString(842347)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(842347)
                                Case StringTable.ReadString(3656311)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100630)
                                Case StringTable.ReadString(3656330)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100630)
                                Case StringTable.ReadString(1100630)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100630)
                                Case StringTable.ReadString(3656335)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100653)
                                Case StringTable.ReadString(3656376)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100653)
                                Case StringTable.ReadString(1100653)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100653)
                                Case StringTable.ReadString(3656385)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100682)
                                Case StringTable.ReadString(1160277)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100682)
                                Case StringTable.ReadString(1100682)
                                    importTable.Rows(curItem).Item(columnNames(index)) = StringTable.ReadString(1100682)
                                Case Else
                                    importTable.Rows(curItem).Item(columnNames(index)) = ""
                            End Select
                        End If


                        If columnTypes(index) = StringTable.ReadString(107892) Then
                            importSql = importSql + LookupHandlers.FormatAmount2(importTable.Rows(curItem).Item(columnNames(index)).ToString.Trim, StringTable.ReadString(841564), 2) + StringTable.ReadString(798982)

                        ElseIf columnTypes(index) = StringTable.ReadString(107705) Then 'DT_DATE
                            importSql &= If(importTable.Rows(curItem).Item(columnNames(index)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(892234) & LookupHandlers.FormatDate(importTable.Rows(curItem).Item(columnNames(index)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)) & StringTable.ReadString(798982)

                        ElseIf columnTypes(index) = StringTable.ReadString(95057) Then 'DT_STR
                            importSql &= LookupHandlers.FormatQuotedSegment(importTable.Rows(curItem).Item(columnNames(index)).ToString.Trim, columnSizes(index), StringTable.ReadString(841564)) & StringTable.ReadString(798982)
                        Else
                            'Pega os demais...
                            importSql &= If(importTable.Rows(curItem).Item(columnNames(index)).ToString.Trim = "", StringTable.ReadString(841564), StringTable.ReadString(18808) & LookupHandlers.ExtractLeadingSegment(importTable.Rows(curItem).Item(columnNames(index)).ToString.Trim, columnSizes(index), "") & StringTable.ReadString(18808)) & StringTable.ReadString(798982)
                        End If
                    Next
                    importSql = Mid(importSql, 1, Len(importSql) - 2) & StringTable.ReadString(794957)
                Next
                importSql &= StringTable.ReadString(3656410).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886)
                importSql &= StringTable.ReadString(3680922)
                importSql &= StringTable.ReadString(910160)
                If Right(checkSql.Trim(), 1) = StringTable.ReadString(96368) Then
                    checkSql = checkSql.Substring(0, checkSql.Length - 1)
                End If
                checkSql &= StringTable.ReadString(12139)
                DictionaryAddIn.EnsureConnected(False)

                With command
                    .Connection = DictionaryAddIn.Connection
                    .CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    .CommandType = CommandType.Text
                    .CommandText = checkSql
                    reader = .ExecuteReader
                    existingList = StringTable.ReadString(92492)
                    index = 0

                    Do While reader.Read()
                        If index < 5 Then
                            existingList &= reader.Item(0).ToString & StringTable.ReadString(96495) & reader.Item(1).ToString & StringTable.ReadString(16995) 'Código da Partida & Data da Partida
                        End If
                        If index = 5 Then
                            existingList &= StringTable.ReadString(2975935)
                        End If
                        index += 1
                    Loop
                    reader.Close()

                    If index > 0 Then
                        If MessageBox.Show(StringTable.ReadString(3681084) & index.ToString & StringTable.ReadString(2976242) & existingList & StringTable.ReadString(852650), StringTable.ReadString(3681356), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then
                            Exit Sub
                        End If
                    End If

                    DictionaryAddIn.StatusMessage = StringTable.ReadString(1822049)
                    .CommandText = StringTable.ReadString(910211)
                    Dim clearedRows As Integer = .ExecuteNonQuery()

                    .CommandText = StringTable.ReadString(910425)
                    Dim preparedRows As Integer = .ExecuteNonQuery()

                    .Connection = DictionaryAddIn.Connection
                    .CommandType = CommandType.Text
                    .CommandText = importSql
                    Dim resultParameter As SqlClient.SqlParameter = .Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                    .Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                    .CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                    DictionaryAddIn.BypassTriggers = True
                    Dim importedRows As Integer
                    Dim resultMessage As String
                    Try
                        importedRows = .ExecuteNonQuery()
                        resultMessage = .Parameters(StringTable.ReadString(912677)).Value.ToString()
                    Finally
                        DictionaryAddIn.BypassTriggers = False
                        .CommandText = StringTable.ReadString(910211)
                        .ExecuteNonQuery()
                    End Try

                    If DictionaryAddIn.UseDexWarnings = False Then
                        DictionaryAddIn.StatusMessage = StringTable.ReadString(1822096)
                        Threading.Thread.Sleep(500)
                        If progressThread IsNot Nothing Then
                            progressThread.Abort()
                        End If
                    End If

                    DictionaryAddIn.ShowMessage(resultMessage.Trim, StringTable.ReadString(3681411), 0, 0, "", Drawing.Color.LimeGreen, StringTable.ReadString(12546))

                End With
            Catch ex As Exception
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(3681470), 0, 16, "", Drawing.Color.Red, StringTable.ReadString(12546))
            Finally
                If progressThread IsNot Nothing AndAlso progressThread.IsAlive Then
                    progressThread.Abort()
                End If
            End Try
        End Sub
    End Class
End Namespace
