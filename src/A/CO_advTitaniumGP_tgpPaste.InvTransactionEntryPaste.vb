Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

        'Paste Functions
        Public Shared Sub CO_InvTransactionEntryPaste(ByVal e As Object, ByVal g As EventArgs)

            Dim sql As New SqlClient.SqlCommand
            Dim strInvTransactionTable As New DataTable
            Dim strClip As String
            Dim strFinalClip As String = ""

            If ((CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False) And (CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False)) Then
                Dim iDummyVar As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_RESOURCES.COMMON11870.ToString, CO_RESOURCES.COMMON11896.ToString, False, True, vbNull, Color.Red, CO_RESOURCES.COMMON11877.ToString)
                Exit Sub
            End If
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(strInvTransactionTable) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_RESOURCES.COMMON11872.ToString, CO_RESOURCES.COMMON11917.ToString, False, True, True) = 1 Then
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetInventoryTransactionTemplate()
                End If
                Exit Sub
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_RESOURCES.COMMON11873.ToString, CO_RESOURCES.COMMON11888.ToString, False, False, "", Nothing, CO_RESOURCES.COMMON11877.ToString)
                Exit Sub
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                Dim iDummyVar As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_RESOURCES.COMMON11874.ToString, CO_RESOURCES.COMMON11888.ToString, True, False, "", Nothing, CO_RESOURCES.COMMON11877.ToString)
                Exit Sub
            End If

            Dim strOrderNumber As String = ""
            Dim strSiteid As String = ""
            Dim iDocType As Integer = 0
            Dim iDocColumnFound As Integer = 0
            Dim Anscount As Integer
            Dim rowCounter As Integer

            'Look for a document column in the header row
            For Anscount = 0 To (strInvTransactionTable.Columns.Count - 1)
                If CO_SpecialColumnHeadersAllowed.Contains(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(strInvTransactionTable.Rows(0)(Anscount).ToString)) And strInvTransactionTable.Rows(0)(Anscount).ToString.Trim.Length > 0 Then
                    iDocColumnFound = 1
                End If
            Next

            If iDocColumnFound = 0 Then
                If (CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.BatchNumber.Value.Trim = "" Or CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentNumber.Value.Trim = "") Or (CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentType.Value.ToString.Trim = "") Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_RESOURCES.COMMON11875.ToString, CO_RESOURCES.COMMON11893.ToString, False, False, CO_RESOURCES.COMMON11876.ToString, Color.Gold, CO_RESOURCES.COMMON11877.ToString)
                    Exit Sub
                End If
            End If


            '...Params
            Dim strParams(0 To 33) As String
            Dim iParams_Types(0 To 33) As Integer
            Dim strParams_Types(0 To 33) As String
            strParams(0) = CO_RESOURCES.COMMON11878.ToString
            strParams(1) = CO_RESOURCES.COMMON11879.ToString
            strParams(2) = CO_RESOURCES.COMMON11880.ToString
            strParams(3) = CO_RESOURCES.COMMON11881.ToString
            strParams(4) = CO_RESOURCES.COMMON11882.ToString
            strParams(5) = CO_RESOURCES.COMMON11883.ToString
            strParams(6) = CO_RESOURCES.COMMON11884.ToString
            strParams(7) = CO_RESOURCES.COMMON11885.ToString
            strParams(8) = CO_RESOURCES.COMMON11886.ToString
            strParams(9) = CO_RESOURCES.COMMON17174.ToString
            strParams(10) = CO_RESOURCES.COMMON17175.ToString
            strParams(11) = CO_RESOURCES.COMMON17176.ToString
            strParams(12) = CO_RESOURCES.COMMON17177.ToString
            strParams(13) = CO_RESOURCES.COMMON17178.ToString
            strParams(14) = CO_RESOURCES.COMMON17179.ToString
            strParams(15) = CO_RESOURCES.COMMON17180.ToString
            strParams(16) = CO_RESOURCES.COMMON17181.ToString
            strParams(17) = CO_RESOURCES.COMMON17182.ToString
            strParams(18) = CO_RESOURCES.COMMON17183.ToString
            strParams(19) = CO_RESOURCES.COMMON17184.ToString
            strParams(20) = CO_RESOURCES.COMMON17185.ToString
            strParams(21) = CO_RESOURCES.COMMON17186.ToString
            strParams(22) = CO_RESOURCES.COMMON17187.ToString
            strParams(23) = CO_RESOURCES.COMMON17188.ToString
            strParams(24) = CO_RESOURCES.COMMON17189.ToString
            strParams(25) = CO_RESOURCES.COMMON17190.ToString
            strParams(26) = CO_RESOURCES.COMMON17191.ToString
            strParams(27) = CO_RESOURCES.COMMON17192.ToString
            strParams(28) = CO_RESOURCES.COMMON17193.ToString
            strParams(29) = CO_RESOURCES.COMMON17194.ToString
            strParams(30) = CO_RESOURCES.COMMON17195.ToString
            strParams(31) = CO_RESOURCES.COMMON17196.ToString
            strParams(32) = CO_RESOURCES.COMMON17197.ToString
            strParams(33) = CO_RESOURCES.COMMON17198.ToString
            strParams_Types(0) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(1) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(2) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(3) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(4) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(5) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(6) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(7) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(8) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(9) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(10) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(11) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(12) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(13) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(14) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(15) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(16) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(17) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(18) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(19) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(20) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(21) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(22) = CO_advTitaniumGP_SQLCommandTypes.dateType
            strParams_Types(23) = CO_advTitaniumGP_SQLCommandTypes.dateType
            strParams_Types(24) = CO_advTitaniumGP_SQLCommandTypes.numeric
            strParams_Types(25) = CO_advTitaniumGP_SQLCommandTypes.dateType
            strParams_Types(26) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(27) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(28) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(29) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(30) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(31) = CO_advTitaniumGP_SQLCommandTypes.character
            strParams_Types(32) = CO_advTitaniumGP_SQLCommandTypes.dateType
            strParams_Types(33) = CO_advTitaniumGP_SQLCommandTypes.character
            iParams_Types(0) = 0
            iParams_Types(1) = 0
            iParams_Types(2) = 0
            iParams_Types(3) = 0
            iParams_Types(4) = 0
            iParams_Types(5) = 0
            iParams_Types(6) = 0
            iParams_Types(7) = 0
            iParams_Types(8) = 0
            iParams_Types(9) = 0
            iParams_Types(10) = 0
            iParams_Types(11) = 0
            iParams_Types(12) = 0
            iParams_Types(13) = 0
            iParams_Types(14) = 0
            iParams_Types(15) = 0
            iParams_Types(16) = 0
            iParams_Types(17) = 0
            iParams_Types(18) = 0
            iParams_Types(19) = 0
            iParams_Types(20) = 0
            iParams_Types(21) = 0
            iParams_Types(22) = 0
            iParams_Types(23) = 0
            iParams_Types(24) = 0
            iParams_Types(25) = 0
            iParams_Types(26) = 0
            iParams_Types(27) = 0
            iParams_Types(28) = 0
            iParams_Types(29) = 0
            iParams_Types(30) = 0
            iParams_Types(31) = 0
            iParams_Types(32) = 0
            iParams_Types(33) = 0
            '...End of Params

            If iDocColumnFound = 0 Then
                strOrderNumber = CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentNumber.Value.ToString
                iDocType = CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentType.Value
                strSiteid = CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.LocalDefaultSite.Value.ToString
            End If

            Try
                'Remove any white spaces that could be within column names
                For Anscount = 0 To (strInvTransactionTable.Columns.Count - 1)
                    'Take all the Column names and remove any spaces within
                    strClip = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(strInvTransactionTable.Rows(0)(Anscount).ToString)
                    If CO_SpecialColumnHeadersAllowed.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17196.ToString
                    ElseIf CO_SpecialColumnHeadersEXCH.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11878.ToString
                    ElseIf CO_SpecialColumnHeadersIVD.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11879.ToString
                    ElseIf CO_SpecialColumnHeadersITM.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17197.ToString
                    ElseIf CO_SpecialColumnHeadersSRN.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17198.ToString
                    ElseIf CO_SpecialColumnHeadersQTY.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11880.ToString
                    ElseIf CO_SpecialColumnHeadersCST.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11881.ToString
                    ElseIf CO_SpecialColumnHeadersUOM.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11882.ToString
                    ElseIf CO_SpecialColumnHeadersSLC.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11883.ToString
                    ElseIf CO_SpecialColumnHeadersPRC.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11884.ToString
                    ElseIf CO_SpecialColumnHeadersSUN.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11885.ToString
                    ElseIf CO_SpecialColumnHeadersMRU.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11886.ToString
                    ElseIf CO_SpecialColumnHeadersSTP.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17174.ToString
                    ElseIf CO_SpecialColumnHeadersUNK.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17175.ToString
                    ElseIf CO_SpecialColumnHeadersLER.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17176.ToString
                    ElseIf CO_SpecialColumnHeadersSER.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17177.ToString
                    ElseIf CO_SpecialColumnHeadersFRC.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17178.ToString
                    ElseIf CO_SpecialColumnHeadersSRF.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17179.ToString
                    ElseIf CO_SpecialColumnHeadersTRF.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17180.ToString
                    ElseIf CO_SpecialColumnHeadersMFT.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17181.ToString
                    ElseIf CO_SpecialColumnHeadersOFT.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17182.ToString
                    ElseIf CO_SpecialColumnHeadersIDF.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17183.ToString
                    ElseIf CO_SpecialColumnHeadersODF.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17184.ToString
                    ElseIf CO_SpecialColumnHeadersP04.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON11882.ToString
                    ElseIf CO_SpecialColumnHeadersP20.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17185.ToString
                    ElseIf CO_SpecialColumnHeadersODF.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17184.ToString
                    ElseIf CO_SpecialColumnHeadersP21.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17186.ToString
                    ElseIf CO_SpecialColumnHeadersP22.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17187.ToString
                    ElseIf CO_SpecialColumnHeadersP23.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17188.ToString
                    ElseIf CO_SpecialColumnHeadersP24.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17189.ToString
                    ElseIf CO_SpecialColumnHeadersP25.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17190.ToString
                    ElseIf CO_SpecialColumnHeadersP26.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17191.ToString
                    ElseIf CO_SpecialColumnHeadersP27.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17192.ToString
                    ElseIf CO_SpecialColumnHeadersP28.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17193.ToString
                    ElseIf CO_SpecialColumnHeadersP29.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17194.ToString
                    ElseIf CO_SpecialColumnHeadersP30.Contains(strClip) And strClip.Length > 0 Then
                        strInvTransactionTable.Columns(Anscount).ColumnName = CO_RESOURCES.COMMON17195.ToString
                    End If
                Next

                'check to see if the columns are matching correctly
                If strInvTransactionTable.Columns.IndexOf(CO_RESOURCES.COMMON11880.ToString) = -1 Or strInvTransactionTable.Columns.IndexOf(CO_RESOURCES.COMMON11884.ToString) = -1 Or strInvTransactionTable.Columns.IndexOf(CO_RESOURCES.COMMON11886.ToString) = -1 And strSiteid.ToString.Trim = "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_RESOURCES.COMMON11891.ToString, CO_RESOURCES.COMMON11917.ToString, False, True, "", Nothing, CO_RESOURCES.COMMON11877.ToString)
                    Exit Sub
                End If

                'Check if there are any columns that are import and don't exist
                Dim strNotMatches As String = ""
                strNotMatches = CO_UnmatchedColumns(strInvTransactionTable, strParams)
                If strNotMatches <> "" = True Then
                    Dim uOpt As Int16 = CO_advTitaniumGP_TitaniumGP.CO_advInput(strNotMatches, CO_RESOURCES.COMMON11895.ToString & CO_advTitaniumGP_TitaniumGP.CO_sWNItemTransactionEntry, "", False, True, "", Color.Gold, CO_RESOURCES.COMMON11877.ToString)
                    If uOpt = 1 Then
                        Exit Sub
                    End If

                End If


                For Anscount = 0 To (strParams.Length - 1)
                    If strInvTransactionTable.Columns.IndexOf(strParams(Anscount)) = -1 Then
                        Dim iNewColumn As DataColumn = strInvTransactionTable.Columns.Add(strParams(Anscount))
                    End If
                Next

                sql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                sql.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                sql.CommandType = CommandType.StoredProcedure

                strFinalClip = CO_CM_InvTransactionEntry
                strFinalClip += CO_CM_InvTransactionEntryDAT
                strFinalClip += CO_CM_InvTransactionEntrySRN
                strFinalClip += CO_CM_InvTransactionEntryHDR

                Dim lBatchNum As Integer = vbFalse
                Dim iArrPos As Integer = vbFalse
                Dim strLastBatchID As String = ""


                For rowCounter = 1 To (strInvTransactionTable.Rows.Count - 1)
                    strFinalClip += CO_CM_InvTransactionEntrySUB
                    For Anscount = 0 To (strParams.Length - 1)
                        strFinalClip += strParams(Anscount).ToString.Trim
                        strFinalClip += CO_VBTAB
                    Next
                    strFinalClip = Mid(strFinalClip, 1, Len(strFinalClip) - 1)
                    strFinalClip += CO_CM_InvTransactionEntryEND

                    If strInvTransactionTable.Rows(rowCounter)(CO_RESOURCES.COMMON11878.ToString).ToString.Trim <> "" And strLastBatchID <> strInvTransactionTable.Rows(rowCounter)(CO_RESOURCES.COMMON11878.ToString).ToString.Trim Or strInvTransactionTable.Rows(rowCounter)(CO_RESOURCES.COMMON11878.ToString).ToString.Trim = "" And strInvTransactionTable.Rows(rowCounter)(CO_RESOURCES.COMMON17196.ToString).ToString.Trim <> "" Then
                        lBatchNum = (lBatchNum + 1)
                        iArrPos = 1
                    End If
                    strFinalClip += Right(CO_CM_BatchPadding & LTrim(RTrim(Str(lBatchNum))), 10) & CO_CM_InvTransactionEntryBTCH
                    strInvTransactionTable.Rows(rowCounter)(CO_RESOURCES.COMMON11882.ToString) = (16384 * iArrPos)
                    iArrPos = iArrPos + 1


                    For Anscount = 0 To (strParams.Length - 1)
                        Dim strParamValue As String = strInvTransactionTable.Rows(rowCounter)(strParams(Anscount)).ToString.Trim
                        If iDocColumnFound = 0 Then
                            If strParams(Anscount) = CO_RESOURCES.COMMON11878.ToString Then

                                strParamValue = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(strOrderNumber.Trim, 0, "")
                            End If

                            If strParams(Anscount) = CO_RESOURCES.COMMON11879.ToString Then
                                Select Case strParamValue.ToUpper.Trim
                                    Case CO_RESOURCES.COMMON11897.ToString, CO_RESOURCES.COMMON11898.ToString, CO_RESOURCES.COMMON11899.ToString, CO_RESOURCES.COMMON11900.ToString, CO_RESOURCES.COMMON16402.ToString
                                        strParamValue = CO_RESOURCES.COMMON16402.ToString
                                    Case CO_RESOURCES.COMMON11902.ToString, CO_RESOURCES.COMMON11903.ToString, CO_RESOURCES.COMMON11904.ToString, CO_RESOURCES.COMMON11906.ToString
                                        strParamValue = CO_RESOURCES.COMMON11906.ToString
                                End Select
                                strParamValue = iDocType.ToString
                            End If
                            If strParams(Anscount) = CO_RESOURCES.COMMON11886.ToString And strSiteid.ToString.Trim <> "" Then
                                If strParamValue.ToString.Trim = "" Or strParamValue.ToString.Trim = CO_VBNULL Then
                                    strParamValue = strSiteid.ToString.Trim
                                End If
                            End If
                        End If


                        If strParams_Types(Anscount) = CO_advTitaniumGP_SQLCommandTypes.numeric Then
                            If strParams(Anscount) = CO_RESOURCES.COMMON11884.ToString Or strParams(Anscount) = CO_RESOURCES.COMMON11885.ToString Then
                                strParamValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(strParamValue, CO_VBNULL, 15)
                            Else
                                strParamValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(strParamValue, CO_VBNULL, 14)
                            End If
                        Else

                            'for dates
                            If strParams_Types(Anscount) = CO_advTitaniumGP_SQLCommandTypes.dateType Then
                                strParamValue = If(strParamValue = "", CO_VBNULL, "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(strParamValue, CO_CM_DateFormat) & "'")
                            Else
                                strParamValue = If(strParamValue = "", CO_VBNULL, CO_advTitaniumGP_tgpFunctions.CO_PrepSql(strParamValue, iParams_Types(Anscount), ""))
                            End If
                        End If

                        If strParamValue = CO_VBNULL Then
                            strFinalClip += strParamValue
                            strFinalClip += CO_VBTAB

                        ElseIf strParams_Types(Anscount) = CO_advTitaniumGP_SQLCommandTypes.numeric Then
                            strFinalClip += strParamValue
                            strFinalClip += CO_VBTAB

                        ElseIf strParams_Types(Anscount) = CO_advTitaniumGP_SQLCommandTypes.dateType Then
                            strFinalClip += strParamValue
                            strFinalClip += CO_VBTAB

                        Else
                            strFinalClip += CO_CM_SingleSingleQuote & strParamValue & CO_CM_SingleSingleQuote & CO_VBTAB
                        End If
                    Next
                    strFinalClip = Mid(strFinalClip, 1, Len(strFinalClip) - 1)
                    strFinalClip += CO_CM_InvTransactionEntryEOL

                    strLastBatchID = strInvTransactionTable.Rows(rowCounter)(CO_RESOURCES.COMMON11878.ToString).ToString.ToUpper.Trim


                Next
                strFinalClip += CO_CM_InvTransactionEntryEXEC
                strFinalClip += CO_CM_InvTransactionEntryVAR
                strFinalClip += CO_CM_InvTransactionEntryOUT
                strFinalClip += CO_CM_InvTransactionEntryTAIL1
                strFinalClip += CO_CM_InvTransactionEntryTAIL2
                strFinalClip += CO_CM_InvTransactionEntryTAIL3
                strFinalClip += CO_CM_InvTransactionEntryTAIL4
                strFinalClip += CO_CM_InvTransactionEntryTAIL5
                strFinalClip += CO_CM_InvTransactionEntryTAIL6
                strFinalClip += CO_CM_InvTransactionEntryTAIL7

                If iDocColumnFound = 0 Then
                    ' Paste the function In a table
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.SaveButton.RunValidate()
                End If

                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)

                sql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                sql.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                sql.CommandType = CommandType.Text

                sql.CommandText = CO_CM_InvTransactionEntryCT
                sql.ExecuteNonQuery()

                sql.CommandText = CO_CM_InvTransactionEntrySDEFAULTS

                Dim intcount As Integer = sql.ExecuteNonQuery()

                sql.CommandText = strFinalClip
                Dim paramDocument As SqlClient.SqlParameter = sql.Parameters.Add(CO_RESOURCES.COMMON12456.ToString, SqlDbType.DateTime)
                sql.Parameters(CO_RESOURCES.COMMON12456.ToString).Direction = ParameterDirection.Input
                sql.Parameters(CO_RESOURCES.COMMON12456.ToString).Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value
                Dim paramErrorMsg As SqlClient.SqlParameter = sql.Parameters.Add(CO_RESOURCES.COMMON11559.ToString, SqlDbType.NVarChar, 1000)
                sql.Parameters(CO_RESOURCES.COMMON11559.ToString).Direction = ParameterDirection.Output
                Dim intresults As Integer = sql.ExecuteNonQuery
                Dim strErrorMsg As String = sql.Parameters(CO_RESOURCES.COMMON11559.ToString).Value.ToString
                'End of Paste the function in a table

                sql.CommandText = CO_CM_InvTransactionEntryCT
                Dim iCount2 As Integer = sql.ExecuteNonQuery

                If iDocColumnFound = 0 Then
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentType.Value = CShort(iDocType)
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentType.RunValidate()
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentNumber.Value = strOrderNumber
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentNumber.RunValidate()

                End If
                If strErrorMsg.Trim <> "" = True Then
                    Dim iDummyVar As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(strErrorMsg.Trim, CO_CM_InvTransactionEntryStoredProc, False, False, "", Color.LimeGreen, CO_RESOURCES.COMMON11877.ToString)
                    System.Windows.Forms.Clipboard.Clear()
                End If
            Catch ex As Exception
                If iDocColumnFound = 0 Then
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentType.Value = CShort(iDocType)
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentType.RunValidate()
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentNumber.Value = strOrderNumber
                    CO_advTitaniumGP_TitaniumGP.CO_tnInvTransactionWindow.IvDocumentNumber.RunValidate()
                End If
                Dim iDummyVar As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, CO_CM_InvTransactionEntryStoredProc, False, False, "", Color.Red, CO_RESOURCES.COMMON11877.ToString)
            End Try
        End Sub

    End Class
End Namespace
