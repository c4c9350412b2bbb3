Imports System.Data.SqlClient
Imports System.Windows.Forms

''' <summary>
''' A's paste: a paste handler reads rows copied from a spreadsheet and writes them to the company;
''' one that finds nothing to paste offers the template dialog, and on Yes its template routine
''' puts the window's column table on the clipboard.
''' </summary>
Public Class APasteTests
    Implements IClassFixture(Of SqlServerFixture), IClassFixture(Of AFormsDatabaseFixture)

    Private ReadOnly _db As SqlServerFixture

    Public Sub New(ByVal db As SqlServerFixture, ByVal addInDb As AFormsDatabaseFixture)
        _db = db
    End Sub

    <Fact>
    Public Sub ItemClassPasteCreatesAClassForEachRowCopiedFromASpreadsheet()
        Dim company As String = Microsoft.Dexterity.Bridge.HostSettings.Value("IntercompanyId")
        Dim messages As New List(Of String)
        Try
            AFormsTests.OnWindowThread(Sub()
                               A.CO_advTitaniumGP_TitaniumGP.CO_sConn = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = _db.Open(company)
                               A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True
                               ' as a spreadsheet puts a header and two rows on the clipboard: each row ends in CRLF
                               Clipboard.SetText("Class ID" & vbTab & "DESCRIPTN" & vbTab & "U of M" & vbTab & "SOPTYPE2" & vbTab & "SOPTYPE4" & vbCrLf &
                                                 "METAL" & vbTab & "Metals" & vbTab & "Each" & vbTab & "Case" & vbTab & "1" & vbCrLf &
                                                 "PACK" & vbTab & "Boxes" & vbTab & "Box" & vbTab & "Box" & vbTab & "2" & vbCrLf)
                               Dim answer As New Timer With {.Interval = 100}
                               AddHandler answer.Tick, Sub()
                                                           Dim shown = A.CO_advTitaniumGP_TitaniumGP.CO_advMessageFrm
                                                           If shown IsNot Nothing AndAlso shown.Visible Then
                                                               messages.Add(shown.CO_Header & " | " & shown.CO_Message)
                                                               shown.Close()
                                                           End If
                                                       End Sub
                               answer.Start()
                               Try
                                   A.CO_advTitaniumGP_tgpPaste.CO_ItemClassPaste(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmItemClass, EventArgs.Empty)
                               Finally
                                   answer.Stop()
                                   A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False
                               End Try
                           End Sub)

            Assert.Equal({"Successfully Created  | 2 Item Class(es)"}, messages)
            ' SOPTYPE2 and SOPTYPE4 each land in their own column, not in SOPTYPE26 or SOPTYPE4RTN
            Using c = _db.Open(company), cmd As New SqlCommand("SELECT CLASSID, DESCRIPTN, UOFM, SOPTYPE2, SOPTYPE4 FROM tglItemClass ORDER BY CLASSID", c)
                Assert.Equal({"METAL/Metals/Each/Case/1", "PACK/Boxes/Box/Box/2"}, Rows(cmd))
            End Using
        Finally
            For Each c As SqlConnection In {A.CO_advTitaniumGP_TitaniumGP.CO_sConn, A.CO_advTitaniumGP_TitaniumGP.CO_sCon1, A.CO_advTitaniumGP_TitaniumGP.CO_sCon2}
                If c IsNot Nothing Then c.Close()
            Next
            A.CO_advTitaniumGP_TitaniumGP.CO_sConn = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_sCon1 = New SqlConnection
            A.CO_advTitaniumGP_TitaniumGP.CO_sCon2 = New SqlConnection
        End Try
    End Sub

    ''' <summary>
    ''' Headers as a person writes them ("Item Number", "Unit Cost") name the receipt line's columns; a header the paste
    ''' does not know, even in the last column, is reported before the lines are added.
    ''' </summary>
    <Fact>
    Public Sub ReceivingsPasteAddsTheRowsToTheWindowsReceiptAndShowsItAgain()
        Dim window = A.CO_advTitaniumGP_TitaniumGP.CO_tnReceivingsWindow
        ' as the host does, saving clears the window
        Dim save As EventHandler = Sub()
                                       window.PopType.Clear()
                                       window.PopReceiptNumber.Clear()
                                   End Sub
        AddHandler window.SaveButton.ClickAfterOriginal, save
        Try
            window.PopType.Value = 1
            window.PopReceiptNumber.Value = "RCT1001"
            window.VendorId.Value = "ACETRAVE0001"
            AFormsTests.OnWindowThread(Sub() Clipboard.SetText("Item Number" & vbTab & "Quantity" & vbTab & "Unit Cost" & vbTab & "Colour" & vbCrLf &
                                                               "100XLG" & vbTab & "2" & vbTab & "12.50" & vbTab & "Green" & vbCrLf &
                                                               "128 SDRAM" & vbTab & "5" & vbTab & "40" & vbTab & "" & vbCrLf))
            Dim messages = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmReceivings, "Paste")

            Assert.Equal(1, messages.Count)
            Assert.StartsWith("These columns are not imported into Receivings Transaction Entry | Columns Column 4 COLOUR", messages(0))
            Assert.Equal(1S, window.PopType.Value)
            Assert.Equal("RCT1001", window.PopReceiptNumber.Value)
            Using c = AMenuItems.Open(), cmd As New SqlCommand("SELECT ITEMNMBR, UNITCOST FROM POP10310 WHERE POPRCTNM = @Receipt ORDER BY RCPTLNNM", c)
                cmd.Parameters.AddWithValue("@Receipt", "RCT1001")
                Assert.Equal({"100XLG/12.5", "128 SDRAM/40"}, Rows(cmd))
            End Using
        Finally
            RemoveHandler window.SaveButton.ClickAfterOriginal, save
            window.PopType.Clear()
            window.PopReceiptNumber.Clear()
            window.VendorId.Clear()
        End Try
    End Sub

    ''' <summary>A paste without the item class ID column is refused before any class is written.</summary>
    <Fact>
    Public Sub ItemClassPasteWithoutTheClassIdColumnIsRefusedAndWritesNothing()
        AFormsTests.OnWindowThread(Sub() Clipboard.SetText("DESCRIPTN" & vbTab & "U of M" & vbCrLf & "Metals" & vbTab & "Each" & vbCrLf & "Boxes" & vbTab & "Box" & vbCrLf))

        Dim messages = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmItemClass, "Paste")

        Assert.Equal({"Required Columns | Required Columns"}, messages)
        Using c = AMenuItems.Open(), cmd As New SqlCommand("SELECT COUNT(*) FROM tglItemClass", c)
            Assert.Equal(0, CInt(cmd.ExecuteScalar()))
        End Using
    End Sub

    <Fact>
    Public Sub SalespersonPasteWritesASalespersonForEachCopiedRow()
        AFormsTests.OnWindowThread(Sub() Clipboard.SetText("SlspersnID" & vbTab & "SprCompany" & vbTab & "SlsPrson" & vbCrLf &
                                                           "SP01" & vbTab & "North Co" & vbTab & "Ann" & vbCrLf &
                                                           "SP02" & vbTab & "South Co" & vbTab & "Bob" & vbCrLf))

        Dim messages = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmSalesPerson, "Paste")

        Assert.Equal(1, messages.Count)
        Assert.StartsWith("Saved Successful | ", messages(0))
        Using c = AMenuItems.Open(), cmd As New SqlCommand("SELECT SLPRSNID, SPRCOMPANY FROM RM00301 ORDER BY SLPRSNID", c)
            Assert.Equal({"SP01/North Co", "SP02/South Co"}, Rows(cmd))
        End Using
    End Sub

    ''' <summary>
    ''' The customer address paste refuses where copy and paste is not licensed and enabled, and only there. (Past the
    ''' check its statements are hidden strings, which the server can't run here.)
    ''' </summary>
    <Fact>
    Public Sub CustomerAddressPasteIsRefusedOnlyWithoutTheCopyAndPasteLicence()
        AFormsTests.OnWindowThread(Sub() Clipboard.SetText("ADRSCODE" & vbTab & "CUSTNMBR" & vbCrLf & "PRIMARY" & vbTab & "AARONFIT0001" & vbCrLf))

        Dim licensed = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmCustAddr, "Paste")
        Dim unlicensed = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmCustAddr, "Paste", copyPasteLicensed:=False)

        Assert.DoesNotContain(licensed, Function(m) m.EndsWith("| Copy and Paste License"))
        Assert.Contains(unlicensed, Function(m) m.EndsWith("| Copy and Paste License"))
    End Sub

    ''' <summary>The vendor address paste names the address code, address, city and zip columns each by its own header.</summary>
    <Fact>
    Public Sub VendorAddressPasteMapsEachAddressHeaderToItsOwnColumn()
        AFormsTests.OnWindowThread(Sub() Clipboard.SetText("ADRSCODE" & vbTab & "ADDRESS1" & vbTab & "CITY" & vbTab & "ZIP" & vbCrLf &
                                                           "PRIMARY" & vbTab & "1 Main St" & vbTab & "Fargo" & vbTab & "58102" & vbCrLf))

        Dim messages = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmVendAddr, "Paste")

        Assert.DoesNotContain(messages, Function(m) m.Contains("already belongs to this DataTable"))
    End Sub

    ''' <summary>
    ''' The Receivables paste on Sales Transaction Entry refuses where copy and paste is not licensed and enabled, and
    ''' only there. (Past the check its header names and statements are text the first commit left empty.)
    ''' </summary>
    <Fact>
    Public Sub ReceivablesPasteIsRefusedOnlyWithoutTheCopyAndPasteLicence()
        AFormsTests.OnWindowThread(Sub() Clipboard.SetText("Document Number" & vbTab & "Number of Invoices" & vbCrLf & "INV0001" & vbTab & "1" & vbCrLf & "INV0002" & vbTab & "1" & vbCrLf))

        Dim licensed = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmReceivables, "Paste")
        Dim unlicensed = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmReceivables, "Paste", copyPasteLicensed:=False)

        Assert.DoesNotContain(licensed, Function(m) m.StartsWith("Notice | Sorry, Copy & Paste"))
        Assert.Contains(unlicensed, Function(m) m.StartsWith("Notice | Sorry, Copy & Paste"))
    End Sub

    ''' <summary>Two copied lines become lines of the journal entry open in the window.</summary>
    <Fact>
    Public Sub JournalEntryPasteWritesTheCopiedLinesToTheWindowsEntry()
        Dim window = A.CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow
        Try
            window.Reference.Value = "Rent"
            window.SourceDocument.Value = "GJ"
            window.JournalEntry.Value = 5
            ' the company's account format, as the host holds it
            If Microsoft.Dexterity.Applications.Dynamics.Globals.AccountSegmentSeperator.Value = "" Then Microsoft.Dexterity.Applications.Dynamics.Globals.AccountSegmentSeperator.Value = "-"
            AFormsTests.OnWindowThread(Sub() Clipboard.SetText("Account Number" & vbTab & "Debit" & vbTab & "Credit" & vbTab & "Description" & vbCrLf &
                                                               "000-1100-00" & vbTab & "100" & vbTab & "0" & vbTab & "Rent" & vbCrLf &
                                                               "000-1100-00" & vbTab & "0" & vbTab & "100" & vbTab & "Cash" & vbCrLf))
            Dim messages = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmJE, "Paste")

            ' the result of the import, handed back in the procedure's output parameter, is shown
            Assert.NotEmpty(messages)
            Assert.True(messages.All(Function(m) m.StartsWith("Copy and Paste Tool - Journal Entry | 2 journal entry line(s) pasted")), String.Join(" ~ ", messages))
            Assert.Equal(5, window.JournalEntry.Value)
            Using c = AMenuItems.Open(), cmd As New SqlCommand("SELECT DSCRIPTN, DEBITAMT FROM GL10001 WHERE JRNENTRY = 5 ORDER BY SQNCLINE", c)
                Assert.Equal({"Rent/100", "Cash/0"}, Rows(cmd))
            End Using
        Finally
            window.Reference.Clear()
            window.SourceDocument.Clear()
            window.JournalEntry.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' A zero amount copied from a spreadsheet's comma style shows as a dash; the lines are written with it as zero.
    ''' </summary>
    <Fact>
    Public Sub JournalEntryPasteTakesTheDashOfAZeroAmountAsZero()
        Dim window = A.CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow
        Try
            window.Reference.Value = "Rent"
            window.SourceDocument.Value = "GJ"
            window.JournalEntry.Value = 6
            If Microsoft.Dexterity.Applications.Dynamics.Globals.AccountSegmentSeperator.Value = "" Then Microsoft.Dexterity.Applications.Dynamics.Globals.AccountSegmentSeperator.Value = "-"
            AFormsTests.OnWindowThread(Sub() Clipboard.SetText("Account Number" & vbTab & "Debit" & vbTab & "Credit" & vbTab & "Description" & vbCrLf &
                                                               "000-1100-00" & vbTab & " 100.00 " & vbTab & " -   " & vbTab & "Rent" & vbCrLf &
                                                               "000-1100-00" & vbTab & " -   " & vbTab & " 100.00 " & vbTab & "Cash" & vbCrLf))
            Dim messages = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmJE, "Paste")

            Assert.True(messages.All(Function(m) m.StartsWith("Copy and Paste Tool - Journal Entry | 2 journal entry line(s) pasted")), String.Join(" ~ ", messages))
            Using c = AMenuItems.Open(), cmd As New SqlCommand("SELECT DSCRIPTN, DEBITAMT, CRDTAMNT FROM GL10001 WHERE JRNENTRY = 6 ORDER BY SQNCLINE", c)
                Assert.Equal({"Rent/100/0", "Cash/0/100"}, Rows(cmd))
            End Using
        Finally
            window.Reference.Clear()
            window.SourceDocument.Clear()
            window.JournalEntry.Clear()
        End Try
    End Sub

    ''' <summary>Answered NO at the zero amount prompt, the paste skips the zero line and a row without an account.</summary>
    <Fact>
    Public Sub JournalEntryPasteSkippingZeroLinesWritesOnlyLinesWithAnAccount()
        Dim window = A.CO_advTitaniumGP_TitaniumGP.CO_tnJEWindow
        Try
            window.Reference.Value = "Rent"
            window.SourceDocument.Value = "GJ"
            window.JournalEntry.Value = 7
            If Microsoft.Dexterity.Applications.Dynamics.Globals.AccountSegmentSeperator.Value = "" Then Microsoft.Dexterity.Applications.Dynamics.Globals.AccountSegmentSeperator.Value = "-"
            AFormsTests.OnWindowThread(Sub() Clipboard.SetText("Account Number" & vbTab & "Debit" & vbTab & "Credit" & vbTab & "Description" & vbCrLf &
                                                               "000-1100-00" & vbTab & "100" & vbTab & "0" & vbTab & "Rent" & vbCrLf &
                                                               "000-1100-00" & vbTab & "0" & vbTab & "0" & vbTab & "Zero" & vbCrLf &
                                                               "" & vbTab & "" & vbTab & "" & vbTab & "Checked" & vbCrLf &
                                                               "000-1100-00" & vbTab & "0" & vbTab & "100" & vbTab & "Cash" & vbCrLf))
            Dim messages = AMenuItems.Run(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmJE, "Paste", boxAnswer:="No")

            Assert.Contains(messages, Function(m) m.StartsWith("Zero amount lines"))
            Using c = AMenuItems.Open(), cmd As New SqlCommand("SELECT DSCRIPTN FROM GL10001 WHERE JRNENTRY = 7 ORDER BY SQNCLINE", c)
                Assert.Equal({"Rent", "Cash"}, Rows(cmd))
            End Using
        Finally
            window.Reference.Clear()
            window.SourceDocument.Clear()
            window.JournalEntry.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' On a blank expense window (no type, number, date or employee) the copied lines go to the expense work table and
    ''' the batch number is shown.
    ''' </summary>
    <Fact>
    Public Sub ExpensePasteOnABlankWindowWritesTheCopiedLines()
        ' the expense form as the project accounting turn-on binds it, with the paste item it gives the form
        Dim form = Microsoft.Dexterity.Applications.ProjectAccounting.Forms.PaEmployeeExpenseEntry
        A.CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow = form.PaEmployeeExpenseEntry
        form.AddMenuHandler(New EventHandler(AddressOf A.CO_advTitaniumGP_tgpPaste.CO_PAExpensePaste), "Paste", "Edit")
        Dim columns = "ExpenseType,DocumentNo,EmployeeId,ActDate,PayID,PayCodeID,CurrencyId,LineNumber,CostCategoryId,ReferenceDocumentNo,Quantity,UnitOfMeasure,BatchId,UnitCost,TaxOption,Comment,ExtendedCost,TaxAmount,BillingStatus,Reimbursable,Markup,LineType,AccruedRevenue,Description,VendorId,ProjectNumber,ContractNumber,CustomerNumber,TaxScheduleId,TotalCost,BilledQuantity,ItemNumber,ProfitAmount,ExchangeRate,DiscountAmount,TaxDetailId,BaseUnitCost,OrigUnitCost,OrigExtendedCost,OrigTaxAmount,OrigTotalCost,OrigAccruedRevenue,AccountNumber,OverheadAccount,PostingDate,Location,BillingRate,OverheadAmount,ShipToAddress,ReceiptDate,ReceiptNumber,RateTableId,PayrollCode,Mileage,TripDate,TripFrom,TripTo,Notes"
        Using c = AMenuItems.Open(), cmd As New SqlCommand("CREATE TABLE TGP_PAExpenseUI (LineSequence int, " & columns.Replace(",", " varchar(60), ") & " varchar(60))", c)
            cmd.ExecuteNonQuery()
        End Using
        Try
            AFormsTests.OnWindowThread(Sub() Clipboard.SetText("PayID" & vbTab & "Description" & vbTab & "Quantity" & vbTab & "BatchId" & vbCrLf &
                                                               "MEALS" & vbTab & "Lunch" & vbTab & "2" & vbTab & "B01" & vbCrLf))

            Dim messages = AMenuItems.Run(form, "Paste")

            Assert.Equal({"Copy and Paste UI | Batch Number B01"}, messages)
            Using c = AMenuItems.Open(), cmd As New SqlCommand("SELECT PayID, Description FROM TGP_PAExpenseUI", c)
                Assert.Equal({"MEALS/Lunch"}, Rows(cmd))
            End Using
        Finally
            A.CO_advTitaniumGP_TitaniumGP.CO_tnPAExpenseWindow = Nothing
            Using c = AMenuItems.Open(), cmd As New SqlCommand("DROP TABLE TGP_PAExpenseUI", c)
                cmd.ExecuteNonQuery()
            End Using
        End Try
    End Sub

    ''' <summary>The rows a query gives, each as its values joined with "/" (numbers without trailing zeros).</summary>
    Private Shared Function Rows(ByVal cmd As SqlCommand) As List(Of String)
        Dim list As New List(Of String)
        Using r = cmd.ExecuteReader()
            While r.Read()
                Dim values As New List(Of String)
                For i As Integer = 0 To r.FieldCount - 1
                    values.Add(If(TypeOf r(i) Is Decimal, CDec(r(i)).ToString("0.##", Globalization.CultureInfo.InvariantCulture), r(i).ToString()))
                Next
                list.Add(String.Join("/", values))
            End While
        End Using
        Return list
    End Function

    <Fact>
    Public Sub JournalEntryPasteWithAnEmptyClipboardOffersTheTemplateAndPutsItOnTheClipboard()
        AFormsTests.OnWindowThread(Sub()
                           A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                           A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                           Clipboard.Clear()
                           Dim offered As Boolean = False
                           Dim answer As New Timer With {.Interval = 100}
                           AddHandler answer.Tick, Sub()
                                                       Dim dialog = A.CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm
                                                       If dialog IsNot Nothing AndAlso dialog.Visible Then
                                                           answer.Stop()
                                                           offered = True
                                                           dialog.CO_btnYes.PerformClick()
                                                       End If
                                                   End Sub
                           answer.Start()

                           A.CO_advTitaniumGP_tgpPaste.CO_JEntryPaste(Nothing, EventArgs.Empty)
                           answer.Stop()

                           Assert.True(offered)
                           Assert.Contains("GL Journal Entry", Clipboard.GetText())
                       End Sub)
    End Sub

    ''' <summary>The Item Vendor template ends its heading row and each sample row, so each sits on a row of its own.</summary>
    <Fact>
    Public Sub ItemVendorTemplatePutsTheHeadingAndEachSampleOnItsOwnRow()
        AFormsTests.OnWindowThread(Sub()
                                       A.CO_advTitaniumGP_tgpPasteTemplates.CO_GetItemVendorsTemplate()
                                       Dim text = Clipboard.GetText()
                                       Assert.Contains("Link Availability at Vendor" & vbCrLf & "P" & vbTab & "00000" & vbTab, text)
                                       Assert.Contains("BOX 2" & vbCrLf & "P" & vbTab & "00000" & vbTab, text)
                                   End Sub)
    End Sub

    ''' <summary>The price sheet, purchasing invoice and stock count templates end each sample row with a row break too.</summary>
    <Fact>
    Public Sub PriceSheetInvoiceAndStockCountTemplatesPutEachSampleOnItsOwnRow()
        AFormsTests.OnWindowThread(Sub()
                                       A.CO_advTitaniumGP_tgpPasteTemplates.CO_GetPriceSheetTemplate()
                                       Assert.Contains("0" & vbCrLf & "S" & vbTab & "CT01001", Clipboard.GetText())
                                       A.CO_advTitaniumGP_tgpPasteTemplates.CO_GetPurchasingInvoicesTemplate()
                                       Assert.Contains("D" & vbTab & vbCrLf & "S" & vbTab & "00004", Clipboard.GetText())
                                       A.CO_advTitaniumGP_tgpPasteTemplates.CO_GetStockCountEntryTemplate()
                                       Assert.Contains("PCE" & vbCrLf & "T" & vbTab & "CP-00000110", Clipboard.GetText())
                                   End Sub)
    End Sub

    <Fact>
    Public Sub UnmatchedColumnsNamesEachPastedHeaderThatMapsToNoKnownColumn()
        ' The handlers rename the columns they recognise; the others keep their default names.
        Dim pasted As New Data.DataTable
        For Each name As String In {"ITEMNMBR", "Column2", "QUANTITY", "Column4", "Column5", "Column6", "Column7"}
            pasted.Columns.Add(name)
        Next
        pasted.Rows.Add("Item Number", "Colour", "Qty", "", "", "", "Size")

        Dim report As String = A.CO_advTitaniumGP_tgpPaste.CO_UnmatchedColumns(pasted, {"ITEMNMBR", "QUANTITY"})

        Assert.Equal("Columns Column 2 COLOUR, Column 7 SIZE,  not imported", report)
        Assert.Equal("", A.CO_advTitaniumGP_tgpPaste.CO_UnmatchedColumns(pasted, {"ITEMNMBR", "Column2", "QUANTITY", "Column7"}))
    End Sub

    <Fact>
    Public Sub ClipboardRowsBecomeATableWithTheHeaderAsItsFirstRow()
        AFormsTests.OnWindowThread(Sub()
                           A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                           A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                           Clipboard.SetText("CLASSID" & vbTab & "DESCRIPTN" & vbCrLf & "FINISHED" & vbTab & "Finished goods" & vbCrLf & vbTab)
                           Dim table As New Data.DataTable

                           Assert.True(A.CO_advTitaniumGP_tgpFunctions.CO_Clipboard2DataTable(table))

                           ' the row of empty cells is dropped, and the LF of each CRLF leaves the cells
                           Assert.Equal(2, table.Columns.Count)
                           Assert.Equal(2, table.Rows.Count)
                           Assert.Equal("CLASSID", table.Rows(0)(0))
                           Assert.Equal("FINISHED", table.Rows(1)(0))
                           Assert.Equal("Finished goods", table.Rows(1)(1))
                       End Sub)
    End Sub

    <Fact>
    Public Sub ItemClassPasteReadsTheRowsAndRefusesWhileTheHostWindowHasUnsavedChanges()
        ' Run as the host runs the menu item, with its form as sender. The insert itself goes to the
        ' database; the part of the path before it runs here: the rows are read from the clipboard
        ' (no template offer) and the host window is consulted.
        AFormsTests.OnWindowThread(Sub()
                           A.CO_advTitaniumGP_TitaniumGP.CO_InWebClient = False
                           A.CO_advTitaniumGP_TitaniumGP.CO_tgpPasteBuffer = ""
                           A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = True
                           A.CO_advTitaniumGP_TitaniumGP.CO_tnItemClassWindow.IsChanged = True
                           Clipboard.SetText("CLASSID" & vbTab & "DESCRIPTN" & vbCrLf & "FINISHED" & vbTab & "Finished goods" & vbCrLf & "RAW" & vbTab & "Raw material")
                           Dim header As String = Nothing
                           Dim answer As New Timer With {.Interval = 100}
                           AddHandler answer.Tick, Sub()
                                                       Dim template = A.CO_advTitaniumGP_TitaniumGP.CO_advTemplateFrm
                                                       If template IsNot Nothing AndAlso template.Visible Then
                                                           answer.Stop()
                                                           header = "template offered"
                                                           template.Close()
                                                       End If
                                                       Dim message = A.CO_advTitaniumGP_TitaniumGP.CO_advMessageFrm
                                                       If message IsNot Nothing AndAlso message.Visible Then
                                                           answer.Stop()
                                                           header = message.CO_Header
                                                           message.Close()
                                                       End If
                                                   End Sub
                           answer.Start()
                           Try
                               A.CO_advTitaniumGP_tgpPaste.CO_ItemClassPaste(A.CO_advTitaniumGP_TitaniumGP.CO_tn_frmItemClass, EventArgs.Empty)
                           Finally
                               answer.Stop()
                               A.CO_advTitaniumGP_TitaniumGP.CO_tnItemClassWindow.IsChanged = False
                               A.CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste = False
                           End Try

                           Assert.Equal("Save / Discard", header)
                           Assert.Contains("FINISHED", Clipboard.GetText())
                       End Sub)
    End Sub

End Class
