Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste


#Region " CO_SiteMaint "

    Public Shared Sub CO_SiteMaintPaste(ByVal e As Object, ByVal g As System.EventArgs)

        Dim eParam As String
        Dim eSQLCmd As New SqlClient.SqlCommand
        Dim eDT As New DataTable
        Dim sqlstring As String

        CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = False

        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_MsgNotTitaniumGP, CO_advTitaniumGP_TitaniumGP.CO_MsgDistributing, ePaste_Template.CO_advTemplate_12_0_plus, ePaste_Template.CO_advTemplate_15_5_plus, ePaste_Template.CO_advTemplate_12_0_plus, Color.Red, CO_advTitaniumGP_TitaniumGP.CO_MsgTitaniumConnector)

        ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(eDT) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_advTitaniumGP_TitaniumGP.CO_MsgSiteNonTemplate, CO_advTitaniumGP_TitaniumGP.CO_MsgExcelTemplate & ":" & CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance, ePaste_Template.CO_advTemplate_12_0_plus, ePaste_Template.CO_advTemplate_15_5_plus, ePaste_Template.CO_advTemplate_12_0_plus) = ePaste_Template.CO_advTemplate_15_5_plus Then
                Call CO_advTitaniumGP_tgpPasteTemplates.CO_GetSiteMaintenanceTemplate()
            End If
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_MsgYouHaveToLogin, CO_advTitaniumGP_TitaniumGP.CO_MsgEnableSelect, ePaste_Template.CO_advTemplate_12_0_plus, ePaste_Template.CO_advTemplate_15_5_plus)
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_MsgFreeWindow, CO_advTitaniumGP_TitaniumGP.CO_MsgEnableSelect, ePaste_Template.CO_advTemplate_15_5_plus, ePaste_Template.CO_advTemplate_15_5_plus)
        Else
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            If CO_advTitaniumGP_TitaniumGP.CO_tnSiteBinMaintWindow.IsChanged Then
                Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_MsgCloseWindow, CO_advTitaniumGP_TitaniumGP.CO_MsgCloseSitemaint & ":" & CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance, ePaste_Template.CO_advTemplate_12_0_plus, ePaste_Template.CO_advTemplate_15_5_plus)
            Else
                Try
                    Dim eFields(30) As String
                    Dim eColumns(30) As String
                    Dim eValues(30) As Integer

                    eFields(0) = CO_advTitaniumGP_TitaniumGP.CO_flSiteID
                    eFields(1) = CO_advTitaniumGP_TitaniumGP.CO_flSiteDescription
                    eFields(2) = CO_advTitaniumGP_TitaniumGP.CO_flSiteAddress1
                    eFields(3) = CO_advTitaniumGP_TitaniumGP.CO_flSiteAddress2
                    eFields(4) = CO_advTitaniumGP_TitaniumGP.CO_flSiteAddress3
                    eFields(5) = CO_advTitaniumGP_TitaniumGP.CO_flCity
                    eFields(6) = CO_advTitaniumGP_TitaniumGP.CO_flState
                    eFields(7) = CO_advTitaniumGP_TitaniumGP.CO_flZip
                    eFields(8) = CO_advTitaniumGP_TitaniumGP.CO_flCountry
                    eFields(9) = CO_advTitaniumGP_TitaniumGP.CO_flContactPerson
                    eFields(10) = CO_advTitaniumGP_TitaniumGP.CO_flTelephone1
                    eFields(11) = CO_advTitaniumGP_TitaniumGP.CO_flTelephone2
                    eFields(12) = CO_advTitaniumGP_TitaniumGP.CO_flTelephone3
                    eFields(13) = CO_advTitaniumGP_TitaniumGP.CO_flFax
                    eFields(14) = CO_advTitaniumGP_TitaniumGP.CO_flCommentID1
                    eFields(15) = CO_advTitaniumGP_TitaniumGP.CO_flCommentID2
                    eFields(16) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField16
                    eFields(17) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField17
                    eFields(18) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField18
                    eFields(19) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField19
                    eFields(20) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField20
                    eFields(21) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField21
                    eFields(22) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField22
                    eFields(23) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField23
                    eFields(24) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField24
                    eFields(25) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField25
                    eFields(26) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField26
                    eFields(27) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField27
                    eFields(28) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField28
                    eFields(29) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField29
                    eFields(30) = CO_advTitaniumGP_TitaniumGP.CO_flSiteField30

                    eColumns(0) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(1) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(2) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(3) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(4) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(5) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(6) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(7) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(8) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(9) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(10) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(11) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(12) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(13) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(14) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(15) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(16) = CO_advTitaniumGP_TitaniumGP.CO_tyAmount
                    eColumns(17) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(18) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(19) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(20) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(21) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(22) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(23) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(24) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(25) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(26) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(27) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(28) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(29) = CO_advTitaniumGP_TitaniumGP.CO_tyString
                    eColumns(30) = CO_advTitaniumGP_TitaniumGP.CO_tyString

                    eValues(0) = ePaste_Num.CO_Max_SiteID
                    eValues(1) = ePaste_Num.CO_Max_SiteDescription30
                    eValues(2) = ePaste_Num.CO_Max_SiteAddress160
                    eValues(3) = ePaste_Num.CO_Max_SiteAddress260
                    eValues(4) = ePaste_Num.CO_Max_SiteAddress360
                    eValues(5) = ePaste_Num.CO_Max_City60
                    eValues(6) = ePaste_Num.CO_Max_State28
                    eValues(7) = ePaste_Num.CO_Max_Zip10
                    eValues(8) = ePaste_Num.CO_Max_Country60
                    eValues(9) = ePaste_Num.CO_Max_ContactPerson60
                    eValues(10) = ePaste_Num.CO_Max_Telephone120
                    eValues(11) = ePaste_Num.CO_Max_Telephone220
                    eValues(12) = ePaste_Num.CO_Max_Telephone320
                    eValues(13) = ePaste_Num.CO_Max_Fax20
                    eValues(14) = ePaste_Num.CO_Max_CommentID1
                    eValues(15) = ePaste_Num.CO_Max_CommentID2
                    eValues(16) = ePaste_Num.CO_Max_SiteField16
                    eValues(17) = ePaste_Num.CO_Max_SiteField17
                    eValues(18) = ePaste_Num.CO_Max_SiteField18
                    eValues(19) = ePaste_Num.CO_Max_SiteField19
                    eValues(20) = ePaste_Num.CO_Max_SiteField20
                    eValues(21) = ePaste_Num.CO_Max_SiteField21
                    eValues(22) = ePaste_Num.CO_Max_SiteField22
                    eValues(23) = ePaste_Num.CO_Max_SiteField23
                    eValues(24) = ePaste_Num.CO_Max_SiteField24
                    eValues(25) = ePaste_Num.CO_Max_SiteField25
                    eValues(26) = ePaste_Num.CO_Max_SiteField26
                    eValues(27) = ePaste_Num.CO_Max_SiteField27
                    eValues(28) = ePaste_Num.CO_Max_SiteField28
                    eValues(29) = ePaste_Num.CO_Max_SiteField29
                    eValues(30) = ePaste_Num.CO_Max_SiteField30

                    Dim iCol As Integer
                    Dim eRow As Integer

                    Dim HeaderName As String
                    For iCol = 0 To eDT.Columns.Count - 1
                        HeaderName = vbNewLine & UCase(Replace(Replace(eDT.Rows(0)(iCol).ToString.ToUpper.TrimEnd, vbTab, ""), vbNewLine, "")) & vbNewLine
                        HeaderName = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(eDT.Rows(0)(iCol).ToString)
                        If CO_advTitaniumGP_TitaniumGP.CO_cwID.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteID
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwDescription.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteDescription
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwAddress1.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteAddress1
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwAddress2.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteAddress2
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwAddress3.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteAddress3
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwCity.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flCity
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwState.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flState
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwZIP.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flZip
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwCountry.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flCountry
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwContact.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flContactPerson
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwPhone1.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flTelephone1
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwPhone2.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flTelephone2
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwPhone3.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flTelephone3
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwFax.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flFax
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwCommentID1.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flCommentID1
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwCommentID2.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flCommentID2
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField16.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField16
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField17.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField17
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField18.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField18
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField19.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField19
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField20.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField20
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField21.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField21
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField22.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField22
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField23.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField23
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField24.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField24
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField25.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField25
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField26.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField26
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField27.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField27
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField28.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField28
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField29.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField29
                        ElseIf CO_advTitaniumGP_TitaniumGP.CO_cwSiteField30.Contains(HeaderName) And HeaderName.Length > 2 Then
                            eDT.Columns(iCol).ColumnName = CO_advTitaniumGP_TitaniumGP.CO_flSiteField30
                        End If
                    Next

                    If eDT.Columns.IndexOf(CO_advTitaniumGP_TitaniumGP.CO_flSiteID) = -1 Then
                        Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advTitaniumGP_TitaniumGP.CO_MsgNotDeterminedColumn, CO_advTitaniumGP_TitaniumGP.CO_MsgCloseSitemaint & ":" & CO_advTitaniumGP_TitaniumGP.CO_sWNSiteMaintenance, ePaste_Template.CO_advTemplate_12_0_plus, ePaste_Template.CO_advTemplate_15_5_plus)
                    Else
                        For iCol = 0 To eFields.Length - 1
                            If eDT.Columns.IndexOf(eFields(iCol)) = -1 Then
                                eDT.Columns.Add(eFields(iCol))
                            End If
                        Next
                        sqlstring = CO_advTitaniumGP_TitaniumGP.CO_sqlPasteBegin
                        sqlstring &= CO_advTitaniumGP_TitaniumGP.CO_sqlSiteTempTable
                        sqlstring &= CO_advTitaniumGP_TitaniumGP.CO_sqlSiteTempColumns
                        For eRow = 1 To eDT.Rows.Count - 1
                            sqlstring &= CO_advTitaniumGP_TitaniumGP.CO_sqlSiteInsertInto
                            For iCol = 0 To eFields.Length - 1
                                sqlstring &= eFields(iCol).ToString.Trim & ","
                            Next
                            sqlstring = Mid(sqlstring, 1, Len(sqlstring) - 1) & CO_advTitaniumGP_TitaniumGP.CO_sqlValues

                            For iCol = 0 To eFields.Length - 1
                                If eColumns(iCol) = CO_advTitaniumGP_TitaniumGP.CO_tyAmount Then
                                    sqlstring = sqlstring + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(eDT.Rows(eRow).Item(eFields(iCol)).ToString.Trim, CO_advTitaniumGP_TitaniumGP.CO_sqlEmptyValue, 2) + ","
                                ElseIf eColumns(iCol) = CO_advTitaniumGP_TitaniumGP.CO_tyDate Then
                                    sqlstring &= If(eDT.Rows(eRow).Item(eFields(iCol)).ToString.Trim = "", CO_advTitaniumGP_TitaniumGP.CO_sqlEmptyValue, CO_advTitaniumGP_TitaniumGP.CO_sqlDateOpen & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(eDT.Rows(eRow).Item(eFields(iCol)).ToString.Trim, CO_advTitaniumGP_TitaniumGP.CO_sqlDateFormat) & CO_advTitaniumGP_TitaniumGP.CO_sqlDateClose) & ","
                                ElseIf eColumns(iCol) = CO_advTitaniumGP_TitaniumGP.CO_tyString Then
                                    sqlstring &= CO_advTitaniumGP_tgpFunctions.CO_PrepString(eDT.Rows(eRow).Item(eFields(iCol)).ToString.Trim, eValues(iCol), CO_advTitaniumGP_TitaniumGP.CO_sqlEmptyValue) & ","
                                Else
                                    sqlstring &= If(eDT.Rows(eRow).Item(eFields(iCol)).ToString.Trim = "", CO_advTitaniumGP_TitaniumGP.CO_sqlEmptyValue, CO_advTitaniumGP_TitaniumGP.CO_sqlQuote & CO_advTitaniumGP_tgpFunctions.CO_PrepSql(eDT.Rows(eRow).Item(eFields(iCol)).ToString.Trim, eValues(iCol), "") & CO_advTitaniumGP_TitaniumGP.CO_sqlQuote) & ","
                                End If
                            Next
                            sqlstring = Mid(sqlstring, 1, Len(sqlstring) - 1) & CO_advTitaniumGP_TitaniumGP.CO_sqlRowEnd
                        Next

                        sqlstring &= CO_advTitaniumGP_TitaniumGP.CO_SQLsp & CO_advTitaniumGP_TitaniumGP.CO_spSiteMaintenancePaste
                        sqlstring &= CO_advTitaniumGP_TitaniumGP.CO_sqlSiteResult
                        sqlstring &= CO_advTitaniumGP_TitaniumGP.CO_sqlPasteEnd

                        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                        eSQLCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        eSQLCmd.CommandText = CO_advTitaniumGP_TitaniumGP.CO_sqlPasteReset
                        eSQLCmd.ExecuteNonQuery()
                        eSQLCmd.CommandText = CO_advTitaniumGP_TitaniumGP.CO_sqlPasteSetup
                        eSQLCmd.ExecuteNonQuery()
                        Try
                            eSQLCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                            eSQLCmd.CommandType = CommandType.Text
                            eSQLCmd.CommandText = sqlstring
                            eSQLCmd.Parameters.Add(CO_advTitaniumGP_TitaniumGP.CO_spParamMessage, SqlDbType.VarChar, 500)
                            eSQLCmd.Parameters(CO_advTitaniumGP_TitaniumGP.CO_spParamMessage).Direction = ParameterDirection.Output
                            eSQLCmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                            eSQLCmd.ExecuteNonQuery()
                            eParam = eSQLCmd.Parameters(CO_advTitaniumGP_TitaniumGP.CO_spParamMessage).Value.ToString
                        Finally
                            eSQLCmd.CommandText = CO_advTitaniumGP_TitaniumGP.CO_sqlPasteReset
                            eSQLCmd.ExecuteNonQuery()
                        End Try
                        Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(eParam.Trim, CO_advTitaniumGP_TitaniumGP.CO_MsgSitePasted, ePaste_Template.CO_advTemplate_12_0_plus, ePaste_Template.CO_advTemplate_15_5_plus, "", Color.LimeGreen, CO_advTitaniumGP_TitaniumGP.CO_MsgTitaniumConnector)
                        Clipboard.Clear()
                    End If
                Catch ex11 As Exception
                    Call CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex11.Message, CO_advTitaniumGP_TitaniumGP.CO_MsgPasteErrorMsg, ePaste_Template.CO_advTemplate_12_0_plus, ePaste_Template.CO_advTemplate_15_5_plus, "", Color.Red, CO_advTitaniumGP_TitaniumGP.CO_MsgTitaniumConnector)
                End Try
            End If
        End If

    End Sub

#End Region

End Class
End Namespace
