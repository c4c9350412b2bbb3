Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Data.SqlDbType
Imports System.Drawing

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_PayrollTransactionEntryPaste(ByVal e As Object, ByVal g As EventArgs)
        Dim _NewArray() As String
        Dim _NewArraySQL() As Integer
        Dim _NewArrayType() As String
        Dim _SqlCommand As New SqlCommand
        Dim _SqlString As String = ""
        Dim rTable As New DataTable
        Dim cTitle As String = ""

        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = 1 And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = CO_cfMC_16 Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_emCopyPasteMC_16_01, CO_emInvalidGPVersion, _
                                     CO_cmSQL, CO_emUnderstand, CStr(CO_emCopyPasteURL), Color.Red, CO_emFormattedText)
            Exit Sub
        End If

        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(rTable) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate(CO_emNoDataTitle, CO_emNeedHeadersLabel, CO_emCopyBtn, CO_emTemplates, CO_emCancelBtn) = 3 Then
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetPayrollTransactionTemplate()
            End If
            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_emProcessDisabledTitaniumGPLabel, CO_emProcessTitle, _
                                     CO_emInfoBtn, CO_emUnderstand, "", Color.Empty, CO_emFormattedText)
            Exit Sub
        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_emDisabledPrefix & CO_emEitherDisabledGPVersion, CO_emProcessTitle, _
                                     CO_emInfoBtn, CO_emUnderstand, "", Color.Empty, CO_emFormattedText)
            Exit Sub
        End If

        If CO_advTitaniumGP_TitaniumGP.CO_tnPayrollTransactionEntryWindow.IsChanged Then
            Dim _Save As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_emSaveFirst, CO_emSaveFirstLabel, _
                                     CO_emNeedAttention, CO_emUnderstand, "", Color.Empty, CO_emFormattedText)
            Exit Sub
        End If


        ReDim _NewArray(29)
        ReDim _NewArraySQL(29)
        ReDim _NewArrayType(29)

        _NewArray(0) = "SegmentID"
        _NewArray(1) = "TransactionDescripiton"
        _NewArray(2) = "EmployeeID"
        _NewArray(3) = "CheckbookID"
        _NewArray(4) = "Amount"
        _NewArray(5) = "CheckNumber"
        _NewArray(6) = "PayrollTransactionType"
        _NewArray(7) = "PosttoRecord"
        _NewArray(8) = "Source"
        _NewArray(9) = "TransactionDate"
        _NewArray(10) = "PaymentCheckAllocationOrder"
        _NewArray(11) = "DepartmentIndex"
        _NewArray(12) = "M3"
        _NewArray(13) = "LocationCode"
        _NewArray(14) = "Shift3"
        _NewArray(15) = "Rate"
        _NewArray(16) = "AmountTotal"
        _NewArray(17) = "CalculationMethod"
        _NewArray(18) = "DeductionPeriods"
        _NewArray(19) = "PayFrequency"
        _NewArray(20) = "EarningsTaxCode"
        _NewArray(21) = "WorkWeek"
        _NewArray(22) = "PayType"
        _NewArray(23) = "ExceptionWagebaseHours"
        _NewArray(24) = "LastRateAmount"
        _NewArray(25) = "AccruedHolidays"
        _NewArray(26) = "WageBaseCheck"
        _NewArray(27) = "A1ProjectsID"
        _NewArray(28) = "H1ProjectsID"
        _NewArray(29) = "AccountingPeriod"

        _NewArrayType(0) = CO_emIntegerString
        _NewArrayType(1) = CO_emIntegerString
        _NewArrayType(2) = CO_emIntegerCurrency
        _NewArrayType(3) = CO_emIntegerCurrency
        _NewArrayType(4) = CO_emIntegerCurrency
        _NewArrayType(5) = CO_emIntegerString
        _NewArrayType(6) = CO_emIntegerDate
        _NewArrayType(7) = CO_emIntegerCurrency
        _NewArrayType(8) = CO_emIntegerCurrency
        _NewArrayType(9) = CO_emIntegerDate
        _NewArrayType(10) = CO_emIntegerCurrency
        _NewArrayType(11) = CO_emIntegerCurrency
        _NewArrayType(12) = CO_emIntegerCurrency
        _NewArrayType(13) = CO_emIntegerCurrency
        _NewArrayType(14) = CO_emIntegerCurrency
        _NewArrayType(15) = CO_emIntegerString
        _NewArrayType(16) = CO_emIntegerString
        _NewArrayType(17) = CO_emIntegerString
        _NewArrayType(18) = CO_emIntegerString
        _NewArrayType(19) = CO_emIntegerString
        _NewArrayType(20) = CO_emIntegerString
        _NewArrayType(21) = CO_emIntegerString
        _NewArrayType(22) = CO_emIntegerCurrency
        _NewArrayType(23) = CO_emIntegerCurrency
        _NewArrayType(24) = CO_emIntegerString
        _NewArrayType(25) = CO_emIntegerString
        _NewArrayType(26) = CO_emIntegerString
        _NewArrayType(27) = CO_emIntegerString
        _NewArrayType(28) = CO_emIntegerString
        _NewArrayType(29) = CO_emIntegerString

        _NewArraySQL(0) = cfMC_31
        _NewArraySQL(1) = cfMC_32
        _NewArraySQL(2) = cfMC_33
        _NewArraySQL(3) = cfMC_34
        _NewArraySQL(4) = cfMC_35
        _NewArraySQL(5) = cfMC_36
        _NewArraySQL(6) = cfMC_37
        _NewArraySQL(7) = cfMC_38
        _NewArraySQL(8) = cfMC_39
        _NewArraySQL(9) = cfMC_40
        _NewArraySQL(10) = cfMC_41
        _NewArraySQL(11) = cfMC_42
        _NewArraySQL(12) = cfMC_43
        _NewArraySQL(13) = cfMC_44
        _NewArraySQL(14) = cfMC_45
        _NewArraySQL(15) = cfMC_46
        _NewArraySQL(16) = cfMC_47
        _NewArraySQL(17) = cfMC_48
        _NewArraySQL(18) = cfMC_49
        _NewArraySQL(19) = cfMC_50
        _NewArraySQL(20) = cfMC_51
        _NewArraySQL(21) = cfMC_52
        _NewArraySQL(22) = cfMC_53
        _NewArraySQL(23) = cfMC_0
        _NewArraySQL(24) = cfMC_54
        _NewArraySQL(25) = cfMC_55
        _NewArraySQL(26) = cfMC_56
        _NewArraySQL(27) = cfMC_57
        _NewArraySQL(28) = cfMC_58
        _NewArraySQL(29) = cfMC_59

        Try
            'Verify disns
            For ndisns As Integer = 0 To rTable.Columns.Count - 1
                Dim um As String = CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(rTable.Rows(0).Item(ndisns).ToString))

                If CStr(_NewArray(0)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(0)
                ElseIf CStr(_NewArray(1)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(1)
                ElseIf CStr(_NewArray(2)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(2)
                ElseIf CStr(_NewArray(3)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(3)
                ElseIf CStr(_NewArray(4)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(4)
                ElseIf CStr(_NewArray(5)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(5)
                ElseIf CStr(_NewArray(6)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(6)
                ElseIf CStr(_NewArray(7)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(7)
                ElseIf CStr(_NewArray(8)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(8)
                ElseIf CStr(_NewArray(9)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(9)
                ElseIf CStr(_NewArray(10)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(10)
                ElseIf CStr(_NewArray(11)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(11)
                ElseIf CStr(_NewArray(12)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(12)
                ElseIf CStr(_NewArray(13)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(13)
                ElseIf CStr(_NewArray(14)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(14)
                ElseIf CStr(_NewArray(15)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(15)
                ElseIf CStr(_NewArray(16)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(16)
                ElseIf CStr(_NewArray(17)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(17)
                ElseIf CStr(_NewArray(18)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(18)
                ElseIf CStr(_NewArray(19)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(19)
                ElseIf CStr(_NewArray(20)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(20)
                ElseIf CStr(_NewArray(21)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(21)
                ElseIf CStr(_NewArray(22)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(22)
                ElseIf CStr(_NewArray(23)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(23)
                ElseIf CStr(_NewArray(24)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(24)
                ElseIf CStr(_NewArray(25)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(25)
                ElseIf CStr(_NewArray(26)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(26)
                ElseIf CStr(_NewArray(27)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(27)
                ElseIf CStr(_NewArray(28)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(28)
                ElseIf CStr(_NewArray(29)).Contains(um) And um.Length > 1 Then
                    rTable.Columns(ndisns).ColumnName = _NewArray(29)
                End If
            Next

            'Check for required headers
            If rTable.Columns.IndexOf(_NewArray(0)) = -1 Or _
                   rTable.Columns.IndexOf(_NewArray(1)) = -1 Or _
                    rTable.Columns.IndexOf(_NewArray(4)) = -1 Then
                Dim _Headers As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_emHeadersNotMatching, CO_emNeedHeadersLabel, _
                                              CO_emNeedAttention, CO_emUnderstand, "", Color.Empty, CO_emFormattedText)
                Exit Sub
            End If

            'Add any missing headers
            Dim nDeduct As Integer
            For nDeduct = 0 To _NewArray.Length - 1
                If rTable.Columns.IndexOf(_NewArray(nDeduct)) = -1 Then rTable.Columns.Add(_NewArray(nDeduct))
            Next

            If rTable.Columns.IndexOf(_NewArray(0)) = -1 Or _
                  rTable.Columns.IndexOf(_NewArray(1)) = -1 Or _
                   rTable.Columns.IndexOf(_NewArray(4)) = -1 Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_emNoDisplayFields, CO_emNeedHeadersLabel, _
                             CO_emNeedAttention, CO_emUnderstand, "", Color.Empty, CO_emFormattedText)
                Exit Sub
            End If

            _SqlString = CO_emCheckboooksInse & vbNewLine
            _SqlString &= CO_emCheckboooksValu & vbNewLine
            _SqlString &= CO_emCheckboooksCols & vbNewLine & vbNewLine
            _SqlString &= CO_emCheckboooksPosi

            Dim cTitle2 As String = ""

            'Insert the data
            For nRow As Integer = 1 To rTable.Rows.Count - 1
                _SqlString &= cfMC_87
                For nCell As Integer = 0 To _NewArray.Length - 1
                    _SqlString &= _NewArray(nCell).ToString.Trim & cfMC_88
                Next
                _SqlString = Mid(_SqlString, 1, Len(_SqlString) - 2) & cfMC_89
                For nCell As Integer = 0 To _NewArray.Length - 1

                    cTitle2 = rTable.Rows(nRow).Item(_NewArray(nCell)).ToString.Trim

                    If _NewArray(nCell) = _NewArray(2) Then
                        Dim cCheck As String = UCase(Replace(Replace(cTitle2, "", ""), "", ""))
                        If cCheck = "" OrElse cCheck = "" OrElse cCheck = "" OrElse cCheck = "" OrElse cCheck = "" OrElse cCheck = "" Then
                            cTitle2 = ""
                        ElseIf cCheck = "" OrElse cCheck = "" OrElse cCheck = CO_emIntegerDate OrElse cCheck = "" Then
                            cTitle2 = ""
                        ElseIf cCheck = "" OrElse cCheck = "" OrElse cCheck = "" OrElse cCheck = "" Then
                            cTitle2 = ""
                        Else
                            cTitle2 = ""
                        End If
                    End If

                    If _NewArray(nCell) = _NewArray(3) Then
                        Dim cCheck2 As String = UCase(Replace(Replace(cTitle2, "", ""), "", ""))
                        If cCheck2 = "" OrElse cCheck2 = "" Then
                            cTitle2 = ""
                        ElseIf cCheck2 = "" OrElse cCheck2 = "" Then
                            cTitle2 = ""
                        ElseIf cCheck2 = "" OrElse cCheck2 = "" Then
                            cTitle2 = ""
                        ElseIf cCheck2 = "" OrElse cCheck2 = "" Then
                            cTitle2 = ""
                        ElseIf cCheck2 = "" OrElse cCheck2 = "" OrElse cCheck2 = "" Then
                            cTitle2 = ""
                        Else
                            cTitle2 = ""
                        End If
                    End If

                    If _NewArrayType(nCell) = CO_emIntegerCurrency Then
                        cTitle2 = CStr(If(cTitle2 = "", cfMC_0, CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(cTitle2, "", CO_emDecimalPlaces2)))
                    ElseIf _NewArrayType(nCell) = CO_emIntegerDate Then
                        cTitle2 = If(cTitle2 = "", cfMC_0, "" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(cTitle2, "") & "")
                    Else
                        cTitle2 = If(cTitle2 = "", cfMC_0, CO_advTitaniumGP_tgpFunctions.CO_PrepSql(cTitle2, _NewArraySQL(nCell), ""))
                    End If

                    If cTitle2 <> cfMC_0 Then
                        _SqlString &= cTitle2 & cfMC_88
                    ElseIf _NewArrayType(nCell) = CO_emIntegerCurrency Then
                        _SqlString &= cTitle2 & cfMC_88
                    ElseIf _NewArrayType(nCell) = CO_emIntegerDate Then
                        _SqlString &= cTitle2 & cfMC_88
                    Else
                        _SqlString &= cfMC_95 & cTitle2 & cfMC_96
                    End If
                Next
                _SqlString = Mid(_SqlString, 1, Len(_SqlString) - 2) & cfMC_97
            Next

            _SqlString &= cfMC_98
            _SqlString &= cfMC_99
            _SqlString &= cfMC_100
            _SqlString &= cfMC_101
            _SqlString &= cfMC_102
            _SqlString &= cfMC_103
            _SqlString &= cfMC_104
            _SqlString &= cfMC_105

            'Connect to the database
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            _SqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            _SqlCommand.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout

            'Drop the batch table
            _SqlCommand.CommandType = CommandType.Text
            _SqlCommand.CommandText = CO_cSQLDropBatchTable
            Dim _Temp As Integer = _SqlCommand.ExecuteNonQuery()

            'Create the SQL batch
            _SqlCommand.CommandText = CO_emInsertPayrollTransactionStoredProc
            _SqlCommand.ExecuteNonQuery()
            _SqlCommand.CommandText = _SqlString
            Dim _sparameter As SqlParameter = _SqlCommand.Parameters.Add(CO_emVendorParameter, Int, 255)
            _SqlCommand.Parameters(CO_emVendorParameter).Direction = ParameterDirection.Output
            _SqlCommand.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            Dim _1 As Integer = _SqlCommand.ExecuteNonQuery()
            Dim _Batch As String = _SqlCommand.Parameters(CO_emVendorParameter).Value.ToString
            _SqlCommand.CommandText = CO_cSQLDropBatchTable
            Dim _2 As Integer = _SqlCommand.ExecuteNonQuery()

            Dim uRecords As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_emDBChanged & _Batch.Trim, "", _
                                           CO_emInfoBtn, CO_emUnderstand, "", Color.LimeGreen, CO_emFormattedText)
            Clipboard.Clear()


        Catch ex As Exception
            Dim _Error As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, CO_emNeedHeadersLabel, _
                                             CO_emNeedAttention, CO_emUnderstand, "", Color.Red, CO_emFormattedText)
        End Try
    End Sub

End Class
End Namespace
