Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_ItemCurrencyPaste(ByVal e As System.Object, ByVal g As System.EventArgs)
        Dim Fld As Integer
        Dim rDt As DataTable
        Dim cName As String
        Dim cHeader As String
        Dim Sqlcmd As New SqlClient.SqlCommand
        Dim cSQL As String
        Dim cValues As String
        Dim FieldNames() As String
        Dim Tp() As Integer
        Dim FieldTypes() As String
        Dim rCnt As Integer
        Dim eMsg As System.Exception
        rDt = New DataTable
        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False Or CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Feature Disabled", "Copy / Paste", eMsgBoxStyle.OkCancel, eMsgBox.advinfo, CO_xAddonText, Color.Red)
            GoTo lExit
        End If
        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(rDt) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(ePopX.ItemCurrencyTemplatePaste, ePopX.ItemCurrencyWindow, _
                              eTitaniumGP.POPCopyItems, _
                              eTitaniumGP.POPPasteTemplates, _
                              eTitaniumGP.POPPasteTemplateDetails) = POPTRUE Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemCurrencyTemplate()
            End If
        Else
            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("TitaniumGP is NOT ACTIVE", "Welcome", eMsgBoxStyle.OkCancel, eMsgBox.advinfo, "")
                GoTo lExit
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Please purchase a license to use this feature.", "Welcome", eMsgBoxStyle.OkCancel, eMsgBox.advinfo, "")
                GoTo lExit
            End If
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(CO_DBPremiere)
            If CO_advTitaniumGP_TitaniumGP.CO_tnItemCurrencyWindow.IsChanged Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Item Currency Window Changed...Please Save Before Posting" & tcr & _
                              "Item Currency Copy / Paste will Perform Best...If You Always SAVE Before Posting" & tcr & tcr & _
                              "SAVE Before Posting", "Information", eMsgBoxStyle.OkCancel, eMsgBox.advinfo, "")
                GoTo lExit
            End If
            Try
                ReDim FieldNames(10)
                ReDim FieldTypes(10)
                ReDim Tp(10)
                FieldNames(0) = "ITEMNMBR"
                FieldNames(1) = "ITEMDESC"
                FieldNames(2) = "UNITCOST"
                FieldNames(3) = "UOFM"
                FieldNames(4) = "UNITDESC"
                FieldNames(5) = "FREIGHT"
                FieldNames(6) = "MISCHRG"
                FieldNames(7) = "TAXAMNT"
                FieldNames(8) = "TRDISAMT"
                FieldNames(9) = "QUANTITY"
                FieldNames(10) = "ITEMTYPE"
                FieldTypes(0) = "Text"
                FieldTypes(1) = "Text"
                FieldTypes(2) = "Numeric"
                FieldTypes(3) = "Text"
                FieldTypes(4) = "Text"
                FieldTypes(5) = "Numeric"
                FieldTypes(6) = "Numeric"
                FieldTypes(7) = "Numeric"
                FieldTypes(8) = "Numeric"
                FieldTypes(9) = "Text"
                FieldTypes(10) = "Text"
                Tp(0) = 64
                Tp(1) = 0
                Tp(2) = 4
                Tp(3) = 1
                Tp(4) = 0
                Tp(5) = 0
                Tp(6) = 0
                Tp(7) = 0
                Tp(8) = 0
                Tp(9) = 0
                Tp(10) = 0
                For Fld = 0 To rDt.Columns.Count - 1
                    cHeader = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(rDt.Rows(0).Item(Fld).ToString)
                    If "ITEMNMBR".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "ITEMNMBR"
                    ElseIf "ITEMDESC".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "ITEMDESC"
                    ElseIf "UNITCOST".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "UNITCOST"
                    ElseIf "UOFM,UOMSCHDL".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "UOFM"
                    ElseIf "UNITDESC".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "UNITDESC"
                    ElseIf "FREIGHT".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "FREIGHT"
                    ElseIf "MISCHRG".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "MISCHRG"
                    ElseIf "TAXAMNT".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "TAXAMNT"
                    ElseIf "TRDISAMT".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "TRDISAMT"
                    ElseIf "QUANTITY".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "QUANTITY"
                    ElseIf "ITEMTYPE".Contains(cHeader) And cHeader.Length > 0 Then
                        rDt.Columns(Fld).ColumnName = "ITEMTYPE"
                    End If
                Next
                If rDt.Columns.IndexOf("ITEMNMBR") = -1 Or rDt.Columns.IndexOf("ITEMDESC") = -1 Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Please Use ITEMNMBR/ITEMDESC Column Headers", "Item Currency", eMsgBoxStyle.OkCancel, eMsgBox.advinfo, "")
                    GoTo lExit
                Else
                    For Fld = 0 To FieldNames.Length - 1
                        If rDt.Columns.IndexOf(FieldNames(Fld)) = -1 Then
                            rDt.Columns.Add(FieldNames(Fld))
                        End If
                    Next
                    cSQL = "Insert POP10300" & tcr
                    cSQL = cSQL & "("
                    cSQL = cSQL & "CURRNIDX"
                    cValues = ", "
                    For Fld = 0 To FieldNames.Length - 1
                        cValues = cValues & FieldNames(Fld).ToString.Trim & ", "
                    Next
                    cValues = cSQL & Mid(cValues, 1, Len(cValues) - 2) & ")" & tcr & "Values ("
                    cSQL = ""
                    For rCnt = 1 To rDt.Rows.Count - 1
                        cSQL = cSQL & cValues
                        For Fld = 0 To FieldNames.Length - 1
                            If FieldTypes(Fld) = "Numeric" Then
                                cSQL = cSQL + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(rDt.Rows(rCnt).Item(FieldNames(Fld)).ToString.Trim, "NULL", 2) + ", "
                            ElseIf FieldTypes(Fld) = "Date" Then
                                cSQL = cSQL & If(rDt.Rows(rCnt).Item(FieldNames(Fld)).ToString.Trim = "", "NULL", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(rDt.Rows(rCnt).Item(FieldNames(Fld)).ToString.Trim, "yyyy-MM-dd") & "'") & ", "
                            Else
                                cSQL = cSQL & If(rDt.Rows(rCnt).Item(FieldNames(Fld)).ToString.Trim = "", "NULL", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(rDt.Rows(rCnt).Item(FieldNames(Fld)).ToString.Trim, Tp(Fld), "") & "'") & ", "
                            End If
                        Next
                        cSQL = Mid(cSQL, 1, Len(cSQL) - 2) & ");" & tcr
                    Next
                    cSQL = cSQL & "EXEC eConnect_EntryPoint @I_vTYPE_Insert_Update," & tcr
                    cSQL = cSQL & "'taDropShip_Currency_Insert'," & tcr
                    cSQL = cSQL & "@O_iErrorState output, @oErrString OUTPUT"
                    With Sqlcmd
                        .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        .CommandType = CommandType.Text
                        .CommandText = cSQL
                        .Parameters.Add("@O_iErrorState", SqlDbType.SmallInt, 2)
                        .Parameters.Item("@O_iErrorState").Direction = ParameterDirection.Output
                        .CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                        .ExecuteNonQuery()
                        cName = .Parameters.Item("@O_iErrorState").Value.ToString
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(cName.Trim, "Copy/Paste POP10300", eMsgBoxStyle.OkCancel, eMsgBox.advinfo, "",
                                      If(cName.Trim = "0", Color.LimeGreen, Color.Red))
                    End With

                    Clipboard.Clear()
                End If
            Catch eMsg
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(eMsg.Message, "Item Currency", eMsgBoxStyle.OkCancel, eMsgBox.advinfo, "",
                        Color.Red)
            End Try
        End If
lExit:
    End Sub

End Class
End Namespace
