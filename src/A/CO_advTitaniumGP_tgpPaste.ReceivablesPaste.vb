Option Compare Text

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste

    Public Shared Sub CO_ReceivablesPaste(ByVal e As Object, ByVal g As EventArgs)

        Dim __clipboardColumns() As String
        Dim __clipboardColumnLengths() As Integer
        Dim __columnTypes() As String
        Dim __headerColumns() As String
        Dim __headerTypes() As String
        Dim __sqlCommand As System.Data.SqlClient.SqlCommand = New System.Data.SqlClient.SqlCommand
        Dim __strNewSql As String = ""
        Dim __clipboardTable As System.Data.DataTable = New System.Data.DataTable
        Dim __targetValue As String = ""
        Dim __dtEnd As DateTime = Now()
        Dim __dtBeg As DateTime
        Dim __strNextColNum As String
        Dim __nCellRow As Integer
        Dim __strReplace As String
        Dim __strDocNum As String
        Dim __column As Integer
        Dim __addColumn As Integer
        Dim __bAccount As Boolean
        Dim __bType As Boolean
        Dim __bAmount As Boolean
        Dim __bDescription As Boolean
        Dim __strValue As String
        Dim __strAccount As String
        Dim __dblDebitAmount As Decimal
        Dim __dblTotAmount As Decimal
        Dim __dblCreditAmount As Decimal
        Dim __strDescription As String
        Dim __nDistType As Integer
        Dim __row As Integer
        Dim __nRow As Integer
        Dim __nCol As Integer
        Dim __distRow As Integer
        Dim __nColNum1 As Integer
        Dim __accountCol As Integer
        Dim __typeCol As Integer
        Dim __amountCol As Integer
        Dim __descCol As Integer
        Dim __strType As String
        Dim __strType2 As String
        Dim __strColSrc As String
        Dim __nSqlLen As Integer
        Dim __bMissing As Boolean

        If CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False Or CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False Then

            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Sorry, Copy & Paste is a Titanium Lubricant based on transactional history of 2 transactions and increasing. Please contact if you would like to extend to your system and Pricing for your company's examption to each feasture.", "Notice", 300, 300, 0, Color.Red, "")

        ElseIf Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(__clipboardTable) Then

            If CO_advTitaniumGP_tgpFunctions.CO_advTemplate("Receivable Transactions Template", "Receivables", 300, 300, 0) = 1 Then

                CO_advTitaniumGP_tgpPasteTemplates.CO_GetReceivableTransactionsTemplate()

            End If

        ElseIf CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then

            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Window is Disabled from Copy & Paste.", "TitaniumGP", 200, 100, "", Nothing, "")

        ElseIf CO_advTitaniumGP_TitaniumGP.CO_FreeVersion Then

            CO_advTitaniumGP_TitaniumGP.CO_advMessage("This feature is Part of TitaniumGP Gold or Silver Version." + vbCrLf + "Free version is availble for 4 customers and 4 vendors and items.", "TitaniumGP", 200, 100, "", Nothing, "")

        ElseIf CO_advTitaniumGP_TitaniumGP.CO_tnReceivablesWindow.IsChanged Then

            CO_advTitaniumGP_TitaniumGP.CO_advMessage("The current record has been changed. Would you like to Discard or Post before you can Paste?", "Save Data", 300, 300, "", Nothing, "")

        Else

            ReDim __clipboardColumns(77)
            ReDim __clipboardColumnLengths(77)
            ReDim __columnTypes(77)
            __clipboardColumns(0) = "Document Number"
            __clipboardColumns(1) = "Document Type"
            __clipboardColumns(2) = "Transaction Type"
            __clipboardColumns(3) = "Number of Invoices"
            __clipboardColumns(4) = "Posting Date"
            __clipboardColumns(5) = "Customer Number"
            __clipboardColumns(6) = "Customer Description"
            __clipboardColumns(7) = "Skip Overage (SO)"
            __clipboardColumns(8) = "Skip Overpayment (Blank)"
            __clipboardColumns(9) = "Write Credit Off To"
            __clipboardColumns(10) = "Pay Or Generate Document(s)"
            __clipboardColumns(11) = "Batch Exists (Blank=Post on Save)"
            __clipboardColumns(12) = "Change Customer/Enter"
            __clipboardColumns(13) = "Change Salesperson/Enter"
            __clipboardColumns(14) = "Change Territory/Enter"
            __clipboardColumns(15) = "Change Date Docs Created/Enter"
            __clipboardColumns(16) = "Change Written Off Doc Date/Enter"
            __clipboardColumns(17) = "Line Number"
            __clipboardColumns(18) = "Item Number"
            __clipboardColumns(19) = "Description"
            __clipboardColumns(20) = "Unit of Measure"
            __clipboardColumns(21) = "Quantity"
            __clipboardColumns(22) = "Marked As Billed"
            __clipboardColumns(23) = "Unit Price"
            __clipboardColumns(24) = "Extended Price"
            __clipboardColumns(25) = "Unit Cost"
            __clipboardColumns(26) = "Rate (Only For Sold In Secondary)"
            __clipboardColumns(27) = "Category"
            __clipboardColumns(28) = "Write Off Amount"
            __clipboardColumns(29) = "Write Off Description"
            __clipboardColumns(30) = "Batch Number (Blank)"
            __clipboardColumns(31) = "Debit Amount"
            __clipboardColumns(32) = "Expense Accounts"
            __clipboardColumns(33) = "Debit Account Description"
            __clipboardColumns(34) = "Credit Amount"
            __clipboardColumns(35) = "Credit Accounts"
            __clipboardColumns(36) = "Credit Account Description"
            __clipboardColumns(37) = ""
            __clipboardColumns(38) = ""
            __clipboardColumns(39) = ""
            __clipboardColumns(40) = ""
            __clipboardColumns(41) = ""
            __clipboardColumns(42) = ""
            __clipboardColumns(43) = ""
            __clipboardColumns(44) = ""
            __clipboardColumns(45) = ""
            __clipboardColumns(46) = ""
            __clipboardColumns(47) = ""
            __clipboardColumns(48) = ""
            __clipboardColumns(49) = ""
            __clipboardColumns(50) = ""
            __clipboardColumns(51) = ""
            __clipboardColumns(52) = ""
            __clipboardColumns(53) = ""
            __clipboardColumns(54) = ""
            __clipboardColumns(55) = ""
            __clipboardColumns(56) = ""
            __clipboardColumns(57) = ""
            __clipboardColumns(58) = ""
            __clipboardColumns(59) = ""
            __clipboardColumns(60) = ""
            __clipboardColumns(61) = ""
            __clipboardColumns(62) = ""
            __clipboardColumns(63) = ""
            __clipboardColumns(64) = ""
            __clipboardColumns(65) = ""
            __clipboardColumns(66) = ""
            __clipboardColumns(67) = ""
            __clipboardColumns(68) = ""
            __clipboardColumns(69) = ""
            __clipboardColumns(70) = ""
            __clipboardColumns(71) = ""
            __clipboardColumns(72) = ""
            __clipboardColumns(73) = ""
            __clipboardColumns(74) = ""
            __clipboardColumns(75) = ""
            __clipboardColumns(76) = ""
            __clipboardColumns(77) = ""
            __columnTypes(0) = ""
            __columnTypes(1) = ""
            __columnTypes(2) = ""
            __columnTypes(3) = ""
            __columnTypes(4) = ""
            __columnTypes(5) = ""
            __columnTypes(6) = ""
            __columnTypes(7) = ""
            __columnTypes(8) = ""
            __columnTypes(9) = ""
            __columnTypes(10) = ""
            __columnTypes(11) = ""
            __columnTypes(12) = ""
            __columnTypes(13) = ""
            __columnTypes(14) = ""
            __columnTypes(15) = ""
            __columnTypes(16) = ""
            __columnTypes(17) = ""
            __columnTypes(18) = ""
            __columnTypes(19) = ""
            __columnTypes(20) = ""
            __columnTypes(21) = ""
            __columnTypes(22) = ""
            __columnTypes(23) = ""
            __columnTypes(24) = ""
            __columnTypes(25) = ""
            __columnTypes(26) = ""
            __columnTypes(27) = ""
            __columnTypes(28) = ""
            __columnTypes(29) = ""
            __columnTypes(30) = ""
            __columnTypes(31) = ""
            __columnTypes(32) = ""
            __columnTypes(33) = ""
            __columnTypes(34) = ""
            __columnTypes(35) = ""
            __columnTypes(36) = ""
            __columnTypes(37) = ""
            __columnTypes(38) = ""
            __columnTypes(39) = ""
            __columnTypes(40) = ""
            __columnTypes(41) = ""
            __columnTypes(42) = ""
            __columnTypes(43) = ""
            __columnTypes(44) = ""
            __columnTypes(45) = ""
            __columnTypes(46) = ""
            __columnTypes(47) = ""
            __columnTypes(48) = ""
            __columnTypes(49) = ""
            __columnTypes(50) = ""
            __columnTypes(51) = ""
            __columnTypes(52) = ""
            __columnTypes(53) = ""
            __columnTypes(54) = ""
            __columnTypes(55) = ""
            __columnTypes(56) = ""
            __columnTypes(57) = ""
            __columnTypes(58) = ""
            __columnTypes(59) = ""
            __columnTypes(60) = ""
            __columnTypes(61) = ""
            __columnTypes(62) = ""
            __columnTypes(63) = ""
            __columnTypes(64) = ""
            __columnTypes(65) = ""
            __columnTypes(66) = ""
            __columnTypes(67) = ""
            __columnTypes(68) = ""
            __columnTypes(69) = ""
            __columnTypes(70) = ""
            __columnTypes(71) = ""
            __columnTypes(72) = ""
            __columnTypes(73) = ""
            __columnTypes(74) = ""
            __columnTypes(75) = ""
            __columnTypes(76) = ""
            __columnTypes(77) = ""
            __clipboardColumnLengths(0) = 20
            __clipboardColumnLengths(1) = 50
            __clipboardColumnLengths(2) = 132
            __clipboardColumnLengths(3) = 50
            __clipboardColumnLengths(4) = 50
            __clipboardColumnLengths(5) = 50
            __clipboardColumnLengths(6) = 50
            __clipboardColumnLengths(7) = 50
            __clipboardColumnLengths(8) = 50
            __clipboardColumnLengths(9) = 50
            __clipboardColumnLengths(10) = 50
            __clipboardColumnLengths(11) = 50
            __clipboardColumnLengths(12) = 50
            __clipboardColumnLengths(13) = 50
            __clipboardColumnLengths(14) = 50
            __clipboardColumnLengths(15) = 50
            __clipboardColumnLengths(16) = 50
            __clipboardColumnLengths(17) = 50
            __clipboardColumnLengths(18) = 50
            __clipboardColumnLengths(19) = 50
            __clipboardColumnLengths(20) = 50
            __clipboardColumnLengths(21) = 50
            __clipboardColumnLengths(22) = 50
            __clipboardColumnLengths(23) = 50
            __clipboardColumnLengths(24) = 50
            __clipboardColumnLengths(25) = 50
            __clipboardColumnLengths(26) = 50
            __clipboardColumnLengths(27) = 50
            __clipboardColumnLengths(28) = 50
            __clipboardColumnLengths(29) = 50
            __clipboardColumnLengths(30) = 15
            __clipboardColumnLengths(31) = 50
            __clipboardColumnLengths(32) = 50
            __clipboardColumnLengths(33) = 50
            __clipboardColumnLengths(34) = 40
            __clipboardColumnLengths(35) = 50
            __clipboardColumnLengths(36) = 50
            __clipboardColumnLengths(37) = 50
            __clipboardColumnLengths(38) = 50
            __clipboardColumnLengths(39) = 50
            __clipboardColumnLengths(40) = 50
            __clipboardColumnLengths(41) = 50
            __clipboardColumnLengths(42) = 50
            __clipboardColumnLengths(43) = 50
            __clipboardColumnLengths(44) = 50
            __clipboardColumnLengths(45) = 50
            __clipboardColumnLengths(46) = 50
            __clipboardColumnLengths(47) = 50
            __clipboardColumnLengths(48) = 50
            __clipboardColumnLengths(49) = 50
            __clipboardColumnLengths(50) = 50
            __clipboardColumnLengths(51) = 50
            __clipboardColumnLengths(52) = 50
            __clipboardColumnLengths(53) = 50
            __clipboardColumnLengths(54) = 50
            __clipboardColumnLengths(55) = 50
            __clipboardColumnLengths(56) = 50
            __clipboardColumnLengths(57) = 50
            __clipboardColumnLengths(58) = 50
            __clipboardColumnLengths(59) = 50
            __clipboardColumnLengths(60) = 50
            __clipboardColumnLengths(61) = 50
            __clipboardColumnLengths(62) = 50
            __clipboardColumnLengths(63) = 50
            __clipboardColumnLengths(64) = 50
            __clipboardColumnLengths(65) = 50
            __clipboardColumnLengths(66) = 50
            __clipboardColumnLengths(67) = 50
            __clipboardColumnLengths(68) = 50
            __clipboardColumnLengths(69) = 50
            __clipboardColumnLengths(70) = 50
            __clipboardColumnLengths(71) = 50
            __clipboardColumnLengths(72) = 50
            __clipboardColumnLengths(73) = 50
            __clipboardColumnLengths(74) = 50
            __clipboardColumnLengths(75) = 50
            __clipboardColumnLengths(76) = 50
            __clipboardColumnLengths(77) = 50
            ReDim __headerColumns(9)
            ReDim __headerTypes(9)
            __headerColumns(0) = "Document Type"
            __headerColumns(1) = ""
            __headerColumns(2) = ""
            __headerColumns(3) = ""
            __headerColumns(4) = ""
            __headerColumns(5) = ""
            __headerColumns(6) = ""
            __headerColumns(7) = ""
            __headerColumns(8) = ""
            __headerColumns(9) = ""
            __headerTypes(0) = ""
            __headerTypes(1) = ""
            __headerTypes(2) = ""
            __headerTypes(3) = ""
            __headerTypes(4) = ""
            __headerTypes(5) = ""
            __headerTypes(6) = ""
            __headerTypes(7) = ""
            __headerTypes(8) = ""
            __headerTypes(9) = ""

            For __column = 1 To __clipboardTable.Columns.Count - 1

                __strReplace = CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(__clipboardTable.Rows(0).Item(__column).ToString)
                If "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Document Number"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Document Type"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Transaction Type"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Number of Invoices"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Posting Date"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Customer Number"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Customer Description"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Skip Overage (SO)"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Skip Overpayment (Blank)"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Write Credit Off To"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Pay Or Generate Document(s)"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Batch Exists (Blank=Post on Save)"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Change Customer/Enter"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = ""
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Change Salesperson/Enter"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Change Territory/Enter"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Change Date Docs Created/Enter"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Line Number"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Item Number"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Description"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Unit Price"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Extended Price"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Unit Cost"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Rate (Only For Sold In Secondary)"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Category"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Write Off Amount"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Write Off Description"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Batch Number (Blank)"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Debit Amount"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Expense Accounts"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Debit Account Description"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Credit Amount"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Credit Accounts"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = "Credit Account Description"
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = ""
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = ""
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = ""
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = ""
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = ""
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = ""
                ElseIf "".Contains(__strReplace) And __strReplace.Length > 1 Then
                    __clipboardTable.Columns(__column).ColumnName = ""
                End If

            Next

            __bMissing = __clipboardTable.Columns.IndexOf("Number of Invoices") = -1 Or __clipboardTable.Columns.IndexOf("Document Number") = -1 Or __clipboardTable.Columns.IndexOf("Transaction Type") = -1
            For __addColumn = 0 To __clipboardColumns.Length - 1
                If __clipboardTable.Columns.IndexOf(__clipboardColumns(__addColumn)) = -1 Then
                    __clipboardTable.Columns.Add(__clipboardColumns(__addColumn))
                End If
            Next

            If __bMissing Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("No Sales Invoice or Return Transactions Detected.", "Receivables", 100, 100, "", Nothing, "")
            Else

                Try

                    __strNewSql = ""
                    __strNewSql = __strNewSql + ""
                    __strNewSql = __strNewSql + ""
                    __strNewSql = __strNewSql + ""
                    __strNewSql = __strNewSql + ""
                    __strValue = ""
                    For __row = 1 To __clipboardTable.Rows.Count - 1
                        If __clipboardTable.Rows(__row).Item("Number of Invoices").ToString.Trim = "" And __clipboardTable.Rows(__row).Item("Posting Date").ToString.Trim = "" Then

                        Else

                            __targetValue = __clipboardTable.Rows(__row).Item("Document Type").ToString.Trim
                            __strNewSql = __strNewSql + ""
                            For __nRow = 0 To __clipboardColumns.Length - 1
                                __strNewSql = __strNewSql & __clipboardColumns(__nRow).ToString.Trim & ","
                            Next
                            __strNewSql = Mid(__strNewSql, 1, Len(__strNewSql) - 1) & "" & Right("" & RTrim(LTrim(__row)), 5) & ""
                            For __nCol = 0 To __clipboardColumns.Length - 1

                                If __columnTypes(__nCol) = "" Then
                                    __strValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(__clipboardTable.Rows(__row).Item(__clipboardColumns(__nCol)).ToString.Trim, "", 2)
                                ElseIf __columnTypes(__nCol) = "" Then
                                    If __clipboardTable.Rows(__row).Item(__clipboardColumns(__nCol)).ToString.Trim = "" Then
                                        __strValue = ""
                                    Else
                                        __strValue = "" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(__clipboardTable.Rows(__row).Item(__clipboardColumns(__nCol)).ToString.Trim, "") & ""
                                    End If
                                Else
                                    __strValue = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(__clipboardTable.Rows(__row).Item(__clipboardColumns(__nCol)).ToString.Trim, __clipboardColumnLengths(__nCol), "")
                                End If

                                If __clipboardColumns(__nCol) = "Document Number" Then

                                    __strType = UCase(Replace(Replace(__strValue, " ", ""), "'", ""))
                                    If __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" Then
                                        __strValue = ""
                                    ElseIf __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" Then
                                        __strValue = ""
                                    ElseIf __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" Then
                                        __strValue = ""
                                    ElseIf __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" Then
                                        __strValue = ""
                                    ElseIf __strType = "" OrElse __strType = "" OrElse __strType = "" Then
                                        __strValue = ""
                                    ElseIf __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" Then
                                        __strValue = ""
                                    ElseIf __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" OrElse __strType = "" Then
                                        __strValue = ""
                                    End If

                                End If

                                If __clipboardColumns(__nCol) = "" Then

                                    __strType2 = UCase(Replace(Replace(__strValue, " ", ""), "'", ""))
                                    If __strType2 = "" OrElse __strType2 = "" OrElse __strType2 = "" OrElse __strType2 = "" Then
                                        __strValue = ""
                                    ElseIf __strType2 = "" OrElse __strType2 = "" Then
                                        __strValue = ""
                                    ElseIf __strType2 = "" OrElse __strType2 = "" Then
                                        __strValue = ""
                                    End If

                                End If

                                If __columnTypes(__nCol) = "" Then
                                    __strNewSql = __strNewSql & __strValue & ","
                                ElseIf __columnTypes(__nCol) = "" Then
                                    __strNewSql = __strNewSql & __strValue & ","
                                Else
                                    __strNewSql = __strNewSql & "'" & __strValue & "' ,"
                                End If
                            Next
                            __strNewSql = Mid(__strNewSql, 1, Len(__strNewSql) - 1) & ""
                        End If
                    Next

                    __bAccount = False
                    __bType = False
                    __bAmount = False
                    __bDescription = False
                    __strAccount = ""
                    __nDistType = 0
                    __dblDebitAmount = 0
                    __dblCreditAmount = 0
                    __dblTotAmount = 0
                    __strDescription = ""
                    __nCellRow = 0
                    For __distRow = 1 To __clipboardTable.Rows.Count - 1
                        If (__clipboardTable.Rows(__distRow).Item("Number of Invoices").ToString.Trim = "" And __clipboardTable.Rows(__distRow).Item("Posting Date").ToString.Trim = "") = False Then
                            __nCellRow = __distRow
                        End If
                        __nSqlLen = Len(__strNewSql)
                        For __nColNum1 = 1 To 10
                            __strNextColNum = RTrim(LTrim(Str(__nColNum1)))
                            __bAccount = False
                            __bType = False
                            __bAmount = False
                            __bDescription = False
                            __strAccount = ""
                            __dblDebitAmount = 0
                            __dblCreditAmount = 0
                            __dblTotAmount = 0
                            __strDescription = ""

                            For __accountCol = 0 To __clipboardTable.Columns.Count - 1
                                If (__clipboardTable.Rows(0).Item(__accountCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Or (__clipboardTable.Rows(0).Item(__accountCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Then
                                    If (__clipboardTable.Rows(__distRow).Item(__accountCol).ToString.ToUpper.Replace(" ", "").Trim = "") = False Then
                                        __bAccount = True
                                        __strAccount = CO_advTitaniumGP_tgpFunctions.CO_PrepAccount(__clipboardTable.Rows(__distRow).Item(__accountCol).ToString.ToUpper.Replace(" ", ""), "")
                                    End If
                                End If
                            Next

                            For __typeCol = 0 To __clipboardTable.Columns.Count - 1
                                If (__clipboardTable.Rows(0).Item(__typeCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Or (__clipboardTable.Rows(0).Item(__typeCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Then
                                    If (__clipboardTable.Rows(__distRow).Item(__typeCol).ToString.ToUpper.Replace(" ", "").Trim = "") = False Then
                                        __bType = True
                                        If IsNumeric(__clipboardTable.Rows(__distRow).Item(__typeCol).ToString.ToUpper.Replace(" ", "")) = False Then
                                            __strColSrc = __clipboardTable.Rows(__distRow).Item(__typeCol).ToString.ToUpper.Replace(" ", "")
                                            If __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 1
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 2
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 3
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 4
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 5
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 6
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 7
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 8
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 9
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 10
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 11
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 12
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 13
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 14
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 15
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 16
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 17
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 18
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 19
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 20
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 21
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 22
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 23
                                            ElseIf __strColSrc = "" OrElse __strColSrc = "" Then
                                                __nDistType = 24
                                            Else
                                                __nDistType = CInt(Val(__clipboardTable.Rows(__distRow).Item(__typeCol).ToString.ToUpper.Replace(" ", "")))
                                            End If
                                        Else
                                            __nDistType = CInt(Val(__clipboardTable.Rows(__distRow).Item(__typeCol).ToString.ToUpper.Replace(" ", "")))
                                        End If
                                    End If
                                End If
                            Next

                            For __amountCol = 0 To __clipboardTable.Columns.Count - 1
                                If (__clipboardTable.Rows(0).Item(__amountCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Or (__clipboardTable.Rows(0).Item(__amountCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Then
                                    If (__clipboardTable.Rows(__distRow).Item(__amountCol).ToString.ToUpper.Replace(" ", "").Trim = "") = False Then
                                        __bAmount = True
                                        __dblDebitAmount = CDec(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(__clipboardTable.Rows(__distRow).Item(__amountCol).ToString, "", 2)))
                                    End If
                                End If
                                If (__clipboardTable.Rows(0).Item(__amountCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Or (__clipboardTable.Rows(0).Item(__amountCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Then
                                    If (__clipboardTable.Rows(__distRow).Item(__amountCol).ToString.ToUpper.Replace(" ", "").Trim = "") = False Then
                                        __bAmount = True
                                        __dblCreditAmount = CDec(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(__clipboardTable.Rows(__distRow).Item(__amountCol).ToString, "", 2)))
                                    End If
                                End If
                                If (__clipboardTable.Rows(0).Item(__amountCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Or (__clipboardTable.Rows(0).Item(__amountCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Then
                                    If (__clipboardTable.Rows(__distRow).Item(__amountCol).ToString.ToUpper.Replace(" ", "").Trim = "") = False Then
                                        __bAmount = True
                                        __dblTotAmount = CDec(Val(CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(__clipboardTable.Rows(__distRow).Item(__amountCol).ToString, "", 2)))
                                    End If
                                End If
                            Next

                            For __descCol = 0 To __clipboardTable.Columns.Count - 1
                                If (__clipboardTable.Rows(0).Item(__descCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Or (__clipboardTable.Rows(0).Item(__descCol).ToString.ToUpper.Replace(" ", "") & " ").Replace("=", "").Contains("" & __strNextColNum & " ") Then
                                    If (__clipboardTable.Rows(__distRow).Item(__descCol).ToString.ToUpper.Replace(" ", "").Trim = "") = False Then
                                        __bDescription = True
                                        __strDescription = __clipboardTable.Rows(__distRow).Item(__descCol).ToString
                                    End If
                                End If
                            Next

                            If __bAccount And __bType And __bAmount Then
                                __strNewSql = __strNewSql & "" & Right("" & RTrim(LTrim(__nCellRow)), 5) & ""
                                __strNewSql = __strNewSql + __nDistType.ToString + "" + CO_advTitaniumGP_tgpFunctions.CO_PrepAccount(__strAccount.Trim, "") + "" + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(__dblDebitAmount), "", 2) + "" + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(__dblCreditAmount), "", 2) + "" + CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(Str(__dblTotAmount), "", 2) + "" + CO_advTitaniumGP_tgpFunctions.CO_PrepSql(__strDescription.Trim, 30, "") + ""
                            End If
                        Next
                        If Len(__strNewSql) > __nSqlLen Then
                            __strNewSql = Mid(__strNewSql, 1, Len(__strNewSql) - 1) & ""
                        End If
                    Next
                    __strNewSql = __strNewSql + ""
                    __strNewSql = __strNewSql + ""
                    __strNewSql = __strNewSql + ""
                    __strNewSql = __strNewSql + ""

                    CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                    Dim __rowsAffected As Integer
                    __sqlCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    __sqlCommand.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
                    __sqlCommand.CommandType = CommandType.Text
                    __sqlCommand.CommandText = ""
                    __rowsAffected = __sqlCommand.ExecuteNonQuery()
                    __sqlCommand.CommandText = ""
                    __sqlCommand.ExecuteNonQuery()
                    __sqlCommand.CommandText = __strNewSql
                    __sqlCommand.Parameters.Add("@newDocNum", SqlDbType.Char, 20)
                    __sqlCommand.Parameters("@newDocNum").Direction = ParameterDirection.Output

                    __dtBeg = Now()
                    __rowsAffected = __sqlCommand.ExecuteNonQuery()
                    __strDocNum = __sqlCommand.Parameters("@newDocNum").Value.ToString
                    __sqlCommand.CommandText = ""
                    __rowsAffected = __sqlCommand.ExecuteNonQuery()
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Transaction Created with Document Number: " & __strDocNum.Trim, "Receivables Sales Invoice complete", 200, 200, "", Color.LimeGreen, "")
                    Clipboard.Clear()
                Catch ex As Exception
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Error", 200, 200, "", Color.Red, "")
                End Try
            End If
        End If
    End Sub

End Class
End Namespace
