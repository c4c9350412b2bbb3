Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste


#Region "'Items Quantities Paste'"

        Public Shared Sub CO_ItemQuantitiesPaste(ByVal e As Object, ByVal g As System.EventArgs)

            'sql command for data inserts
            Dim cmdQuantities As New SqlClient.SqlCommand
            Dim dt As New DataTable

            CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False

            'if copy paste not allowed
            If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And _
               CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then

                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Batch Entry window in use", "Complete in progress transaction or restart Dexterity", CO_advTitaniumGP_TitaniumGP.CO_IHUI, CO_advTitaniumGP_TitaniumGP.CO_ITIME, 0, Color.Red, "7079")

            Else

                Dim rowProcessing As Integer
                Dim itemProcessing As Integer

                'get clipboard data
                'if error building datatable
                If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dt) Then

                    'if template extended
                    If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("adv_itmqq_cp_template", "adv_itmqq_cp_template_tx", 0, 3, 0) = 2 Then

                        CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemSiteTemplate()

                    End If

                Else

                    'if CO TitaniumGP is not licensed
                    If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then

                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO TitaniumGP Disabled", "CO TitaniumGP does not provide for this feature", CO_advTitaniumGP_TitaniumGP.CO_IHUI, CO_advTitaniumGP_TitaniumGP.CO_ITIME, "", Nothing, "7079")


                    ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then

                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO TitaniumGP Not Registered", "CO TitaniumGP does not provide for this feature", CO_advTitaniumGP_TitaniumGP.CO_IHUI, CO_advTitaniumGP_TitaniumGP.CO_ITIME, "", Nothing, "7079")

                    Else

                        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)


                        If CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.IsChanged Then
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Batch Entry window in use", "Complete in progress transaction or restart Dexterity", CO_advTitaniumGP_TitaniumGP.CO_IHUI, CO_advTitaniumGP_TitaniumGP.CO_ITIME, "", Nothing, "7079")
                        Else
                            Try

                                Dim arrColumns(11) As String

                                Dim arrInsertTypes(11) As String

                                Dim arrFieldSize(11) As Integer


                                arrColumns(0) = "ITEMNMBR"
                                arrColumns(1) = "LOCNCODE"
                                arrColumns(2) = "POSTPRD"
                                arrColumns(3) = "POSTYR"
                                arrColumns(4) = "DOCNUMBR"
                                arrColumns(5) = "DOCDATE"
                                arrColumns(6) = "GLPOSTDT"
                                arrColumns(7) = "TRXTYPE"
                                arrColumns(8) = "ADJTYPE"
                                arrColumns(9) = "CRDTNMBR"
                                arrColumns(10) = "DBTNMBR"
                                arrColumns(11) = "LNITMSEQ"


                                arrInsertTypes(0) = "string"
                                arrInsertTypes(1) = "string"
                                arrInsertTypes(2) = "string"
                                arrInsertTypes(3) = "string"
                                arrInsertTypes(4) = "string"
                                arrInsertTypes(5) = "date"
                                arrInsertTypes(6) = "date"
                                arrInsertTypes(7) = "string"
                                arrInsertTypes(8) = "string"
                                arrInsertTypes(9) = "string"
                                arrInsertTypes(10) = "string"
                                arrInsertTypes(11) = "string"


                                arrFieldSize(0) = 30
                                arrFieldSize(1) = 11
                                arrFieldSize(2) = 20
                                arrFieldSize(3) = 20
                                arrFieldSize(4) = 15
                                arrFieldSize(5) = 20
                                arrFieldSize(6) = 20
                                arrFieldSize(7) = 17
                                arrFieldSize(8) = 20
                                arrFieldSize(9) = 67
                                arrFieldSize(10) = 67
                                arrFieldSize(11) = 20


                                For itemProcessing = 0 To dt.Columns.Count - 1

                                    Dim HeaderName As String = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows(0)(itemProcessing).ToString)

                                    If sAdvItmQtyNUM.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "ITEMNMBR"

                                    ElseIf sAdvItmQtySITENUM.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "LOCNCODE"

                                    ElseIf sAdvItmQtyPostPeriod.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "POSTPRD"

                                    ElseIf sAdvItmQtyPostYear.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "POSTYR"

                                    ElseIf sAdvItmQtyDocNUM.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "DOCNUMBR"

                                    ElseIf sAdvItmQtyDocDate.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "DOCDATE"

                                    ElseIf sAdvItmQtyPostDate.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "GLPOSTDT"

                                    ElseIf sAdvItmQtyTRXTYPE.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "TRXTYPE"

                                    ElseIf sAdvItmQtyADJTYPE.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "ADJTYPE"

                                    ElseIf sAdvItmQtyCREDITACCT.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "CRDTNMBR"

                                    ElseIf sAdvItmQtyDEBITACCT.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "DBTNMBR"

                                    ElseIf sAdvItmQtyLONGDESC.Contains(HeaderName) And HeaderName.Length > 1 Then

                                        dt.Columns(itemProcessing).ColumnName = "LNITMSEQ"

                                    End If

                                Next

                                'check if NUM is in datatable
                                If dt.Columns.IndexOf("ITEMNMBR") = -1 And dt.Columns.IndexOf("LOCNCODE") = -1 Then

                                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("No NUM or SITE column", "Highlight columns in Excel spreadsheet to paste", CO_advTitaniumGP_TitaniumGP.CO_IHUI, CO_advTitaniumGP_TitaniumGP.CO_ITIME, "", Nothing, "7079")


                                Else


                                    For itemProcessing = 0 To arrColumns.Length - 1
                                        If dt.Columns.IndexOf(arrColumns(itemProcessing)) = -1 Then
                                            dt.Columns.Add(arrColumns(itemProcessing))
                                        End If
                                    Next


                                    Dim sTitaniumSQL As String = sAdd
                                    sTitaniumSQL = (sTitaniumSQL & sEXECTitaniumGPFill)
                                    sTitaniumSQL = (sTitaniumSQL & sBeg)

                                    For rowProcessing = 1 To dt.Rows.Count - 1
                                        sTitaniumSQL = (sTitaniumSQL & sValues)

                                        For itemProcessing = 0 To arrColumns.Length - 1

                                            sTitaniumSQL = (sTitaniumSQL & arrColumns(itemProcessing).ToString().Trim & sComma)

                                        Next

                                        sTitaniumSQL = (Mid(sTitaniumSQL, 1, Len(sTitaniumSQL) - 1) & sValuesEnd)

                                        For itemProcessing = 0 To arrColumns.Length - 1

                                            If arrInsertTypes(itemProcessing) = "decimal" Then
                                                sTitaniumSQL = (sTitaniumSQL + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(rowProcessing)(arrColumns(itemProcessing)).ToString().Trim, "0.000", 19) + sComma)
                                            ElseIf arrInsertTypes(itemProcessing) = "date" Then
                                                sTitaniumSQL = (sTitaniumSQL & If(dt.Rows(rowProcessing)(arrColumns(itemProcessing)).ToString().Trim = "", "0.000", "CONVERT(DATETIME, '" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dt.Rows(rowProcessing)(arrColumns(itemProcessing)).ToString().Trim, "1/1/1900") & "', 101)") & sComma)
                                            ElseIf arrInsertTypes(itemProcessing) = "string" Then
                                                sTitaniumSQL = (sTitaniumSQL & CO_advTitaniumGP_tgpFunctions.CO_PrepString(dt.Rows(rowProcessing)(arrColumns(itemProcessing)).ToString().Trim, arrFieldSize(itemProcessing), "0.000") & sComma)
                                            Else
                                                sTitaniumSQL = (sTitaniumSQL & If(dt.Rows(rowProcessing)(arrColumns(itemProcessing)).ToString().Trim = "", "0.000", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dt.Rows(rowProcessing)(arrColumns(itemProcessing)).ToString().Trim, arrFieldSize(itemProcessing), "") & "'") & sComma)
                                            End If
                                        Next


                                        sTitaniumSQL = (Mid(sTitaniumSQL, 1, Len(sTitaniumSQL) - 1) & sValuesEndComma)
                                    Next


                                    sTitaniumSQL = (sTitaniumSQL & sEnd)
                                    sTitaniumSQL = (sTitaniumSQL & sDROPCo & sTitaniumTempTable)
                                    sTitaniumSQL = (sTitaniumSQL & sEndGO)

                                    'open connection 
                                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)

                                    cmdQuantities.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn

                                    cmdQuantities.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout

                                    'drop temp item quantities table
                                    cmdQuantities.CommandType = CommandType.Text
                                    cmdQuantities.CommandText = sDROPClipboardTempTable
                                    cmdQuantities.ExecuteNonQuery()


                                    'create temp item quantities table
                                    cmdQuantities.CommandText = sCreateClipboardTempTable
                                    cmdQuantities.ExecuteNonQuery()


                                    cmdQuantities.CommandText = sTitaniumSQL

                                    'sqlParameterized
                                    Dim oSqlParam As System.Data.SqlClient.SqlParameter = cmdQuantities.Parameters.Add("@Message", SqlDbType.VarChar, 50)
                                    cmdQuantities.Parameters("@Message").Direction = ParameterDirection.Output

                                    'execute sql query
                                    cmdQuantities.ExecuteNonQuery()

                                    Dim msg As String = cmdQuantities.Parameters("@Message").Value.ToString

                                    'drop temp item quantities table
                                    cmdQuantities.CommandText = sDROPClipboardTempTable
                                    cmdQuantities.ExecuteNonQuery()

                                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Copy/Paste into Temp Table: " & msg.Trim, "to Temp TAble", CO_advTitaniumGP_TitaniumGP.CO_ITIME, CO_advTitaniumGP_TitaniumGP.CO_ITIME, "", Drawing.Color.LimeGreen, "7079")
                                    System.Windows.Forms.Clipboard.Clear()

                                End If

                            Catch ex As Exception

                                CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "CO_ItemQuantities", CO_advTitaniumGP_TitaniumGP.CO_ITIME, CO_advTitaniumGP_TitaniumGP.CO_ITIME, "", Color.Red, "7079")
                            End Try

                        End If

                    End If

                End If

            End If

        End Sub 'CO_ItemQuantitiesPaste


#End Region


    End Class
End Namespace
