Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste


#Region "Pastes"
    Shared Sub CO_SalesPersonPaste(ByVal e As Object, ByVal g As System.EventArgs)
        Dim vDocNumber As String
        Dim vCol As Integer
        Dim vHeader As String
        Dim vDataTable As System.Data.DataTable
        Dim vCommand As System.Data.SqlClient.SqlCommand
        Dim vSql As String
        Dim vColumns() As String
        Dim vTypeCol() As Integer
        Dim vValCol() As String
        Dim vRow As Integer
        Dim xError As Exception
        vCommand = New System.Data.SqlClient.SqlCommand
        vDataTable = New System.Data.DataTable
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False
        If (CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False) And (CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False) Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(("CO_SalesPerson"), ("Copy Paste"), 0, 0, 0, Color.Red)
        Else
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(vDataTable) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(("CO_SalesPerson"), ("CO_SalesPerson"), 0, 0, 0) = MsgBoxResult.Yes Then
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetSalespersonTemplate()
                End If
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(("TitaniumGP Disabled"), ("Contact VelveTia, Inc. for more information."), 0, 0)
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(("TitaniumGP Free Version"), ("Contact VelveTia, Inc. for more information."), 0, 0)
            Else
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                If CO_advTitaniumGP_TitaniumGP.CO_tnSalesPersonWindow.IsChanged Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(("TitaniumGP Changed"), ("Save or Cancel a PopWindow.data data before Paste It."), 0, 0)
                Else
                    Try
                        ReDim vColumns(42)
                        ReDim vValCol(42)
                        ReDim vTypeCol(42)
                        vColumns(0) = ("SlspersnID")
                        vColumns(1) = ("SprCompany")
                        vColumns(2) = ("SlsPrson")
                        vColumns(3) = ("CO_BC_1Uno")
                        vColumns(4) = ("CO_BC_2Dos")
                        vColumns(5) = ("CO_BC_3Tres")
                        vColumns(6) = ("CO_BC_4Cuatro")
                        vColumns(7) = ("CO_BC_5Cinco")
                        vColumns(8) = ("CO_BC_6Seis")
                        vColumns(9) = ("CO_BC_7Siete")
                        vColumns(10) = ("CO_BC_8Ocho")
                        vColumns(11) = ("CO_BC_9Nueve")
                        vColumns(12) = ("CO_BC_10Diez")
                        vColumns(13) = ("CO_BC_11Once")
                        vColumns(14) = ("CO_BC_12Doce")
                        vColumns(15) = ("CO_BC_13Trece")
                        vColumns(16) = ("CO_BC_14Catorce")
                        vColumns(17) = ("CO_BC_15Quince")
                        vColumns(18) = ("CO_BC_CHREASIGN")
                        vColumns(19) = ("CO_BC_17Diecisiete")
                        vColumns(20) = ("CO_BC_18Dieciocho")
                        vColumns(21) = ("CO_BC_19Diecinueve")
                        vColumns(22) = ("CO_BC_20Veinte")
                        vColumns(23) = ("REGION")
                        vColumns(24) = ("CMMSNDSC")
                        vColumns(25) = ("SbCode")
                        vColumns(26) = ("SbPrsCod")
                        vColumns(27) = ("SprsnBnm")
                        vColumns(28) = ("Splsmns#")
                        vColumns(29) = ("Space")
                        vColumns(30) = ("CMMSNAMT")
                        vColumns(31) = ("CPRCNTLR")
                        vColumns(32) = ("CPRCNTRR")
                        vColumns(33) = ("CSLSOMRC")
                        vColumns(34) = ("CSLSRIFT")
                        vColumns(35) = ("CSMSNLRN")
                        vColumns(36) = ("LSTSRVCD")
                        vColumns(37) = ("CO_BC_SrgeBSprsn")
                        vColumns(38) = ("CO_BC_SurgeMMSSI")
                        vColumns(39) = ("CO_BC_Field39")
                        vColumns(40) = ("CO_BC_Field40")
                        vColumns(41) = ("CO_BC_Field41")
                        vColumns(42) = ("CO_BC_Field42")
                        vValCol(0) = ("S")
                        vValCol(1) = ("S")
                        vValCol(2) = ("S")
                        vValCol(3) = ("S")
                        vValCol(4) = ("S")
                        vValCol(5) = ("S")
                        vValCol(6) = ("S")
                        vValCol(7) = ("S")
                        vValCol(8) = ("S")
                        vValCol(9) = ("S")
                        vValCol(10) = ("S")
                        vValCol(11) = ("S")
                        vValCol(12) = ("S")
                        vValCol(13) = ("S")
                        vValCol(14) = ("S")
                        vValCol(15) = ("S")
                        vValCol(16) = ("S")
                        vValCol(17) = ("S")
                        vValCol(18) = ("N")
                        vValCol(19) = ("S")
                        vValCol(20) = ("N")
                        vValCol(21) = ("N")
                        vValCol(22) = ("N")
                        vValCol(23) = ("N")
                        vValCol(24) = ("N")
                        vValCol(25) = ("N")
                        vValCol(26) = ("N")
                        vValCol(27) = ("N")
                        vValCol(28) = ("N")
                        vValCol(29) = ("N")
                        vValCol(30) = ("N")
                        vValCol(31) = ("N")
                        vValCol(32) = ("N")
                        vValCol(33) = ("D")
                        vValCol(34) = ("D")
                        vValCol(35) = ("N")
                        vValCol(36) = ("N")
                        vValCol(37) = ("N")
                        vValCol(38) = ("S")
                        vValCol(39) = ("S")
                        vValCol(40) = ("S")
                        vValCol(41) = ("S")
                        vValCol(42) = ("S")
                        vTypeCol(0) = 15
                        vTypeCol(1) = 30
                        vTypeCol(2) = 30
                        vTypeCol(3) = 30
                        vTypeCol(4) = 30
                        vTypeCol(5) = 30
                        vTypeCol(6) = 30
                        vTypeCol(7) = 30
                        vTypeCol(8) = 30
                        vTypeCol(9) = 30
                        vTypeCol(10) = 30
                        vTypeCol(11) = 30
                        vTypeCol(12) = 30
                        vTypeCol(13) = 30
                        vTypeCol(14) = 30
                        vTypeCol(15) = 30
                        vTypeCol(16) = 30
                        vTypeCol(17) = 30
                        vTypeCol(18) = 2
                        vTypeCol(19) = 30
                        vTypeCol(20) = 2
                        vTypeCol(21) = 2
                        vTypeCol(22) = 2
                        vTypeCol(23) = 2
                        vTypeCol(24) = 2
                        vTypeCol(25) = 2
                        vTypeCol(26) = 2
                        vTypeCol(27) = 2
                        vTypeCol(28) = 2
                        vTypeCol(29) = 2
                        vTypeCol(30) = 2
                        vTypeCol(31) = 2
                        vTypeCol(32) = 2
                        vTypeCol(33) = 0
                        vTypeCol(34) = 0
                        vTypeCol(35) = 2
                        vTypeCol(36) = 2
                        vTypeCol(37) = 2
                        vTypeCol(38) = 30
                        vTypeCol(39) = 30
                        vTypeCol(40) = 30
                        vTypeCol(41) = 30
                        vTypeCol(42) = 30
                        For vCol = 0 To vDataTable.Columns.Count - 1
                            vHeader = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(vDataTable.Rows(0)(vCol).ToString)
                            If "SLSPERSNID".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("SlspersnID")
                            ElseIf "SPRCOMPANY".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("SprCompany")
                            ElseIf "SLSPRSON".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("SlsPrson")
                            ElseIf "1UNO,CO_01".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_1Uno")
                            ElseIf "2DOS,CO_02".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_2Dos")
                            ElseIf "3TRES,CO_03".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_3Tres")
                            ElseIf "4CUATRO,CO_04".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_4Cuatro")
                            ElseIf "5CINCO,CO_05".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_5Cinco")
                            ElseIf "6SEIS,CO_06".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_6Seis")
                            ElseIf "7SIETE,CO_07".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_7Siete")
                            ElseIf "8OCHO,CO_08".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_8Ocho")
                            ElseIf "9NUEVE,CO_09".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_9Nueve")
                            ElseIf "10DIEZ,CO_10".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_10Diez")
                            ElseIf "11ONCE,CO_11".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_11Once")
                            ElseIf "12DOCE,CO_12".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_12Doce")
                            ElseIf "13TRECE,CO_13".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_13Trece")
                            ElseIf "14CATORCE,CO_14".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_14Catorce")
                            ElseIf "15QUINCE,CO_15".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_15Quince")
                            ElseIf "16DIECISEIS,CO_16".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_CHREASIGN")
                            ElseIf "17DIECISIETE,CO_17".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_17Diecisiete")
                            ElseIf "18DIECIOCHO,CO_18".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_18Dieciocho")
                            ElseIf "19DIECINUEVE,CO_19".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_19Diecinueve")
                            ElseIf "20VEINTE,CO_20".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_20Veinte")
                            ElseIf "REGION".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("REGION")
                            ElseIf "CMMSNDSC".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CMMSNDSC")
                            ElseIf "SBCODE".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("SbCode")
                            ElseIf "SBPRSCOD".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("SbPrsCod")
                            ElseIf "SLSPRSON,SPRSNBNM".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("SprsnBnm")
                            ElseIf "SPLSMNS#".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("Splsmns#")
                            ElseIf "SPACE".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("Space")
                            ElseIf "CMMSNAMT".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CMMSNAMT")
                            ElseIf "CPRCNTLR".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CPRCNTLR")
                            ElseIf "CPRCNTRR".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CPRCNTRR")
                            ElseIf "CSMSNLRN".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CSMSNLRN")
                            ElseIf "LSTSRVCD".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("LSTSRVCD")
                            ElseIf "CO_SRGEBSPRSN".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_SrgeBSprsn")
                            ElseIf "CO_SURGEMMSSI".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_SurgeMMSSI")
                            ElseIf "FIELD39".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_Field39")
                            ElseIf "FIELD40".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_Field40")
                            ElseIf "FIELD41".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_Field41")
                            ElseIf "FIELD42".Contains(vHeader) And vHeader.Length > 0 Then
                                vDataTable.Columns(vCol).ColumnName = ("CO_BC_Field42")
                            End If
                        Next
                        If (vDataTable.Columns.IndexOf(("SlspersnID")) = -1) Or (vDataTable.Columns.IndexOf(("SprCompany")) = -1) Then
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage(("Clipboard"), ("SlspersnID SprCompany are Required, Empty, Did not Paste"), 0, 0)
                        Else
                            For vCol = 0 To vColumns.Length - 1
                                If vDataTable.Columns.IndexOf(vColumns(vCol)) = -1 Then vDataTable.Columns.Add(vColumns(vCol))
                            Next
                            vSql = ""
                            vSql += "DECLARE @OUTVALUE1 AS VARCHAR(21)" & vbCrLf
                            vSql += "EXEC CO_spSalesPersonInsert" & vbCrLf
                            For vRow = 1 To vDataTable.Rows.Count - 1
                                vSql += "EXEC CO_spSalesPersonUpdate" & vbCrLf & "-- "
                                For vCol = 0 To vColumns.Length - 1
                                    vSql += vColumns(vCol).ToString.Trim & ", "
                                Next
                                vSql = Mid(vSql, 1, Len(vSql) - 2) & ";" & vbCrLf
                                For vCol = 0 To vColumns.Length - 1
                                    If ((vColumns(vCol) = ("CO_BC_12Doce")) Or (vColumns(vCol) = ("CO_BC_13Trece")) Or
                                            (vColumns(vCol) = ("CO_BC_14Catorce")) Or (vColumns(vCol) = ("CO_BC_15Quince"))) And IsDBNull(vDataTable.Rows(vRow)(vColumns(vCol))) = False Then
                                        vDataTable.Rows(vRow)(vColumns(vCol)) = vDataTable.Rows(vRow)(vColumns(vCol)).Replace(("CO_BC_Empty"), "").Replace(("CO_BC_Empty"), "").Replace(("CO_BC_Empty"), "").Replace(("STATUS LIST"), "").Replace(("CO_BC_Empty"), "").ToString.ToUpper.Trim
                                    End If
                                    If vColumns(vCol) = ("CO_BC_CHREASIGN") Then
                                        Select Case vDataTable.Rows(vRow)(vColumns(vCol)).ToString.ToUpper.Replace(("STATUS LIST"), "").Trim
                                            Case ("NO"), ("FALSE"), ("0")
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("0")
                                            Case ("CO_BC_CHREASIGN"), ("TRUE"), ("1")
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("1")
                                            Case Else
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("")
                                        End Select
                                    End If
                                    If vColumns(vCol) = ("CPRCNTRR") Then
                                        Select Case vDataTable.Rows(vRow)(vColumns(vCol)).ToString.ToUpper.Replace(("STATUS LIST"), "").Trim
                                            Case ("NO"), ("N"), ("0")
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("0")
                                            Case ("YES"), ("Y"), ("1")
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("1")
                                            Case Else
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("")
                                        End Select
                                    End If
                                    If vColumns(vCol) = ("CPRCNTLR") Then
                                        Select Case vDataTable.Rows(vRow)(vColumns(vCol)).ToString.ToUpper.Replace(("STATUS LIST"), "").Trim
                                            Case ("NO"), ("N"), ("0")
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("0")
                                            Case ("YES"), ("Y"), ("1")
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("1")
                                            Case Else
                                                vDataTable.Rows(vRow)(vColumns(vCol)) = ("")
                                        End Select
                                    End If
                                    If vValCol(vCol) = ("N") Then
                                        vSql = vSql + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(vDataTable.Rows(vRow)(vColumns(vCol)).ToString.Trim, ("NULL"), vTypeCol(vCol)) + ", "
                                    ElseIf vValCol(vCol) = ("D") Then
                                        vSql += If(vDataTable.Rows(vRow)(vColumns(vCol)).ToString.Trim = "", ("NULL"), ("'") & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(vDataTable.Rows(vRow)(vColumns(vCol)).ToString.Trim, ("NULL")) & ("'")) & ", "
                                    ElseIf vValCol(vCol) = ("S") Then
                                        vSql += CO_advTitaniumGP_tgpFunctions.CO_PrepString(vDataTable.Rows(vRow)(vColumns(vCol)).ToString.Trim, vTypeCol(vCol), ("NULL")) & ", "
                                    Else
                                        vSql += If(vDataTable.Rows(vRow)(vColumns(vCol)).ToString.Trim = "", ("NULL"), ("'") & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(vDataTable.Rows(vRow)(vColumns(vCol)).ToString.Trim, vTypeCol(vCol), "") & ("'")) & ", "
                                    End If
                                Next
                                vSql = Mid(vSql, 1, Len(vSql) - 2) & vbCrLf
                            Next
                            vSql += "set @OUTVALUE1 = @OUTVALUE" & vbCrLf
                            vSql += "select @OUTVALUE1 SlspersnID" & vbCrLf
                            vSql += "-- " & vbCrLf
                            vCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                            vCommand.CommandType = CommandType.Text
                            vCommand.CommandText = "-- " & vbCrLf & "EXEC CO_spDiableTriggers -1" & vbCrLf & "-- "
                            vCommand.ExecuteNonQuery()
                            Try
                                vCommand.CommandText = ("SET ANSI_WARNINGS OFF")
                                vCommand.ExecuteNonQuery()
                                vCommand.CommandText = vSql
                                vCommand.Parameters.Add(("@OUTVALUE"), SqlDbType.NVarChar, 21)
                                vCommand.Parameters(("@OUTVALUE")).Direction = ParameterDirection.Output
                                vCommand.ExecuteNonQuery()
                                vDocNumber = vCommand.Parameters(("@OUTVALUE")).Value.ToString
                            Finally
                                vCommand.CommandText = "-- " & vbCrLf & "EXEC CO_spDiableTriggers 0" & vbCrLf & "-- "
                                vCommand.ExecuteNonQuery()
                            End Try
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("SlspersnID " & vDocNumber.Trim, "Saved Successful", 0, 0, "", System.Drawing.Color.LimeGreen)
                            Clipboard.Clear()
                        End If
                    Catch xError
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(xError.Message, ("PasteSalesPerson"), 0, 0, "", Color.Red)
                    End Try
                End If
            End If
        End If
    End Sub

#End Region
End Class
End Namespace
