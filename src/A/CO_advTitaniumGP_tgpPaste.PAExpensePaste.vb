' Pastes clipboard rows into the TGP_PAExpenseUI table as expense lines for the expense window
' held by CO_advTitaniumGP_TitaniumGP. CO_PAExpensePaste first stops unless copy-and-paste rights
' are granted, the clipboard converts to a table, the edition allows the feature and the expense
' window is blank. It then reads the first clipboard row as headers and renames matching columns
' to the 58 names in its parallel arrays. Each later row with a pay ID, pay code or activity date
' becomes one INSERT whose values are coded, defaulted from the window and formatted by the
' CO_advTitaniumGP_tgpFunctions helpers. All INSERTs run as one batch in a transaction on the
' shared connection, the largest BatchId comes back through an output parameter, and the window's
' saved type and number are put back before the batch number is shown.
Imports System.Data.SqlClient
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste


#Region " CO_PAExpensePaste"
    ''' <summary>
    ''' Each early exit below shows its own message and leaves the clipboard, the window and the
    ''' database untouched. Only code inside the Try further down is covered by its rollback and
    ''' error message.
    ''' </summary>
    Public Shared Sub CO_PAExpensePaste(ByVal e As Object, ByVal g As System.EventArgs)
        ' Set up for operation
        Dim UpdateColLst() As String
        Dim UpdateColTypeLst() As Integer
        Dim UpdateColFormatLst() As String
        Dim myValue As String
        Dim T As Integer
        Dim myDT As New DataTable
        Dim sColumnValue As String
        Dim myColName As String
        Dim cmd As New SqlCommand
        Dim UI_sqlString As String = ""
        Dim xDocumentNumber As String
        Dim xTrxType As Integer
        Dim rowIdx As Integer
        Dim msgColor As Drawing.Color
        Dim myCheck As Boolean
        'Get feature code
        myCheck = CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste = False And CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False
        If myCheck Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Security Not Granted", "Copy and Paste UI", 30000, 16, 0, Drawing.Color.Red)
            Exit Sub
        End If
        ' CO_Clipboard2DataTable fills myDT and reports success. A False result means there is
        ' nothing to paste, so the code may offer a template instead and then always exits.
        myCheck = Not CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(myDT)
        If myCheck Then
            ' The template is opened only when CO_advTemplate returns exactly 1. Any other result
            ' ends the paste without a message.
            myCheck = CO_advTitaniumGP_tgpFunctions.CO_advTemplate("PAUI", "PAEXPENSE", 17, 17, 1) = 1
            If myCheck Then CO_advTitaniumGP_tgpPasteTemplates.CO_GetPAExpenseTemplate()
            Exit Sub
        End If
        myCheck = CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP
        If myCheck Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Feature Disabled", "This feature is disabled in Titanium GP", 30000, 15, "", msgColor)
            Exit Sub
        End If
        myCheck = CO_advTitaniumGP_TitaniumGP.CO_FreeVersion
        If myCheck Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Feature is disabled", "This feature is disabled in Titanium GP", 30000, 14, "", msgColor)
            Exit Sub
        End If
        ' The paste is refused if the window already has a transaction type, a document number, a
        ' document date or an employee. Because of this, the window values read on the next two
        ' lines are the blank state that is restored after the insert.
        myCheck = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseTrxType.IsEmpty = False Or CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseDocumentNo.Value.Trim <> "" Or CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaDocumentDate.IsEmpty = False Or CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.EmployeeId.Value.ToString.Trim <> "" Or CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.EmployeeId.Value.ToString.Trim <> ""
        If myCheck Then
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Missing Parameters", "This Expense already has a number or a type defined or it has descriptive information.", 30000, 12, "Because numbering is automated, the expense must be DELETED to use Copy and Paste.", Drawing.Color.Gold)
            Exit Sub
        End If
        ' These values are saved before the insert because they are written back to the window and
        ' validated again once the batch has run.
        xTrxType = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseTrxType.Value
        xDocumentNumber = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseDocumentNo.Value.Trim
        ' The three arrays run in parallel, and index T means the same column in each one.
        ' ReDim(57) gives indexes 0 to 57, so there are 58 columns. The order here also sets the
        ' column order of every INSERT list and its VALUES.
        ReDim UpdateColLst(57)
        ReDim UpdateColTypeLst(57)
        ReDim UpdateColFormatLst(57)
        UpdateColLst(0) = "ExpenseType"
        UpdateColLst(1) = "DocumentNo"
        UpdateColLst(2) = "EmployeeId"
        UpdateColLst(3) = "ActDate"
        UpdateColLst(4) = "PayID"
        UpdateColLst(5) = "PayCodeID"
        UpdateColLst(6) = "CurrencyId"
        UpdateColLst(7) = "LineNumber"
        UpdateColLst(8) = "CostCategoryId"
        UpdateColLst(9) = "ReferenceDocumentNo"
        UpdateColLst(10) = "Quantity"
        UpdateColLst(11) = "UnitOfMeasure"
        UpdateColLst(12) = "BatchId"
        UpdateColLst(13) = "UnitCost"
        UpdateColLst(14) = "TaxOption"
        UpdateColLst(15) = "Comment"
        UpdateColLst(16) = "ExtendedCost"
        UpdateColLst(17) = "TaxAmount"
        UpdateColLst(18) = "BillingStatus"
        UpdateColLst(19) = "Reimbursable"
        UpdateColLst(20) = "Markup"
        UpdateColLst(21) = "LineType"
        UpdateColLst(22) = "AccruedRevenue"
        UpdateColLst(23) = "Description"
        UpdateColLst(24) = "VendorId"
        UpdateColLst(25) = "ProjectNumber"
        UpdateColLst(26) = "ContractNumber"
        UpdateColLst(27) = "CustomerNumber"
        UpdateColLst(28) = "TaxScheduleId"
        UpdateColLst(29) = "TotalCost"
        UpdateColLst(30) = "BilledQuantity"
        UpdateColLst(31) = "ItemNumber"
        UpdateColLst(32) = "ProfitAmount"
        UpdateColLst(33) = "ExchangeRate"
        UpdateColLst(34) = "DiscountAmount"
        UpdateColLst(35) = "TaxDetailId"
        UpdateColLst(36) = "BaseUnitCost"
        UpdateColLst(37) = "OrigUnitCost"
        UpdateColLst(38) = "OrigExtendedCost"
        UpdateColLst(39) = "OrigTaxAmount"
        UpdateColLst(40) = "OrigTotalCost"
        UpdateColLst(41) = "OrigAccruedRevenue"
        UpdateColLst(42) = "AccountNumber"
        UpdateColLst(43) = "OverheadAccount"
        UpdateColLst(44) = "PostingDate"
        UpdateColLst(45) = "Location"
        UpdateColLst(46) = "BillingRate"
        UpdateColLst(47) = "OverheadAmount"
        UpdateColLst(48) = "ShipToAddress"
        UpdateColLst(49) = "ReceiptDate"
        UpdateColLst(50) = "ReceiptNumber"
        UpdateColLst(51) = "RateTableId"
        UpdateColLst(52) = "PayrollCode"
        UpdateColLst(53) = "Mileage"
        UpdateColLst(54) = "TripDate"
        UpdateColLst(55) = "TripFrom"
        UpdateColLst(56) = "TripTo"
        UpdateColLst(57) = "Notes"

        ' The format code decides how each value is prepared. N goes through CO_PrepAmount and is
        ' written unquoted. D becomes NULL when blank and is otherwise a quoted CO_PrepDate
        ' result. S goes through CO_PrepSql and is wrapped in single quotes.
        UpdateColFormatLst(0) = "N"
        UpdateColFormatLst(1) = "S"
        UpdateColFormatLst(2) = "S"
        UpdateColFormatLst(3) = "D"
        UpdateColFormatLst(4) = "S"
        UpdateColFormatLst(5) = "S"
        UpdateColFormatLst(6) = "S"
        UpdateColFormatLst(7) = "N"
        UpdateColFormatLst(8) = "S"
        UpdateColFormatLst(9) = "S"
        UpdateColFormatLst(10) = "N"
        UpdateColFormatLst(11) = "S"
        UpdateColFormatLst(12) = "S"
        UpdateColFormatLst(13) = "N"
        UpdateColFormatLst(14) = "N"
        UpdateColFormatLst(15) = "S"
        UpdateColFormatLst(16) = "N"
        UpdateColFormatLst(17) = "N"
        UpdateColFormatLst(18) = "N"
        UpdateColFormatLst(19) = "N"
        UpdateColFormatLst(20) = "N"
        UpdateColFormatLst(21) = "N"
        UpdateColFormatLst(22) = "N"
        UpdateColFormatLst(23) = "S"
        UpdateColFormatLst(24) = "S"
        UpdateColFormatLst(25) = "S"
        UpdateColFormatLst(26) = "S"
        UpdateColFormatLst(27) = "S"
        UpdateColFormatLst(28) = "S"
        UpdateColFormatLst(29) = "N"
        UpdateColFormatLst(30) = "N"
        UpdateColFormatLst(31) = "S"
        UpdateColFormatLst(32) = "N"
        UpdateColFormatLst(33) = "N"
        UpdateColFormatLst(34) = "N"
        UpdateColFormatLst(35) = "S"
        UpdateColFormatLst(36) = "N"
        UpdateColFormatLst(37) = "N"
        UpdateColFormatLst(38) = "N"
        UpdateColFormatLst(39) = "N"
        UpdateColFormatLst(40) = "N"
        UpdateColFormatLst(41) = "N"
        UpdateColFormatLst(42) = "S"
        UpdateColFormatLst(43) = "S"
        UpdateColFormatLst(44) = "D"
        UpdateColFormatLst(45) = "S"
        UpdateColFormatLst(46) = "N"
        UpdateColFormatLst(47) = "N"
        UpdateColFormatLst(48) = "S"
        UpdateColFormatLst(49) = "D"
        UpdateColFormatLst(50) = "S"
        UpdateColFormatLst(51) = "S"
        UpdateColFormatLst(52) = "S"
        UpdateColFormatLst(53) = "N"
        UpdateColFormatLst(54) = "D"
        UpdateColFormatLst(55) = "S"
        UpdateColFormatLst(56) = "S"
        UpdateColFormatLst(57) = "S"

        ' These are type codes, not lengths: the entries whose format is not N or D reach CO_PrepSql
        ' whole.
        UpdateColTypeLst(0) = 2
        UpdateColTypeLst(1) = 3
        UpdateColTypeLst(2) = 3
        UpdateColTypeLst(3) = 4
        UpdateColTypeLst(4) = 3
        UpdateColTypeLst(5) = 3
        UpdateColTypeLst(6) = 3
        UpdateColTypeLst(7) = 2
        UpdateColTypeLst(8) = 3
        UpdateColTypeLst(9) = 3
        UpdateColTypeLst(10) = 2
        UpdateColTypeLst(11) = 3
        UpdateColTypeLst(12) = 3
        UpdateColTypeLst(13) = 2
        UpdateColTypeLst(14) = 2
        UpdateColTypeLst(15) = 3
        UpdateColTypeLst(16) = 2
        UpdateColTypeLst(17) = 2
        UpdateColTypeLst(18) = 2
        UpdateColTypeLst(19) = 2
        UpdateColTypeLst(20) = 2
        UpdateColTypeLst(21) = 2
        UpdateColTypeLst(22) = 2
        UpdateColTypeLst(23) = 3
        UpdateColTypeLst(24) = 3
        UpdateColTypeLst(25) = 3
        UpdateColTypeLst(26) = 3
        UpdateColTypeLst(27) = 3
        UpdateColTypeLst(28) = 3
        UpdateColTypeLst(29) = 2
        UpdateColTypeLst(30) = 2
        UpdateColTypeLst(31) = 3
        UpdateColTypeLst(32) = 2
        UpdateColTypeLst(33) = 2
        UpdateColTypeLst(34) = 2
        UpdateColTypeLst(35) = 3
        UpdateColTypeLst(36) = 2
        UpdateColTypeLst(37) = 2
        UpdateColTypeLst(38) = 2
        UpdateColTypeLst(39) = 2
        UpdateColTypeLst(40) = 2
        UpdateColTypeLst(41) = 2
        UpdateColTypeLst(42) = 3
        UpdateColTypeLst(43) = 3
        UpdateColTypeLst(44) = 4
        UpdateColTypeLst(45) = 3
        UpdateColTypeLst(46) = 2
        UpdateColTypeLst(47) = 2
        UpdateColTypeLst(48) = 3
        UpdateColTypeLst(49) = 4
        UpdateColTypeLst(50) = 3
        UpdateColTypeLst(51) = 3
        UpdateColTypeLst(52) = 3
        UpdateColTypeLst(53) = 2
        UpdateColTypeLst(54) = 4
        UpdateColTypeLst(55) = 3
        UpdateColTypeLst(56) = 3
        UpdateColTypeLst(57) = 3

        ' Everything from here to the end of the batch is inside this Try. A bad header, a failed
        ' conversion or a SQL error all end in the rollback and the red message in the Catch.
        Try
            'Match the pasted headers to the expense columns
            For T = 0 To myDT.Columns.Count - 1
                ' Row 0 of the pasted table is read as the header row. That is why the insert loop
                ' starts at row 1.
                myColName = CStr(CO_advTitaniumGP_tgpFunctions.CO_FixColumnName(myDT.Rows(0)(T).ToString))
                ' The test asks whether the fixed header is a substring of the upper-case name,
                ' and the first branch that matches wins. So a header of TYPE becomes ExpenseType
                ' rather than LineType, and DATE becomes ActDate. The Length check is needed
                ' because every string contains the empty string, so a blank header would
                ' otherwise match this first branch. String.Contains is case-sensitive, so only
                ' upper-case fixed names can match. If two headers map to the same name, setting
                ' ColumnName throws a duplicate-name exception, which the Catch reports.
                If "EXPENSETYPE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ExpenseType"
                ElseIf "DOCUMENTNO".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "DocumentNo"
                ElseIf "EMPLOYEEID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "EmployeeId"
                ElseIf "ACTDATE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ActDate"
                ElseIf "PAYID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "PayID"
                ElseIf "PAYCODEID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "PayCodeID"
                ElseIf "CURRENCYID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "CurrencyId"
                ElseIf "LINENUMBER".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "LineNumber"
                ElseIf "COSTCATEGORYID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "CostCategoryId"
                ElseIf "REFERENCEDOCUMENTNO".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ReferenceDocumentNo"
                ElseIf "QUANTITY".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Quantity"
                ElseIf "UNITOFMEASURE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "UnitOfMeasure"
                ElseIf "BATCHID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "BatchId"
                ElseIf "UNITCOST".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "UnitCost"
                ElseIf "TAXOPTION".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "TaxOption"
                ElseIf "COMMENT".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Comment"
                ElseIf "EXTENDEDCOST".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ExtendedCost"
                ElseIf "TAXAMOUNT".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "TaxAmount"
                ElseIf "BILLINGSTATUS".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "BillingStatus"
                ElseIf "REIMBURSABLE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Reimbursable"
                ElseIf "MARKUP".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Markup"
                ElseIf "LINETYPE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "LineType"
                ElseIf "ACCRUEDREVENUE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "AccruedRevenue"
                ElseIf "DESCRIPTION".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Description"
                ElseIf "VENDORID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "VendorId"
                ElseIf "PROJECTNUMBER".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ProjectNumber"
                ElseIf "CONTRACTNUMBER".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ContractNumber"
                ElseIf "CUSTOMERNUMBER".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "CustomerNumber"
                ElseIf "TAXSCHEDULE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "TaxScheduleId"
                ElseIf "TOTALCOST".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "TotalCost"
                ElseIf "BILLEDQUANTITY".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "BilledQuantity"
                ElseIf "ITEMNUMBER".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ItemNumber"
                ElseIf "PROFITAMOUNT".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ProfitAmount"
                ElseIf "EXCHANGERATE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ExchangeRate"
                ElseIf "DISCOUNTAMOUNT".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "DiscountAmount"
                ElseIf "TAXDETAILID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "TaxDetailId"
                ElseIf "BASEUNITCOST".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "BaseUnitCost"
                ElseIf "ORIGUNITCOST".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "OrigUnitCost"
                ElseIf "ORIGEXTENDEDCOST".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "OrigExtendedCost"
                ElseIf "ORIGTAXAMOUNT".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "OrigTaxAmount"
                ElseIf "ORIGTOTALCOST".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "OrigTotalCost"
                ElseIf "ORIGACCRUEDREVENUE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "OrigAccruedRevenue"
                ElseIf "ACCOUNTNUMBER".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "AccountNumber"
                ElseIf "OVERHEADACCOUNT".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "OverheadAccount"
                ElseIf "POSTINGDATE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "PostingDate"
                ElseIf "LOCATION".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Location"
                ElseIf "BILLINGRATE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "BillingRate"
                ElseIf "OVERHEADAMOUNT".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "OverheadAmount"
                ElseIf "SHIPTOADDRESS".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ShipToAddress"
                ElseIf "RECEIPTDATE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ReceiptDate"
                ElseIf "RECEIPTNUMBER".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ReceiptNumber"
                ElseIf "RATETABLEID".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "RateTableId"
                ElseIf "PAYROLLCODE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "PayrollCode"
                ElseIf "MILEAGE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Mileage"
                ElseIf "TRIPDATE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "TripDate"
                ElseIf "TRIPFROM".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "TripFrom"
                ElseIf "TRIPTO".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "TripTo"
                ElseIf "NOTES".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Notes"
                ElseIf "EXTCOST".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "ExtendedCost"
                ElseIf "IGNORE".Contains(myColName) And myColName.Length > 0 Then
                    myDT.Columns(T).ColumnName = "Ignore"
                End If
            Next
            'Add the columns that were not pasted
            For T = 0 To UpdateColLst.Length - 1
                ' Every one of the 58 names must exist as a column, because the value loop reads
                ' each name from every row. Each column added here is empty, so its cells read as
                ' blank and take the same defaults as blank pasted cells.
                If myDT.Columns.IndexOf(UpdateColLst(T)) = -1 Then
                    myDT.Columns.Add(UpdateColLst(T))
                End If
            Next
            ' @MyDocNumber is the output parameter added to the command later. The batch starts it
            ' at an empty string so it always holds a value before the final SELECT.
            UI_sqlString = "SET NOCOUNT ON"
            UI_sqlString = UI_sqlString & vbCrLf
            UI_sqlString = UI_sqlString & "SET @MyDocNumber = ''" & vbCrLf
            ' The loop starts at 1 to skip the header row. Each remaining row is handled on its
            ' own and adds at most one INSERT statement.
            For rowIdx = 1 To myDT.Rows.Count - 1
                'Make a row
                'skip a null row
                If myDT.Rows(rowIdx)("PayID").ToString.Trim = "" And myDT.Rows(rowIdx)("PayCodeID").ToString.Trim = "" And myDT.Rows(rowIdx)("ActDate").ToString.Trim = "" Then

                Else
                    UI_sqlString = UI_sqlString & "INSERT INTO TGP_PAExpenseUI (LineSequence, "
                    For T = 0 To UpdateColLst.Length - 1
                        UI_sqlString = UI_sqlString & UpdateColLst(T).ToString.Trim & ", "
                    Next
                    ' The loop ends each column name with ", ", so the last two characters are cut
                    ' before the closing parenthesis. LineSequence is the pasted row index padded
                    ' to five digits, so row 3 gives 00003. Skipped rows leave gaps in the
                    ' sequence, and an index over 99999 keeps only its last five digits.
                    UI_sqlString = Mid(UI_sqlString, 1, Len(UI_sqlString) - 2) & ") VALUES (" & Right("00000" & RTrim(LTrim(rowIdx)), 5) & ", "

                    For T = 0 To UpdateColLst.Length - 1
                        ' sColumnValue stays empty unless a mapping below sets it. An empty value falls
                        ' back to the pasted cell on the line that follows the mappings.
                        sColumnValue = ""
                        If UpdateColLst(T) = "ExpenseType" Then
                            ' Each mapping compares a normalised copy of the cell: trimmed, with
                            ' double and single quotes removed, and upper-cased. For example,
                            ' 'std' becomes STD and gives 1. Text that matches no case takes the
                            ' window's transaction type.
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case "STANDARD", "STD", "S", "1"
                                    sColumnValue = "1"
                                Case "REVERSING", "REV", "R", "2"
                                    sColumnValue = "2"
                                Case Else
                                    sColumnValue = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseTrxType.Value.ToString.Trim
                            End Select
                        End If
                        ' A blank cell takes the window's document number. A non-blank cell leaves
                        ' sColumnValue empty, so the cell is copied as pasted, not in the stripped
                        ' upper-case form used for matching.
                        If UpdateColLst(T) = "DocumentNo" Then
                            ' Because the earlier check only lets the paste go on when the
                            ' window's document number is blank, a blank cell here gets a blank
                            ' value and then falls back to the blank cell.
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case ""
                                    sColumnValue = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseDocumentNo.Value.Trim
                            End Select
                        End If
                        ' A blank cell takes the window's reference document number, which the
                        ' earlier check does not require to be empty.
                        If UpdateColLst(T) = "ReferenceDocumentNo" Then
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case ""
                                    sColumnValue = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaReferenceDocumentNo.Value.Trim
                            End Select
                        End If
                        ' A blank cell takes the window's document date, formatted as a short date
                        ' string. That string then goes through CO_PrepDate like any pasted date.
                        If UpdateColLst(T) = "ActDate" Then
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case ""
                                    sColumnValue = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaDocumentDate.Value.ToShortDateString
                            End Select
                        End If
                        ' A blank cell takes the window's employee ID. The earlier check already
                        ' required that ID to be blank.
                        If UpdateColLst(T) = "EmployeeId" Then
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case ""
                                    sColumnValue = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.EmployeeId.Value.Trim
                            End Select
                        End If
                        ' A blank cell gives 3. Text not listed here leaves sColumnValue empty, so the
                        ' raw cell text goes to CO_PrepAmount.
                        If UpdateColLst(T) = "TaxOption" Then
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case "TAXABLE", "TAX", "T"
                                    sColumnValue = "1"
                                Case "NON-TAXABLE", "NON TAXABLE", "NONTAXABLE", "NT", "NO TAX", "NOTAX"
                                    sColumnValue = "2"
                                Case "BASED ON VENDOR", "BASED ON EMPLOYEE", ""
                                    sColumnValue = "3"
                            End Select
                        End If
                        ' A blank cell and BILLABLE both give 1. Text that is not listed, such as
                        ' YES, falls back to the raw cell, and because the column's format is N
                        ' that text goes to CO_PrepAmount.
                        If UpdateColLst(T) = "BillingStatus" Then
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case "BILLABLE"
                                    sColumnValue = "1"
                                Case "NON-BILLABLE", "NON BILLABLE", "NONBILLABLE", "NB", "U"
                                    sColumnValue = "2"
                                Case "NO", "FALSE", "N"
                                    sColumnValue = "3"
                                Case ""
                                    sColumnValue = "1"
                            End Select
                        End If
                        ' A blank cell and REIMBURSABLE or R give 1, while NO, FALSE or N give 2.
                        ' Other text falls back to the raw cell and goes through CO_PrepAmount.
                        If UpdateColLst(T) = "Reimbursable" Then
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case "REIMBURSABLE", "R"
                                    sColumnValue = "1"
                                Case "NO", "FALSE", "N"
                                    sColumnValue = "2"
                                Case ""
                                    sColumnValue = "1"
                            End Select
                        End If
                        ' A blank cell takes the window's currency ID. A pasted currency is kept
                        ' as it was pasted, without the stripping used for the comparison.
                        If UpdateColLst(T) = "CurrencyId" Then
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case ""
                                    sColumnValue = CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.CurrencyId.Value.Trim
                            End Select
                        End If
                        ' Select Case takes the first case that matches, so CREDIT and CR stop at
                        ' the case that gives 2. Only ADJUSTMENT or 3 reach the case that gives 3.
                        ' Any other text, blank included, gives 1, so this column never falls back
                        ' to the raw cell.
                        If UpdateColLst(T) = "LineType" Then
                            Select Case UCase(Replace(Replace(myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim, Chr(34), ""), Chr(39), ""))
                                Case "STANDARD", "STD", "S", "1"
                                    sColumnValue = "1"
                                Case "CREDIT", "CR", "C", "2"
                                    sColumnValue = "2"
                                Case "CREDIT", "CR", "ADJUSTMENT", "3"
                                    sColumnValue = "3"
                                Case Else
                                    sColumnValue = "1"
                            End Select
                        End If

                        ' Window values copied into sColumnValue above may be Nothing. Turning
                        ' them into an empty string lets the Trim on the next line and the
                        ' fallback to the pasted cell work.
                        If sColumnValue Is Nothing Then sColumnValue = ""
                        ' The fallback uses the trimmed cell with its quotes still in it. Any
                        ' quoting or escaping is left to the helper chosen by the column's format.
                        If sColumnValue.Trim = "" Then sColumnValue = myDT.Rows(rowIdx)(UpdateColLst(T)).ToString.Trim
                        ' The helper is chosen by the format code at the same index T. The type
                        ' list is not read here.
                        If UpdateColFormatLst(T) = "N" Then
                            sColumnValue = CO_advTitaniumGP_tgpFunctions.CO_PrepAmount(sColumnValue, "4", 0)
                        Else
                            If UpdateColFormatLst(T) = "D" Then
                                sColumnValue = If(sColumnValue = "", "NULL", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(sColumnValue) & "'")
                            Else
                                If UpdateColFormatLst(T) = "T" Then
                                    sColumnValue = If(sColumnValue = "", "'1900-01-01'", "'" & CO_advTitaniumGP_tgpFunctions.CO_PrepDate(sColumnValue) & "'")
                                Else
                                    sColumnValue = CO_advTitaniumGP_tgpFunctions.CO_PrepSql(sColumnValue, -1, "")
                                End If
                            End If
                        End If
                        ' Any value that comes out as exactly NULL is written unquoted, whatever
                        ' its column's format. In this list that is how a blank date column
                        ' becomes SQL NULL.
                        If sColumnValue = "NULL" Then
                            UI_sqlString = UI_sqlString & sColumnValue & ", "
                        Else
                            ' N values and D values are added as they are, because dates were
                            ' already quoted above. Only S values are wrapped in single quotes
                            ' here.
                            If UpdateColFormatLst(T) = "N" Then
                                UI_sqlString = UI_sqlString & sColumnValue & ", "
                            Else
                                If UpdateColFormatLst(T) = "D" Then
                                    UI_sqlString = UI_sqlString & sColumnValue & ", "
                                Else
                                    If UpdateColFormatLst(T) = "T" Then
                                        UI_sqlString = UI_sqlString & sColumnValue & ", "
                                    Else
                                        UI_sqlString = UI_sqlString & "'" & sColumnValue & "', "
                                    End If
                                End If
                            End If
                        End If
                    Next

                    ' The trailing ", " left by the last value is cut, and the INSERT ends with
                    ' its own line break before the next row's statement.
                    UI_sqlString = Mid(UI_sqlString, 1, Len(UI_sqlString) - 2) & ")" & vbCrLf
                End If
            Next
            ' The output parameter takes the largest BatchId in the whole table, not only in the
            ' rows just inserted. If every pasted row was skipped, this still runs and returns
            ' whatever largest BatchId the table already holds. If the table is empty, MAX gives
            ' NULL.
            UI_sqlString = UI_sqlString & "SELECT @MyDocNumber = MAX(BatchId) FROM TGP_PAExpenseUI"
            UI_sqlString = UI_sqlString & vbCrLf
            ' This COMMIT closes the transaction opened by the separate BEGIN TRANSACTION command
            ' below. That only works because both commands run on the same open shared connection,
            ' where the transaction and session settings carry over between commands.
            UI_sqlString = UI_sqlString & "COMMIT TRANSACTION"
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandTimeout = CO_advTitaniumGP_TitaniumGP.CO_TGPSQLTimeout
            cmd.CommandType = CommandType.Text
            ' With XACT_ABORT ON, a runtime error in any INSERT rolls back the whole transaction,
            ' so a failed batch leaves none of its rows behind.
            cmd.CommandText = "SET XACT_ABORT ON"
            cmd.ExecuteNonQuery()
            cmd.CommandText = "BEGIN TRANSACTION "
            cmd.ExecuteNonQuery()
            cmd.CommandText = UI_sqlString
            ' The parameter is declared as output so the value that the batch assigns to
            ' @MyDocNumber can be read back after ExecuteNonQuery.
            cmd.Parameters.Add("@MyDocNumber", SqlDbType.VarChar, 17)
            cmd.Parameters("@MyDocNumber").Direction = ParameterDirection.Output
            ' The window's save runs after BEGIN TRANSACTION but before the INSERT batch executes,
            ' so it acts on the window before any of the pasted rows exist.
            CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.SaveButton.RunValidate()
            cmd.ExecuteNonQuery()
            ' Output parameters are filled once ExecuteNonQuery returns. A NULL result reads back
            ' as DBNull, its ToString gives an empty string, and in that case no batch message is
            ' shown.
            myValue = cmd.Parameters("@MyDocNumber").Value.ToString
            ' This resets the session setting on the shared connection, so later commands that use
            ' it do not inherit abort-on-error behaviour.
            cmd.CommandText = "SET XACT_ABORT OFF"
            cmd.ExecuteNonQuery()
            ' The saved transaction type and document number are written back and validated again
            ' in that order, returning the window to its state from before the paste.
            CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseTrxType.Value = CShort(xTrxType)
            CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseTrxType.RunValidate()
            CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseDocumentNo.Value = xDocumentNumber
            CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow.PaEmplExpenseDocumentNo.RunValidate()

            ' The comparison groups as (myValue.Trim <> "") = True. The clipboard is cleared only
            ' when a batch number came back, so a failed or empty run leaves the data on the
            ' clipboard for another try.
            If myValue.Trim <> "" = True Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Batch Number " & myValue.Trim, "Copy and Paste UI", 30000, 20, "", Drawing.Color.LimeGreen)
                System.Windows.Forms.Clipboard.Clear()
            End If


        Catch ex As Exception
            ' The rollback is attempted only if the connection was opened. An error during header
            ' matching happens before the connection is assigned, so this step is skipped.
            If cmd.Connection IsNot Nothing AndAlso cmd.Connection.State = ConnectionState.Open Then
                Try
                    ' The @@TRANCOUNT guard matters because XACT_ABORT may already have rolled the
                    ' transaction back. If the error came after the batch's COMMIT, for example in
                    ' the window validation, the count is 0, nothing is rolled back and the
                    ' inserted rows stay. Errors from this cleanup are swallowed so the original
                    ' message is still shown.
                    cmd.CommandText = "IF @@TRANCOUNT > 0 ROLLBACK TRANSACTION" & vbCrLf & "SET XACT_ABORT OFF"
                    cmd.ExecuteNonQuery()
                Catch
                End Try
            End If
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Copy and Paste UI", 20000, 12, "", Drawing.Color.Red)
        End Try


    End Sub
#End Region

End Class
End Namespace
