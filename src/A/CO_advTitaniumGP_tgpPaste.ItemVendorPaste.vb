Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste


    Public Shared Sub CO_ItemVendorPaste(ByVal e As Object, ByVal g As EventArgs)
        Dim i As Integer
        Dim strSqlExe As String
        Dim tblClipboard As DataTable
        Dim cmdSql As SqlClient.SqlCommand
        Dim strColName As String
        Dim strSqlInsert As String
        Dim strColumnList() As String
        Dim intColumnMaxLength() As Integer
        Dim strDataTypeList() As String
        Dim ii As Integer
        Dim iCol As Integer

        Dim pdUserColor As System.Drawing.Color

        cmdSql = New SqlClient.SqlCommand
        tblClipboard = New DataTable

        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = 2
        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = 1 And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = 1 Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Paste Restricted", "Page Not Licensed", 5, 5, 0, Color.Red)
            Exit Sub
        Else
            If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(tblClipboard) Then
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("Titanium GP", "Item Vendor Paste: Advanced Template", 6, 11, 28) = 9 Then
                    'Custom/Advanced Template Passed, Return Focus to form.
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemVendorsTemplate()
                    Exit Sub
                Else
                    Exit Sub
                End If
            Else

                If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Customization Disabled", "Page Not Licensed", 5, 5, "", pdUserColor)

                    Exit Sub

                ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Titanium Not Licensed", "Page Not Licensed", 5, 5, "", pdUserColor)
                    Exit Sub

                Else
                    Call CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

                    If CO_advTitaniumGP_TitaniumGP.CO_tnItemQuantitiesWindow.IsChanged Then
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Values in Form Have Changed", "Validate Record", 5, 5, "", pdUserColor)
                        Exit Sub
                    End If

                    Try
                        ReDim strColumnList(23)
                        ReDim strDataTypeList(23)
                        ReDim intColumnMaxLength(23)

                        strColumnList(0) = "ITEMNMBR"
                        strColumnList(1) = "VENDORID"
                        strColumnList(2) = "SellingUOM"
                        strColumnList(3) = "BUYERID"
                        strColumnList(4) = "PLANNINGLEADTIME"

                        strColumnList(5) = "VNDITNUM"
                        strColumnList(6) = "VNDITDSC"
                        strColumnList(7) = "VNDITLOC"

                        strColumnList(8) = "VCTNMTHD"
                        strColumnList(9) = "CURNCYID"

                        strColumnList(10) = "DTLADADJ"
                        strColumnList(11) = "DTLASTMN"
                        strColumnList(12) = "DTLSTREC"

                        strColumnList(13) = "OVERRECEIPTPCT"
                        strColumnList(14) = "EXTDCOST"
                        strColumnList(15) = "LSTORCST"
                        strColumnList(16) = "ORDRUPTO"
                        strColumnList(17) = "QTYSLDLY"

                        strColumnList(18) = "PRCHSUOM"
                        strColumnList(19) = "USCATVLS_1"
                        strColumnList(20) = "USCATVLS_2"
                        strColumnList(21) = "USCATVLS_3"
                        strColumnList(22) = "USCATVLS_4"
                        strColumnList(23) = "USCATVLS_5"

                        strDataTypeList(0) = "adDBl"
                        strDataTypeList(1) = "adDBl"
                        strDataTypeList(2) = "adDBl"
                        strDataTypeList(3) = "adDBl"
                        strDataTypeList(4) = "adNum"

                        strDataTypeList(5) = "adDBl"
                        strDataTypeList(6) = "adDBl"
                        strDataTypeList(7) = "adDBl"

                        strDataTypeList(8) = "adNum"
                        strDataTypeList(9) = "adDBl"

                        strDataTypeList(10) = "adDT"
                        strDataTypeList(11) = "adDT"
                        strDataTypeList(12) = "adDT"

                        strDataTypeList(13) = "adDBl"
                        strDataTypeList(14) = "adNum"
                        strDataTypeList(15) = "adNum"
                        strDataTypeList(16) = "adDBl"
                        strDataTypeList(17) = "adNum"

                        strDataTypeList(18) = "adDBl"
                        strDataTypeList(19) = "adDBl"
                        strDataTypeList(20) = "adDBl"
                        strDataTypeList(21) = "adDBl"
                        strDataTypeList(22) = "adDBl"
                        strDataTypeList(23) = "adDBl"

                        intColumnMaxLength(0) = 30
                        intColumnMaxLength(1) = 15
                        intColumnMaxLength(2) = 9
                        intColumnMaxLength(3) = 9
                        intColumnMaxLength(4) = 10

                        intColumnMaxLength(5) = 30
                        intColumnMaxLength(6) = 100
                        intColumnMaxLength(7) = 11

                        intColumnMaxLength(8) = 0
                        intColumnMaxLength(9) = 29

                        intColumnMaxLength(10) = 0
                        intColumnMaxLength(11) = 0
                        intColumnMaxLength(12) = 0

                        intColumnMaxLength(13) = 10
                        intColumnMaxLength(14) = 14
                        intColumnMaxLength(15) = 0
                        intColumnMaxLength(16) = 0
                        intColumnMaxLength(17) = 14

                        intColumnMaxLength(18) = 9
                        intColumnMaxLength(19) = 9
                        intColumnMaxLength(20) = 9
                        intColumnMaxLength(21) = 9
                        intColumnMaxLength(22) = 9
                        intColumnMaxLength(23) = 9

                        For i = 0 To tblClipboard.Columns.Count - 1
                            strColName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(tblClipboard.Rows(0).Item(i).ToString)

                            If "ITEMNMBR".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "ITEMNMBR"

                            ElseIf "VENDORID".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "VENDORID"

                            ElseIf "SellingUOM".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "SellingUOM"

                            ElseIf "BUYERID".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "BUYERID"

                            ElseIf "PLANNINGLEADTIME".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "PLANNINGLEADTIME"


                            ElseIf "VNDITNUM".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "VNDITNUM"

                            ElseIf "VNDITDSC".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "VNDITDSC"

                            ElseIf "VNDITLOC".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "VNDITLOC"

                            ElseIf "VCTNMTHD".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "VCTNMTHD"

                            ElseIf "CURNCYID".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "CURNCYID"

                            ElseIf "DTLADADJ".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "DTLADADJ"

                            ElseIf "DTLASTMN".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "DTLASTMN"

                            ElseIf "DTLSTREC".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "DTLSTREC"

                            ElseIf "OVERRECEIPTPCT".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "OVERRECEIPTPCT"

                            ElseIf "EXTDCOST".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "EXTDCOST"

                            ElseIf "LSTORCST".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "LSTORCST"

                            ElseIf "ORDRUPTO".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "ORDRUPTO"

                            ElseIf "QTYSLDLY".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "QTYSLDLY"


                            ElseIf "PRCHSUOM".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "PRCHSUOM"

                            ElseIf "USCATVLS_1".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "USCATVLS_1"

                            ElseIf "USCATVLS_2".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "USCATVLS_2"

                            ElseIf "USCATVLS_3".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "USCATVLS_3"

                            ElseIf "USCATVLS_4".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "USCATVLS_4"

                            ElseIf "USCATVLS_5".Contains(strColName) And strColName.Length > 0 Then
                                tblClipboard.Columns(i).ColumnName = "USCATVLS_5"

                            End If
                        Next

                        If (tblClipboard.Columns.IndexOf("ITEMNMBR") = -1) Or (tblClipboard.Columns.IndexOf("VENDORID") = -1) Then
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Paste Missing ITEMNMBR or VENDORID", "Invalid Format", 5, 5, "", pdUserColor)
                            Exit Sub
                        End If

                        For ii = 0 To strColumnList.Length - 1
                            If tblClipboard.Columns.IndexOf(strColumnList(ii)) = -1 Then
                                tblClipboard.Columns.Add(strColumnList(ii))
                            End If
                        Next

                        strSqlInsert = "Insert Into" & vbTab & "SOP10100"
                        strSqlInsert += vbNewLine & "Values("
                        strSqlInsert += vbNewLine

                        For i = 1 To tblClipboard.Rows.Count - 1
                            strSqlInsert += vbNewLine & vbTab

                            For ii = 0 To strColumnList.Length - 1
                                strSqlInsert = strSqlInsert & strColumnList(ii).ToString.Trim & ","
                            Next
                            strSqlInsert = Mid(strSqlInsert, 1, Len(strSqlInsert) - 1) & "),("

                            For iCol = 0 To strColumnList.Length - 1
                                If strDataTypeList(iCol) = "adNum" Then
                                    strSqlInsert = strSqlInsert + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(tblClipboard.Rows(i).Item(strColumnList(iCol)).ToString.Trim, "Nothing", 2) + ","

                                ElseIf strDataTypeList(iCol) = "adDT" Then
                                    If tblClipboard.Rows(i).Item(strColumnList(iCol)).ToString.Trim <> "" Then
                                        strSqlInsert += "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(tblClipboard.Rows(i).Item(strColumnList(iCol)).ToString.Trim, "Nothing") & "'" & ","
                                    Else
                                        strSqlInsert += "Nothing,"
                                    End If

                                ElseIf strDataTypeList(iCol) = "adDBl" Then
                                    strSqlInsert += CO_advTitaniumGP_tgpFunctions.CO_PrepString(tblClipboard.Rows(i).Item(strColumnList(iCol)).ToString.Trim, intColumnMaxLength(iCol), "Nothing") & ","

                                Else
                                    If tblClipboard.Rows(i).Item(strColumnList(iCol)).ToString.Trim <> "" Then
                                        strSqlInsert += "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(tblClipboard.Rows(i).Item(strColumnList(iCol)).ToString.Trim, intColumnMaxLength(iCol), "") & "'" & ","
                                    Else
                                        strSqlInsert += "Nothing,"
                                    End If

                                End If
                            Next

                            strSqlInsert = Mid(strSqlInsert, 1, Len(strSqlInsert) - 1) & ")"
                        Next

                        strSqlInsert += vbNewLine & vbTab & "Select * From SOP10100"
                        strSqlInsert += vbNewLine & vbTab & "Delete From SOP10100 Where 1=0"
                        For i = 1 To tblClipboard.Rows.Count - 1
                            strSqlInsert += " Or (ITEMNMBR = @ITEMNMBR" & i & " And VENDORID = @VENDORID" & i & ")"
                            cmdSql.Parameters.AddWithValue("@ITEMNMBR" & i, tblClipboard.Rows(i).Item("ITEMNMBR").ToString.Trim)
                            cmdSql.Parameters.AddWithValue("@VENDORID" & i, tblClipboard.Rows(i).Item("VENDORID").ToString.Trim)
                        Next
                        strSqlInsert += vbNewLine & vbTab & "Set @tmpVar = @tmpRows"

                        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

                        cmdSql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        cmdSql.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout

                        cmdSql.CommandType = CommandType.Text

                        cmdSql.CommandText = "if exists(select 1 from SOP10100 where 1=0 ) delete SOP10100;"
                        cmdSql.ExecuteNonQuery()
                        cmdSql.CommandText = "if exists(select 1 from SOP10100 where 1=0 ) truncate table SOP10100;"
                        Dim i1 As Integer = cmdSql.ExecuteNonQuery


                        cmdSql.CommandText = strSqlInsert
                        Dim par As SqlParameter = cmdSql.Parameters.Add("@tmpVar", SqlDbType.VarChar, 15)
                        cmdSql.Parameters("@tmpVar").Direction = ParameterDirection.Output
                        cmdSql.Parameters.AddWithValue("@tmpRows", tblClipboard.Rows.Count - 1)
                        Dim n As Integer = cmdSql.ExecuteNonQuery()
                        strSqlExe = cmdSql.Parameters("@tmpVar").Value.ToString

                        cmdSql.CommandText = "if exists(select 1 from SOP10100 where 1=0 ) delete SOP10100;"
                        Dim i2 As Integer = cmdSql.ExecuteNonQuery

                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Vendor Item Paste Items" & vbTab & vbTab & vbTab & strSqlExe.Trim, "Items Imported", 5, 5, "", Color.LimeGreen)
                        Clipboard.Clear()

                    Catch ex As Exception

                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "System Error Detected", 5, 5, "", Color.Red)
                    End Try
                End If
            End If
        End If

    End Sub


End Class
End Namespace
