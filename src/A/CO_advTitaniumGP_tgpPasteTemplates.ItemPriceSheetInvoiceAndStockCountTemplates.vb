' Builds sample import templates as tab-separated text and puts them on the clipboard so they can
' be pasted into a spreadsheet. Each of the five shared subs follows the same sequence. It clears
' the clipboard, then builds one string from a header row (template type and the executing
' assembly's version), a column-heading row and sample data rows, then hands the string to
' CO_HtmlToClipBoard. The item vendor and stock count templates also add blank rows and a
' list-of-values legend. Apart from reading fields of CO_advTitaniumGP_TitaniumGP, the subs share
' no state. On any exception each passes the exception and the text built so far to CO_OnError and
' rethrows.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

#Region "CO_GetItemSiteTemplate"
    ''' <summary>
    ''' Produces the item site template: a header row, a heading row and two sample rows, four rows
    ''' in all. Each row is split into cells by vbTab and ended by vbCrLf.
    ''' </summary>
    Public Shared Sub CO_GetItemSiteTemplate()
        Dim html As String
        Try

            ' Runs before any text is built, so if a later step throws, the earlier clipboard
            ' contents are already gone. The clipboard classes of the .NET UI frameworks require
            ' an STA thread, so this call and the hand-off below depend on the caller's thread.
            Clipboard.Clear()

            ' The version comes from GetExecutingAssembly, the assembly holding this code, not
            ' from the calling program. It is written as the fourth cell of the first row.
            html = "Template Type" & vbTab & "Item Site Maintenance Template" & vbTab & "Version" & vbTab & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & vbCrLf
            ' The first cell names the template and lines up with the row-marker column of the
            ' data rows. The other five cells head the data columns.
            html += "Item Site Maintenance Template" & vbTab & "Item ID" & vbTab & "Default Site" & vbTab & "Quantity Minimum" & vbTab & "Maximum Quantity" & vbTab & "Default Bin" & vbCrLf
            ' Each data row has exactly six cells: the marker "S" plus one value per heading. For
            ' example, "S", "IV-00-501", "MAIN", "0.00000", "0.00000", "BIN01" fills Item ID
            ' through Default Bin with no empty cells.
            html += "S" & vbTab & "IV-00-501" & vbTab & "MAIN" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "BIN01" & vbCrLf
            html += "S" & vbTab & "CO-FUR-050" & vbTab & "MAIN" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "BIN01" & vbCrLf

            ' The text is only complete at this point; nothing reaches the clipboard until every
            ' row has been appended.
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            ' html is declared without a value, so if Clipboard.Clear throws, CO_OnError receives
            ' Nothing. Otherwise it receives whatever rows were appended before the failure.
            CO_OnError(ex, html)
            ' A bare Throw rethrows the same exception with its stack trace, so callers still see
            ' the failure after CO_OnError has run.
            Throw
        End Try
    End Sub
#End Region

