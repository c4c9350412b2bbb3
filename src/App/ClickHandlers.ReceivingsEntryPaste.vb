' Pastes a table from the clipboard, treats its first row as headers, renames the recognised
' columns to the names in columnNames and sends every later row to the database as one SQL script
' built from string-table fragments. A scan of the headers sets packageid. When no package header
' is found, the entry window must hold a batch and a receipt number for which a lookup query
' returns rows, and for some receipt types a vendor. On that path three columns of each row also
' come from the window instead of the paste. Header names stored in a settings row widen the
' rename matching. The first Try block only reads and validates; the second changes the window
' through SaveButton.RunValidate, runs the script with an output message parameter and then writes
' the captured receipt values back to the window.
Imports System.Data.SqlClient

Namespace App
    Partial Friend Class ClickHandlers

#Region "Imports Copied Collection"
#Region "Click ******btnLoadData Button"
        ''' <summary>
        ''' Handles one paste-import request from start to finish and returns nothing; every
        ''' outcome, success or failure, reaches the user through DictionaryAddIn.ShowMessage. The
        ''' checks run in a fixed order and each failed one exits at once, so later checks, queries
        ''' and window changes never run for a rejected paste. Everything shared between the two Try
        ''' blocks lives in locals: the pasted table dt, packageid, the captured window values and
        ''' the configured header strings.
        ''' </summary>
        Public Shared Sub ImportClick(ByVal sender As Object, ByVal e As System.EventArgs)
            Dim cmd As New SqlCommand
            Dim reader As SqlDataReader
            Dim sql As String
            Dim dt As New DataTable
            Dim resultMessage As String
            Dim CustReceiptNo As String
            Dim receiptType As Integer
            Dim CustVendorID As String
            Dim iUpdateCount As Integer
            Dim shipDocOffset As Integer = 0
            Dim packageid As Integer = 0
            Dim columnIndex As Integer = 0
            ' Guards only the one-character form of the line-number header in the rename chain.
            ' Any match of that branch, in either form, sets it. After that, a later column whose
            ' one-character header has the same value keeps its pasted name, while the longer form
            ' of the same branch ignores the flag.
            Dim lineNumberMapped As Boolean = False
            Dim headerText As String
            Dim iColumnCnt As Integer = 0
            ' One string per configurable header. Each is cleared before the settings query is
            ' read. When a settings row exists, each becomes the stored name reduced by
            ' ExtractAlphanumericToken and wrapped on both sides in the table string 108849. The
            ' rename chain removes every occurrence of that wrapper again before matching.
            Dim strMiscChrgApp, strFreightApp, strTaxApp, strTaxAmountApp, strUnitCostApp, strUnitListCostApp, strExtCostApp, strExtendedCostApp As String
            Dim strQtyOrderedApp, strUofmApp, strItemNumberApp, strVendorItemNumberApp, strDescriptionApp, strAltItemNumberApp, strExtraField1App As String
            Dim strAccountApp, strClassApp, strDeptApp, strStrategicApp, strFundingApp, strLocationApp, strProductApp, strProjectNumberApp, strExtraField2App As String
            Dim strOrigPriceApp, strOrigDiscAmtApp, strOrigExtPriceApp, strOrigTotalAmtApp, strOrigUnitCostApp, strOrigMiscChrgAmtApp, strOrigFreightAmtApp, strOrigTaxAmtApp As String
            Dim strExtPriceApp, strDiscAmtApp, strLineUnitCostApp As String
            Try
                ' The import goes ahead when either flag is set. Only when both are False does the
                ' red message appear, and the handler stops before the clipboard is touched.
                If Not DictionaryAddIn.DeferredFlag And Not DictionaryAddIn.FlagBit1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(912790), StringTable.ReadString(782930), 0, 0, CStr(0), Color.Red, StringTable.ReadString(12546))
                    Exit Sub
                End If
                '
                If Not LookupHandlers.PasteClipboardIntoTable(dt) Then
                    ' No columns defined, so we need to set them up first.
                    If LookupHandlers.ShowOptionsDialog(StringTable.ReadString(912974), StringTable.ReadString(913210), 0, 4, 16) = 6 Then
                        ' The clipboard could not be loaded into dt. The report is submitted only
                        ' when the options dialog returns 6, and whatever the answer, the import
                        ' stops at the next line.
                        ClipboardReporter.SubmitErrorReport()
                    End If
                    Exit Sub
                End If
                ' HasErrors is tested before IsProcessing, so when both hold only the first
                ' message is shown. Either one stops the import before any window value is read or
                ' any query runs.
                If DictionaryAddIn.HasErrors Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                ElseIf DictionaryAddIn.IsProcessing Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                ' 0 selects the window-driven path: field validation, the receipt lookup, the
                ' three per-row overrides, SaveButton.RunValidate and the restore after the
                ' script. The header scan below can set it to 1, which skips all of these; only
                ' the restore in the final Catch runs for both values.
                packageid = 0
                ' The window values are captured once, here. receiptType feeds the vendor check
                ' and the first overridden column, CustReceiptNo feeds the lookup and the second,
                ' and CustVendorID the third. Type and number are written back to the window after
                ' the script or in the final Catch. Receipt number and vendor ID are trimmed here,
                ' so the restored receipt number has no leading or trailing spaces.
                receiptType = DictionaryAddIn.ReceivingsEntryWindow.PopType.Value
                CustReceiptNo = DictionaryAddIn.ReceivingsEntryWindow.PopReceiptNumber.Value.Trim
                CustVendorID = DictionaryAddIn.ReceivingsEntryWindow.VendorId.Value.Trim
                For columnIndex = 0 To dt.Columns.Count - 1
                    ' Row 0 is read as the header row. A column counts as a package header when
                    ' its token occurs anywhere inside the table string 913249, which is a
                    ' substring test rather than a list lookup. Its raw trimmed header text must
                    ' also be longer than two characters. One match sets packageid to 1 and no
                    ' later column can reset it. If dt has columns but no rows, Rows(0) throws and
                    ' this block's Catch reports it.
                    If StringTable.ReadString(913249).Contains(CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(columnIndex).ToString))) And dt.Rows(0)(columnIndex).ToString.Trim.Length > 2 Then
                        packageid = 1
                    End If
                Next columnIndex
                ' Every query in this handler goes through the single cmd object on
                ' DictionaryAddIn.Connection, so the connection is made sure of before the first
                ' one. cmd is reconfigured before each later use.
                DictionaryAddIn.EnsureConnected(False)
                '
                If packageid = 0 Then
                    ' VB's And binds tighter than Or. So batch and receipt number are always
                    ' required, but a blank vendor ID or vendor name stops the import only when
                    ' IIf(receiptType = 2, 3, receiptType) is not 3. Worked: receiptType 2 or 3 gives 3 and skips the
                    ' vendor check; receiptType 1 gives 1 and enforces it.
                    If DictionaryAddIn.ReceivingsEntryWindow.BatchNumber.Value.Trim = "" Or DictionaryAddIn.ReceivingsEntryWindow.PopReceiptNumber.Value.ToString.Trim = "" Or (DictionaryAddIn.ReceivingsEntryWindow.VendorId.Value.ToString.Trim = "" Or DictionaryAddIn.ReceivingsEntryWindow.VendorName.Value.ToString.Trim = "") And IIf(receiptType = 2, 3, receiptType) <> 3 Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(913338), StringTable.ReadString(913704), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    End If

                    ' The receipt number is placed directly into the query text between two table
                    ' strings, with each single quote doubled, which is the SQL form of a quote
                    ' inside a string literal. Worked: a receipt number AB'12 appears as AB''12.
                    sql = StringTable.ReadString(913773) & CustReceiptNo.ToString.Trim.Replace("'", "''") & StringTable.ReadString(18808)
                    cmd.Connection = DictionaryAddIn.Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandTimeout = 160
                    cmd.CommandText = sql
                    reader = cmd.ExecuteReader
                    reader.Read()
                    ' HasRows reports whether the result has any row, whatever the earlier Read
                    ' returned. No row stops the import. The reader is closed on both paths
                    ' because the same connection runs the next query, and SqlClient allows one
                    ' open reader per connection unless multiple active result sets are enabled.
                    If reader.HasRows = False Then
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(913858), StringTable.ReadString(914022), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        reader.Close()
                        Exit Sub
                    End If
                    reader.Close()
                End If
                ' Runs for both values of packageid. When packageid is 1 the timeout set above was
                ' skipped, so it is set here as well.
                sql = StringTable.ReadString(914097)
                cmd.Connection = DictionaryAddIn.Connection
                ' The settings query below sets no timeout of its own and so also runs under these
                ' 160 seconds. The script in the second block switches to
                ' DictionaryAddIn.CommandTimeoutSeconds.
                cmd.CommandTimeout = 160
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                reader = cmd.ExecuteReader
                reader.Read()
                If reader.HasRows Then
                    ' Only the first row is read. A database null in either column makes CInt
                    ' throw, and the Catch of this block then ends the import before the settings
                    ' are read.
                    Dim lineNumberSeed As Integer = CInt(reader.Item(StringTable.ReadString(914231)))
                    Dim docNumberSeed As Integer = CInt(reader.Item(StringTable.ReadString(914244)))
                End If
                reader.Close()
                sql = StringTable.ReadString(374396)
                ' Reconnects if needed before the settings query, which still runs under the
                ' timeout left from the previous query.
                DictionaryAddIn.EnsureConnected(False)
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                reader = cmd.ExecuteReader
                ' All 35 settings are cleared first, so an empty settings result leaves each one
                ' as an empty string rather than Nothing. The rename chain calls Replace and
                ' ToUpper on every one of them, and both would throw on Nothing.
                strMiscChrgApp = ""
                strFreightApp = ""
                strTaxApp = ""
                strTaxAmountApp = ""
                strUnitCostApp = ""
                strUnitListCostApp = ""
                strExtCostApp = ""
                strExtendedCostApp = ""
                strQtyOrderedApp = ""
                strUofmApp = ""
                strItemNumberApp = ""
                strVendorItemNumberApp = ""
                strDescriptionApp = ""
                strAltItemNumberApp = ""
                strExtraField1App = ""
                strAccountApp = ""
                strClassApp = ""
                strDeptApp = ""
                strStrategicApp = ""
                strFundingApp = ""
                strLocationApp = ""
                strProductApp = ""
                strProjectNumberApp = ""
                strExtraField2App = ""
                strOrigPriceApp = ""
                strOrigDiscAmtApp = ""
                strOrigExtPriceApp = ""
                strOrigTotalAmtApp = ""
                strOrigUnitCostApp = ""
                strOrigMiscChrgAmtApp = ""
                strOrigFreightAmtApp = ""
                strOrigTaxAmtApp = ""
                strExtPriceApp = ""
                strDiscAmtApp = ""
                strLineUnitCostApp = ""
                ' Only the first settings row is used. Each value is read by column name, trimmed,
                ' reduced by ExtractAlphanumericToken and wrapped in the table string 108849. A
                ' column name missing from the result makes the reader indexer throw, which ends
                ' the import through this block's Catch.
                If reader.Read() Then
                    '000000_Misc_Charge_App
                    strMiscChrgApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914261)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_Freight_App
                    strFreightApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914304)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_Tax_App
                    strTaxApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914347)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_TaxAmountApp
                    strTaxAmountApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914390)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_UnitCostApp
                    strUnitCostApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914433)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_UnitListCostApp
                    strUnitListCostApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914476)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_ExtCostApp
                    strExtCostApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914519)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_ExtendedCostApp
                    strExtendedCostApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914562)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_QuantityOrdered_App
                    strQtyOrderedApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914605)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_UnitOfMeasureApp
                    strUofmApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914648)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_ItemNumberApp
                    strItemNumberApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914691)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_VendorItemNumberApp
                    strVendorItemNumberApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914734)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_DescriptionApp
                    strDescriptionApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914777)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_AltItemNumberApp
                    strAltItemNumberApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914820)).ToString.Trim) + StringTable.ReadString(108849))
                    ' Built like its neighbours; it feeds the rename branch whose target name is
                    ' the table string 916993.
                    strExtraField1App = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914863)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_AccountApp
                    strAccountApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914906)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_U_Class_App
                    strClassApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914949)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_U_Dept_App
                    strDeptApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(914992)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_U_Strategic_App
                    strStrategicApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915035)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_U_Funding_App
                    strFundingApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915078)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_U_Location_App
                    strLocationApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915121)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_U_Product_App
                    strProductApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915164)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_U_ProjectNumber_App
                    strProjectNumberApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915207)).ToString.Trim) + StringTable.ReadString(108849))

                    ' Built like its neighbours; it feeds the rename branch whose target name is
                    ' the table string 917344.
                    strExtraField2App = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915250)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_OrigPrice_App
                    strOrigPriceApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915293)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_OrigDiscAmt_App
                    strOrigDiscAmtApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915336)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_OrigExtPrice_App
                    strOrigExtPriceApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915379)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_OrigTotalAmt_App
                    strOrigTotalAmtApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915422)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_OrigUnitCost_App
                    strOrigUnitCostApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915465)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_OrigMiscChrgAmt_App
                    strOrigMiscChrgAmtApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915508)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_OrigFreightAmt_App
                    strOrigFreightAmtApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915551)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_OrigTaxAmt_App
                    strOrigTaxAmtApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915594)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_ExtPrice_App
                    strExtPriceApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915637)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_DiscAmt_App
                    strDiscAmtApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915680)).ToString.Trim) + StringTable.ReadString(108849))
                    '000000_UnitCost_App
                    strLineUnitCostApp = CStr(StringTable.ReadString(108849) + LookupHandlers.ExtractAlphanumericToken(reader(StringTable.ReadString(915723)).ToString.Trim) + StringTable.ReadString(108849))
                End If
                ' Closing here frees the connection for the second block before the script is
                ' built.
                reader.Close()
            Catch ex As Exception
                ' Shows the exception text in red and stops. Up to here the handler has only read
                ' the window and run reader queries, so unlike the final Catch this one writes
                ' nothing back to the window.
                DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(914022), 0, 16, "", Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End Try

            ' In the second stage the handler renames the pasted headers, adds the expected
            ' columns the paste lacked, builds the script row by row, runs it and restores the
            ' window. Any exception in this stage lands in the final Catch, which adds columnIndex
            ' to its message as a position hint.
            Try
                ' Expected column names in script order. columnNames, columnWidths and columnTypes
                ' each hold 84 entries and are read by the same index. A column must be added or
                ' moved in all three at the same position; a shorter width or type array throws
                ' while the script is built.
                Dim columnNames() As String = {StringTable.ReadString(915766), StringTable.ReadString(787595), StringTable.ReadString(787578), StringTable.ReadString(787124), StringTable.ReadString(915781),
                    StringTable.ReadString(787192), StringTable.ReadString(787612), StringTable.ReadString(787712), StringTable.ReadString(915798), StringTable.ReadString(915815),
                    StringTable.ReadString(915832), StringTable.ReadString(915847), StringTable.ReadString(915880), StringTable.ReadString(915889), StringTable.ReadString(915906),
                    StringTable.ReadString(915923), StringTable.ReadString(915940), StringTable.ReadString(915957), StringTable.ReadString(915982), StringTable.ReadString(915999),
                    StringTable.ReadString(916016), StringTable.ReadString(916033), StringTable.ReadString(916082), StringTable.ReadString(916131), StringTable.ReadString(916180),
                    StringTable.ReadString(916195), StringTable.ReadString(787141), StringTable.ReadString(916236), StringTable.ReadString(916253), StringTable.ReadString(787761),
                    StringTable.ReadString(916276), StringTable.ReadString(916291), StringTable.ReadString(916310), StringTable.ReadString(916337), StringTable.ReadString(916354),
                    StringTable.ReadString(888720), StringTable.ReadString(888739), StringTable.ReadString(888758), StringTable.ReadString(888777), StringTable.ReadString(888796),
                    StringTable.ReadString(787341), StringTable.ReadString(916379), StringTable.ReadString(916396), StringTable.ReadString(787492), StringTable.ReadString(916413),
                    StringTable.ReadString(916430), StringTable.ReadString(916447), StringTable.ReadString(916486), StringTable.ReadString(916525), StringTable.ReadString(916564),
                    StringTable.ReadString(916603), StringTable.ReadString(916642), StringTable.ReadString(916681), StringTable.ReadString(916720), StringTable.ReadString(916759),
                    StringTable.ReadString(916798), StringTable.ReadString(916837), StringTable.ReadString(916876), StringTable.ReadString(916915), StringTable.ReadString(916954),
                    StringTable.ReadString(916993), StringTable.ReadString(917032), StringTable.ReadString(917071), StringTable.ReadString(917110), StringTable.ReadString(917149),
                    StringTable.ReadString(917188), StringTable.ReadString(917227), StringTable.ReadString(917266), StringTable.ReadString(917305), StringTable.ReadString(917344),
                    StringTable.ReadString(917383), StringTable.ReadString(917422), StringTable.ReadString(917461), StringTable.ReadString(917500), StringTable.ReadString(917539),
                    StringTable.ReadString(917578), StringTable.ReadString(917617), StringTable.ReadString(917656), StringTable.ReadString(917695), StringTable.ReadString(917734),
                    StringTable.ReadString(917773), StringTable.ReadString(917812), StringTable.ReadString(787812), StringTable.ReadString(917835)}
                ' A width is read only for columns with type key 95057, where it goes to
                ' FormatQuotedSegment, and on the Case Else path. For the 107892 and 107705 keys
                ' the width at that index is not read. Worked: index 4 has width 100 and type
                ' 95057, so the value for columnNames(4) is passed to FormatQuotedSegment with
                ' 100.
                Dim columnWidths() As Integer = {2, 17, 17, 30, 100, 15, 4, 30, 100, 16,
                    4, 75, 8, 21, 21, 2, 17, 30, 21, 21,
                    4, 2, 15, 15, 21, 15, 10, 4, 16, 15,
                    15, 15, 2, 500, 2, 50, 50, 50, 8000, 8000,
                    21, 16, 20, 15, 64, 8000, 31, 31, 31, 31,
                    31, 31, 31, 31, 31, 31, 31, 31, 31, 31,
                    31, 8, 8, 8, 8, 8, 8, 8, 8, 8,
                    8, 8, 8, 8, 8, 8, 8, 8, 8, 8,
                    8, 21, 15, 17}
                ' Three distinct keys occur: 107892 sends a value through FormatAmount2, 107705
                ' through FormatDate inside a wrapper, and 95057 through FormatQuotedSegment. The
                ' Select Case below compares against the same ReadString calls. Changing a key
                ' here without changing the matching Case therefore moves the column to Case Else
                ' and to the other append branch.
                Dim columnTypes() As String = {StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                    StringTable.ReadString(95057), StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107705),
                    StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892), StringTable.ReadString(107892),
                    StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892), StringTable.ReadString(107892),
                    StringTable.ReadString(107892), StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892),
                    StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892), StringTable.ReadString(107705), StringTable.ReadString(95057),
                    StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(107892),
                    StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                    StringTable.ReadString(95057), StringTable.ReadString(107705), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                    StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                    StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                    StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057), StringTable.ReadString(95057),
                    StringTable.ReadString(95057), StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705),
                    StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705),
                    StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705),
                    StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705), StringTable.ReadString(107705),
                    StringTable.ReadString(107705), StringTable.ReadString(107892), StringTable.ReadString(95057), StringTable.ReadString(107892)}
                sql = ""

                '------------------------change the datatable header to the GP required names-------------------
                For columnIndex = 0 To dt.Columns.Count - 1
                    ' The header text is reduced by ExtractAlphanumericToken before matching. Row
                    ' 0 only supplies these names; the row loop that builds the script starts at
                    ' index 1, so the header row is never sent as data.
                    headerText = CStr(LookupHandlers.ExtractAlphanumericToken(dt.Rows(0)(columnIndex).ToString))
                    ' Each branch asks whether the token occurs inside a table string, which is a
                    ' substring test, and most also need a token longer than two characters. Here
                    ' that length is taken from the token, whereas the package scan measured the
                    ' raw trimmed header. The first matching branch wins, so a header found in two
                    ' lists takes the earlier branch's name, and one found in none keeps its
                    ' pasted name. Renaming a column to a name another column already has makes
                    ' DataTable throw DuplicateNameException, which the final Catch reports.
                    If StringTable.ReadString(917852).Contains(headerText) And headerText.Length > 2 Then
                        '  ItemID
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915766)
                    ElseIf StringTable.ReadString(917897).Contains(headerText) And headerText.Length > 2 Then
                        '  OrderQty
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916396)
                    ElseIf StringTable.ReadString(918127).Contains(headerText) And headerText.Length > 2 Then
                        '  UnitPrice
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916253)
                    ElseIf StringTable.ReadString(918180).Contains(headerText) And headerText.Length > 2 Then
                        '  Description
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915815)
                    ElseIf StringTable.ReadString(918233).Contains(headerText) And headerText.Length > 2 Then
                        '  QtyShipped
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787492)
                    ElseIf StringTable.ReadString(918280).Contains(headerText) And headerText.Length > 2 Then
                        '  VendorItemNumber
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787192)
                    ElseIf StringTable.ReadString(918321).Contains(headerText) And headerText.Length > 2 Then
                        '  U/M
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916413)
                    ElseIf StringTable.ReadString(918366).Contains(headerText) And headerText.Length > 2 Then
                        '  Vendor Order #
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(918409)
                    ElseIf StringTable.ReadString(918426).Contains(headerText) And headerText.Length > 2 Then
                        '  U_VarianceCode
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917835)
                    ElseIf StringTable.ReadString(918489).Contains(headerText) And headerText.Length > 2 Then
                        '  VendorStatus
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(918538)
                    ElseIf StringTable.ReadString(918553).Contains(headerText) And headerText.Length > 2 Then
                        ' VendorNotes
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787595)
                    ElseIf StringTable.ReadString(918638).Contains(headerText) And headerText.Length > 2 Then
                        ' TaxAmount
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787578)
                    ElseIf StringTable.ReadString(918719).Contains(headerText) And headerText.Length > 2 Then
                        ' TaxCode
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787124)

                    ElseIf StringTable.ReadString(918786).Contains(headerText) And headerText.Length > 2 Then
                        ' PriceUnit
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915781)

                    ElseIf StringTable.ReadString(918280).Contains(headerText) And headerText.Length > 2 Then
                        ' VendorItemNumber
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787192)

                    ElseIf StringTable.ReadString(918903).Contains(headerText) And headerText.Length > 2 Then
                        ' ShippingItemDeliverydate
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787612)

                    ElseIf StringTable.ReadString(918962).Contains(headerText) And headerText.Length > 2 Then
                        ' ShippingItemReferencenr
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787712)
                    ElseIf StringTable.ReadString(919067).Contains(headerText) And headerText.Length > 2 Then
                        ' MiscChrge
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915798)

                    ElseIf StringTable.ReadString(919134).Contains(headerText) And headerText.Length > 1 Or headerText.Length = 1 And headerText = StringTable.ReadString(919316) And Not lineNumberMapped Then
                        ' LineNumber
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787341)
                        ' Because And binds tighter than Or, this branch matches either a token
                        ' longer than one character found in the table string 919134, or a
                        ' one-character token equal to the table string 919316 while
                        ' lineNumberMapped is still False. Worked: with two one-character headers
                        ' both equal to that string, the first is renamed and sets the flag. The
                        ' second fails here and falls through to the branches below.
                        lineNumberMapped = True

                    ElseIf StringTable.ReadString(919323).Contains(headerText) And headerText.Length > 1 Then
                        ' PORlineID
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916379)
                    ElseIf StringTable.ReadString(918180).Contains(headerText) And headerText.Length > 2 Then
                        ' ItemDescription
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915815)

                    ElseIf StringTable.ReadString(919446).Contains(headerText) And headerText.Length > 2 Then
                        ' ExtendedCost
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915832)
                    ElseIf StringTable.ReadString(919497).Contains(headerText) And headerText.Length > 2 Then
                        ' UnitCost
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915847)
                    ElseIf StringTable.ReadString(919570).Contains(headerText) And headerText.Length > 2 Then
                        ' ListPrice
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915880)

                    ElseIf StringTable.ReadString(919623).Contains(headerText) And headerText.Length > 2 Then
                        ' ExtendedPrice
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915889)
                    ElseIf StringTable.ReadString(919664).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgUnitCost
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915906)
                    ElseIf StringTable.ReadString(919713).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgMiscChargAmount
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915923)
                    ElseIf StringTable.ReadString(919774).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgFreightAmount
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915940)
                    ElseIf StringTable.ReadString(919817).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgTaxAmount
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915957)
                    ElseIf StringTable.ReadString(919904).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgExtendedPrice
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915982)
                    ElseIf StringTable.ReadString(919975).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgTotalAmount
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(915999)
                    ElseIf StringTable.ReadString(920050).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgDiscAmount
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916016)
                    ElseIf StringTable.ReadString(920145).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgQtyOrdered
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916033)
                    ElseIf StringTable.ReadString(920303).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgVendors_Item_Number_PO
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916082)
                    ElseIf StringTable.ReadString(920461).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgVendors_Item_Descriptions
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916131)
                    ElseIf StringTable.ReadString(920617).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgVendorS_Unit_Price
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916180)
                    ElseIf StringTable.ReadString(920658).Contains(headerText) And headerText.Length > 2 Then
                        ' VendorexpectedShipdate
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917812)
                    ElseIf StringTable.ReadString(920715).Contains(headerText) And headerText.Length > 2 Then
                        ' OrgVendors_Unit_of_Measure
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916195)
                    ElseIf StringTable.ReadString(920798).Contains(headerText) And headerText.Length > 2 Then
                        ' TestedD
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787141)
                    ElseIf StringTable.ReadString(920954).Contains(headerText) And headerText.Length > 2 Then
                        ' Group_Number_PO
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916236)
                    ElseIf StringTable.ReadString(918127).Contains(headerText) And headerText.Length > 2 Then
                        ' UnitPrice
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916253)

                    ElseIf StringTable.ReadString(921003).Contains(headerText) And headerText.Length > 2 Then
                        ' TaxAmount
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787761)
                    ElseIf StringTable.ReadString(921048).Contains(headerText) And headerText.Length > 2 Then
                        ' VendorCurrID
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916276)
                    ElseIf StringTable.ReadString(921131).Contains(headerText) And headerText.Length > 2 Then
                        ' ReasonCode
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916291)
                    ElseIf StringTable.ReadString(921186).Contains(headerText) And headerText.Length > 2 Then
                        ' ReasonDescrip
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916310)
                    ElseIf StringTable.ReadString(921247).Contains(headerText) And headerText.Length > 2 Then
                        ' ShipToCode
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(787812)
                    ElseIf StringTable.ReadString(921280).Contains(headerText) And headerText.Length > 2 Then
                        ' CreditCode
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916337)
                    ElseIf StringTable.ReadString(921327).Contains(headerText) And headerText.Length > 2 Then
                        ' CreditCodeDescrip
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916354)
                    ElseIf StringTable.ReadString(921400).Contains(headerText) And headerText.Length > 2 Then
                        ' PONumber
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(888720)
                    ElseIf StringTable.ReadString(921493).Contains(headerText) And headerText.Length > 2 Then
                        ' POVendReqNumbe
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(888739)
                    ElseIf StringTable.ReadString(921586).Contains(headerText) And headerText.Length > 2 Then
                        ' POVendPartNumbe
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(888758)
                    ElseIf StringTable.ReadString(921679).Contains(headerText) And headerText.Length > 2 Then
                        ' POVendRequesterLastName
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(888777)
                    ElseIf StringTable.ReadString(921772).Contains(headerText) And headerText.Length > 2 Then
                        ' POVendRequesterFirstName
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(888796)
                    ElseIf StringTable.ReadString(921865).Contains(headerText) And headerText.Length > 2 Then
                        ' Svc_Code
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916430)
                    ElseIf StringTable.ReadString(922003).Contains(headerText) And headerText.Length > 2 Then
                        ' CheckMark
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(922042)
                    ElseIf (StringTable.ReadString(922059) & strMiscChrgApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        ' Each configured-name branch builds its search list from a fixed table
                        ' string, then the setting with every 108849 removed and upper-cased, then
                        ' one trailing 108849. Worked: a stored name Abc, kept as wrapper, Abc,
                        ' wrapper, becomes the fixed string followed by ABC and the wrapper. An
                        ' empty setting leaves only the fixed part, so only its fixed entries can
                        ' match. These branches follow all fixed ones, so a header caught earlier
                        ' never reaches them.
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916447)
                    ElseIf (StringTable.ReadString(922102) & strFreightApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916486)
                    ElseIf (StringTable.ReadString(922145) & strTaxApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916525)
                    ElseIf (StringTable.ReadString(922188) & strTaxAmountApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916564)
                    ElseIf (StringTable.ReadString(922231) & strUnitCostApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916603)
                    ElseIf (StringTable.ReadString(922274) & strUnitListCostApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916642)
                    ElseIf (StringTable.ReadString(922317) & strExtCostApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916681)
                    ElseIf (StringTable.ReadString(922360) & strExtendedCostApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916720)
                    ElseIf (StringTable.ReadString(922403) & strQtyOrderedApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916759)
                    ElseIf (StringTable.ReadString(922446) & strUofmApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916798)
                    ElseIf (StringTable.ReadString(922489) & strItemNumberApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916837)
                    ElseIf (StringTable.ReadString(922532) & strVendorItemNumberApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916876)
                    ElseIf (StringTable.ReadString(922575) & strDescriptionApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916915)
                    ElseIf (StringTable.ReadString(922618) & strAltItemNumberApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916954)
                    ElseIf (StringTable.ReadString(922661) & strExtraField1App.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(916993)
                    ElseIf (StringTable.ReadString(922704) & strAccountApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917032)
                    ElseIf (StringTable.ReadString(922747) & strClassApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917071)
                    ElseIf (StringTable.ReadString(922790) & strDeptApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917110)
                    ElseIf (StringTable.ReadString(922833) & strStrategicApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917149)
                    ElseIf (StringTable.ReadString(922876) & strFundingApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917188)
                    ElseIf (StringTable.ReadString(922919) & strLocationApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917227)
                    ElseIf (StringTable.ReadString(922962) & strProductApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917266)
                    ElseIf (StringTable.ReadString(923005) & strProjectNumberApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917305)
                    ElseIf (StringTable.ReadString(923048) & strExtraField2App.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917344)
                    ElseIf (StringTable.ReadString(923091) & strOrigPriceApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917383)
                    ElseIf (StringTable.ReadString(923134) & strOrigDiscAmtApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917422)
                    ElseIf (StringTable.ReadString(923177) & strOrigExtPriceApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917461)
                    ElseIf (StringTable.ReadString(923220) & strOrigTotalAmtApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917500)
                    ElseIf (StringTable.ReadString(923263) & strOrigUnitCostApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917539)
                    ElseIf (StringTable.ReadString(923306) & strOrigMiscChrgAmtApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917578)
                    ElseIf (StringTable.ReadString(923349) & strOrigFreightAmtApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917617)
                    ElseIf (StringTable.ReadString(923392) & strOrigTaxAmtApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917656)
                    ElseIf (StringTable.ReadString(923435) & strExtPriceApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917695)
                    ElseIf (StringTable.ReadString(923478) & strDiscAmtApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917734)
                    ElseIf (StringTable.ReadString(923519) & strLineUnitCostApp.Replace(StringTable.ReadString(108849), "").ToUpper & StringTable.ReadString(108849)).Contains(headerText) And headerText.Length > 2 Then
                        ' A pasted column whose header matched no branch stays in dt under its own
                        ' name. The script iterates over columnNames only, so that column's values
                        ' are never sent.
                        dt.Columns(columnIndex).ColumnName = StringTable.ReadString(917773)
                    End If
                Next columnIndex

                ' Runs before the missing expected columns are added below, so both of these
                ' columns must come from renamed pasted headers. If either is absent the import
                ' stops with no script run and no window change.
                If dt.Columns.IndexOf(StringTable.ReadString(787124)) = -1 Or dt.Columns.IndexOf(StringTable.ReadString(915982)) = -1 Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(923562), StringTable.ReadString(913210), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                ' Called on the renamed table before the loop below adds the missing expected
                ' columns, so it sees only the columns taken from the clipboard, including any
                ' that kept their pasted names.
                BuildFieldList(dt, columnNames)

                'Add new columns.DataColumn
                For columnIndex = 0 To columnNames.Length - 1
                    ' The double negative reads as IndexOf = -1. Each added column has the String
                    ' type and holds DBNull in every row. DBNull's ToString is an empty string, so
                    ' the formatting below treats a column the paste lacked as blank in every row.
                    If Not dt.Columns.IndexOf(columnNames(columnIndex)) <> -1 Then
                        dt.Columns.Add(columnNames(columnIndex))
                    End If
                Next columnIndex
                'End of change the datatable header to the GP required names
                ' Now we need to build the statement to populate the mapped rows into the sql table
                If iUpdateCount = 0 Then iUpdateCount = 1
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                cmd.CommandType = CommandType.Text
                ' The script opens with three fixed table strings; 923730 appears again in the
                ' trailer after the last row.
                sql = StringTable.ReadString(862344)
                sql = sql & StringTable.ReadString(923730)
                sql = sql & StringTable.ReadString(923886)
                ' Data rows start at index 1. A paste that holds only the header row builds a
                ' script of just preamble and trailer, and that script still runs.
                For rowIndex As Integer = 1 To dt.Rows.Count - 1            ' Loop thru each line
                    iUpdateCount = iUpdateCount + 1
                    ' Grows by 16384 for each data row. Worked: after three rows it holds 49152.
                    shipDocOffset = shipDocOffset + 16384
                    ' Each row's fragment starts with this table string, followed by the full
                    ' column list and then that row's values.
                    sql = sql & StringTable.ReadString(928862)
                    Dim fieldValue As String
                    For columnIndex = 0 To columnNames.Length - 1 ' Loop thru each column that was expected
                        ' The column list repeats for every row in columnNames order, and the
                        ' values below follow the same order.
                        sql = sql & columnNames(columnIndex).ToString.Trim & StringTable.ReadString(798982)
                    Next columnIndex ' Next Column

                    ' Mid keeps all but the last two characters, which drops the separator written
                    ' after the final column name. The table string 928945 then closes the column
                    ' list before the values begin.
                    sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(928945)
                    ' iColumnCnt advances only on rows where either of these two columns is
                    ' non-blank; every other row reuses the last number. Worked: three rows whose
                    ' first column holds 5, blank, 3, with the second column blank throughout, get
                    ' 1, 1, 2, and blank rows before the first filled one get 0. Both names are in
                    ' columnNames, so the columns exist by now even when the paste lacked them.
                    If dt.Rows(rowIndex)(StringTable.ReadString(787492)).ToString.Trim <> "" Or dt.Rows(rowIndex)(StringTable.ReadString(787595)).ToString.Trim <> "" Then
                        iColumnCnt = iColumnCnt + 1
                    End If

                    ' The first value of each row is the counter padded on the left. Str puts a
                    ' leading space before a positive number, which LTrim and RTrim remove, and
                    ' Right keeps the last seven characters of the table string 123825 followed by
                    ' the digits. Worked: iColumnCnt 12 gives Str " 12", trimmed to "12", and the
                    ' last seven characters of padding plus 12. A counter of more than seven
                    ' digits would lose its leading digits.
                    sql = sql & Right(StringTable.ReadString(123825) & LTrim(RTrim(Str(iColumnCnt))), 7) & StringTable.ReadString(928970)
                    For columnIndex = 0 To columnNames.Length - 1 ' Loop thru each column that was expected
                        fieldValue = ""
                        ' The type key is taken at the same index as the column name, so
                        ' columnTypes must stay aligned with columnNames. fieldValue is cleared
                        ' first so that no value from the previous column carries over.
                        Select Case columnTypes(columnIndex)
                            Case StringTable.ReadString(107892)
                                Dim cellText As String = dt.Rows(rowIndex)(columnNames(columnIndex)).ToString.Trim
                                ' The trimmed cell text, blank included, goes to FormatAmount2
                                ' with the table string 841564 and 2. The result is appended as it
                                ' stands.
                                fieldValue = CStr(LookupHandlers.FormatAmount2(cellText, StringTable.ReadString(841564), 2))
                            Case StringTable.ReadString(107705)
                                Dim cellText As String = dt.Rows(rowIndex)(columnNames(columnIndex)).ToString()
                                ' A blank date cell becomes the marker 841564, which the append
                                ' step writes without any wrapper. A filled cell is formatted with
                                ' the pattern from the table string 95327 and placed between
                                ' 928979 and 892273.
                                If cellText.Trim <> "" Then
                                    fieldValue = StringTable.ReadString(928979) & LookupHandlers.FormatDate(dt.Rows(rowIndex)(columnNames(columnIndex)).ToString.Trim, StringTable.ReadString(95327)) & StringTable.ReadString(892273)
                                Else
                                    fieldValue = StringTable.ReadString(841564)
                                End If
                            Case StringTable.ReadString(95057)
                                Dim cellText As String = dt.Rows(rowIndex)(columnNames(columnIndex)).ToString
                                ' The trimmed cell, the width at the same index and 841564 go to
                                ' FormatQuotedSegment, so changing a text column's width means
                                ' changing its entry in columnWidths.
                                fieldValue = LookupHandlers.FormatQuotedSegment(cellText.Trim, columnWidths(columnIndex), StringTable.ReadString(841564))
                            Case Else
                                ' A blank cell becomes the marker. Otherwise ExtractLeadingSegment
                                ' cuts the trimmed text to the column's width, and the append step
                                ' below wraps it, because its type key is not one of the three
                                ' known ones.
                                If dt.Rows(rowIndex)(columnNames(columnIndex)).ToString.Trim = "" Then
                                    fieldValue = StringTable.ReadString(841564)
                                Else
                                    fieldValue = LookupHandlers.ExtractLeadingSegment(dt.Rows(rowIndex)(columnNames(columnIndex)).ToString.Trim, columnWidths(columnIndex), "")
                                End If
                        End Select
                        'added to add the columns for the Package
                        If packageid = 0 Then
                            If columnNames(columnIndex) = StringTable.ReadString(915766) Then
                                ' The window's receipt type replaces the pasted value, with 2 sent
                                ' as 3 as in the vendor check. Worked: receiptType 2 becomes "3"
                                ' and receiptType 1 stays "1". Either string goes to FormatAmount2
                                ' with 13378 and 2, not with the 841564 used for pasted amounts.
                                fieldValue = CStr(LookupHandlers.FormatAmount2(CStr(IIf(receiptType = 2, 3, receiptType)), StringTable.ReadString(13378), 2))
                            End If
                            If columnNames(columnIndex) = StringTable.ReadString(787595) Then
                                ' The receipt number here, and the vendor ID below, are wrapped on
                                ' both sides in the table string 18808 with single quotes doubled,
                                ' the same handling as in the lookup query of the first block.
                                fieldValue = StringTable.ReadString(18808) & CustReceiptNo.ToString.Trim.Replace("'", "''") & StringTable.ReadString(18808)
                            End If
                            If columnNames(columnIndex) = StringTable.ReadString(787192) Then
                                fieldValue = StringTable.ReadString(18808) & CustVendorID.ToString.Trim.Replace("'", "''") & StringTable.ReadString(18808)
                            End If
                        End If
                        ' The marker and all three known type keys append fieldValue unchanged,
                        ' followed by the 798982 separator. Any wrapping for these columns
                        ' therefore comes from fieldValue itself, as with the 18808 wrapper in the
                        ' overrides above.
                        If fieldValue = StringTable.ReadString(841564) Then
                            sql = sql & fieldValue & StringTable.ReadString(798982)
                        ElseIf columnTypes(columnIndex) = StringTable.ReadString(107892) Then
                            sql = sql & fieldValue & StringTable.ReadString(798982)
                        ElseIf columnTypes(columnIndex) = StringTable.ReadString(107705) Then
                            sql = sql & fieldValue & StringTable.ReadString(798982)
                        ElseIf columnTypes(columnIndex) = StringTable.ReadString(95057) Then
                            sql = sql & fieldValue & StringTable.ReadString(798982)
                        Else
                            ' Only a type key outside the three known ones reaches this branch. It
                            ' wraps the value in 18808 and ends it with 827095 instead of the
                            ' usual separator.
                            sql = sql & StringTable.ReadString(18808) & fieldValue & StringTable.ReadString(827095)
                        End If
                    Next columnIndex ' Next Column

                    ' Same two-character cut as for the column list. Every columnTypes entry is one
                    ' of the three known keys, so the last thing appended is always that
                    ' separator.
                    sql = Mid(sql, 1, Len(sql) - 2) & StringTable.ReadString(794957)
                Next rowIndex                 ' Next Row
                ' The trailer puts DictionaryAddIn.ServerName2 wherever the placeholder string
                ' 806818 occurs in 929016, then appends 87886 and 923730. The next line adds
                ' 910160, so the server name ends up as literal text inside the script.
                sql = sql & StringTable.ReadString(929016).Replace(StringTable.ReadString(806818), DictionaryAddIn.ServerName2) & StringTable.ReadString(87886) & StringTable.ReadString(923730)
                sql = sql & StringTable.ReadString(910160)
                '
                If packageid = 0 Then
                    ' Fires the save button's validation before any import statement runs, only on
                    ' the window-driven path. Afterwards the window gets back the receipt values
                    ' captured at the start, not whatever this validation leaves there.
                    DictionaryAddIn.ReceivingsEntryWindow.SaveButton.RunValidate()
                End If
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandTimeout = DictionaryAddIn.CommandTimeoutSeconds
                cmd.CommandType = CommandType.Text
                ' The same statement runs before the script and again after it, also when the
                ' script throws, before control goes to the catch.
                cmd.CommandText = StringTable.ReadString(910211)
                ' Two preparatory statements run on the same command before the script, and their
                ' row counts go into Result and FirstResult. If either throws, the script never
                ' runs and the final Catch restores the window.
                Dim Result As Integer = cmd.ExecuteNonQuery
                cmd.CommandText = StringTable.ReadString(910425)
                Dim FirstResult As Integer = cmd.ExecuteNonQuery
                cmd.CommandText = sql
                ' Declares the script's message output as varchar(4000). After a successful run
                ' its value becomes resultMessage. A script that never sets it leaves DBNull,
                ' whose ToString is empty, so no message is shown and the clipboard keeps its
                ' rows.
                Dim outputParameter As SqlParameter = cmd.Parameters.Add(StringTable.ReadString(912677), SqlDbType.VarChar, 4000)
                cmd.Parameters(StringTable.ReadString(912677)).Direction = ParameterDirection.Output
                ' Set only around the script. The Finally clears it whether or not the script
                ' throws, and the final Catch clears it again, so no exit path after this line
                ' leaves it True.
                DictionaryAddIn.BypassTriggers = True
                Try
                    Result = cmd.ExecuteNonQuery
                    With cmd.Parameters(StringTable.ReadString(912677))
                        resultMessage = .Value.ToString
                    End With
                Finally
                    DictionaryAddIn.BypassTriggers = False
                    cmd.CommandText = StringTable.ReadString(910211)
                    Result = cmd.ExecuteNonQuery()
                End Try
                ' Success is shown only through a non-blank message: it appears in green and the
                ' clipboard is cleared. With a blank message the clipboard keeps the pasted rows.
                If resultMessage.Trim <> "" Then
                    DictionaryAddIn.ShowMessage(resultMessage.Trim, StringTable.ReadString(1020626), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                    Clipboard.Clear()
                End If

                ' restore the values changed by SaveButton.RunValidate()
                If packageid = 0 Then
                    ' Writes back the receipt type exactly as captured, not the value with 2
                    ' mapped to 3, and then the receipt number, validating each in turn. Focus
                    ' then moves to the vendor document number field, and its validation runs
                    ' last.
                    DictionaryAddIn.ReceivingsEntryWindow.PopType.Value = CShort(receiptType)
                    DictionaryAddIn.ReceivingsEntryWindow.PopType.RunValidate()
                    DictionaryAddIn.ReceivingsEntryWindow.PopReceiptNumber.Value = CustReceiptNo.TrimEnd
                    DictionaryAddIn.ReceivingsEntryWindow.PopReceiptNumber.RunValidate()
                    DictionaryAddIn.ReceivingsEntryWindow.VendorDocumentNumber.Focus()
                    DictionaryAddIn.ReceivingsEntryWindow.VendorDocumentNumber.RunValidate()
                End If


            Catch ex As Exception
                ' The message adds columnIndex, the loop variable shared by every loop above, as a
                ' position hint. During the rename loop it is the pasted column's index; during
                ' the value loop it indexes columnNames; once a loop has finished it holds one
                ' past the last index. Worked: a failure while the script runs after the last row
                ' reports 84, the length of columnNames.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(1020697) & ex.Message & StringTable.ReadString(1020754) & columnIndex.ToString, StringTable.ReadString(913210), 0, 16, "", Color.Red, StringTable.ReadString(12546))

                DictionaryAddIn.BypassTriggers = False
                ' restore the receipt values on the window
                DictionaryAddIn.ReceivingsEntryWindow.PopType.Value = CShort(receiptType)
                DictionaryAddIn.ReceivingsEntryWindow.PopType.RunValidate()
                DictionaryAddIn.ReceivingsEntryWindow.PopReceiptNumber.Value = CustReceiptNo.TrimEnd
                DictionaryAddIn.ReceivingsEntryWindow.PopReceiptNumber.RunValidate()
                DictionaryAddIn.ReceivingsEntryWindow.VendorDocumentNumber.Focus()
                DictionaryAddIn.ReceivingsEntryWindow.VendorDocumentNumber.RunValidate()

            End Try
        End Sub
#End Region
#End Region
    End Class
End Namespace
