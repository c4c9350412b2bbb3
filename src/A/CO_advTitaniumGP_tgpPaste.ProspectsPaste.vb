Imports Excel = Microsoft.Office.Interop.Excel
Imports Microsoft.Dexterity.Bridge
Imports System.Data
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    'ADV.2003.9a - Pegar Prospectos
    Public Shared Sub CO_ProspectsPaste(ByVal e As System.Object, ByVal g As System.EventArgs)
        Dim xCmd As New SqlClient.SqlCommand
        Dim dt As New DataTable
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = CO_lFeatureCustomPaste
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = TGPEnabled.co_enabled_mod_disabled _
        And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = TGPEnabled.co_enabled_mod_disabled Then
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sTGPCopyPaste, CO_sDisabled, CO_rCopyPaste, CO_igCopyPaste, CO_iCopyPasteRefer, Color.Red, CO_sMsgDefault)
        ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dt) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_sProspects, CO_sProspectsHistFile, CO_lProspectsFileID, CO_lProspectsHistFileID, CO_lProspectsTemplateID) = TGPTemplateRead.co_advTemplateDefault Then
                Call CO_advTitaniumGP_tgpPasteTemplates.CO_GetProspectsTemplate()
            End If
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sErrorSystem, CO_sCannotGetTG, CO_rSystemSecurity, CO_igSystemSecurity, "", Nothing, CO_sMsgDefault)
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sFreeVersion, CO_sCannotGetTG, CO_rSystemSecurity, CO_igSystemSecurity, "", Nothing, CO_sMsgDefault)
        Else
            Call CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            If CO_advTitaniumGP_TitaniumGP.CO_tnProspectsWindow.IsChanged Then
                Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sCannotPasteProspects, CO_sCannotPasteProspects2, CO_rCustomerPasteData, CO_igCustomerPasteData, "", Nothing, CO_sMsgDefault)
            Else
                Try
                    Dim sDB, sTemp As String
                    Dim sHeader(27), sColumn(27) As String
                    Dim sOptional(27) As Integer
                    Dim I, J As Integer
                    'Val CheckField
                    sHeader(0) = CO_sPRSPCTNO
                    sHeader(1) = CO_sPRSPCTNM
                    sHeader(2) = CO_sACTDESCR
                    sHeader(3) = CO_sGEOCODE
                    sHeader(4) = CO_sADDRESS1
                    sHeader(5) = CO_sADDRESS2
                    sHeader(6) = CO_sADDRESS3
                    sHeader(7) = CO_sCITY
                    sHeader(8) = CO_sSTATE
                    sHeader(9) = CO_sZIPCODE
                    sHeader(10) = CO_sCOUNTRY
                    sHeader(11) = CO_sPHNUMBR1
                    sHeader(12) = CO_sFAX
                    sHeader(13) = CO_sCURNCYID
                    sHeader(14) = CO_sLANGID
                    sHeader(15) = CO_sSTMTPRTLDGR
                    sHeader(16) = CO_sSHIPMTHD
                    sHeader(17) = CO_sPYMTRMID
                    sHeader(18) = CO_sTAXSCHID
                    sHeader(19) = CO_sSALSPRSN
                    sHeader(20) = CO_sUPSZONE
                    sHeader(21) = CO_sCREATDDT
                    sHeader(22) = CO_sMODIFDT
                    sHeader(23) = CO_sPRCLEVEL
                    sHeader(24) = CO_sSUPRVSR
                    sHeader(25) = CO_sNOTETEXT
                    sHeader(26) = CO_sIntegraID
                    sHeader(27) = CO_sNoteIndex
                    'Data Types
                    sColumn(0) = CO_sPRSTADTI_String
                    sColumn(1) = CO_sPRSTADTI_String
                    sColumn(2) = CO_sPRSTADTI_String
                    sColumn(3) = CO_sPRSTADTI_String
                    sColumn(4) = CO_sPRSTADTI_String
                    sColumn(5) = CO_sPRSTADTI_String
                    sColumn(6) = CO_sPRSTADTI_String
                    sColumn(7) = CO_sPRSTADTI_String
                    sColumn(8) = CO_sPRSTADTI_String
                    sColumn(9) = CO_sPRSTADTI_String
                    sColumn(10) = CO_sPRSTADTI_String
                    sColumn(11) = CO_sPRSTADTI_String
                    sColumn(12) = CO_sPRSTADTI_String
                    sColumn(13) = CO_sPRSTADTI_String
                    sColumn(14) = CO_sPRSTADTI_String
                    sColumn(15) = CO_sPRSTADTI_String
                    sColumn(16) = CO_sPRSTADTI_String
                    sColumn(17) = CO_sPRSTADTI_String
                    sColumn(18) = CO_sPRSTADTI_String
                    sColumn(19) = CO_sPRSTADTI_String
                    sColumn(20) = CO_sPRSTADTI_String
                    sColumn(21) = CO_sPRSTADTI_Date
                    sColumn(22) = CO_sPRSTADTI_Date
                    sColumn(23) = CO_sPRSTADTI_String
                    sColumn(24) = CO_sPRSTADTI_String
                    sColumn(25) = CO_sPRSTADTI_String
                    sColumn(26) = CO_sPRSTADTI_String
                    sColumn(27) = CO_sPRSTADTI_String
                    'Optional Size Fields
                    sOptional(0) = CO_iPRSPCTNO_Length
                    sOptional(1) = CO_iPRSPCTNM_Length
                    sOptional(2) = TGPCustomer1.CO_iACTDESCR_Length
                    sOptional(3) = TGPCustomer1.CO_iGEOCODE_Length
                    sOptional(4) = TGPCustomer1.CO_iADDRESS1_Length
                    sOptional(5) = TGPCustomer1.CO_iADDRESS2_Length
                    sOptional(6) = TGPCustomer1.CO_iADDRESS3_Length
                    sOptional(7) = TGPCustomer1.CO_iCITY_Length
                    sOptional(8) = TGPCustomer1.CO_iSTATE_Length
                    sOptional(9) = TGPCustomer1.CO_iZIPCODE_Length
                    sOptional(10) = TGPCustomer1.CO_iCOUNTRY_Length
                    sOptional(11) = TGPCustomer1.CO_iPHNUMBR1_Length
                    sOptional(12) = TGPCustomer1.CO_iFAX_Length
                    sOptional(13) = TGPCustomer1.CO_iCURNCYID_Length
                    sOptional(14) = TGPCustomer1.CO_iLANGID_Length
                    sOptional(15) = TGPCustomer1.CO_iSTMTPRTLDGR_Length
                    sOptional(16) = CO_iSHIPMTHD_Length
                    sOptional(17) = CO_iPYMTRMID_Length
                    sOptional(18) = CO_iTAXSCHID_Length
                    sOptional(19) = TGPCustomer1.CO_iSALSPRSN_Length
                    sOptional(20) = TGPCustomer1.CO_iUPSZONE_Length
                    sOptional(21) = CO_iCREATDDT_Length
                    sOptional(22) = CO_iMODIFDT_Length
                    sOptional(23) = CO_iPRCLEVEL_Length
                    sOptional(24) = TGPCustomer1.CO_iSUPRVSR_Length
                    sOptional(25) = TGPCustomer1.CO_iNOTETEXT_Length
                    sOptional(26) = CO_iIntegraID_Length
                    sOptional(27) = CO_iNoteIndex_Length

                    'Native Fields Mapping
                    'Verifies and Fix Column Names
                    For I = 0 To dt.Columns.Count - 1
                        sTemp = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dt.Rows.Item(0).Item(I).ToString)
                        If CO_sPRSPCTNO_Headers.Contains(sTemp) And sTemp.Length > CO_iPRSPCTNO_Length Then
                            dt.Columns(I).ColumnName = CO_sPRSPCTNO
                        ElseIf CO_sPRSPCTNM_Headers.Contains(sTemp) And sTemp.Length > CO_iPRSPCTNM_Length Then
                            dt.Columns(I).ColumnName = CO_sPRSPCTNM
                        ElseIf CO_sACTDESCR_Headers.Contains(sTemp) And sTemp.Length > CO_iACTDESCR_Length Then
                            dt.Columns(I).ColumnName = CO_sACTDESCR
                        ElseIf CO_sGEOCODE_Headers.Contains(sTemp) And sTemp.Length > CO_iGEOCODE_Length Then
                            dt.Columns(I).ColumnName = CO_sGEOCODE
                        ElseIf CO_sADDRESS1_Headers.Contains(sTemp) And sTemp.Length > CO_iADDRESS1_Length Then
                            dt.Columns(I).ColumnName = CO_sADDRESS1
                        ElseIf CO_sADDRESS2_Headers.Contains(sTemp) And sTemp.Length > CO_iADDRESS2_Length Then
                            dt.Columns(I).ColumnName = CO_sADDRESS2
                        ElseIf CO_sADDRESS3_Headers.Contains(sTemp) And sTemp.Length > CO_iADDRESS3_Length Then
                            dt.Columns(I).ColumnName = CO_sADDRESS3
                        ElseIf CO_sCITY_Headers.Contains(sTemp) And sTemp.Length > CO_iCITY_Length Then
                            dt.Columns(I).ColumnName = CO_sCITY
                        ElseIf CO_sSTATE_Headers.Contains(sTemp) And sTemp.Length > CO_iSTATE_Length Then
                            dt.Columns(I).ColumnName = CO_sSTATE
                        ElseIf CO_sZIPCODE_Headers.Contains(sTemp) And sTemp.Length > CO_iZIPCODE_Length Then
                            dt.Columns(I).ColumnName = CO_sZIPCODE
                        ElseIf CO_sCOUNTRY_Headers.Contains(sTemp) And sTemp.Length > CO_iCOUNTRY_Length Then
                            dt.Columns(I).ColumnName = CO_sCOUNTRY
                        ElseIf CO_sPHNUMBR1_Headers.Contains(sTemp) And sTemp.Length > CO_iPHNUMBR1_Length Then
                            dt.Columns(I).ColumnName = CO_sPHNUMBR1
                        ElseIf CO_sFAX_Headers.Contains(sTemp) And sTemp.Length > CO_iFAX_Length Then
                            dt.Columns(I).ColumnName = CO_sFAX
                        ElseIf CO_sCURNCYID_Headers.Contains(sTemp) And sTemp.Length > CO_iCURNCYID_Length Then
                            dt.Columns(I).ColumnName = CO_sCURNCYID
                        ElseIf CO_sLANGID_Headers.Contains(sTemp) And sTemp.Length > CO_iLANGID_Length Then
                            dt.Columns(I).ColumnName = CO_sLANGID
                        ElseIf CO_sSTMTPRTLDGR_Headers.Contains(sTemp) And sTemp.Length > CO_iSTMTPRTLDGR_Length Then
                            dt.Columns(I).ColumnName = CO_sSTMTPRTLDGR
                        ElseIf CO_sSHIPMTHD_Headers.Contains(sTemp) And sTemp.Length > CO_iSHIPMTHD_Length Then
                            dt.Columns(I).ColumnName = CO_sSHIPMTHD
                        ElseIf CO_sPYMTRMID_Headers.Contains(sTemp) And sTemp.Length > CO_iPYMTRMID_Length Then
                            dt.Columns(I).ColumnName = CO_sPYMTRMID
                        ElseIf CO_sTAXSCHID_Headers.Contains(sTemp) And sTemp.Length > CO_iTAXSCHID_Length Then
                            dt.Columns(I).ColumnName = CO_sTAXSCHID
                        ElseIf CO_sSALSPRSN_Headers.Contains(sTemp) And sTemp.Length > CO_iSALSPRSN_Length Then
                            dt.Columns(I).ColumnName = CO_sSALSPRSN
                        ElseIf CO_sUPSZONE_Headers.Contains(sTemp) And sTemp.Length > TGPCustomer1.CO_iUPSZONE_Length Then
                            dt.Columns(I).ColumnName = CO_sUPSZONE
                        ElseIf CO_sCREATDDT_Headers.Contains(sTemp) And sTemp.Length > CO_iCREATDDT_Length Then
                            dt.Columns(I).ColumnName = CO_sCREATDDT
                        ElseIf CO_sMODIFDT_Headers.Contains(sTemp) And sTemp.Length > CO_iMODIFDT_Length Then
                            dt.Columns(I).ColumnName = CO_sMODIFDT
                        ElseIf CO_sPRCLEVEL_Headers.Contains(sTemp) And sTemp.Length > CO_iPRCLEVEL_Length Then
                            dt.Columns(I).ColumnName = CO_sPRCLEVEL
                        ElseIf CO_sSUPRVSR_Headers.Contains(sTemp) And sTemp.Length > CO_iSUPRVSR_Length Then
                            dt.Columns(I).ColumnName = CO_sSUPRVSR
                        ElseIf CO_sNOTETEXT_Headers.Contains(sTemp) And sTemp.Length > CO_iNOTETEXT_Length Then
                            dt.Columns(I).ColumnName = CO_sNOTETEXT
                        ElseIf CO_sIntegraID_Headers.Contains(sTemp) And sTemp.Length > CO_iIntegraID_Length Then
                            dt.Columns(I).ColumnName = CO_sIntegraID
                        ElseIf CO_sNoteIndex_Headers.Contains(sTemp) And sTemp.Length > CO_iNoteIndex_Length Then
                            dt.Columns(I).ColumnName = CO_sNoteIndex
                        End If
                    Next
                    If dt.Columns.IndexOf(CO_sPRSPCTNO) <> -1 Then
                        'Add Missing Native Fields
                        For I = 0 To sHeader.Length - 1
                            If dt.Columns.IndexOf(sHeader(I)) = -1 Then
                                dt.Columns.Add(sHeader(I))
                            End If
                        Next
                        'Native Fields Values Recorded
                        sTemp = CO_sInsUpdAdvProspects
                        sTemp += CO_sInsUpdAdvProspectsFields
                        sTemp += CO_sInsUpdAdvProspectsValues
                        sDB = CO_sInsUpdAdvProspectsFields_I1
                        For I = 0 To sHeader.Length - 1
                            sDB = sDB & sHeader(I).ToString.Trim & ", "
                        Next
                        sDB = Mid(sDB, 1, (Len(sDB) - 2)) & ")" & vbCrLf
                        For J = 1 To dt.Rows.Count - 1
                            sTemp = sTemp & sDB
                            For I = 0 To sHeader.Length - 1
                                If sColumn(I) = CO_sPRSTADTI_Integer Then
                                    sTemp = sTemp + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dt.Rows(J).Item(sHeader(I)).ToString.Trim, CO_sEmptyValue, CO_iAmountDecimals) + ", "
                                ElseIf sColumn(I) = CO_sPRSTADTI_Date Then
                                    sTemp = sTemp & If(dt.Rows(J).Item(sHeader(I)).ToString.Trim = "", CO_sEmptyValue, " '" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dt.Rows(J).Item(sHeader(I)).ToString.Trim, CO_sSQLDateFormat) & "'") & ", "
                                ElseIf sColumn(I) = CO_sPRSTADTI_String Then
                                    sTemp = sTemp & CO_advTitaniumGP_tgpFunctions.CO_PrepString(dt.Rows(J).Item(sHeader(I)).ToString.Trim, sOptional(I), CO_sEmptyValue) & ", "
                                Else
                                    sTemp = sTemp & If(dt.Rows(J).Item(sHeader(I)).ToString.Trim = "", CO_sEmptyValue, "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dt.Rows(J).Item(sHeader(I)).ToString.Trim, sOptional(I), "") & "'") & ", "
                                End If
                            Next
                            sTemp = Mid(sTemp, 1, (Len(sTemp) - 2)) & ")" & vbCrLf
                        Next
                        sTemp = sTemp & CO_sInsUpdAdvProspectsGetId
                        sTemp = sTemp & CO_sInsUpdAdvProspectsGetId_I1
                        sTemp = sTemp & CO_sInsUpdAdvProspectsGetId_I2
                        xCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        xCmd.CommandText = CO_sDeleteSessionTemp
                        I = xCmd.ExecuteNonQuery
                        xCmd.CommandText = CO_sCreateSessionTemp
                        J = xCmd.ExecuteNonQuery
                        'SP ADV_INS_UPD_ADV_PROSPECTS
                        xCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        xCmd.CommandType = CommandType.Text
                        xCmd.CommandText = sTemp
                        xCmd.Parameters.Add(CO_sAdvProspect, SqlDbType.VarChar, CO_MaxLen_Short)
                        xCmd.Parameters(CO_sAdvProspect).Direction = ParameterDirection.Output
                        xCmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                        J = xCmd.ExecuteNonQuery
                        sDB = xCmd.Parameters(CO_sAdvProspect).Value.ToString
                        xCmd.CommandText = CO_sDeleteSessionTemp
                        xCmd.ExecuteNonQuery()
                        Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(sDB.Trim, CO_sProspectCreated, CO_iMsgRefer, CO_iMsgRefer2, "", Color.LimeGreen, CO_sMsgDefault)
                        Clipboard.Clear()
                    Else
                        Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sProspectNumberMissing, CO_sCannotPasteProspects3, CO_rCustomerPasteData, CO_igCustomerPasteData, "", Nothing, CO_sMsgDefault)
                    End If
                Catch ex As Exception
                    Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, CO_sCannotPasteProspects3, CO_rSystemSecurity, CO_rSystemSecurity, "", Color.Red, CO_sMsgDefault)
                End Try
            End If
        End If
    End Sub
End Class
End Namespace