#Region "CO_GetItemVendorsTemplate"
    ''' <summary>
    ''' Produces the item vendor template in this layout: header row, one empty row, a heading row,
    ''' eleven sample rows, sixteen empty rows, and a legend block describing accepted values for
    ''' selected columns.
    ''' </summary>
    Public Shared Sub CO_GetItemVendorsTemplate()
        Dim html As String
        Try

            Clipboard.Clear()

            ' The template type text is read from
            ' CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance, not written out here, so
            ' changing that field changes the header. The row ends with a "Current Logged as : "
            ' cell followed by a cell holding a single space.
            html = "Template Type" & vbTab & _
                    CO_advTitaniumGP_TitaniumGP.CO_sWNItemVendorMaintenance & vbTab & _
                    "Version" & vbTab & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & vbTab & "Current Logged as : " & vbTab & _
                    " " & vbCrLf
            ' Appending a bare vbCrLf adds an empty row, so the column headings land on row 3
            ' instead of row 2.
            html += vbCrLf
            ' The heading row has 32 cells: the template name in the marker column followed by 31
            ' column names, from Vendor ID through Link Availability at Vendor.
            html += "Item Vendor Maintenance Template" & vbTab & _
                    "Vendor ID" & vbTab & _
                    "Item ID" & vbTab & _
                    "Vendor Item Number" & vbTab & _
                    "Manufacturer Item Number" & vbTab & _
                    "Minimum Reorder Qty" & vbTab & _
                    "Maximum Order Qty" & vbTab & _
                    "Order Multiple Qty Item" & vbTab & _
                    "Purchase Unit of Measure" & vbTab & _
                    "Conversion (to inventory)" & vbTab & _
                    "Blanket Purchase Order Number" & vbTab & _
                    "Expiration Date" & vbTab & _
                    "Standard Quantity Amount" & vbTab & _
                    "Include Item Extended Description on PO" & vbTab & _
                    "Alternate Item Number" & vbTab & _
                    "Count Lower Level Container" & vbTab & _
                    "Master Pack UofM" & vbTab & _
                    "Length Conversion Factor" & vbTab & _
                    "Width Conversion Factor" & vbTab & _
                    "Height Conversion Factor" & vbTab & _
                    "Cubic Feet Conversion Factor" & vbTab & _
                    "Weight Conversion Factor" & vbTab & _
                    "Master Pack Length" & vbTab & _
                    "Master Pack Width" & vbTab & _
                    "Master Pack Height" & vbTab & _
                    "Master Pack Cubic Feet" & vbTab & _
                    "Master Pack Weight" & vbTab & _
                    "Default Vendor Item" & vbTab & _
                    "Default Landed Cost Profile" & vbTab & _
                    "Vendor Item Unit of Measure" & vbTab & _
                    "Status" & vbTab & _
                    "Link Availability at Vendor" & vbCrLf
            ' Data rows begin with the marker "P". Consecutive vbTab pairs, as in the run after
            ' the conversion value, produce empty cells, so each row keeps its column positions
            ' without a value in every column.
            html += "P" & vbTab & "00000" & vbTab & "IV-00-501" & vbTab & "601-GS-15TN" & vbTab & "1000-RED-GBK" & vbTab & "0.00000" & vbTab & "100000.00000" & vbTab & "1" & vbTab & "BOX" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "2" & vbTab & vbTab & vbTab & "BOX" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0" & vbTab & "00000" & vbTab & "" & vbTab & "1" & vbTab & "BOX 2" & vbCrLf
            html += "P" & vbTab & "00000" & vbTab & "IV-00-501" & vbTab & "V-RHI-10-PINK" & vbTab & "V-RHI-00-PINK" & vbTab & "0.00000" & vbTab & "1000000.00000" & vbTab & "1" & vbTab & "BOX" & vbTab & "0.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BOX" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "00000" & vbTab & "" & vbTab & "1" & vbTab & "SET 1" & vbCrLf
            html += "P" & vbTab & "00001" & vbTab & "IV-00-501" & vbTab & "601-GS-15TN" & vbTab & "1000-rED-GBK" & vbTab & "0.00000" & vbTab & "1000000.00000" & vbTab & "1" & vbTab & "BOX" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "ST" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "0" & vbTab & "00000" & vbTab & "" & vbTab & "1" & vbTab & "SET 2" & vbCrLf
            ' Several rows repeat Item ID IV-00-501 under different Vendor IDs, and vendor 44444
            ' later appears with IV-00-501 twice. The sample therefore includes repeated item and
            ' vendor/item combinations.
            html += "P" & vbTab & "11111" & vbTab & "IV-00-501" & vbTab & "V-RHI-GBP99-BLACK" & vbTab & "V-RHI-GBK" & vbTab & "10.00000" & vbTab & "1000000.00000" & vbTab & "1" & vbTab & "BOX" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BOX" & vbTab & "0.00000" & vbTab & "2.25000" & vbTab & "2.00000" & vbTab & "45.00000" & vbTab & "1.00000" & vbTab & "0.25000" & vbTab & "2.00000" & vbTab & "2.00000" & vbTab & "0.05000" & vbTab & "4.50000" & vbTab & "0" & vbTab & "00000" & vbTab & "1-1110" & vbTab & "1" & vbTab & "SET 3" & vbCrLf
            html += "P" & vbTab & "11111" & vbTab & "IV-00-501" & vbTab & "V-RHI-10-PINK" & vbTab & "V-RHI-10-PINK" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "BOX" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BOX" & vbTab & "0.00000" & vbTab & "2.25000" & vbTab & "1.00000" & vbTab & "11.50000" & vbTab & "1.00000" & vbTab & "5.00000" & vbTab & "5.00000" & vbTab & "5.00000" & vbTab & "5.00000" & vbTab & "5.00000" & vbTab & "1" & vbTab & "00000" & vbTab & "" & vbTab & "1" & vbTab & "SET 4" & vbCrLf
            html += "P" & vbTab & "12345" & vbTab & "IV-00-500" & vbTab & "V-RHI-OPS80-12GBP" & vbTab & "MN-V-RHI-GBK10" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "PCE" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BA" & vbTab & "0.00000" & vbTab & "2.25000" & vbTab & "1.00000" & vbTab & "6.75000" & vbTab & "1.00000" & vbTab & "0.00800" & vbTab & "6.00000" & vbTab & "3.00000" & vbTab & "6.00000" & vbTab & "2.00000" & vbTab & "1" & vbTab & "00000" & vbTab & "1-1110" & vbTab & "1" & vbTab & "" & vbCrLf
            html += "P" & vbTab & "12346" & vbTab & "IV-00-502" & vbTab & "V-RHI-OPS80-RGBP" & vbTab & "MN-V-RHI-GBK10" & vbTab & "0.00000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "PCE" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BA" & vbTab & "0.00000" & vbTab & "2.25000" & vbTab & "1.00000" & vbTab & "4.02500" & vbTab & "1.00000" & vbTab & "10.00500" & vbTab & "5.00000" & vbTab & "9.00000" & vbTab & "0.20000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "00000" & vbTab & "1-1110" & vbTab & "1" & vbTab & "" & vbCrLf
            html += "P" & vbTab & "12345" & vbTab & "IV-00-506" & vbTab & "V-RHI-OPS80-12GBP" & vbTab & "MN-V-RHI-GBK10" & vbTab & "1.00000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "PCE" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BA" & vbTab & "0.00000" & vbTab & "2.25000" & vbTab & "1.00000" & vbTab & "6.75000" & vbTab & "1.00000" & vbTab & "0.00800" & vbTab & "6.00000" & vbTab & "3.00000" & vbTab & "6.00000" & vbTab & "2.00000" & vbTab & "1" & vbTab & "00000" & vbTab & "1-1110" & vbTab & "1" & vbTab & "" & vbCrLf
            html += "P" & vbTab & "44444" & vbTab & "IV-00-506" & vbTab & "V-RHI-OPS80-12GBP" & vbTab & "MN-V-RHI-GBK10" & vbTab & "1.00000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "PCE" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BA" & vbTab & "0.00000" & vbTab & "2.25000" & vbTab & "1.00000" & vbTab & "6.75000" & vbTab & "1.00000" & vbTab & "0.00800" & vbTab & "6.00000" & vbTab & "3.00000" & vbTab & "6.00000" & vbTab & "2.00000" & vbTab & "1" & vbTab & "00000" & vbTab & "1-1110" & vbTab & "1" & vbTab & "KIT COMPONENT" & vbCrLf
            html += "P" & vbTab & "44444" & vbTab & "IV-00-501" & vbTab & "V-RHI-OPS80-RGBP" & vbTab & "MN-V-RHI-GBK10" & vbTab & "1.00000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "PCE" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BA" & vbTab & "0.00000" & vbTab & "2.25000" & vbTab & "1.00000" & vbTab & "4.02500" & vbTab & "1.00000" & vbTab & "10.00500" & vbTab & "5.00000" & vbTab & "9.00000" & vbTab & "0.20000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "00000" & vbTab & "1-1110" & vbTab & "1" & vbTab & "K" & vbCrLf
            html += "P" & vbTab & "44444" & vbTab & "IV-00-501" & vbTab & "V-RHI-OPS80-12GBP" & vbTab & "MN-V-RHI-GBK10" & vbTab & "1.00000" & vbTab & "0.00000" & vbTab & "1" & vbTab & "PCE" & vbTab & "1.00000" & vbTab & vbTab & vbTab & vbTab & "0" & vbTab & "1" & vbTab & vbTab & vbTab & "BA" & vbTab & "0.00000" & vbTab & "2.25000" & vbTab & "1.00000" & vbTab & "6.75000" & vbTab & "1.00000" & vbTab & "0.00800" & vbTab & "6.00000" & vbTab & "3.00000" & vbTab & "6.00000" & vbTab & "2.00000" & vbTab & "1" & vbTab & "00000" & vbTab & "1-1110" & vbTab & "1" & vbTab & "KIT COMPONENT" & vbCrLf


            ' These sixteen empty rows push the legend down. Counting rows: header 1, empty 2,
            ' headings 3, samples 4 to 14 (eleven rows), empty 15 to 30, so the legend title lands
            ' on row 31. Adding or removing a sample row shifts it by one.
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            ' Starts the legend block. Its title row has four cells, the last two empty, matching
            ' the four-cell width of the legend rows below.
            html += "List of values for the application" & vbTab & "List of values at the version indicated in the top right corner of the template" & vbTab & "" & vbTab & "" & vbCrLf
            ' Each legend row has four cells: the marker "P", the template column it describes,
            ' the expected value or format, and an explanation.
            html += "P" & vbTab & "Vendor ID" & vbTab & "Vendor ID" & vbTab & "Vendor_ID: Vendor_Name" & vbCrLf
            html += "P" & vbTab & "Item ID" & vbTab & "Item ID" & vbTab & "Itnum: Item_Description" & vbCrLf
            html += "P" & vbTab & "Purchase Unit of Measure" & vbTab & "Unit of Measure" & vbTab & "U_Of_M: Description" & vbCrLf
            html += "P" & vbTab & "Vendor Item Unit of Measure" & vbTab & "Unit of Measure" & vbTab & "U_Of_M: Description" & vbCrLf
            html += "P" & vbTab & "Conversion (to inventory)" & vbTab & "x.xxxxx" & vbTab & "Unit Of Measure Conversion from Purchase unit of measure to inventory unit of measure." & vbCrLf
            html += "P" & vbTab & "Count Lower Level Container" & vbTab & "y, N, D" & vbTab & "N = No, Y = Yes, D=Defaulted from container" & vbCrLf
            html += "P" & vbTab & "Master Pack UofM" & vbTab & "Unit of Measure" & vbTab & "Unit Of Measure Id from Containers/Package" & vbCrLf
            html += "P" & vbTab & "Status" & vbTab & "P L H" & vbTab & "P = Pending, L = Lost, H = History." & vbCrLf
            html += "P" & vbTab & "Default Landed Cost Profile" & vbTab & "Landed Cost Profile ID" & vbTab & "Landed Cost Profile ID: Description" & vbCrLf
            html += "P" & vbTab & "Manufacturer Master" & vbTab & "Manufacturer ID" & vbTab & "Manufacturer ID: Manufacturer" & vbCrLf
            html += "P" & vbTab & "User # Template" & vbTab & "Depends on config in dictionary" & vbTab & "List of user defined values for lookup must be set in dictionary" & vbCrLf
            ' The & _ continuations join the three explanation sentences into one string with no
            ' vbTab, so they all stay in the fourth cell. The literal <br/> sequences are part of
            ' the text; how they appear depends on CO_HtmlToClipBoard.
            html += "P" & vbTab & "User fields template<br/>(non Text types)" & vbTab & "y, ####.##, yyy-mm-dd" & vbTab & "Boolean values for checkboxes: Y = Yes, N = No, D = Default; boolean values for Option Buttons depend on the number of option buttons;<br/>" & _
                                                                                    "Numbers: on whole numbers leave the value unformatted, example 1234; on decimals enter a format, ie 234.23, currencies must match the symbol defined in the user field as it will be used to assign the currency, if the default currency is not desired specify the currency Id to be used<br/>" & _
                                                                                    "DateTime: must be formatted according to the regional settings of the computer the updater runs in, Pspecific enough to determine whether the date is yyyy-mm-dd or dd-mm-yyyy or mm-dd-yyyy" & vbCrLf


            ' Same hand-off as the other templates; the legend travels in the same string as the
            ' sample rows.
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            CO_OnError(ex, html)
            Throw
        End Try
    End Sub
#End Region

#Region "CO_GetPriceSheetTemplate"
    ''' <summary>
    ''' Produces the price sheet template: a header row, a heading row and eight sample rows marked
    ''' "S", with no legend block.
    ''' </summary>
    Public Shared Sub CO_GetPriceSheetTemplate()
        Dim html As String
        Try

            Clipboard.Clear()

            ' Unlike the item vendor and stock count templates, the template type here is a
            ' literal string, not a field of CO_advTitaniumGP_TitaniumGP.
            html = "Template Type" & vbTab & "Price Sheet Setup" & vbTab & "Version" & vbTab & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & vbCrLf
            ' The heading row has 20 cells: the template name in the marker column plus 19 column
            ' names, from Price Sheet Id through Verify Price Lists By.
            html += "Price Sheet Setup Template" & vbTab & "Price Sheet Id" & vbTab & "Price Sheet Description" & vbTab & "Currency ID" & vbTab & "Prices Include Tax" & vbTab & "Item ID" & vbTab & "Quantity Break" & vbTab & "Unit Price" & vbTab & "Unit Cost" & vbTab & "Start Date" & vbTab & "End Date" & vbTab & "Item Class ID" & vbTab & "Vendor ID" & vbTab & "Item Site ID" & vbTab & "Unit of Measure" & vbTab & "FOB ID" & vbTab & "Ship Method" & vbTab & "Comment" & vbTab & "Status" & vbTab & "Verify Price Lists By" & vbCrLf
            ' Rows for the same price sheet and item repeat the sheet columns on every line. For
            ' example, BR02001 appears twice for IV-00-064 with 0.00000 and 10.00000 in the
            ' quantity break position, so each break is its own row.
            html += "S" & vbTab & "BR02001" & vbTab & "Bronzing Series 2001" & vbTab & "USD" & vbTab & "No" & vbTab & "IV-00-064" & vbTab & "0.00000" & vbTab & "7.90000" & vbTab & "0.00000" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MAIN" & vbTab & "EACH" & vbTab & vbTab & vbTab & "" & vbTab & "1" & vbTab & "0" & vbCrLf
            ' Unlike the row above, this row fills the three cells after MAIN with "BOX", "OP" and
            ' "DHLGND", where the previous row has "EACH" and two empty cells.
            html += "S" & vbTab & "BR02001" & vbTab & "Bronzing Series 2001" & vbTab & "USD" & vbTab & "No" & vbTab & "IV-00-064" & vbTab & "10.00000" & vbTab & "8.00000" & vbTab & "0.00000" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MAIN" & vbTab & "BOX" & vbTab & "OP" & vbTab & "DHLGND" & vbTab & "" & vbTab & "1" & vbTab & "0" & vbCrLf
            html += "S" & vbTab & "CT01001" & vbTab & "Contract 01-0001" & vbTab & "USD" & vbTab & "No" & vbTab & "IV-00-060" & vbTab & "0.00000" & vbTab & "3.50000" & vbTab & "3.03000" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MAIN" & vbTab & "EACH" & vbTab & vbTab & vbTab & "" & vbTab & "1" & vbTab & "0" & vbCrLf
            html += "S" & vbTab & "CT01001" & vbTab & "Contract 01-0001" & vbTab & "USD" & vbTab & "No" & vbTab & "IV-00-060" & vbTab & "10.00000" & vbTab & "3.00000" & vbTab & "3.03000" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MAIN" & vbTab & "EACH" & vbTab & vbTab & vbTab & "" & vbTab & "1" & vbTab & "0" & vbCrLf
            html += "S" & vbTab & "CT02001" & vbTab & "Contract 02-0001" & vbTab & "USD" & vbTab & "No" & vbTab & "CO-SWS-STC-M-62" & vbTab & "0.00000" & vbTab & "6015.00000" & vbTab & "4510.00000" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MAIN" & vbTab & "EACH" & vbTab & vbTab & vbTab & "" & vbTab & "1" & vbTab & "0" & vbCrLf
            html += "S" & vbTab & "CU02001" & vbTab & "Customer 02-0001" & vbTab & "USD" & vbTab & "No" & vbTab & "CO-BCS-400-N-N-AN-S-S" & vbTab & "5.00000" & vbTab & "1005.00000" & vbTab & "0.00000" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MAIN" & vbTab & "EACH" & vbTab & vbTab & vbTab & "" & vbTab & "1" & vbTab & "0" & vbCrLf
            html += "S" & vbTab & "CU02001" & vbTab & "Customer 02-0001" & vbTab & "USD" & vbTab & "No" & vbTab & "CO-BCS-400-N-N-AN-S-S" & vbTab & "10.00000" & vbTab & "1000.00000" & vbTab & "0.00000" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "MAIN" & vbTab & "EACH" & vbTab & vbTab & vbTab & "" & vbTab & "1" & vbTab & "0" & vbCrLf
            ' This row leaves the site and unit cells empty and puts "SBP-Printing-01" three cells
            ' after the unit cost, so the sample also shows a row keyed by a value other than item
            ' site.
            html += "S" & vbTab & "SL02001" & vbTab & "SalesLetter 111" & vbTab & "USD" & vbTab & "No" & vbTab & "IV-00-060" & vbTab & "0.00000" & vbTab & "25.00000" & vbTab & "0.00000" & vbTab & vbTab & vbTab & "SBP-Printing-01" & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab & "" & vbTab & "1" & vbTab & "0" & vbCrLf


            ' Same hand-off as the other templates.
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            CO_OnError(ex, html)
            Throw
        End Try
    End Sub
#End Region

#Region "CO_GetPurchasingInvoicesTemplate"
    ''' <summary>
    ''' Produces the purchasing invoice template: a header row, a heading row and three sample rows.
    ''' A second heading row is appended only when CO_TemplateExtended is set.
    ''' </summary>
    Public Shared Sub CO_GetPurchasingInvoicesTemplate()
        Dim html As String
        Try

            Clipboard.Clear()

            html = "Template Type" & vbTab & "Purchasing Invoice Entry Template" & vbTab & "Version" & vbTab & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & vbCrLf
            ' The heading row combines document-level columns with distribution-level columns
            ' (Distribution Type, Account ID, Account Index, Amount, Debit/Credit, Description) in
            ' one row.
            html += "Purchasing Invoice Entry Template" & vbTab & "Vendor ID" & vbTab & "Document Date" & vbTab & "Accounting Session ID" & vbTab & "Accounting Session Creation Method" & vbTab & "Document Number" & vbTab & "Batch ID" & vbTab & "Transaction Amount" & vbTab & "Control Account ID" & vbTab & "Contact Code" & vbTab & "Inventory Site ID" & vbTab & "Currency ID" & vbTab & "Exchange Rate Date" & vbTab & "Exchange Rate Id" & vbTab & "Exchange Rate Type Id" & vbTab & "Exchange Rate" & vbTab & "Exchange Rate Creation Method" & vbTab & "Recall intercompany exchange rate by" & vbTab & "Include Time Stamp" & vbTab & "Apply Date" & vbTab & "Accounting Date" & vbTab & "Payment Term Id" & vbTab & "Discount Date" & vbTab & "Due Date" & vbTab & "Apply To Document Number" & vbTab & "Document Amount" & vbTab & "Document Description" & vbTab & "FOB ID" & vbTab & "Purchase Order Number" & vbTab & "Picking Ticket Number" & vbTab & "Reference" & vbTab & "Associated Vendor Invoice" & vbTab & "Calculate Taxes" & vbTab & "Miscellaneous Amount" & vbTab & "Commitment Posting Option" & vbTab & "Calculate Witholding" & vbTab & "Doc Type" & vbTab & "Distribution Type" & vbTab & "Dimension Code - Dimension Value" & vbTab & "Account ID" & vbTab & "Account Index" & vbTab & "Amount" & vbTab & "Debit/Credit" & vbTab & "Description" & vbCrLf
            ' Each data row carries both document fields and one distribution line. A document
            ' with several distribution lines is written as several rows that repeat the document
            ' fields.
            html += "S" & vbTab & "00003" & vbTab & "2010-12-31" & vbTab & "52" & vbTab & "N" & vbTab & "3" & vbTab & vbTab & "350.64000" & vbTab & vbTab & "00-00-0000" & vbTab & "MAIN" & vbTab & "USD" & vbTab & "2010-12-31" & vbTab & "Corporate" & vbTab & "Corporate" & vbTab & "1.0000000" & vbTab & vbTab & "FALSE" & vbTab & "N" & vbTab & "2010-12-31" & vbTab & vbTab & "Net in 30" & vbTab & "00-00-0000" & vbTab & "2011-01-30" & vbTab & "" & vbTab & "350.64000" & vbTab & "" & vbTab & "OP" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & vbTab & "N" & vbTab & "0.00000" & vbTab & "N" & vbTab & "N" & vbTab & "Invoice" & vbTab & "Inventory Item" & vbTab & "" & vbTab & "IV-00-502" & vbTab & "15" & vbTab & "60.12000" & vbTab & "D" & vbTab & "" & vbCrLf
            ' Together with the next row, this shows the repetition: both use vendor 00004,
            ' document "4" and amount 580.40000, and differ only in item (IV-00-501 vs IV-00-502)
            ' and distribution amount (50.00000 vs 60.12000).
            html += "S" & vbTab & "00004" & vbTab & "2010-12-31" & vbTab & "53" & vbTab & "N" & vbTab & "4" & vbTab & vbTab & "580.40000" & vbTab & vbTab & "00-00-0000" & vbTab & "MAIN" & vbTab & "EUR" & vbTab & "2010-12-31" & vbTab & "DChange Second" & vbTab & "Corporate" & vbTab & "896589.5787797" & vbTab & vbTab & "FALSE" & vbTab & "N" & vbTab & "2010-12-31" & vbTab & vbTab & "Net in 30" & vbTab & "00-00-0000" & vbTab & "2011-01-30" & vbTab & "" & vbTab & "580.40000" & vbTab & "" & vbTab & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "N" & vbTab & "10.00000" & vbTab & "Y" & vbTab & "N" & vbTab & "Invoice" & vbTab & "Item Line" & vbTab & "" & vbTab & "IV-00-501" & vbTab & "15" & vbTab & "50.00000" & vbTab & "D" & vbTab & "" & vbCrLf
            html += "S" & vbTab & "00004" & vbTab & "2010-12-31" & vbTab & "53" & vbTab & "N" & vbTab & "4" & vbTab & vbTab & "580.40000" & vbTab & vbTab & "00-00-0000" & vbTab & "MAIN" & vbTab & "EUR" & vbTab & "2010-12-31" & vbTab & "DChange Second" & vbTab & "Corporate" & vbTab & "896589.5787797" & vbTab & vbTab & "FALSE" & vbTab & "N" & vbTab & "2010-12-31" & vbTab & vbTab & "Net in 30" & vbTab & "00-00-0000" & vbTab & "2011-01-30" & vbTab & "" & vbTab & "580.40000" & vbTab & "" & vbTab & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "" & vbTab & "N" & vbTab & "10.00000" & vbTab & "Y" & vbTab & "N" & vbTab & "Invoice" & vbTab & "Item Line" & vbTab & "" & vbTab & "IV-00-502" & vbTab & "15" & vbTab & "60.12000" & vbTab & "D" & vbTab & "" & vbCrLf


            ' CO_TemplateExtended is read at the moment this sub runs, so the output depends on
            ' that shared flag's value at call time.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                ' Only a heading row is added, with no sample rows under it. Because it is
                ' appended after the three samples, it lands directly beneath them, on row 6.
                html += "Purchasing Invoice Entry Template Extended" & vbTab & "Vendor ID" & vbTab & "Document Date" & vbTab & "Accounting Session ID" & vbTab & "Accounting Session Creation Method" & vbTab & "Document Number" & vbTab & "Batch ID" & vbTab & "Transaction Amount" & vbTab & "Control Account ID" & vbTab & "Contact Code" & vbTab & "Inventory Site ID" & vbTab & "Currency ID" & vbTab & "Exchange Rate Date" & vbTab & "Exchange Rate Id" & vbTab & "Exchange Rate Type Id" & vbTab & "Exchange Rate" & vbTab & "Exchange Rate Creation Method" & vbTab & "Recall intercompany exchange rate by" & vbTab & "Include Time Stamp" & vbTab & "Apply Date" & vbTab & "Accounting Date" & vbTab & "Payment Term Id" & vbTab & "Discount Date" & vbTab & "Due Date" & vbTab & "Apply To Document Number" & vbTab & "Document Amount" & vbTab & "Document Description" & vbTab & "FOB ID" & vbTab & "Purchase Order Number" & vbTab & "Picking Ticket Number" & vbTab & "Reference" & vbTab & "Associated Vendor Invoice" & vbTab & "Calculate Taxes" & vbTab & "Miscellaneous Amount" & vbTab & "Commitment Posting Option" & vbTab & "Calculate Witholding" & vbTab & "Doc Type" & vbTab & "Distribution Type" & vbTab & "Dimension Code - Dimension Value" & vbTab & "Account ID" & vbTab & "Account Index" & vbTab & "Amount" & vbTab & "Debit/Credit" & vbTab & "Description" & vbCrLf
            End If

            ' Same hand-off as the other templates.
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            CO_OnError(ex, html)
            Throw
        End Try
    End Sub
#End Region

#Region "CO_GetStockCountEntryTemplate"
    ''' <summary>
    ''' Produces the stock count entry template in this layout: header row, heading row, five sample
    ''' rows marked "T", seventeen empty rows, and a legend block.
    ''' </summary>
    Public Shared Sub CO_GetStockCountEntryTemplate()
        Dim html As String
        Try

            Clipboard.Clear()

            ' The template type text comes from CO_advTitaniumGP_TitaniumGP.CO_sWNStockCountEntry.
            ' As with the item vendor template, renaming that field's value changes the header
            ' cell.
            html = "Template Type" & vbTab & _
                    CO_advTitaniumGP_TitaniumGP.CO_sWNStockCountEntry & vbTab & _
                    "Version" & vbTab & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & vbCrLf
            ' The heading row has 24 cells: the template name in the marker column plus 23 column
            ' names, from Document Number through the four Item/Quantity Search columns.
            html += "Stock Count Entry Template" & vbTab & _
                    "Document Number" & vbTab & _
                    "Schedule Id" & vbTab & _
                    "Inventory Site Id" & vbTab & _
                    "Batch Id" & vbTab & _
                    "Exclude Lots with No Quantity on Hand" & vbTab & _
                    "Series" & vbTab & _
                    "Document Date" & vbTab & _
                    "User Date" & vbTab & _
                    "User Id" & vbTab & _
                    "User Time" & vbTab & _
                    "Reference" & vbTab & _
                    "Posting Type" & vbTab & _
                    "Distribution Type" & vbTab & _
                    "Dimension Code - Dimension Value" & vbTab & _
                    "Account Id" & vbTab & _
                    "Account Index" & vbTab & _
                    "Credit/Debit" & vbTab & _
                    "Distribution Amount" & vbTab & _
                    "Distribution Reference" & vbTab & _
                    "Item/Quantity Search Item Line Number" & vbTab & _
                    "Item/Quantity Search Item Id" & vbTab & _
                    "Item/Quantity Search Item Description" & vbTab & _
                    "Item/Quantity Search Unit of Measure Id" & vbCrLf
            html += "T" & vbTab & "CP-00000110" & vbTab & "SCHEDULE 1" & vbTab & "MAIN" & vbTab & "STKC-00001" & vbTab & "N" & vbTab & "I" & vbTab & "10/07/2013" & vbTab & vbTab & "---ADMIN---" & vbTab & vbTab & vbTab & "LorriTec - Stock Count Entry (Accounting)" & vbTab & "Debit" & vbTab & "Inventory" & vbTab & "" & vbTab & "10080-0000-3400" & vbTab & "3400" & vbTab & "D" & vbTab & "122.00000" & vbTab & "" & vbTab & "10" & vbTab & "AR08001" & vbTab & "Acoustic Slide Ceiling - Round Tech Field Blue Oak Banding/Rattan HDF 36 in" & vbTab & "PCE" & vbCrLf
            html += "T" & vbTab & "CP-00000110" & vbTab & "SCHEDULE 1" & vbTab & "MAIN" & vbTab & "STKC-00001" & vbTab & "N" & vbTab & "I" & vbTab & "10/07/2013" & vbTab & vbTab & "---ADMIN---" & vbTab & vbTab & vbTab & "LorriTec - Stock Count Entry (Accounting)" & vbTab & "Credit" & vbTab & "Inventory" & vbTab & "" & vbTab & "10080-0000-1590" & vbTab & "1590" & vbTab & "C" & vbTab & "122.00000" & vbTab & "" & vbTab & "10" & vbTab & "AR08001" & vbTab & "Acoustic Slide Ceiling - Round Tech Field Blue Oak Banding/Rattan HDF 36 in" & vbTab & "PCE" & vbCrLf
            html += "T" & vbTab & "CP-00000110" & vbTab & "SCHEDULE 1" & vbTab & "MAIN" & vbTab & "STKC-00001" & vbTab & "N" & vbTab & "I" & vbTab & "10/07/2013" & vbTab & vbTab & "---ADMIN---" & vbTab & vbTab & vbTab & "Bill Only Item Sale - Item Control - Automatic Item Contol Allocation - Inventory Adjustment" & vbTab & "Debit" & vbTab & "Inventory" & vbTab & "" & vbTab & "20010-0000-1570" & vbTab & "1570" & vbTab & "D" & vbTab & "54.86000" & vbTab & "" & vbTab & "20" & vbTab & "BP-20240" & vbTab & "Bill Only Item Sale - Item Control - Automatic Item Contol Allocation" & vbTab & "PCS" & vbCrLf
            html += "T" & vbTab & "CP-00000110" & vbTab & "SCHEDULE 1" & vbTab & "MAIN" & vbTab & "STKC-00001" & vbTab & "N" & vbTab & "I" & vbTab & "10/07/2013" & vbTab & vbTab & "---ADMIN---" & vbTab & vbTab & vbTab & "Bill Only Item Sale - Item Control - Automatic Item Contol Allocation - Inventory Adjustment" & vbTab & "Credit" & vbTab & "Inventory" & vbTab & "" & vbTab & "20010-0000-1590" & vbTab & "1590" & vbTab & "C" & vbTab & "54.86000" & vbTab & "" & vbTab & "20" & vbTab & "BP-20240" & vbTab & "Bill Only Item Sale - Item Control - Automatic Item Contol Allocation" & vbTab & "PCS" & vbCrLf
            html += "T" & vbTab & "CP-00000110" & vbTab & "SCHEDULE 1" & vbTab & "MAIN" & vbTab & "STKC-00002" & vbTab & "N" & vbTab & "I" & vbTab & "10/07/2013" & vbTab & vbTab & "---ADMIN---" & vbTab & vbTab & vbTab & "LorriTec - Stock Count Entry (Partial Accounting)" & vbTab & "Debit" & vbTab & "Inventory" & vbTab & "" & vbTab & "10080-0000-3400" & vbTab & "3400" & vbTab & "D" & vbTab & "122.00000" & vbTab & "" & vbTab & "60" & vbTab & "AR08001" & vbTab & "Acoustic Slide Ceiling - Round Tech Field Blue Oak Banding/Rattan HDF 36 in" & vbTab & "PCE" & vbCrLf


            ' These seventeen empty rows place the legend: header 1, headings 2, samples 3 to 7,
            ' empty 8 to 24, legend title on row 25.
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            html += vbCrLf
            ' The legend title row has the same four-cell shape as in the item vendor template, so
            ' both legends start the same way.
            html += "List of values for the application" & vbTab & "List of values at the version indicated in the top right corner of the template" & vbTab & "" & vbTab & "" & vbCrLf
            ' Each legend row has the same four cells: the marker "P", the column name, the
            ' expected values or format, and an explanation. Some explanations are left as an
            ' empty final cell.
            html += "P" & vbTab & "Schedule ID" & vbTab & "Schedule ID" & vbTab & "Schedule ID: Description: - Inventory Site ID" & vbCrLf
            html += "P" & vbTab & "Inventory Site ID" & vbTab & "Site ID" & vbTab & "SITE_ID: Site Name" & vbCrLf
            html += "P" & vbTab & "Document Number" & vbTab & "XXXXXXXXXXXXXXXX" & vbTab & "Document Number must be unique. If the user doesn’t provide a Document Number, that is assigned through the Setup Stock Count Entry Sequence maintenance window" & vbCrLf
            html += "P" & vbTab & "Batch Id" & vbTab & "Batch Id" & vbTab & "Batch Id: Batch Description" & vbCrLf
            html += "P" & vbTab & "Series" & vbTab & "I = Inventory, O = Other, P = Purchasing, S = Sales" & vbTab & "" & vbCrLf
            html += "P" & vbTab & "Document Date" & vbTab & "mm/dd/yyyy" & vbTab & "(the default format is dependent on system settings)" & vbCrLf
            html += "P" & vbTab & "User Id" & vbTab & "User Id" & vbTab & "" & vbCrLf
            ' The explanation is a single cell with no vbTab inside, however long it is, so it
            ' stays in the fourth column.
            html += "P" & vbTab & "User Time" & vbTab & "HH:mm or h:mm tt" & vbTab & "Military format (HH:mm) is the default used for system settings that use the 24-hour clock. If the template is running on a machine with a system setting that use the 12-hour clock, Standard Time format (h:mm tt) is the default. The first character for June thru September standard time is S, and for all other months of the year, it is D. If either of these two different formats are preferred instead of the default, you must specify what you are using in the File Help option in the lower left hand corner of the Sales Transaction Entry window." & vbCrLf
            html += "P" & vbTab & "Posting Type" & vbTab & "Inventory, Sales, Receivables, Payables, General Ledger" & vbTab & "As designated on Distributions window. Methods for determining this value are: First, use the GL account value provided. If no GL account value provided, use the Document Type value ex. RC = Receivables and costs. If these two options are not selected, designate by the Series values" & vbCrLf
            html += "P" & vbTab & "Distribution Type" & vbTab & "Inventory Line Item, Inventory VAT, Inventory" & vbTab & "As designated on Distributions window. Methods for determining this value are: First, use the GL account value provided. If no GL account value provided, use the Document Type value ex. RC = Receivables and costs. If these two options are not selected, designate by the Series values" & vbCrLf
            html += "P" & vbTab & "Dimension Code - Dimension Value" & vbTab & "A user defined dimension value" & vbTab & "A dimension value displayed in the Dimension Code field with a Dimension Number indicator such as D1 in the upper right hand corner of the window." & vbCrLf
            html += "P" & vbTab & "Account Id" & vbTab & "XXXX-XXXX-XXXX or XXX-XXX-XXX-XXXX" & vbTab & "Account Number must exist. Short or long account structures can be used, but one or the other – not both structures - must be consistent throughout the data migration" & vbCrLf
            html += "P" & vbTab & "Credit/Debit" & vbTab & "C, D" & vbTab & "Debit or Credit" & vbCrLf
            html += "P" & vbTab & "Distribution Amount" & vbTab & "Currency value" & vbTab & "" & vbCrLf
            html += "P" & vbTab & "Distribution Reference" & vbTab & "XXXXXXXXXXXXXXXXXXXXXXXXXXXXXXX" & vbTab & "" & vbCrLf
            html += "P" & vbTab & "Item Quantity Search Unit of Measure Id" & vbTab & "Unit of Measure" & vbTab & "" & vbCrLf


            ' Same hand-off as the other templates; the legend and samples go to the clipboard
            ' together.
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            ' As in the other subs, html holds Nothing if Clipboard.Clear failed, or the partial
            ' text otherwise. The following Throw passes the same exception on to the caller.
            CO_OnError(ex, html)
            Throw
        End Try
    End Sub
#End Region

End Class
End Namespace
