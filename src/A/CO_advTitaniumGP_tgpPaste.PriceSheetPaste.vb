Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_PriceSheetPaste(ByVal e As Object, ByVal g As EventArgs)


        Dim i, oDist As Integer, vCol, vFix, vDoc, oValue As String, tblPasteData As DataTable, cmd As SqlCommand
        Dim flds As String(), nams As String(), typs As Integer()
        Dim vIDSelected As String
        Dim vID, vAcct As String


        cmd = New SqlCommand
        tblPasteData = New DataTable

        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = True And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(myGlobals.sMsg_HDR, myGlobals.sMsg_CantRun, 320, 413, CStr(0), Color.Red, myGlobals.sMsg_Tab2)
        ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(tblPasteData) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(myGlobals.sFix_PasteConn, "CO_Prospect", 197588, 197592, 197596) = 197600 Then CO_advTitaniumGP_tgpPasteTemplates.CO_GetPriceSheetTemplate()
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(myGlobals.sMsg_GPLB_NoGoodGaw, myGlobals.sMsg_ServiceAgreementRevert2Basic, 197604, 197608, "", Color.Empty, myGlobals.sMsg_Tab2)
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(myGlobals.sMsg_GPLB_isFree + " " + myGlobals.sMsg_EXEMefl12Free, myGlobals.sMsg_ServiceAgreementRevert2Basic, 197612, 197616, "", Color.Empty, myGlobals.sMsg_Tab2)
        Else
            'Connect to sql server (needed for template creation)
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            If CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.IsChanged Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(myGlobals.sMsg_SaveDialogTurn0_1, myGlobals.sMsg_SaveLookupTurn09, 197624, 197628, "", Color.Empty, myGlobals.sMsg_Tab2)
                Exit Sub
            End If
            Try
                vIDSelected = CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.Value.ToString.Trim

                flds = New String(15) {}
                nams = New String(15) {}
                typs = New Integer(15) {}

                flds(0) = myGlobals.sFld_MiscText1
                flds(1) = myGlobals.sFld_MiscText2
                flds(2) = myGlobals.sFld_PriceSheetID
                flds(3) = myGlobals.sFld_CustNumb
                flds(4) = myGlobals.sFld_FirstName
                flds(5) = myGlobals.sFld_LastName
                flds(6) = myGlobals.sFld_PurchAmountAtOrderTime
                flds(7) = myGlobals.sFld_PurchAmount
                flds(8) = myGlobals.sFld_PurchDate
                flds(9) = myGlobals.sFld_AcctHolder
                flds(10) = myGlobals.sFld_Addr1
                flds(11) = myGlobals.sFld_Addr2
                flds(12) = myGlobals.sFld_Addr3
                flds(13) = myGlobals.sFld_Addr4
                flds(14) = myGlobals.sFld_Extra1
                flds(15) = myGlobals.sFld_Extra2

                nams(0) = myGlobals.str_varchar
                nams(1) = myGlobals.str_currency
                nams(2) = myGlobals.str_varchar
                nams(3) = myGlobals.str_varchar
                nams(4) = myGlobals.str_currency
                nams(5) = myGlobals.str_currency
                nams(6) = myGlobals.str_varchar
                nams(7) = myGlobals.str_varchar
                nams(8) = myGlobals.str_varchar
                nams(9) = myGlobals.str_currency
                nams(10) = myGlobals.str_varchar
                nams(11) = myGlobals.str_currency
                nams(12) = myGlobals.str_currency
                nams(13) = myGlobals.str_currency
                nams(14) = myGlobals.str_currency
                nams(15) = myGlobals.str_currency

                typs(0) = SqlDbType.VarChar
                typs(1) = SqlDbType.VarChar
                typs(2) = SqlDbType.Char
                typs(3) = SqlDbType.VarChar
                typs(4) = SqlDbType.VarChar
                typs(5) = SqlDbType.VarChar
                typs(6) = SqlDbType.VarChar
                typs(7) = SqlDbType.VarChar
                typs(8) = SqlDbType.VarChar
                typs(9) = SqlDbType.VarChar
                typs(10) = SqlDbType.VarChar
                typs(11) = SqlDbType.VarChar
                typs(12) = SqlDbType.VarChar
                typs(13) = SqlDbType.VarChar
                typs(14) = SqlDbType.VarChar
                typs(15) = SqlDbType.VarChar


                For i = 0 To tblPasteData.Columns.Count - 1
                    vCol = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(tblPasteData.Rows(0)(i).ToString)

                    If myGlobals.sHdr_MiscText1.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_MiscText1
                    ElseIf myGlobals.sHdr_MiscText2.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_MiscText2
                    ElseIf myGlobals.sHdr_PriceSheetID.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_PriceSheetID
                    ElseIf myGlobals.sHdr_CustNumb.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_CustNumb
                    ElseIf myGlobals.sHdr_LastName.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_LastName
                    ElseIf myGlobals.sHdr_PurchAmount.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_PurchAmount
                    ElseIf myGlobals.sHdr_AcctHolder.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_AcctHolder
                    ElseIf myGlobals.sHdr_FirstName.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_FirstName
                    ElseIf myGlobals.sHdr_PurchAmountAtOrderTime.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_PurchAmountAtOrderTime
                    ElseIf myGlobals.sHdr_Addr1.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_Addr1
                    ElseIf myGlobals.sHdr_Addr2.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_Addr2
                    ElseIf myGlobals.sHdr_Addr3.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_Addr3
                    ElseIf myGlobals.sHdr_Addr4.Contains(vCol) = True And vCol.Length > 5 Then
                        tblPasteData.Columns(i).ColumnName = myGlobals.sFld_Addr4
                    End If
                Next

                If tblPasteData.Columns.IndexOf(myGlobals.sFld_MiscText1) = 0 And CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.Value.ToString.Trim = "" Or tblPasteData.Columns.IndexOf(myGlobals.sFld_CustNumb) = 0 Then
                    'Not yet supported.  Need additional scenarios addressed.
                    'Only 1 sheet
                    'Multiple sheets
                    'Multiple sheets (blank CID)
                    'Impossible to create a PriceSheet without a CustNmb
                    'CID should populate automatically

                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(myGlobals.sMsg_ScenarioTitle, myGlobals.sMsg_ScenarioNotSupported, 197632, 197636, "", Color.Empty, myGlobals.sMsg_Tab2)
                Else

                    'Capture any missing columns
                    For i = 0 To flds.Length - 1
                        If tblPasteData.Columns.IndexOf(flds(i)) = -1 Then tblPasteData.Columns.Add(flds(i))
                    Next

                    'Build command
                    vFix = "UPDATE [tmpPriceSheets] "
                    vFix += "SET "
                    vFix += myGlobals.sFld_DateGPtried & " = GetDate() , " + myGlobals.sFld_GPstatus & " = " + myGlobals.sRX_TempFailed + ", " & myGlobals.sFld_RXmessage & " = 'WTF' "
                    For oDist = 1 To tblPasteData.Rows.Count - 1

                        vFix += myGlobals.sSQL_PasteRowStart
                        For i = 0 To flds.Length - 1
                            vFix = vFix & flds(i).ToString().Trim() & ", "
                        Next
                        vFix = Mid(vFix, 1, Len(vFix) - 2) & myGlobals.sSQL_PasteValues

                        For i = 0 To flds.Length - 1
                            If flds(i) = myGlobals.sFld_LastName Then
                                If Left(tblPasteData.Rows(oDist)(flds(i)).ToString().ToUpper().Trim(), myGlobals.iLen_LastNameCode) = myGlobals.str_currency _
                                    Or Left(tblPasteData.Rows(oDist)(flds(i)).ToString().ToUpper().Trim(), myGlobals.iLen_LastNameCode) = myGlobals.sLastName_Alias _
                                    Or Left(tblPasteData.Rows(oDist)(flds(i)).ToString().ToUpper().Trim(), myGlobals.iLen_LastNameCode) = myGlobals.sCode1 Then
                                    tblPasteData.Rows(oDist)(flds(i)) = myGlobals.sCode1
                                Else
                                    tblPasteData.Rows(oDist)(flds(i)) = myGlobals.sCode2
                                End If
                            End If

                            If nams(i) = myGlobals.str_currency Then oValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(tblPasteData.Rows(oDist)(flds(i)).ToString.Trim, myGlobals.CSQ, myGlobals.iPrepAmount_Mode)
                            If nams(i) = myGlobals.str_datetime Then
                                oValue = If(tblPasteData.Rows(oDist)(flds(i)).ToString.Trim = "", myGlobals.CSQ, myGlobals.sSQL_DateOpen & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(tblPasteData.Rows(oDist)(flds(i)).ToString.Trim, myGlobals.str_SQL_DATETIME) & myGlobals.sSQL_DateClose)
                            Else
                                oValue = If(tblPasteData.Rows(oDist)(flds(i)).ToString.Trim = "", myGlobals.CSQ, CO_advTitaniumGP_tgpFunctions.CO_PrepSql(tblPasteData.Rows(oDist)(flds(i)).ToString.Trim, typs(i), ""))
                            End If

                            If flds(i) = myGlobals.sFld_MiscText1 _
                                And (oValue.ToString.Trim = "" _
                                Or oValue.ToString.Trim = myGlobals.CSQ) Then oValue = CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.Value.ToString().Trim

                            If flds(i) = myGlobals.sFld_PriceSheetID _
                                And (oValue = myGlobals.CSQ) = False Then
                                oValue = Left(oValue.ToUpper.Trim, myGlobals.iLen_tnuCustomer)
                            End If

                            If flds(i) = myGlobals.sFld_PurchAmount Then
                                vID = oValue.Replace(myGlobals.sAcct_AccessPoint, "").ToUpper
                                Select Case vID
                                    Case myGlobals.sPurch_G1a, myGlobals.str_currency, myGlobals.sCode2 : oValue = myGlobals.str_currency
                                    Case myGlobals.sPurch_G2a, myGlobals.sPurch_G2, myGlobals.sCode3 : oValue = myGlobals.sPurch_G2
                                    Case myGlobals.sPurch_G3a, myGlobals.sPurch_G3b, myGlobals.sPurch_G3, myGlobals.sCode4 : oValue = myGlobals.sPurch_G3
                                    Case myGlobals.sPurch_G4a, myGlobals.sPurch_G4b, myGlobals.sPurch_G4c, myGlobals.sPurch_G4, myGlobals.sPurch_G4d, myGlobals.sCode5 : oValue = myGlobals.sPurch_G4
                                    Case Else : oValue = myGlobals.str_currency
                                End Select
                            End If

                            If flds(i) = myGlobals.sFld_AcctHolder Then
                                vAcct = oValue.Replace(myGlobals.sAcct_AccessPoint, "").ToUpper
                                Select Case vAcct
                                    Case myGlobals.sAcct_G1a, myGlobals.sAcct_G1b, myGlobals.str_varchar, myGlobals.sAcct_G1c, myGlobals.sCode2 : oValue = CStr(myGlobals.iAcctType1)
                                    Case myGlobals.sAcct_G2a, myGlobals.sAcct_G2b, myGlobals.sAcct_G2c, myGlobals.sAcct_G2d, myGlobals.sCode3 : oValue = CStr(myGlobals.iAcctType2)
                                    Case myGlobals.sAcct_G3a, myGlobals.sAcct_G3b, myGlobals.sCode4 : oValue = CStr(myGlobals.iAcctType3)
                                    Case Else : oValue = CStr(myGlobals.iAcctType0)
                                End Select
                            End If

                            If oValue = myGlobals.CSQ Then
                                vFix = vFix & oValue & ", "
                            ElseIf nams(i) = myGlobals.str_currency Then
                                vFix = vFix + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(oValue, myGlobals.sCode1, myGlobals.iPrepAmount_Mode) + ", "
                            ElseIf nams(i) = myGlobals.str_datetime Then
                                vFix = vFix & oValue & ", "
                            Else
                                vFix = vFix & myGlobals.sSQL_ValOpen & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(oValue, myGlobals.iPrepSql_Type, "") & myGlobals.sSQL_ValClose
                            End If
                        Next
                        vFix = Mid(vFix, 1, Len(vFix) - 2) & ";"

                    Next

                    vFix += myGlobals.sSQL_PasteTail1
                    vFix += myGlobals.sSQL_PasteTail2
                    vFix += myGlobals.sSQL_PasteTail3

                    If CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.Value.ToString.Trim <> "" Then CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.SaveButton.RunValidate()
                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                    cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = myGlobals.sSP_PFVRecreate
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = myGlobals.sSP_EmailRecreate
                    cmd.ExecuteNonQuery()
                    cmd.CommandText = vFix
                    cmd.Parameters.Add("@numberOfRows", SqlDbType.Int, 4)
                    cmd.Parameters("@numberOfRows").Direction = ParameterDirection.Output
                    Dim RowsAffected As Integer = cmd.ExecuteNonQuery()
                    'find out if you got any output values
                    CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.Value = vIDSelected
                    CO_advTitaniumGP_TitaniumGP.CO_tnPriceSheetWindow.PriceSheetId.RunValidate()
                    vDoc = cmd.Parameters("@numberOfRows").Value.ToString


                    cmd.CommandText = myGlobals.sSP_PFVRecreate
                    RowsAffected = cmd.ExecuteNonQuery()
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(myGlobals.sMsg_NewDocnumberPS & vDoc.Trim, myGlobals.sMsg_RowsInserted, 320, 413, "", Color.LimeGreen, myGlobals.sMsg_Tab2)

                    Clipboard.Clear()
                End If


            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, myGlobals.sMsg_Error, 321930, 321974, "", Color.Red, myGlobals.sMsg_Tab2)

            End Try
        End If

    End Sub

End Class
End Namespace
