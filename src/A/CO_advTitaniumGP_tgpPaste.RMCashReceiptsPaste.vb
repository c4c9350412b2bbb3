Imports System.Drawing

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste


#Region "Cash Receipts"

    Public Shared Sub CO_RMCashReceiptsPaste(ByVal e As System.Object, ByVal g As System.EventArgs)
        Dim sFieldNames(), sFieldFormats() As String
        Dim iFieldOptions() As Integer
        Dim sqlCommand As New SqlClient.SqlCommand
        Dim sSQL As String = "" 'SQL string
        Dim dtClipBoard As New DataTable()
        Dim sFirstPaymentField As String = ""
        Dim sDistNumber As String
        Dim iFirstRow As Integer
        Dim sCol As String
        Dim sValue As String
        Dim iCol As Integer
        Dim iField As Integer
        Dim bAccount, bAmount, bDescr, bType As Boolean
        Dim sFieldValue As String
        Dim sAccount As String
        Dim dDebit, dAmount, dCredit As Decimal
        Dim sDescrip As String
        Dim iDistType As Integer
        Dim iRow As Integer
        Dim iName As Integer
        Dim iValue As Integer
        Dim iRows As Integer
        Dim iDist As Integer
        Dim iColAcct, iColType, iColAmt, iColDesc As Integer

        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then CO_advTitaniumGP_TitaniumGP.CO_advMessage("Titanium GP Copy and Paste", "Copy and Paste is not enabled or an invalid feature!", 0, 0, CO_InvalidLineID, Color.Red, "[%setupPaste%]") : Exit Sub

        'get contents of clipboard put into DataTable called dtClipBoard
        If Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(dtClipBoard) Then
            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("Cash Receipts", gdURL_RMCashReceiptsPaste, 0, 0, CO_AllLineID) = 1 Then
                'drop into here from template
                CO_advTitaniumGP_tgpPasteTemplates.CO_GetCashReceiptsTemplate()
            End If
            Exit Sub
        End If
        If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP = True Then CO_advTitaniumGP_TitaniumGP.CO_advMessage("Titanium GP has expired", "This version will no longer work!", 0, 0, "", Nothing, "[%setupPaste%]") : Exit Sub
        If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then CO_advTitaniumGP_TitaniumGP.CO_advMessage("Titanium GP Free version - [%setupPaste%]", "This version will no longer work!", 0, 0, "", Nothing, "[%setupPaste%]") : Exit Sub
        If CO_advTitaniumGP_TitaniumGP.CO_tnRMCashReceiptsWindow.IsChanged = True Then CO_advTitaniumGP_TitaniumGP.CO_advMessage("Save your Current Cash Receipt", "Cash Receipt needs to be saved before starting Paste.", 0, 0, "", Nothing, "[%setupPaste%]") : Exit Sub

        ReDim sFieldNames(34)
        ReDim iFieldOptions(34)
        ReDim sFieldFormats(34)

        sFieldNames(0) = "Cash Receipts Transaction Entry Window"
        sFieldNames(1) = "Date"
        sFieldNames(2) = "Check Number"
        sFieldNames(3) = "Batch"
        sFieldNames(4) = "Description"
        sFieldNames(5) = "Trx Type"
        sFieldNames(6) = "Cash Account"
        sFieldNames(7) = "Currency ID"
        sFieldNames(8) = "Inv/Cr-Memo"
        sFieldNames(9) = "Sales/Dist/Comm Account#"
        sFieldNames(10) = "Tax Sched"
        sFieldNames(11) = "Amount"
        sFieldNames(12) = "Customer ID"
        sFieldNames(13) = "xxComment 1"
        sFieldNames(14) = "xxComment 2"
        sFieldNames(15) = "xxComment 3"
        sFieldNames(16) = "xxComment 4"
        sFieldNames(17) = "xxSOP Number"
        sFieldNames(18) = "xxExchange Rate"
        sFieldNames(19) = "xxFreight"
        sFieldNames(20) = "xxMisc"
        sFieldNames(21) = "xxTax"
        sFieldNames(22) = "Sales Tax Paid"
        sFieldNames(23) = "Check Amount"
        sFieldNames(24) = "Paid Amount"
        sFieldNames(25) = "Batch Total"
        sFieldNames(26) = "Qty Sold"
        sFieldNames(27) = "Prices Incl Taxes"
        sFieldNames(28) = "Show Payables Dist Amt"
        sFieldNames(29) = "Show Sales Dist Amt"
        sFieldNames(30) = "Customer/Vendor Name"
        sFieldNames(31) = "Tax Optional"
        sFieldNames(32) = "Item/Quantity"
        sFieldNames(33) = "Ext. Amount"
        sFieldNames(34) = "Customer Document Number"

        'how the value of each column is written into the SQL
        sFieldFormats(0) = "Text"
        sFieldFormats(1) = "Text"
        sFieldFormats(2) = "Text"
        sFieldFormats(3) = "Text"
        sFieldFormats(4) = "Text"
        sFieldFormats(5) = "Text"
        sFieldFormats(6) = "Text"
        sFieldFormats(7) = "Text"
        sFieldFormats(8) = "Text"
        sFieldFormats(9) = "Text"
        sFieldFormats(10) = "Text"
        sFieldFormats(11) = "Text"
        sFieldFormats(12) = "Text"
        sFieldFormats(13) = "Text"
        sFieldFormats(14) = "Amount"
        sFieldFormats(15) = "Text"
        sFieldFormats(16) = "Date"
        sFieldFormats(17) = "Date"
        sFieldFormats(18) = "Text"
        sFieldFormats(19) = "Text"
        sFieldFormats(20) = "Amount"
        sFieldFormats(21) = "Amount"
        sFieldFormats(22) = "Amount"
        sFieldFormats(23) = "Amount"
        sFieldFormats(24) = "Amount"
        sFieldFormats(25) = "Amount"
        sFieldFormats(26) = "Amount"
        sFieldFormats(27) = "Date"
        sFieldFormats(28) = "Amount"
        sFieldFormats(29) = "Amount"
        sFieldFormats(30) = "Text"
        sFieldFormats(31) = "Text"
        sFieldFormats(32) = "Text"
        sFieldFormats(33) = "Text"
        sFieldFormats(34) = "Text"

        'how does data get into column
        iFieldOptions(0) = CO_MustIgnore
        iFieldOptions(1) = CO_IsHeader
        iFieldOptions(2) = CO_IsHeader
        iFieldOptions(3) = CO_IsHeader
        iFieldOptions(4) = CO_IsHeader
        iFieldOptions(5) = CO_IsHeader
        iFieldOptions(6) = CO_IsHeader
        iFieldOptions(7) = CO_IsHeader
        iFieldOptions(8) = CO_IsHeader
        iFieldOptions(9) = CO_IsHeader
        iFieldOptions(10) = CO_IsHeader
        iFieldOptions(11) = CO_IsHeader
        iFieldOptions(12) = CO_IsHeader
        iFieldOptions(13) = CO_MustIgnore
        iFieldOptions(14) = CO_MustIgnore
        iFieldOptions(15) = CO_MustIgnore
        iFieldOptions(16) = CO_MustIgnore
        iFieldOptions(17) = CO_MustIgnore
        iFieldOptions(18) = CO_MustIgnore
        iFieldOptions(19) = CO_MustIgnore
        iFieldOptions(20) = CO_MustIgnore
        iFieldOptions(21) = CO_MustIgnore
        iFieldOptions(22) = CO_MustIgnore
        iFieldOptions(23) = CO_MustIgnore
        iFieldOptions(24) = CO_MustIgnore
        iFieldOptions(25) = CO_MustIgnore
        iFieldOptions(26) = CO_MustIgnore
        iFieldOptions(27) = CO_MustIgnore
        iFieldOptions(28) = CO_MustIgnore
        iFieldOptions(29) = CO_MustIgnore
        iFieldOptions(30) = CO_MustIgnore
        iFieldOptions(31) = CO_MustIgnore
        iFieldOptions(32) = CO_MustIgnore
        iFieldOptions(33) = CO_MustIgnore
        iFieldOptions(34) = CO_MustIgnore

        'rename the clipboard columns to the names used by the paste
        For iCol = 0 To dtClipBoard.Columns.Count - 1
            sCol = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(dtClipBoard.Rows(0)(iCol).ToString)
            iField = Array.FindIndex(sFieldNames, Function(sName) CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(sName) = sCol)
            If iField = -1 OrElse dtClipBoard.Columns.IndexOf(sFieldNames(iField)) <> -1 Then sCol = "" Else sCol = sFieldNames(iField)
            If "Cash Receipts Transaction Entry Window".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Cash Receipts Transaction Entry Window"
            ElseIf "Date".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Date"
            ElseIf "Check Number".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Check Number"
            ElseIf "Batch".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Batch"
            ElseIf "Description".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Description"
            ElseIf "Trx Type".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Trx Type"
            ElseIf "Cash Account".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Cash Account"
            ElseIf "Currency ID".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Currency ID"
            ElseIf "Inv/Cr-Memo".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Inv/Cr-Memo"
            ElseIf "Sales/Dist/Comm Account#".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Sales/Dist/Comm Account#"
            ElseIf "Tax Sched".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Tax Sched"
            ElseIf "Amount".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Amount"
            ElseIf "Customer ID".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Customer ID"
            ElseIf "xxComment 1".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxComment 1"
            ElseIf "xxComment 2".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxComment 2"
            ElseIf "xxComment 3".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxComment 3"
            ElseIf "xxComment 4".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxComment 4"
            ElseIf "xxSOP Number".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxSOP Number"
            ElseIf "xxExchange Rate".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxExchange Rate"
            ElseIf "xxFreight".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxFreight"
            ElseIf "xxMisc".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxMisc"
            ElseIf "xxTax".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "xxTax"
            ElseIf "Sales Tax Paid".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Sales Tax Paid"
            ElseIf "Check Amount".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Check Amount"
            ElseIf "Paid Amount".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Paid Amount"
            ElseIf "Batch Total".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Batch Total"
            ElseIf "Qty Sold".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Qty Sold"
            ElseIf "Prices Incl Taxes".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Prices Incl Taxes"
            ElseIf "Show Payables Dist Amt".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Show Payables Dist Amt"
            ElseIf "Show Distributions".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Show Distributions"
            ElseIf "Show Sales Dist Amt".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Show Sales Dist Amt"
            ElseIf "Customer/Vendor Name".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Customer/Vendor Name"
            ElseIf "Tax Optional".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Tax Optional"
            ElseIf "Item/Quantity".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Item/Quantity"
            ElseIf "Ext. Amount".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Ext. Amount"
            ElseIf "Customer Document Number".Contains(sCol) = True And sCol.Length > 0 Then
                dtClipBoard.Columns(iCol).ColumnName = "Customer Document Number"
            End If
        Next

        Dim bMissing As Boolean = dtClipBoard.Columns.IndexOf("Cash Receipts Transaction Entry Window") = -1 Or dtClipBoard.Columns.IndexOf("Date") = -1 Or dtClipBoard.Columns.IndexOf("Check Number") = -1 Or dtClipBoard.Columns.IndexOf("Batch") = -1 Or dtClipBoard.Columns.IndexOf("Description") = -1 Or dtClipBoard.Columns.IndexOf("Trx Type") = -1 Or dtClipBoard.Columns.IndexOf("Description") = -1

        'add the columns that are not in the clipboard
        For iField = 0 To sFieldNames.Length - 1
            If dtClipBoard.Columns.IndexOf(sFieldNames(iField)) = -1 Then
                Dim col As DataColumn = dtClipBoard.Columns.Add(sFieldNames(iField))
            End If
        Next

        If bMissing Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Unable to find Cash Account, Sales Dist Account or Sales Dist Amount in the clipboard to know mode to use to paste.", "Paste cannot find your data in the clipboard", 0, 0, "", Nothing, "[%setupPaste%]")
        Else
            Try
                sSQL = " SET NOCOUNT ON;"
                sSQL += " CREATE TABLE #TGPDC_01 (Counter int Identity(1, 1), "
                sSQL += vbCrLf
                sSQL += "LineNumber varchar(5), DistType int, DistAccount varchar(max), DistDebit numeric(19, 5), DistCredit numeric(19, 5), DistAmount numeric(19, 5), DistDescription varchar(max), "
                For iName = 0 To sFieldNames.Length - 1
                    sSQL += "[" & sFieldNames(iName) & "] varchar(max), "
                Next
                sSQL += "HeaderData varchar(max));"
                sFieldValue = ""

                'For each row in the datatable write the header lines
                For iRow = 1 To dtClipBoard.Rows.Count - 1
                    If dtClipBoard.Rows(iRow)("Trx Type").ToString.Trim = "" And dtClipBoard.Rows(iRow)("Cash Receipts Transaction Entry Window").ToString.Trim = "" Then
                    Else
                        sFirstPaymentField = dtClipBoard.Rows(iRow)("Date").ToString.Trim
                        sSQL += " INSERT INTO #TGPDC_01 (LineNumber, "
                        For iName = 0 To sFieldNames.Length - 1
                            sSQL = sSQL & "[" & sFieldNames(iName).ToString.Trim & "],"
                        Next
                        sSQL = Mid(sSQL, 1, Len(sSQL) - 1) & ") VALUES ('" & Right("00000" & RTrim(LTrim(CStr(iRow))), 5) & "', "
                        For iValue = 0 To sFieldNames.Length - 1
                            If sFieldFormats(iValue) = "Amount" Then
                                sFieldValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dtClipBoard.Rows(iRow)(sFieldNames(iValue)).ToString.Trim, "0", 2)
                            ElseIf sFieldFormats(iValue) = "Date" Then
                                sFieldValue = If(dtClipBoard.Rows(iRow)(sFieldNames(iValue)).ToString.Trim = "", "NULL", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(dtClipBoard.Rows(iRow)(sFieldNames(iValue)).ToString.Trim, "yyyy-MM-dd") & "'")
                            Else
                                sFieldValue = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(dtClipBoard.Rows(iRow)(sFieldNames(iValue)).ToString.Trim, iFieldOptions(iValue), "")
                            End If
                            If sFieldNames(iValue) = "Cash Account" Then
                                Select Case UCase(Replace(Replace(sFieldValue, "'", ""), "-", ""))
                                    Case "CHECK", "CHEQUE", "0"
                                        sFieldValue = "0"
                                    Case "TYPE1", "1"
                                        sFieldValue = "1"
                                    Case "CREDIT CARD", "CREDITCARD", "CARD", "CC", "2"
                                        sFieldValue = "2"
                                End Select
                            End If
                            If sFieldFormats(iValue) = "Amount" Then
                                sSQL = sSQL & sFieldValue & ","
                            ElseIf sFieldFormats(iValue) = "Date" Then
                                sSQL = sSQL & sFieldValue & ","
                            Else
                                sSQL = sSQL & "'" & sFieldValue & "',"
                            End If
                        Next
                        sSQL = Mid(sSQL, 1, Len(sSQL) - 1) & ");"
                    End If
                Next

                'distribution lines
                bAccount = False
                bType = False
                bAmount = False
                bDescr = False
                sAccount = ""
                iDistType = 0
                dDebit = 0
                dCredit = 0
                dAmount = 0
                sDescrip = ""
                iFirstRow = 0
                For iRows = 1 To dtClipBoard.Rows.Count - 1
                    If (dtClipBoard.Rows(iRows)("Trx Type").ToString.Trim = "" And dtClipBoard.Rows(iRows)("Cash Receipts Transaction Entry Window").ToString.Trim = "") = False Then iFirstRow = iRows
                    For iDist = 1 To 10
                        sDistNumber = RTrim(LTrim(Str(iDist)))
                        bAccount = False
                        bType = False
                        bAmount = False
                        bDescr = False
                        sAccount = ""
                        dDebit = 0
                        dCredit = 0
                        dAmount = 0
                        sDescrip = ""
                        For iColAcct = 0 To dtClipBoard.Columns.Count - 1
                            If CO_IsDistHeader(dtClipBoard.Rows(0)(iColAcct).ToString.ToUpper.Replace("'", "").Replace(" ", ""), "DISTACCOUNT" & sDistNumber) Then
                                If (dtClipBoard.Rows(iRows)(iColAcct).ToString.ToUpper.Replace("'", "").Trim = "") = False Then
                                    bAccount = True
                                    sAccount = CO_advTitaniumGP_tgpFunctions.CO_PrepAccount(dtClipBoard.Rows(iRows)(iColAcct).ToString.ToUpper.Replace("'", ""), "")
                                End If
                            End If
                        Next
                        For iColType = 0 To dtClipBoard.Columns.Count - 1
                            If CO_IsDistHeader(dtClipBoard.Rows(0)(iColType).ToString.ToUpper.Replace("'", "").Replace(" ", ""), "DISTTYPE" & sDistNumber) Then
                                If (dtClipBoard.Rows(iRows)(iColType).ToString.ToUpper.Replace("'", "").Trim = "") = False Then
                                    bType = True
                                    If IsNumeric(dtClipBoard.Rows(iRows)(iColType).ToString.ToUpper.Replace("'", "")) = False Then
                                        Select Case dtClipBoard.Rows(iRows)(iColType).ToString.ToUpper.Replace("'", "")
                                            Case "TYPE1", "1"
                                                iDistType = 1
                                            Case "TYPE2", "2"
                                                iDistType = 2
                                            Case "TYPE3", "3"
                                                iDistType = 3
                                            Case "TYPE4", "4"
                                                iDistType = 4
                                            Case "TYPE5", "5"
                                                iDistType = 5
                                            Case "TYPE6", "6"
                                                iDistType = 6
                                            Case "TYPE7", "7"
                                                iDistType = 7
                                            Case "TYPE8", "8"
                                                iDistType = 8
                                            Case "TYPE9", "9"
                                                iDistType = 9
                                            Case "TYPE10", "10"
                                                iDistType = 10
                                            Case "TYPE11", "11"
                                                iDistType = 11
                                            Case "TYPE12", "12"
                                                iDistType = 12
                                            Case "TYPE13", "13"
                                                iDistType = 13
                                            Case "TYPE14", "14"
                                                iDistType = 14
                                            Case "TYPE15", "15"
                                                iDistType = 15
                                            Case "TYPE16", "16"
                                                iDistType = 16
                                            Case "TYPE17", "17"
                                                iDistType = 17
                                            Case "TYPE18", "18"
                                                iDistType = 18
                                            Case "TYPE19", "19"
                                                iDistType = 19
                                            Case "TYPE20", "20"
                                                iDistType = 20
                                            Case "TYPE21", "21"
                                                iDistType = 21
                                            Case "TYPE22", "22"
                                                iDistType = 22
                                            Case "TYPE23", "23"
                                                iDistType = 23
                                            Case "TYPE24", "24"
                                                iDistType = 24
                                            Case Else
                                                iDistType = CInt(Val(dtClipBoard.Rows(iRows)(iColType).ToString.ToUpper.Replace("'", "")))
                                        End Select
                                    Else
                                        iDistType = CInt(Val(dtClipBoard.Rows(iRows)(iColType).ToString.ToUpper.Replace("'", "")))
                                    End If
                                End If
                            End If
                        Next
                        For iColAmt = 0 To dtClipBoard.Columns.Count - 1
                            If CO_IsDistHeader(dtClipBoard.Rows(0)(iColAmt).ToString.ToUpper.Replace("'", "").Replace(" ", ""), "DISTDEBIT" & sDistNumber) Then
                                If (dtClipBoard.Rows(iRows)(iColAmt).ToString.ToUpper.Replace("'", "").Trim = "") = False Then
                                    bAmount = True
                                    dDebit = Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dtClipBoard.Rows(iRows)(iColAmt).ToString, "0", 2))
                                End If
                            End If
                            If CO_IsDistHeader(dtClipBoard.Rows(0)(iColAmt).ToString.ToUpper.Replace("'", "").Replace(" ", ""), "DISTCREDIT" & sDistNumber) Then
                                If (dtClipBoard.Rows(iRows)(iColAmt).ToString.ToUpper.Replace("'", "").Trim = "") = False Then
                                    bAmount = True
                                    dCredit = Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dtClipBoard.Rows(iRows)(iColAmt).ToString, "0", 2))
                                End If
                            End If
                            If CO_IsDistHeader(dtClipBoard.Rows(0)(iColAmt).ToString.ToUpper.Replace("'", "").Replace(" ", ""), "DISTAMOUNT" & sDistNumber) Then
                                If (dtClipBoard.Rows(iRows)(iColAmt).ToString.ToUpper.Replace("'", "").Trim = "") = False Then
                                    bAmount = True
                                    dAmount = Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(dtClipBoard.Rows(iRows)(iColAmt).ToString, "0", 2))
                                End If
                            End If
                        Next
                        For iColDesc = 0 To dtClipBoard.Columns.Count - 1
                            If CO_IsDistHeader(dtClipBoard.Rows(0)(iColDesc).ToString.ToUpper.Replace("'", "").Replace(" ", ""), "DISTDESCRIPTION" & sDistNumber) Then
                                If (dtClipBoard.Rows(iRows)(iColDesc).ToString.ToUpper.Replace("'", "").Trim = "") = False Then
                                    bDescr = True
                                    sDescrip = dtClipBoard.Rows(iRows)(iColDesc).ToString
                                End If
                            End If
                        Next
                        If bAccount And bType And bAmount Then
                            sSQL = sSQL & " INSERT INTO #TGPDC_01 (LineNumber, DistType, DistAccount, DistDebit, DistCredit, DistAmount, DistDescription) VALUES ('" & Right("00000" & RTrim(LTrim(CStr(iFirstRow))), 5) & "', "
                            sSQL = sSQL + iDistType.ToString + ", '" + CO_advTitaniumGP_tgpFunctions.CO_PrepAccount(sAccount.Trim, "") + "', " + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(dDebit), "0", 2) + ", " + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(dCredit), "0", 2) + ", " + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(dAmount), "0", 2) + ", '" + CO_advTitaniumGP_tgpFunctions.CO_PrepSql(sDescrip.Trim, -1, "") + "');"
                        End If
                    Next
                    sSQL = Mid(sSQL, 1, Len(sSQL) - 1) & ";"
                Next

                sSQL += " SELECT * INTO TGPDC_01 FROM #TGPDC_01;"
                sSQL += " SET @kcDCnmbr = CONVERT(varchar(13), @@ROWCOUNT);"
                sSQL += " DBCC CHECKIDENT ('TGPDC_01', RESEED, 1);"
                sSQL += vbCrLf

                'set the connection for the SQL
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                sqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                sqlCommand.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                sqlCommand.CommandType = CommandType.Text
                sqlCommand.CommandText = "IF OBJECT_ID('tempdb..#TGPDC_01') IS NOT NULL DROP TABLE #TGPDC_01"
                Dim ddf = sqlCommand.ExecuteNonQuery
                sqlCommand.CommandText = "IF OBJECT_ID('TGPDC_01') IS NOT NULL DROP TABLE TGPDC_01"
                Dim ddcc = sqlCommand.ExecuteNonQuery
                sqlCommand.CommandText = sSQL
                sqlCommand.Parameters.Add("@kcDCnmbr", SqlDbType.VarChar, 13)
                sqlCommand.Parameters("@kcDCnmbr").Direction = ParameterDirection.Output
                Dim iqr = sqlCommand.ExecuteNonQuery()
                sValue = sqlCommand.Parameters("@kcDCnmbr").Value.ToString
                sqlCommand.CommandText = "IF OBJECT_ID('tempdb..#TGPDC_01') IS NOT NULL DROP TABLE #TGPDC_01"
                Dim dcf = sqlCommand.ExecuteNonQuery
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Accounts/Distribution lines copied into TGP as document " & sValue.Trim, "Sales Document Details", 0, 0, "", Color.LimeGreen, "[%setupPaste%]")
                System.Windows.Forms.Clipboard.Clear()
            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Cash Receipts Paste", 0, 0, "", Color.Red, "[%setupPaste%]")
            End Try
        End If

    End Sub

    Private Shared Function CO_IsDistHeader(ByVal sHeader As String, ByVal sKey As String) As Boolean
        Dim iPos As Integer = sHeader.IndexOf(sKey, StringComparison.Ordinal)
        Return iPos >= 0 AndAlso (iPos + sKey.Length = sHeader.Length OrElse Not Char.IsDigit(sHeader(iPos + sKey.Length)))
    End Function

#End Region

End Class
End Namespace
