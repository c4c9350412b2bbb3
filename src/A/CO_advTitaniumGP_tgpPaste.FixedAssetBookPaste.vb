Imports System.Data.SqlClient

Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_Constants
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

#Region "Paste Fixed Asset Book"
    Public Shared Sub CO_FixedAssetBookPaste(ByVal e As Object, ByVal g As System.EventArgs)
        Dim oSQL As SqlCommand = New SqlCommand()
        Dim dtPaste As DataTable = New DataTable()
        Dim sMessage, sTable, sResult As String
        Dim iCol, irow As Integer

        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True

        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Copy & Paste Disabled", "This version of TitaniumGP does not licensed to use Copy & Paste feature." _
            + Chr(13) + "Please contact with support center or E-mail to " + CO_TitaniumSupport, _
                0, 0, 0, System.Drawing.Color.Red, CO_eMessage)
            Exit Sub
        End If

        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dtPaste) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_sFixedAssetBookTemplate, CO_sFixedAssetBookCaption, 0, CO_eBasic, CO_cBasic) = CO_iYES Then _
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetAssetBookTemplate()
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("The registration has expired!", _
                "Please register to re-enable.", _
                0, 0, "", Nothing, CO_eMessage)
            Exit Sub
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("This functionality is supported with the registration." _
                + Chr(13) + "Please, register to get full version capabilities.", _
                "Please register to re-enable.", 0, 0, "", Nothing, CO_eMessage)
        Else
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)

            If CO_advTitaniumGP_TitaniumGP.CO_tnAssetBookWindow.IsChanged = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Data was modified before.", "Please call button to update fixed asset books.", _
                    0, 0, "", Nothing, CO_eMessage)
                Exit Sub
            End If
            Try
                Dim sFields(29) As String
                Dim sFormat(29) As String
                Dim iPrecision(29) As Integer

                sFields(0) = CO_NO_F
                sFields(1) = CO_sBookID_F
                sFields(2) = CO_sAssetID_F
                sFields(3) = CO_sBdepreciationType_F
                sFields(4) = CO_sBdepPerID_F
                sFields(5) = CO_sPercentDeclining_F
                sFields(6) = CO_iBusinessUseDate_F
                sFields(7) = CO_iBdepCalcDate_F
                sFields(8) = CO_iStartDepis_F
                sFields(9) = CO_sDepreciationFormula_F
                sFields(10) = CO_sDecliningFormula_F
                sFields(11) = CO_sHistoricalValue_F
                sFields(12) = CO_iTranAcqDate_F
                sFields(13) = CO_cConvention_F
                sFields(14) = CO_sPostToGL_F
                sFields(15) = CO_iLastExpenseIncomeUpdateDate_F
                sFields(16) = CO_cdeprn_months_F
                sFields(17) = CO_cSection179_F
                sFields(18) = CO_sFAMultiplierAmount_F
                sFields(19) = CO_cadjusted_cost_F
                sFields(20) = CO_cTrueMidQuarterDos_F
                sFields(21) = CO_cEventDate_F
                sFields(22) = CO_srcdoc_F
                sFields(23) = CO_cProration_F
                sFields(24) = CO_cMergedFAID_F
                sFields(25) = CO_iTransferredLastEntryDate_F
                sFields(26) = CO_sTransferLastEntryTrxNo_F
                sFields(27) = CO_iTransferredFirstEntryDate_F
                sFields(28) = CO_sTransferFirstEntryTrxNo_F
                sFields(29) = CO_iSuspendStartDate_F

                sFormat(0) = CO_sFormatString
                sFormat(1) = CO_sFormatAmount
                sFormat(2) = CO_sFormatString
                sFormat(3) = CO_sFormatDate
                sFormat(4) = CO_sFormatDate
                sFormat(5) = CO_sFormatDate
                sFormat(6) = CO_sFormatAmount
                sFormat(7) = CO_sFormatAmount
                sFormat(8) = CO_sFormatAmount
                sFormat(9) = CO_sFormatAmount
                sFormat(10) = CO_sFormatAmount
                sFormat(11) = CO_sFormatAmount
                sFormat(12) = CO_sFormatAmount
                sFormat(13) = CO_sFormatAmount
                sFormat(14) = CO_sFormatAmount
                sFormat(15) = CO_sFormatAmount
                sFormat(16) = CO_sFormatAmount
                sFormat(17) = CO_sFormatAmount
                sFormat(18) = CO_sFormatAmount
                sFormat(19) = CO_sFormatAmount
                sFormat(20) = CO_sFormatAmount
                sFormat(21) = CO_sFormatAmount
                sFormat(22) = CO_sFormatAmount
                sFormat(23) = CO_sFormatString
                sFormat(24) = CO_sFormatAmount
                sFormat(25) = CO_sFormatString
                sFormat(26) = CO_sFormatString
                sFormat(27) = CO_sFormatString
                sFormat(28) = CO_sFormatString
                sFormat(29) = CO_sFormatString

                iPrecision(0) = CInt(CO_sOption16)
                iPrecision(1) = CInt(CO_sOption03)
                iPrecision(2) = CInt(CO_sOption16)
                iPrecision(3) = CInt(CO_sOption09)
                iPrecision(4) = CInt(CO_sOption09)
                iPrecision(5) = CInt(CO_sOption09)
                iPrecision(6) = CInt(CO_sFieldLenA)
                iPrecision(7) = CInt(CO_sFieldLenA)
                iPrecision(8) = CInt(CO_sFieldLenA)
                iPrecision(9) = CInt(CO_sFieldLenA)
                iPrecision(10) = CInt(CO_sOption03)
                iPrecision(11) = CInt(CO_sOption03)
                iPrecision(12) = CInt(CO_sOption03)
                iPrecision(13) = CInt(CO_sOption03)
                iPrecision(14) = CInt(CO_sOption03)
                iPrecision(15) = CInt(CO_sOption03)
                iPrecision(16) = CInt(CO_sFieldLenA)
                iPrecision(17) = CInt(CO_sFieldLenA)
                iPrecision(18) = CInt(CO_sOption03)
                iPrecision(19) = CInt(CO_sFieldLenA)
                iPrecision(20) = CInt(CO_sOption03)
                iPrecision(21) = CInt(CO_sOption02)
                iPrecision(22) = CInt(CO_sOption02)
                iPrecision(23) = CInt(CO_sOption16)
                iPrecision(24) = CInt(CO_sOption02)
                iPrecision(25) = CInt(CO_sFieldLenB)
                iPrecision(26) = CInt(CO_sFieldLenB)
                iPrecision(27) = CInt(CO_sFieldLenB)
                iPrecision(28) = CInt(CO_sFieldLenC)
                iPrecision(29) = CInt(CO_sFieldLenC)

                For iCol = 0 To dtPaste.Columns.Count - 1

                    sTable = CO_TitaniumSpace + UCase( _
                        Replace(Replace(dtPaste.Rows(0).Item(iCol).ToString.ToUpper.TrimEnd, _
                        CO_vbCrLf, ""), CO_TitaniumSpace, "")) + CO_TitaniumSpace

                    sTable = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dtPaste.Rows(0).Item(iCol).ToString)

                    If CO_tFixedAssetBook_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_NO_F
                    ElseIf CO_tsBookID_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sBookID_F
                    ElseIf CO_tsAssetID_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sAssetID_F
                    ElseIf CO_tsBdepreciationType_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sBdepreciationType_F
                    ElseIf CO_tsBdepPerID_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sBdepPerID_F
                    ElseIf CO_tsPercentDeclining_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sPercentDeclining_F
                    ElseIf CO_tiBusinessUseDate_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_iBusinessUseDate_F
                    ElseIf CO_tiBdepCalcDate_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_iBdepCalcDate_F
                    ElseIf CO_tiStartDepis_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_iStartDepis_F
                    ElseIf CO_tsDepreciationFormula_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sDepreciationFormula_F
                    ElseIf CO_tsDecliningFormula_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sDecliningFormula_F
                    ElseIf CO_tsHistoricalValue_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sHistoricalValue_F
                    ElseIf CO_tiTranAcqDate_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_iTranAcqDate_F
                    ElseIf CO_tcConvention_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_cConvention_F
                    ElseIf CO_tsPostToGL_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sPostToGL_F
                    ElseIf CO_tiLastExpenseIncomeUpdateDate_F.Contains(sTable) = _
                    True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_iLastExpenseIncomeUpdateDate_F
                    ElseIf CO_tcdeprn_months_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_cdeprn_months_F
                    ElseIf CO_tcSection179_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_cSection179_F
                    ElseIf CO_tsFAMultiplierAmount_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sFAMultiplierAmount_F
                    ElseIf CO_tcadjusted_cost_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_cadjusted_cost_F
                    ElseIf CO_tcTrueMidQuarterDos_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_cTrueMidQuarterDos_F
                    ElseIf CO_tcEventDate_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_cEventDate_F
                    ElseIf CO_tsrcdoc_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_srcdoc_F
                    ElseIf CO_tcProration_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_cProration_F
                    ElseIf CO_tcMergedFAID_F.Contains(sTable) = True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_cMergedFAID_F
                    ElseIf CO_tiTransferredLastEntryDate_F.Contains(sTable) = _
                    True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_iTransferredLastEntryDate_F
                    ElseIf CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_sTransferLastEntryTrxNo_F).Contains(sTable) = True _
                    And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = _
                            CO_sTransferLastEntryTrxNo_F
                    ElseIf CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_iTransferredFirstEntryDate_F).Contains(sTable) = _
                    True And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_iTransferredFirstEntryDate_F
                    ElseIf CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_sTransferFirstEntryTrxNo_F).Contains(sTable) = True _
                    And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_sTransferFirstEntryTrxNo_F
                    ElseIf CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(CO_iSuspendStartDate_F).Contains(sTable) = True _
                    And sTable.Length > 0 Then
                        dtPaste.Columns(iCol).ColumnName = CO_iSuspendStartDate_F
                    End If
                Next

                If dtPaste.Columns.IndexOf(CO_NO_F) = -1 Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Template data fields doses not reconized.", _
                    "Please change the template data.", _
                    0, 0, "", Nothing, CO_eMessage)
                    Exit Sub
                End If

                For iCol = 0 To sFields.Length - 1
                    If dtPaste.Columns.IndexOf(sFields(iCol)) = -1 Then
                        dtPaste.Columns.Add(sFields(iCol))
                    End If
                Next

                sMessage = CO_sFABookPasteHeader1
                sMessage += CO_sFABookPasteHeader2
                sMessage += CO_sFABookPasteHeader3

                For irow = 1 To dtPaste.Rows.Count - 1

                    sMessage += CO_sFABookInsertInto
                    For iCol = 0 To sFields.Length - 1
                        sMessage += sFields(iCol).ToString.Trim + CO_cComma
                    Next

                    sMessage = Mid(sMessage, 1, Len(sMessage) - 1) + CO_sFABookValues

                    For iCol = 0 To sFields.Length - 1

                        If sFields(iCol) = CO_sDecliningFormula_F Then
                            Select Case dtPaste.Rows(irow).Item(sFields(iCol)).ToString.ToUpper.Replace( _
                                CO_TitaniumSpace, "").Replace(CO_TitaniumTab, "").Replace( _
                                CO_TitaniumEnter, "").Trim
                                Case CO_sDecl01a, CO_sDecl01b, CO_sOption02
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption02
                                Case CO_sDecl02a, CO_sDecl02b, CO_sDecl02c, CO_sOption03
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption03
                                Case CO_sDecl03a, CO_sDecl03b, CO_sDecl03c, CO_sOption04
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption04
                                Case CO_sDecl04a, CO_sDecl04b, CO_sDecl04c, CO_sOption05
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption05
                                Case CO_sDecl05a, CO_sDecl05b, CO_sDecl05c, CO_sOption06
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption06
                                Case CO_sDecl06a, CO_sDecl06b, CO_sDecl06c, CO_sOption07
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption07
                                Case CO_sDecl07a, CO_sDecl07b, CO_sDecl07c, CO_sOption08
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption08
                                Case CO_sDecl08a, CO_sDecl08b, CO_sDecl08c, CO_sOption09
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption09
                                Case CO_sDecl09a, CO_sDecl09b, CO_sDecl09c, CO_sOption10
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption10
                                Case CO_sDecl10a, CO_sDecl10b, CO_sDecl10c, CO_sOption11
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption11
                                Case CO_sDecl11a, CO_sFormatAmount, CO_sOption12
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption12
                                Case CO_sDecl12a, CO_sDecl12b, CO_sDecl12c, CO_sOption13
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption13
                                Case CO_sDecl13a, CO_sDecl13b, CO_sDecl13c, CO_sOption14
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption14
                                Case Else
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = ""
                            End Select
                        End If

                        If sFields(iCol) = CO_sHistoricalValue_F Then
                            Select Case dtPaste.Rows(irow).Item(sFields(iCol)).ToString.ToUpper.Replace( _
                                CO_TitaniumSpace, "").Replace(CO_TitaniumTab, "").Replace( _
                                CO_TitaniumEnter, "").Trim
                                Case CO_sHist01a, CO_sHist01b, CO_sHist01c, CO_sOption02
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption02
                                Case CO_sHist02a, CO_sHist02b, CO_sHist02c, CO_sOption03
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption03
                                Case CO_sHist03a, CO_sHist03b, CO_sOption04
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption04
                                Case CO_sHist04a, CO_sHist04b, CO_sOption05
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption05
                                Case CO_sHist05a, CO_sHist05b, CO_sOption06
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption06
                                Case CO_sHist06a, CO_sHist06b, CO_sOption07
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption07
                                Case CO_sHist07a, CO_sHist07b, CO_sHist07c, CO_sOption08
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption08
                                Case CO_sHist08a, CO_sHist08b, CO_sHist08c, CO_sOption09
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption09
                                Case CO_sHist09a, CO_sHist09b, CO_sHist09c, CO_sOption10
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption10
                                Case CO_sHist10a, CO_sHist10b, CO_sHist10c, CO_sOption11
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption11
                                Case CO_sHist11a, CO_sHist11b, CO_sOption12
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption12
                                Case CO_sHist12a, CO_sHist12a, CO_sHist12b, CO_sOption13
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption13
                                Case CO_sHist13a, CO_sHist13a, CO_sHist13b, CO_sOption14
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption14
                                Case CO_sHist14a, CO_sHist14b, CO_sHist14c, CO_sOption15
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption15
                                Case CO_sHist15a, CO_sHist15b, CO_sHist15c, CO_sHist15d, CO_sOption16
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption16
                                Case CO_sHist16a, CO_sHist16b, CO_sHist16c, CO_sOption17
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption17
                                Case Else
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = ""
                            End Select
                        End If

                        If sFields(iCol) = CO_iTranAcqDate_F Then
                            Select Case dtPaste.Rows(irow).Item(sFields(iCol)).ToString.ToUpper.Replace( _
                                CO_TitaniumSpace, "").Replace(CO_TitaniumTab, "").Replace( _
                                CO_TitaniumEnter, "").Trim
                                Case CO_sTran01a, CO_sTran01b, CO_sOption02
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption02
                                Case CO_sTran02a, CO_sTran02b, CO_sOption03
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption03
                                Case Else
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = ""
                            End Select
                        End If

                        If sFields(iCol) = CO_iLastExpenseIncomeUpdateDate_F Then
                            Select Case dtPaste.Rows(irow).Item(sFields(iCol)).ToString.ToUpper.Replace( _
                                CO_TitaniumSpace, "").Trim
                                Case CO_sDecl11a, CO_sFormatAmount, CO_sOption01
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption01
                                Case CO_sLastExp02a, CO_sFormatDate, CO_sOption02
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption02
                                Case CO_sLastExp03a, CO_sLastExp03b, CO_sLastExp03c, CO_sOption03
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption03
                                Case CO_sLastExp04a, CO_sLastExp04b, CO_sLastExp04c, CO_sOption04
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption04
                                Case CO_sLastExp05a, CO_sLastExp05b, CO_sLastExp05c, CO_sOption05
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption05
                                Case CO_sLastExp06a, CO_sLastExp06b, CO_sLastExp06c, CO_sOption06
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption06
                                Case CO_sLastExp07a, CO_sLastExp07b, CO_sLastExp07c, CO_sOption07
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption07
                                Case CO_sLastExp08a, CO_sLastExp08b, CO_sOption08
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption08
                                Case Else
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = ""
                            End Select
                        End If

                        If sFields(iCol) = CO_sFAMultiplierAmount_F Then
                            Select Case dtPaste.Rows(irow).Item(sFields(iCol)).ToString.ToUpper.Replace( _
                                CO_TitaniumSpace, "").Trim
                                Case CO_sChoice1a, CO_sChoice1b, CO_sOption02
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption02
                                Case CO_sChoice2a, CO_sChoice2b, CO_sOption03
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption03
                                Case Else
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = ""
                            End Select
                        End If

                        If sFields(iCol) = CO_cTrueMidQuarterDos_F Then
                            Select Case dtPaste.Rows(irow).Item(sFields(iCol)).ToString.ToUpper.Replace( _
                                CO_TitaniumSpace, "").Trim
                                Case CO_sChoice1a, CO_sChoice1b, CO_sOption02
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption02
                                Case CO_sChoice2a, CO_sChoice2b, CO_sOption03
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption03
                                Case Else
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = ""
                            End Select
                        End If

                        If sFields(iCol) = CO_cEventDate_F Then
                            Select Case dtPaste.Rows(irow).Item(sFields(iCol)).ToString.ToUpper.Replace( _
                                CO_TitaniumSpace, "").Trim
                                Case CO_sChoice1a, CO_sChoice1b, CO_sOption01
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption01
                                Case CO_sChoice2a, CO_sChoice2b, CO_sOption02
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption02
                                Case Else
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = ""
                            End Select
                        End If

                        If sFields(iCol) = CO_srcdoc_F Then
                            Select Case dtPaste.Rows(irow).Item(sFields(iCol)).ToString.ToUpper.Replace( _
                                CO_TitaniumSpace, "").Trim
                                Case CO_sChoice1a, CO_sChoice1b, CO_sOption01
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption01
                                Case CO_sChoice2a, CO_sChoice2b, CO_sOption02
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = CO_sOption02
                                Case Else
                                    dtPaste.Rows(irow).Item(sFields(iCol)) = ""
                            End Select
                        End If

                        If sFormat(iCol) = CO_sFormatAmount Then
                            sMessage = sMessage + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount( _
                                dtPaste.Rows(irow).Item(sFields(iCol)).ToString.Trim, CO_sEmptyValue, 2) + CO_cComma
                        ElseIf sFormat(iCol) = CO_sFormatDate Then
                            sMessage = sMessage + CO_sDateOpen + CO_advTitaniumGP_tgpFunctions.CO_PrepDate( _
                                dtPaste.Rows(irow).Item(sFields(iCol)).ToString.Trim, CO_sDateFormat) + CO_sDateClose
                        ElseIf sFormat(iCol) = CO_sFormatString Then
                            sMessage = sMessage + CO_advTitaniumGP_tgpFunctions.CO_PrepString( _
                                dtPaste.Rows(irow).Item(sFields(iCol)).ToString.Trim, iPrecision(iCol), CO_sEmptyValue) + CO_cComma
                        Else
                            sMessage = sMessage + If(dtPaste.Rows(irow).Item(sFields(iCol)).ToString.Trim = "", CO_sEmptyValue, _
                                CO_Quotes + CO_advTitaniumGP_tgpFunctions.CO_PrepSql( _
                                dtPaste.Rows(irow).Item(sFields(iCol)).ToString.Trim, iPrecision(iCol), "") + CO_Quotes) + CO_cComma
                        End If
                    Next iCol

                    sMessage = Mid(sMessage, 1, Len(sMessage) - 1) + CO_sFABookRowEnd
                Next

                sMessage += CO_sFABookPasteFooter1
                sMessage += CO_sFABookPasteFooter2
                sMessage += CO_sFABookPasteFooter3

                oSQL.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                oSQL.CommandText = CO_sDeleteBatchEntry
                oSQL.ExecuteNonQuery()

                oSQL.CommandText = CO_PadLEntryForCopyPaste
                oSQL.ExecuteNonQuery()

                oSQL.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                oSQL.CommandType = CommandType.Text
                oSQL.CommandText = sMessage
                oSQL.Parameters.Add(CO_Message, SqlDbType.VarChar, 255)
                oSQL.Parameters.Item(CO_Message).Direction = ParameterDirection.Output
                oSQL.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                oSQL.ExecuteNonQuery()

                sResult = oSQL.Parameters.Item(CO_Message).Value.ToString()

                oSQL.CommandText = CO_sDeleteBatchEntry
                oSQL.ExecuteNonQuery()

                CO_advTitaniumGP_TitaniumGP.CO_advMessage(sResult.Trim, CO_msgTGPHelp, 0, 0, _
                    "", System.Drawing.Color.LimeGreen, CO_eMessage)
            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, CO_msgTGPHelpError, 0, 0, _
                    "", System.Drawing.Color.Red, CO_eMessage)
            End Try
        End If
    End Sub
#End Region

End Class
End Namespace
