Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste

        Public Shared Sub CO_PAMiscLogPaste(ByVal e As Object, ByVal g As System.EventArgs)
            Dim SqlCmd As New SqlClient.SqlCommand
            Dim FileLine As String = ""
            Dim g1DataTable As New DataTable
            Dim LineNum As Integer = 0
            Dim vLineCount As Integer = CO_G1FirstLine

            '---<01>-----
            If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_advTitaniumGP_tgpPaste.CO_PAMiscLogPaste.CO_advMessage.Statement", "", 0, 0, 0, Color.Red)
                '---</01>-----
                '---<02>-----
            ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(g1DataTable) Then
                '---<03>-----
                If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("CO_advTitaniumGP_tgpPaste.CO_PAMiscLogPaste.CO_advTemplate.Statement", "", 1, 1, 0) = 1 Then
                    '---<04>-----
                    CO_advTitaniumGP_tgpPasteTemplates.CO_GetPAMiscellaneousLogTemplate()
                    '---</04>-----
                End If
                '---</03>-----
                '---<05>-----
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                '---<06>-----
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_advTitaniumGP_tgpPaste.CO_PAMiscLogPaste.CO_advMessage_2.Statement", "", 0, 0)
                '---</06>-----
                '---<07>-----
            ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
                '---<08>-----
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_advTitaniumGP_tgpPaste.CO_PAMiscLogPaste.CO_advMessage_3.Statement", "", 0, 0)
                '---</08>-----
                '---<09>-----
            Else
                '---------------------------------------------------------------------------------------------------------------------------------------------------
                Dim PaTrxType As Integer
                Dim PaMiscellaneousLogNo As String
                PaTrxType = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaMiscellaneousLogTrxType.Value
                PaMiscellaneousLogNo = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaMiscellaneousLogNo.Value.ToString

                Dim PaSQLColumns(43) As String
                Dim VBAColumns(43) As Integer
                Dim FieldTypes(43) As String

                PaSQLColumns(0) = "PaMiscLogLineNo"
                PaSQLColumns(1) = "PaMiscLogTrxType"
                PaSQLColumns(2) = "PaDocumentDate"
                PaSQLColumns(3) = "BACHNUMB"
                PaSQLColumns(4) = "Description"
                PaSQLColumns(5) = "PaTotalAmountofMiscLog"
                PaSQLColumns(6) = "GlDate"
                PaSQLColumns(7) = "CURRNCID"
                PaSQLColumns(8) = "PaReferenceDocumentNo"
                PaSQLColumns(9) = "PaMiscellaneousLogNo"
                PaSQLColumns(10) = "PaProjectNumber"
                PaSQLColumns(11) = "Material"
                PaSQLColumns(12) = "Miscellaneous_Costs"
                PaSQLColumns(13) = "FX_Amount"
                PaSQLColumns(14) = "Total_Account_Amount"
                PaSQLColumns(15) = "Account_Description"
                PaSQLColumns(16) = "PaPostedDate"
                PaSQLColumns(17) = "PaTransactionDate"
                PaSQLColumns(18) = "Account"
                PaSQLColumns(19) = "Account_Reference"
                PaSQLColumns(20) = "Account_Amount"
                PaSQLColumns(21) = "Debit_Amount"
                PaSQLColumns(22) = "Credit_Amount"
                PaSQLColumns(23) = "Exchange_Rate"
                PaSQLColumns(24) = "Originating_Amount"
                PaSQLColumns(25) = "Originating_Debit"
                PaSQLColumns(26) = "Originating_Credit"
                PaSQLColumns(27) = "Exchange_Date"
                PaSQLColumns(28) = "LineSequence"
                PaSQLColumns(29) = "PaLineDate"
                PaSQLColumns(30) = "PaCostCategoryId"
                PaSQLColumns(31) = "UnitOfMeasure"
                PaSQLColumns(32) = "Quantity"
                PaSQLColumns(33) = "MiscCostType"
                PaSQLColumns(34) = "LineDescription"
                PaSQLColumns(35) = "UnitCost"
                PaSQLColumns(36) = "ExtendedCost"
                PaSQLColumns(37) = "Account_GUID"
                PaSQLColumns(38) = "Dimension_Amount"
                PaSQLColumns(39) = "Dimension_Code_1"
                PaSQLColumns(40) = "Dimension_Code_2"
                PaSQLColumns(41) = "Dimension_Code_3"
                PaSQLColumns(42) = "Dimension_Code_4"
                PaSQLColumns(43) = "Dimension_Code_5"

                FieldTypes(0) = "N"
                FieldTypes(1) = "S"
                FieldTypes(2) = "D"
                FieldTypes(3) = "S"
                FieldTypes(4) = "S"
                FieldTypes(5) = "N"
                FieldTypes(6) = "D"
                FieldTypes(7) = "S"
                FieldTypes(8) = "S"
                FieldTypes(9) = "S"
                FieldTypes(10) = "S"
                FieldTypes(11) = "N"
                FieldTypes(12) = "N"
                FieldTypes(13) = "N"
                FieldTypes(14) = "N"
                FieldTypes(15) = "S"
                FieldTypes(16) = "D"
                FieldTypes(17) = "D"
                FieldTypes(18) = "S"
                FieldTypes(19) = "S"
                FieldTypes(20) = "N"
                FieldTypes(21) = "N"
                FieldTypes(22) = "N"
                FieldTypes(23) = "N"
                FieldTypes(24) = "N"
                FieldTypes(25) = "N"
                FieldTypes(26) = "N"
                FieldTypes(27) = "D"
                FieldTypes(28) = "N"
                FieldTypes(29) = "D"
                FieldTypes(30) = "S"
                FieldTypes(31) = "S"
                FieldTypes(32) = "N"
                FieldTypes(33) = "N"
                FieldTypes(34) = "S"
                FieldTypes(35) = "N"
                FieldTypes(36) = "N"
                FieldTypes(37) = "S"
                FieldTypes(38) = "N"
                FieldTypes(39) = "S"
                FieldTypes(40) = "S"
                FieldTypes(41) = "S"
                FieldTypes(42) = "S"
                FieldTypes(43) = "S"

                VBAColumns(0) = 2
                VBAColumns(1) = 1
                VBAColumns(2) = 3
                VBAColumns(3) = 1
                VBAColumns(4) = 1
                VBAColumns(5) = 2
                VBAColumns(6) = 3
                VBAColumns(7) = 1
                VBAColumns(8) = 1
                VBAColumns(9) = 1
                VBAColumns(10) = 1
                VBAColumns(11) = 2
                VBAColumns(12) = 2
                VBAColumns(13) = 2
                VBAColumns(14) = 2
                VBAColumns(15) = 1
                VBAColumns(16) = 3
                VBAColumns(17) = 3
                VBAColumns(18) = 1
                VBAColumns(19) = 1
                VBAColumns(20) = 2
                VBAColumns(21) = 2
                VBAColumns(22) = 2
                VBAColumns(23) = 2
                VBAColumns(24) = 2
                VBAColumns(25) = 2
                VBAColumns(26) = 2
                VBAColumns(27) = 3
                VBAColumns(28) = 2
                VBAColumns(29) = 3
                VBAColumns(30) = 1
                VBAColumns(31) = 1
                VBAColumns(32) = 2
                VBAColumns(33) = 2
                VBAColumns(34) = 1
                VBAColumns(35) = 2
                VBAColumns(36) = 2
                VBAColumns(37) = 1
                VBAColumns(38) = 2
                VBAColumns(39) = 1
                VBAColumns(40) = 1
                VBAColumns(41) = 1
                VBAColumns(42) = 1
                VBAColumns(43) = 1

                Dim DtlSQLColumns(9) As String
                Dim DtlVBAColumns(9) As Integer
                Dim DtlFieldTypes(9) As String

                DtlSQLColumns(0) = "LineSequence"
                DtlSQLColumns(1) = "PaLineDate"
                DtlSQLColumns(2) = "PaCostCategoryId"
                DtlSQLColumns(3) = "UnitOfMeasure"
                DtlSQLColumns(4) = "Quantity"
                DtlSQLColumns(5) = "MiscCostType"
                DtlSQLColumns(6) = "LineDescription"
                DtlSQLColumns(7) = "UnitCost"
                DtlSQLColumns(8) = "ExtendedCost"
                DtlSQLColumns(9) = "Account_GUID"

                DtlFieldTypes(0) = "N"
                DtlFieldTypes(1) = "D"
                DtlFieldTypes(2) = "S"
                DtlFieldTypes(3) = "S"
                DtlFieldTypes(4) = "N"
                DtlFieldTypes(5) = "N"
                DtlFieldTypes(6) = "S"
                DtlFieldTypes(7) = "N"
                DtlFieldTypes(8) = "N"
                DtlFieldTypes(9) = "S"

                DtlVBAColumns(0) = 2
                DtlVBAColumns(1) = 3
                DtlVBAColumns(2) = 1
                DtlVBAColumns(3) = 1
                DtlVBAColumns(4) = 2
                DtlVBAColumns(5) = 2
                DtlVBAColumns(6) = 1
                DtlVBAColumns(7) = 2
                DtlVBAColumns(8) = 2
                DtlVBAColumns(9) = 1
                '---------------------------------------------------------------------------------------------------------------------------------------------------
                Dim Trx As String
                Dim row As Integer
                Dim idx As Integer
                Dim fieldname As String
                Dim TempTable As String

                Try
                    With g1DataTable
                        '---------------------------------------------------------------------------------------------------------
                        For idx = 0 To .Columns.Count - 1
                            fieldname = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(.Rows(0)(idx).ToString)
                            Select Case True
                                Case "|PAMISCLOGLINENO|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaMiscLogLineNo"
                                Case "|PAMISCLOGTRXTYPE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaMiscLogTrxType"
                                Case "|PADOCUMENTDATE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaDocumentDate"
                                Case "|BACHNUMB|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "BACHNUMB"
                                Case "|DESCRIPTION|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Description"
                                Case "|PATOTALAMOUNTOFMISCLOG|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaTotalAmountofMiscLog"
                                Case "|GLDATE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "GlDate"
                                Case "|CURRNCID|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "CURRNCID"
                                Case "|PAREFERENCEDOCUMENTNO|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaReferenceDocumentNo"
                                Case "|PAMISCELLANEOUSLOGNO|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaMiscellaneousLogNo"
                                Case "|PAPROJECTNUMBER|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaProjectNumber"
                                Case "|MATERIAL|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Material"
                                Case "|MISCELLANEOUSCOSTS|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Miscellaneous_Costs"
                                Case "|FXAMOUNT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "FX_Amount"
                                Case "|TOTALACCOUNTAMOUNT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Total_Account_Amount"
                                Case "|ACCOUNTDESCRIPTION|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Account_Description"
                                Case "|PAPOSTEDDATE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaPostedDate"
                                Case "|PATRANSACTIONDATE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaTransactionDate"
                                Case "|ACCOUNT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Account"
                                Case "|ACCOUNTREFERENCE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Account_Reference"
                                Case "|ACCOUNTAMOUNT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Account_Amount"
                                Case "|DEBITAMOUNT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Debit_Amount"
                                Case "|CREDITAMOUNT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Credit_Amount"
                                Case "|EXCHANGERATE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Exchange_Rate"
                                Case "|ORIGINATINGAMOUNT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Originating_Amount"
                                Case "|ORIGINATINGDEBIT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Originating_Debit"
                                Case "|ORIGINATINGCREDIT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Originating_Credit"
                                Case "|EXCHANGEDATE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Exchange_Date"
                                Case "|LINESEQUENCE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "LineSequence"
                                Case "|PALINEDATE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaLineDate"
                                Case "|PACOSTCATEGORYID|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "PaCostCategoryId"
                                Case "|UNITOFMEASURE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "UnitOfMeasure"
                                Case "|QUANTITY|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Quantity"
                                Case "|MISCCOSTTYPE|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "MiscCostType"
                                Case "|LINEDESCRIPTION|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "LineDescription"
                                Case "|UNITCOST|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "UnitCost"
                                Case "|EXTENDEDCOST|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "ExtendedCost"
                                Case "|ACCOUNTGUID|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Account_GUID"
                                Case "|DIMENSIONAMOUNT|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Dimension_Amount"
                                Case "|DIMENSIONCODE1|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Dimension_Code_1"
                                Case "|DIMENSIONCODE2|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Dimension_Code_2"
                                Case "|DIMENSIONCODE3|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Dimension_Code_3"
                                Case "|DIMENSIONCODE4|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Dimension_Code_4"
                                Case "|DIMENSIONCODE5|".Contains(fieldname) And fieldname.Length > 0 : .Columns(idx).ColumnName = "Dimension_Code_5"
                            End Select
                        Next idx
                        '---------------------------------------------------------------------------------------------------------

                        '---------------------------------------------
                        If _
                       (.Columns.IndexOf("PaMiscLogLineNo") = -1 Or _
                       .Columns.IndexOf("PaDocumentDate") = -1 Or _
                       .Columns.IndexOf("BACHNUMB") = -1 Or _
                       .Columns.IndexOf("PaTotalAmountofMiscLog") = -1 Or _
                       .Columns.IndexOf("GlDate") = -1 Or _
                       .Columns.IndexOf("Description") = -1) Then

                            'Info
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage((" Paste Error !" & Chr(10)) + _
                             IIf(.Columns.IndexOf("PaMiscLogLineNo") = -1, vbNewLine & "  - " & "PaMiscLogLineNo", "") + _
                             IIf(.Columns.IndexOf("PaDocumentDate") = -1, vbNewLine & "  - " & "PaDocumentDate", "") + _
                             IIf(.Columns.IndexOf("BACHNUMB") = -1, vbNewLine & "  - " & "BACHNUMB", "") + _
                             IIf(.Columns.IndexOf("PaTotalAmountofMiscLog") = -1, vbNewLine & "  - " & "PaTotalAmountofMiscLog", "") + _
                             IIf(.Columns.IndexOf("Description") = -1, vbNewLine & "  - " & "Description", "") + _
                             IIf(.Columns.IndexOf("GlDate") = -1, vbNewLine & "  - " & "GlDate", "") + _
                             (vbNewLine & "Columns required in the spreadsheet."), "", 0, 0)
                            Exit Sub
                        End If
                        '---------------------------------------------
                        For idx = 0 To PaSQLColumns.Length - 1
                            If .Columns.IndexOf(PaSQLColumns(idx)) = -1 Then
                                .Columns.Add(PaSQLColumns(idx))
                            End If
                        Next idx

                        FileLine = Chr(10)
                        FileLine += vbTab & "PaMiscellaneousLogNo" & vbTab & "PaMiscLogTrxType" & vbTab & "GlDate" & vbTab & "PaReferenceDocumentNo" & vbTab & "PaDocumentDate" & vbTab & "PaDocumentDate" & vbTab & "Description" & vbTab & "PaTotalAmountofMiscLog" & vbTab & "CurrencyId" & vbTab & "TXDTLDSC"
                        FileLine += vbTab & "MISC_TRX_MATERIAL" & vbTab & "MISC_TRX_LABOR" & vbTab & "MISC_TRX_EQUIPMENT"
                        FileLine += vbTab & "CI_COMMENT_1" & vbTab & "CI_COMMENT_2" & vbTab & "CI_COMMENT_3" & vbTab & "CI_COMMENT_GUID" & vbTab & "CI_COMMENT_4" & vbTab & "MISC_ROW_GUID" & vbTab & "PA_MISC_ACCOUNT" & vbTab & "ACTLINDX"
                        FileLine += vbTab & "PaTrxType" & vbTab & "PaBatchTotal"

                        vLineCount = CO_G1FirstLine
                        For row = 1 To .Rows.Count - 1
                            If (.Rows(row)("PaMiscLogLineNo").ToString.Trim <> "" Or _
                                  .Rows(row)("Description").ToString.Trim <> "" Or _
                                  .Rows(row)("BACHNUMB").ToString.Trim <> "") Then
                                vLineCount += 1
                                FileLine = FileLine + Chr(10)
                                For idx = 0 To PaSQLColumns.Length - 1
                                    FileLine = FileLine + PaSQLColumns(idx).ToString.Trim + Chr(9)
                                Next idx
                                FileLine = Mid(FileLine, 1, Len(FileLine) - 1) + vbTab + Right(Chr(10) + "" + RTrim(LTrim(CStr(vLineCount))), 5) + vbTab

                                '------
                                For idx = 0 To PaSQLColumns.Length - 1
                                    Trx = ""
                                    If PaSQLColumns(idx) = "PaMiscLogTrxType" Then
                                        Select Case UCase(Replace(Replace(.Rows(row)(PaSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                            Case "IN", "MISC IN", "S", "1"
                                                Trx = "1"
                                            Case "OUT", "MISC OUT", "O", "2"
                                                Trx = "2"
                                            Case Else
                                                Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaMiscellaneousLogTrxType.Value.ToString.Trim
                                        End Select
                                    End If

                                    If PaSQLColumns(idx) = "PaMiscellaneousLogNo" Then
                                        Select Case UCase(Replace(Replace(.Rows(row)(PaSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                            Case ""
                                                Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaMiscellaneousLogNo.Value.Trim 'PaMiscellaneousLogNo
                                        End Select
                                    End If

                                    '---------------------------------------------
                                    'PaReferenceDocumentNo
                                    If PaSQLColumns(idx) = "PaReferenceDocumentNo" Then
                                        Select Case UCase(Replace(Replace(.Rows(row)(PaSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                            Case ""
                                                Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaReferenceDocumentNo.Value.Trim 'PaReferenceDocumentNo
                                        End Select
                                    End If

                                    If PaSQLColumns(idx) = "PaDocumentDate" Then
                                        Select Case UCase(Replace(Replace(.Rows(row)(PaSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                            Case ""
                                                Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaDocumentDate.Value.ToShortDateString 'PaDocumentDate
                                        End Select
                                    End If

                                    If PaSQLColumns(idx) = "CURRNCID" Then
                                        Select Case UCase(Replace(Replace(.Rows(row)(PaSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                            Case ""
                                                Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.CurrencyId.Value.Trim 'CurrencyId
                                        End Select
                                    End If

                                    If PaSQLColumns(idx) = "MiscCostType" Then
                                        Select Case UCase(Replace(Replace(.Rows(row)(PaSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                            Case "IN", "MISC IN", "S", "1"
                                                Trx = "1"
                                            Case "LABOR", "LAB", "2"
                                                Trx = "2"
                                            Case "EQUIP", "EQUIPMENT", "EQ", "3"
                                                Trx = "3"
                                        End Select
                                    End If
                                    '---------------------------------------------

                                    If Trx.Trim = "" Then
                                        Trx = .Rows(row)(PaSQLColumns(idx)).ToString.Trim
                                    End If
                                    'Actions on some fields/columns
                                    If FieldTypes(idx) = "N" Then
                                        Trx = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Trx, "0", 0)
                                    ElseIf FieldTypes(idx) = "D" Then
                                        Trx = If(Trx = "", "NULL", "'" + CO_advTitaniumGP_tgpFunctions.CO_PrepDate(Trx, "yyyy-MM-dd") + "'")
                                    ElseIf FieldTypes(idx) = "B" Then
                                        If Trx <> "" Then
                                            Trx = If(Trx = "", "0", "'" + Trx + "'")
                                        Else
                                            Trx = "''"
                                        End If
                                    Else
                                        Trx = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(Trx, VBAColumns(idx), "")
                                    End If

                                    '----------------
                                    If Trx = "NULL" Then
                                        FileLine = FileLine + Trx + Chr(9)
                                    ElseIf FieldTypes(idx) = "N" Then
                                        FileLine = FileLine + Trx + Chr(9)
                                    ElseIf FieldTypes(idx) = "D" Then
                                        FileLine = FileLine + Trx + Chr(9)
                                    ElseIf FieldTypes(idx) = "B" Then
                                        FileLine = FileLine + Trx + Chr(9)
                                    Else
                                        FileLine = FileLine + "'" + Trx + ("'" & vbTab)
                                    End If
                                Next idx
                                FileLine = Mid(FileLine, 1, Len(FileLine) - 1) + vbCrLf
                                '-----------

                            FileLine += Chr(10)
                            For idx = 0 To DtlSQLColumns.Length - 1
                                FileLine = FileLine + DtlSQLColumns(idx).ToString.Trim + Chr(9)
                            Next idx
                            FileLine = Mid(FileLine, 1, Len(FileLine) - 1) + vbTab + Right(Chr(10) + "" + RTrim(LTrim(CStr(vLineCount))), 5) + vbTab

                            For idx = 0 To DtlSQLColumns.Length - 1
                                Trx = ""
                                If DtlSQLColumns(idx) = "PaMiscellaneousLogTrxType" Then
                                    Select Case UCase(Replace(Replace(.Rows(row)(DtlSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                        Case "IN", "MISC IN", "S", "1"
                                            Trx = "1"
                                        Case "OUT", "MISC OUT", "O", "2"
                                            Trx = "2"
                                        Case Else
                                            Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaMiscellaneousLogTrxType.Value.ToString.Trim
                                    End Select
                                End If

                                If DtlSQLColumns(idx) = "PaMiscellaneousLogNumber" Then
                                    Select Case UCase(Replace(Replace(.Rows(row)(DtlSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                        Case ""
                                            Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaMiscellaneousLogNo.Value.Trim 'PaMiscellaneousLogNo
                                    End Select
                                End If

                                '---------------------------------------------
                                'PaReferenceDocumentNo
                                If DtlSQLColumns(idx) = "PaReferenceDocumentNo" Then
                                    Select Case UCase(Replace(Replace(.Rows(row)(DtlSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                        Case ""
                                            Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaReferenceDocumentNo.Value.Trim 'PaReferenceDocumentNo
                                    End Select
                                End If

                                If DtlSQLColumns(idx) = "PaDocumentDate" Then
                                    Select Case UCase(Replace(Replace(.Rows(row)(DtlSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                        Case ""
                                            Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.PaDocumentDate.Value.ToShortDateString 'PaDocumentDate
                                    End Select
                                End If

                                If DtlSQLColumns(idx) = "CURRNCID" Then
                                    Select Case UCase(Replace(Replace(.Rows(row)(DtlSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                        Case ""
                                            Trx = CO_advTitaniumGP_TitaniumGP.CO_tnPAMiscLogWindow.CurrencyId.Value.Trim 'CurrencyId
                                    End Select
                                End If

                                If DtlSQLColumns(idx) = "MiscCostType" Then
                                    Select Case UCase(Replace(Replace(.Rows(row)(DtlSQLColumns(idx)).ToString.Trim, Chr(10), ""), Chr(13), ""))
                                        Case "IN", "MISC IN", "S", "1"
                                            Trx = "1"
                                        Case "LABOR", "LAB", "2"
                                            Trx = "2"
                                        Case "EQUIP", "EQUIPMENT", "EQ", "3"
                                            Trx = "3"
                                    End Select
                                End If
                                '---------------------------------------------

                                If Trx.Trim = "" Then
                                    Trx = .Rows(row)(DtlSQLColumns(idx)).ToString.Trim
                                End If

                                'Actions on some fields/columns
                                If DtlFieldTypes(idx) = "N" Then
                                    Trx = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Trx, "0", 0)
                                ElseIf DtlFieldTypes(idx) = "D" Then
                                    Trx = If(Trx = "", "NULL", "'" + CO_advTitaniumGP_tgpFunctions.CO_PrepDate(Trx, "yyyy-MM-dd") + "'")
                                ElseIf DtlFieldTypes(idx) = "B" Then
                                    If Trx <> "" Then
                                        Trx = If(Trx = "", "0", "'" + Trx + "'")
                                    Else
                                        Trx = "''"
                                    End If
                                Else
                                    Trx = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(Trx, DtlVBAColumns(idx), "")
                                End If

                                '----------------
                                If Trx = "NULL" Then
                                    FileLine = FileLine + Trx + Chr(9)
                                ElseIf DtlFieldTypes(idx) = "N" Then
                                    FileLine = FileLine + Trx + Chr(9)
                                ElseIf DtlFieldTypes(idx) = "D" Then
                                    FileLine = FileLine + Trx + Chr(9)
                                ElseIf DtlFieldTypes(idx) = "B" Then
                                    FileLine = FileLine + Trx + Chr(9)
                                Else
                                    FileLine = FileLine + "'" + Trx + ("'" & vbTab)
                                End If
                            Next idx
                            FileLine = Mid(FileLine, 1, Len(FileLine) - 1) + vbCrLf
                            End If
                        Next row

                        FileLine += Chr(10) + "9999999"
                        FileLine += vbTab & "PaMiscellaneousLogNo" & vbTab & "PaMiscLogTrxType" & vbTab & "GlDate" & vbTab & "PaReferenceDocumentNo" & vbTab & "PaDocumentDate" & vbTab & "PaDocumentDate" & vbTab & "Description" & vbTab & "PaTotalAmountofMiscLog" & vbTab & "CurrencyId" & vbTab & "TXDTLDSC"
                        FileLine += vbTab & "MISC_TRX_MATERIAL" & vbTab & "MISC_TRX_LABOR" & vbTab & "MISC_TRX_EQUIPMENT"
                        FileLine += Chr(10) & "EndOfData" & vbTab & "End of Data"
                    End With
                    '---------------------------------------------------------------------------------------------------------------------------------------------------

                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
                    '--------------------------
                    SqlCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    SqlCmd.CommandTimeout() = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                    SqlCmd.CommandType = CommandType.Text
                    SqlCmd.CommandText() = "DECLARE @TempTable VarChar(60)"
                    SqlCmd.ExecuteNonQuery()
                    SqlCmd.CommandText() = "DECLARE @TempTable VarChar(60) SET @TempTable = ''"
                    SqlCmd.ExecuteNonQuery()
                    SqlCmd.CommandText = FileLine
                    SqlCmd.Parameters.Add("TempTable", SqlDbType.VarChar, 60)
                    SqlCmd.Parameters.Item("TempTable").Direction = ParameterDirection.InputOutput
                    SqlCmd.ExecuteNonQuery()
                    TempTable = SqlCmd.Parameters.Item("TempTable").Value.ToString
                    '---------------------------------------------------------------------------
                    SqlCmd.CommandText() = "DECLARE @TempTable VarChar(60)"
                    SqlCmd.ExecuteNonQuery()
                    SqlCmd.CommandText() = "DECLARE @TempTable VarChar(60)"
                    SqlCmd.ExecuteNonQuery()
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Data was successfully pasted.    (" + TempTable.Trim, "", _
                              0, 0, "", _
                              Color.LimeGreen)

                    Clipboard.Clear()
                    '---
                Catch ex As Exception
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "", _
                                  0, 0, "", _
                                  Color.Red)
                End Try
            End If '---</09>
        End Sub

    End Class
End Namespace
