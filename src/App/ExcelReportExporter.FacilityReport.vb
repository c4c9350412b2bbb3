' Builds and saves an Excel workbook describing one credit facility, driving Excel through COM
' interop and filling it from a series of SQL queries. The first sheet stacks these sections: a
' logo read from the database, a company address block, facility header fields, a usage table, a
' two-block detail table and a totals block. A second sheet repeats the header and lists five
' audit-style columns from another query. One SqlCommand and one reader variable are reused for
' every query, so each reader is closed before the next ExecuteReader. A running row counter
' carries the layout from section to section. The user then picks a file name, the workbook is
' saved in the format matching the chosen filter, COM objects and the temporary logo file are
' released, and the saved file is opened.
Namespace App
    Partial Friend Class ExcelReportExporter

        ''' <summary>
        ''' Expects DictionaryAddIn.Connection to be open already. It shows a save dialog and
        ''' message boxes, so it must run on a thread that can show UI. A Nothing facilityId is
        ''' treated as an empty string.
        ''' </summary>
        Friend Sub ExportFacilityReport(ByVal facilityId As String)
            Dim excelApp As Microsoft.Office.Interop.Excel.Application
            Dim workbook As Microsoft.Office.Interop.Excel.Workbook
            Dim objWorkBuiltInDocProperties As Object
            Dim oWS As Microsoft.Office.Interop.Excel.Worksheet
            ' Missing.Value is passed for optional COM parameters so that Excel applies its own
            ' defaults for them.
            Dim oMissing As Object = System.Reflection.Missing.Value
            Dim row As Integer
            Dim vendorId As String = ""
            Dim sql As String
            ' The same command object serves every query in the method, and only CommandText and
            ' CommandType change between them. A SqlConnection normally allows one open reader at
            ' a time, so each dr.Close() must come before the next ExecuteReader.
            Dim cmd As New SqlClient.SqlCommand
            Dim dr As SqlClient.SqlDataReader
            Dim saveDialog As New SaveFileDialog
            Dim result As Integer
            ' Holds the path of the temporary logo image. Every exit path deletes the file only
            ' after checking that it exists.
            Dim Logo As String = ""
            ' Nothing becomes an empty string, and each apostrophe is doubled so the value stays
            ' inside a quoted SQL literal. For example, AB'C becomes AB''C before it is spliced
            ' between the query fragments below.
            Dim facilitySql As String = If(facilityId, "").Replace("'", "''")

            excelApp = New Microsoft.Office.Interop.Excel.Application
            workbook = excelApp.Workbooks.Add(oMissing)
            vendorId = ""
            Logo = ""

            ' Runs before the Try, so an exception from the sheet lookup goes to the caller rather
            ' than to the message-box handler.
            oWS = workbook.Sheets("Sheet1")

            Try

                oWS.Name = "Credit Facility Summary"

                '########################################################
                '# SET EXCEL COLUMN WIDTH AND GRID LINES TURNED OFF
                '########################################################

                excelApp.ActiveWindow.DisplayGridlines = False
                ' Widths are in Excel character units. The same ten widths are set again for the
                ' second sheet, so any change here should be mirrored there.
                oWS.Columns(1).ColumnWidth = 6.71
                oWS.Columns(2).ColumnWidth = 15.43
                oWS.Columns(3).ColumnWidth = 23.86
                oWS.Columns(4).ColumnWidth = 12.14
                oWS.Columns(5).ColumnWidth = 15.71
                oWS.Columns(6).ColumnWidth = 15.71
                oWS.Columns(7).ColumnWidth = 4.14
                oWS.Columns(8).ColumnWidth = 10.71
                oWS.Columns(9).ColumnWidth = 11.57
                oWS.Columns(10).ColumnWidth = 12.57

                ' Makes the top row taller, giving room for the logo picture placed at the sheet's
                ' top-left corner.
                oWS.Rows(1).rowheight = 30

                '#########################################################
                '# Fetch the logo
                '#########################################################

                row = 1

                sql = "Select TGP007 from TAXGP001"

                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandText = sql
                dr = cmd.ExecuteReader

                ' HasRows reports whether the result set has any row at all, independent of what
                ' Read returned. An empty table therefore skips the logo, and Logo stays unset.
                dr.Read()

                If dr.HasRows Then

                    ' The column value is converted to a Byte array. A NULL value would fail that
                    ' conversion and jump to the Catch block.
                    Dim img() As Byte = dr("TGP007")

                    Dim ms As New System.IO.MemoryStream(img)
                    ' GDI+ needs the source stream to stay open for as long as the image is in
                    ' use. That is why the stream is closed only after the image has been saved
                    ' and disposed.
                    Dim returnImage As System.Drawing.Image = System.Drawing.Image.FromStream(ms)

                    ' The image is written under a fixed name in the data folder, so each export
                    ' overwrites the previous file. It is deleted again at the end of the method.
                    Logo = System.IO.Path.Combine(GetDataFolder(), "EXCELTEMPLATELOGO.JPEG")
                    returnImage.Save(Logo)

                    ' The arguments are LinkToFile and SaveWithDocument, both true, then left 2,
                    ' top 2, width 116 and height 34 in points. Because the picture is saved with
                    ' the document, the workbook keeps it after the temporary file is deleted.
                    Dim ojpeg As Microsoft.Office.Interop.Excel.Shape = oWS.Shapes.AddPicture(Logo, Microsoft.Office.Core.MsoTriState.msoTrue, Microsoft.Office.Core.MsoTriState.msoTrue, 2, 2, 116, 34)

                    returnImage.Dispose()
                    ms.Close()

                End If

                dr.Close()

                ' The company query is built from stored fragments with the server name and
                ' company id appended. Only its first row is used.
                sql = StringTable.ReadString(3755234) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3760990) & DictionaryAddIn.CompanyId.ToString
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                dr = cmd.ExecuteReader

                ' Read's return value is not tested. With no row, the first field access throws
                ' and control goes to the Catch block.
                dr.Read()

                ' The company name always lands in row 2 and the first address line in row 3. Each
                ' optional line below takes a row only when it is non-blank, and the final line
                ' follows them. The block therefore ends between row 4 (no optional lines) and row
                ' 7 (all three present), which stays clear of the fixed row 8 used further down.
                row = row + 1
                oWS.Cells(row, 1) = dr("CMPNYNAM")

                oWS.Range(StringTable.ReadString(3755882), StringTable.ReadString(3755882)).Font.Size = 14
                row = row + 1
                oWS.Cells(row, 1) = dr("ADDRESS1")

                ' The blank test uses ToString.Trim, so a NULL column (DBNull, whose ToString is
                ' empty) is skipped the same way as an empty or space-only value.
                If dr("ADDRESS2").ToString.Trim <> "" Then
                    row = row + 1
                    oWS.Cells(row, 1) = dr("ADDRESS2")
                End If

                If dr("ADDRESS3").ToString.Trim <> "" Then
                    row = row + 1
                    oWS.Cells(row, 1) = dr("ADDRESS3")
                End If

                If dr(StringTable.ReadString(3755904)).ToString.Trim <> "" Then
                    row = row + 1
                    oWS.Cells(row, 1) = dr(StringTable.ReadString(3755904))
                End If

                oWS.Range(StringTable.ReadString(3755929), StringTable.ReadString(3755934)).Font.Size = 9
                row = row + 1
                oWS.Cells(row, 1) = dr(StringTable.ReadString(3755939))

                dr.Close()

                sql = StringTable.ReadString(791640)
                sql &= StringTable.ReadString(3782474)
                sql &= StringTable.ReadString(3782513)
                sql &= StringTable.ReadString(3782560)
                sql &= StringTable.ReadString(3782605)
                sql &= StringTable.ReadString(3782668)
                sql &= StringTable.ReadString(3782711)
                sql &= StringTable.ReadString(3782772)
                sql &= StringTable.ReadString(3782835)
                ' The escaped facility id sits between the last fragment and a closing fragment,
                ' producing the complete facility header query.
                sql = sql & StringTable.ReadString(3783119) & facilitySql & StringTable.ReadString(18808)
                cmd.CommandText = sql
                dr = cmd.ExecuteReader

                dr.Read()

                ' Labels go in column F, rows 1–5, and the matching values go in column G on the
                ' same rows, beside the company block that occupies column A.
                oWS.Cells(1, 6) = "Credit Facility :"
                oWS.Cells(2, 6) = "Relationship :"
                oWS.Cells(3, 6) = "Payable Term :"
                oWS.Cells(4, 6) = "Multicurrency ID :"
                oWS.Cells(5, 6) = "Include in ARR :"

                oWS.Cells(1, 7) = dr(StringTable.ReadString(2610474)).ToString.Trim
                Dim relD As String = dr(StringTable.ReadString(787578)).ToString.Trim
                oWS.Cells(2, 7) = dr(StringTable.ReadString(787578)).ToString.Trim
                ' These two values are written as returned, without ToString.Trim, unlike the
                ' neighbouring fields.
                oWS.Cells(3, 7) = dr(StringTable.ReadString(1154591))
                oWS.Cells(4, 7) = dr(StringTable.ReadString(787761)).ToString.Trim
                oWS.Cells(5, 7) = dr(StringTable.ReadString(1320041))

                oWS.Range(StringTable.ReadString(3763446), StringTable.ReadString(3763451)).Font.Size = 14
                oWS.Range(StringTable.ReadString(3763446), StringTable.ReadString(3763451)).Font.Bold = True
                oWS.Range(StringTable.ReadString(3763446), StringTable.ReadString(3775544)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                oWS.Range(StringTable.ReadString(3763446), StringTable.ReadString(3775544)).EntireColumn.AutoFit()

                dr.Close()
                ' The section title is placed at fixed row 8 rather than at the running row, which
                ' relies on the company block ending by row 7.
                oWS.Cells(8, 1) = "Credit Facility Usage"

                oWS.Range(StringTable.ReadString(3756333)).Font.Bold = True
                oWS.Range(StringTable.ReadString(3756333), StringTable.ReadString(3756410)).Merge()
                ' ColorTranslator.ToOle converts the .NET colour into the OLE colour integer that
                ' Excel's Interior.Color expects. The same light-blue value marks every header
                ' band in this method.
                oWS.Range(StringTable.ReadString(3756333), StringTable.ReadString(3756410)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
                oWS.Range(StringTable.ReadString(3756333), StringTable.ReadString(3756410)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

                ' The vendor query is read for one row. Its vendor id is kept in vendorId for the
                ' default file name and the workbook title at the end.
                sql = StringTable.ReadString(3783222) & facilitySql & StringTable.ReadString(18808)
                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                dr = cmd.ExecuteReader

                dr.Read()
                vendorId = dr("gtdvendor")
                oWS.Cells(9, 1) = dr("gtdvendor") + StringTable.ReadString(114459) + dr("GTDVENAM")

                ' Resets the counter to the row of the vendor line just written, so the optional
                ' address lines below follow it directly.
                row = 9

                ' Remembers the first vendor row so that the right-hand border can span from it
                ' down to whichever row the block ends on.
                Dim vendorStartRow As Integer = row
                If dr("ADDRESS2").ToString.Trim <> "" Then
                    row = row + 1
                    oWS.Cells(row, 1) = dr("ADDRESS2")
                End If
                If dr("ADDRESS3").ToString.Trim <> "" Then
                    row = row + 1
                    oWS.Cells(row, 1) = dr("ADDRESS3")
                End If
                row = row + 1
                ' Two fields are joined with a separator fragment on one line. Optional address
                ' lines above may push this line down by zero to two rows.
                oWS.Cells(row, 1) = dr(StringTable.ReadString(3755939)).ToString.Trim & StringTable.ReadString(798982) & dr(StringTable.ReadString(1446427)).ToString.Trim
                row = row + 1
                oWS.Cells(row, 1) = dr(StringTable.ReadString(1092896)) + StringTable.ReadString(798982) + dr(StringTable.ReadString(883893)) + StringTable.ReadString(798982) + dr(StringTable.ReadString(1446360))
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 3)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom).Color = Microsoft.Office.Interop.Excel.XlAutoFillType.xlFillDefault
                oWS.Range(oWS.Cells(vendorStartRow, 3), oWS.Cells(row, 3)).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeRight).Color = Microsoft.Office.Interop.Excel.XlAutoFillType.xlFillDefault

                dr.Close()

                sql = StringTable.ReadString(3783784) & facilitySql & StringTable.ReadString(18808)

                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                dr = cmd.ExecuteReader

                ' Leaves two empty rows between the vendor block and the usage table header.
                row = row + 3

                oWS.Cells(row, 1) = StringTable.ReadString(3784056)
                ' Header cells B:C and D:F are merged so the four usage columns span A through G.
                ' Each data row repeats the same merges so that the values line up under the
                ' headers.
                oWS.Range(oWS.Cells(row, 2), oWS.Cells(row, 3)).Merge()
                oWS.Cells(row, 2) = "Totals"
                oWS.Range(oWS.Cells(row, 4), oWS.Cells(row, 6)).Merge()
                oWS.Cells(row, 4) = "Amount"
                oWS.Cells(row, 7) = "% of Booked"
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).WrapText = True
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Font.Bold = True
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Font.Size = 10
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter

                row = row + 1

                ' Each usage row becomes one sheet row. Values that are blank or NULL leave their
                ' cell empty rather than writing an empty string.
                Do While dr.Read
                    ' The test is true only for even rows. row / 2 is a Double, and for odd rows
                    ' CInt rounds it away from itself: row 15 gives 7.5, which CInt makes 8, so 8
                    ' ≠ 7.5. Row 16 gives 8 = 8. Even rows are therefore shaded pale blue with
                    ' light-grey borders.
                    If CInt(row / 2) = row / 2 Then
                        oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(242, 247, 255))
                        oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Borders.Color = System.Drawing.ColorTranslator.ToOle(Color.LightGray)
                    End If

                    ' SQL NULL arrives as DBNull.Value, not Nothing, and its ToString is empty, so
                    ' the blank test is what skips nulls. VB's And evaluates both operands.
                    If dr(StringTable.ReadString(3784137)) IsNot Nothing And dr(StringTable.ReadString(3784137)).ToString.Trim <> "" Then
                        oWS.Cells(row, 1) = dr(StringTable.ReadString(3784137)).ToString.Trim
                    End If

                    If dr("Limit") IsNot Nothing And dr("Limit").ToString.Trim <> "" Then
                        oWS.Cells(row, 2) = dr("Limit").ToString.Trim
                    End If

                    ' The merges are applied even when the row's values are blank, so every row
                    ' keeps the header's column layout.
                    oWS.Range(oWS.Cells(row, 2), oWS.Cells(row, 3)).Merge()
                    oWS.Range(oWS.Cells(row, 4), oWS.Cells(row, 6)).Merge()

                    If dr(StringTable.ReadString(3784183)) IsNot Nothing And dr(StringTable.ReadString(3784183)).ToString.Trim <> "" Then
                        oWS.Cells(row, 4) = dr(StringTable.ReadString(3784183)).ToString.Trim
                    End If

                    If dr("Proposed") IsNot Nothing And dr("Proposed").ToString.Trim <> "" Then
                        oWS.Cells(row, 7) = dr("Proposed").ToString.Trim
                    End If

                    row = row + 1
                Loop

                dr.Close()
                ' row - 1 is the last data row written. With no usage rows it equals the header
                ' row, so the border encloses only the header.
                oWS.Range(StringTable.ReadString(3756415), StringTable.ReadString(107650) & (row - 1).ToString).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                ' Leaves one empty row before the detail header. Columns 1–7 and 9–19 form two
                ' separately formatted blocks, and column 8 stays empty as a gap between them.
                row = row + 1
                oWS.Cells(row, 1) = StringTable.ReadString(110608)
                oWS.Cells(row, 2) = "Credit Facility"
                oWS.Cells(row, 3) = StringTable.ReadString(10713)
                oWS.Cells(row, 4) = "Direction"
                oWS.Cells(row, 5) = StringTable.ReadString(3784241)
                oWS.Cells(row, 6) = "Rate Used"
                oWS.Cells(row, 7) = "% of FX"
                oWS.Cells(row, 9) = StringTable.ReadString(3784301)
                oWS.Cells(row, 10) = "Transaction Date"
                oWS.Cells(row, 11) = "Due Date"
                oWS.Cells(row, 12) = "Voucher Number"
                oWS.Cells(row, 13) = "Payment Terms"
                oWS.Cells(row, 14) = StringTable.ReadString(3784454)
                oWS.Cells(row, 15) = "Amount $"
                oWS.Cells(row, 16) = "Remaining $"
                oWS.Cells(row, 17) = StringTable.ReadString(3784494)
                oWS.Cells(row, 18) = StringTable.ReadString(3784513)
                oWS.Cells(row, 19) = StringTable.ReadString(3784532)

                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).WrapText = True
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Font.Bold = True
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Font.Size = 10
                oWS.Range(oWS.Cells(row, 9), oWS.Cells(row, 19)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
                oWS.Range(oWS.Cells(row, 9), oWS.Cells(row, 19)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
                oWS.Range(oWS.Cells(row, 9), oWS.Cells(row, 19)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                oWS.Range(oWS.Cells(row, 9), oWS.Cells(row, 19)).WrapText = True
                oWS.Range(oWS.Cells(row, 9), oWS.Cells(row, 19)).Font.Bold = True
                oWS.Range(oWS.Cells(row, 9), oWS.Cells(row, 19)).Font.Size = 10

                sql = StringTable.ReadString(3784551)
                sql &= StringTable.ReadString(3784674)
                sql &= StringTable.ReadString(3784980)
                sql &= StringTable.ReadString(3785140)
                sql &= StringTable.ReadString(3785171)
                sql &= StringTable.ReadString(3785210)
                sql &= StringTable.ReadString(3785259)
                sql &= StringTable.ReadString(3785316)
                sql &= StringTable.ReadString(3785365)
                sql &= StringTable.ReadString(3785410)
                sql &= StringTable.ReadString(3785493)
                sql &= StringTable.ReadString(3785701)
                sql &= StringTable.ReadString(3785738)
                ' The detail query is assembled from thirteen fragments plus the escaped facility
                ' id and closing fragment.
                sql = sql & StringTable.ReadString(3785942) & facilitySql & StringTable.ReadString(18808)

                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                dr = cmd.ExecuteReader
                row = row + 1
                ' Records the first detail row, which the autofit and border ranges after the loop
                ' use as their start.
                Dim detailStartRow As Integer = row

                Do While dr.Read
                    ' Uses the same even-row rule as the usage table, but shades the two blocks
                    ' separately so that column 8 stays unshaded.
                    If CInt(row / 2) = row / 2 Then

                        oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(242, 247, 255))
                        oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 7)).Borders.Color = System.Drawing.ColorTranslator.ToOle(Color.LightGray)

                        oWS.Range(oWS.Cells(row, 9), oWS.Cells(row, 19)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(242, 247, 255))
                        oWS.Range(oWS.Cells(row, 9), oWS.Cells(row, 19)).Borders.Color = System.Drawing.ColorTranslator.ToOle(Color.LightGray)
                    End If

                    If dr(StringTable.ReadString(110608)) IsNot Nothing And dr(StringTable.ReadString(110608)).ToString.Trim <> "" Then
                        oWS.Cells(row, 1) = dr(StringTable.ReadString(110608)).ToString.Trim
                    End If

                    If dr("GTOVCHNM") IsNot Nothing And dr("GTOVCHNM").ToString.Trim <> "" Then
                        oWS.Cells(row, 2) = dr("GTOVCHNM").ToString.Trim
                    End If
                    If dr(StringTable.ReadString(10713)) IsNot Nothing And dr(StringTable.ReadString(10713)).ToString.Trim <> "" Then
                        oWS.Cells(row, 3) = dr(StringTable.ReadString(10713)).ToString.Trim
                    End If
                    If dr("Direction") IsNot Nothing And dr("Direction").ToString.Trim <> "" Then
                        oWS.Cells(row, 4) = dr("Direction").ToString.Trim
                    End If
                    If dr(StringTable.ReadString(3785981)) IsNot Nothing And dr(StringTable.ReadString(3785981)).ToString.Trim <> "" Then
                        oWS.Cells(row, 5) = dr(StringTable.ReadString(3785981)).ToString.Trim
                    End If
                    If dr("CURRNIDX") IsNot Nothing And dr("CURRNIDX").ToString.Trim <> "" Then
                        oWS.Cells(row, 6) = dr("CURRNIDX")
                    End If
                    If dr(StringTable.ReadString(3786012)) IsNot Nothing And dr(StringTable.ReadString(3786012)).ToString.Trim <> "" Then
                        oWS.Cells(row, 7) = dr(StringTable.ReadString(3786012))
                    End If
                    ' Applies four decimals to columns F and G of every detail row, even when the
                    ' cells were left empty. For example, a value of 1.5 displays as 1.5000.
                    oWS.Range(oWS.Cells(row, 6), oWS.Cells(row, 7)).NumberFormat = "0.0000"
                    If dr(StringTable.ReadString(3784301)) IsNot Nothing And dr(StringTable.ReadString(3784301)).ToString.Trim <> "" Then
                        oWS.Cells(row, 9) = dr(StringTable.ReadString(3784301)).ToString.Trim
                    End If
                    If dr("doctdate") IsNot Nothing And dr("doctdate").ToString.Trim <> "" Then
                        oWS.Cells(row, 10) = dr("doctdate").ToString.Trim
                    End If
                    If dr("DueDate") IsNot Nothing And dr("DueDate").ToString.Trim <> "" Then
                        oWS.Cells(row, 11) = dr("DueDate")
                    End If
                    If dr("TAXSCHID") IsNot Nothing And dr("TAXSCHID").ToString.Trim <> "" Then
                        oWS.Cells(row, 12) = dr("TAXSCHID")
                    End If
                    If dr("PYMTRMID") IsNot Nothing And dr("PYMTRMID").ToString.Trim <> "" Then
                        oWS.Cells(row, 13) = dr("PYMTRMID")
                    End If
                    If dr(StringTable.ReadString(3784454)) IsNot Nothing And dr(StringTable.ReadString(3784454)).ToString.Trim <> "" Then
                        oWS.Cells(row, 14) = dr(StringTable.ReadString(3784454)).ToString.Trim
                    End If
                    If dr(StringTable.ReadString(3786163)) IsNot Nothing And dr(StringTable.ReadString(3786163)).ToString.Trim <> "" Then
                        oWS.Cells(row, 15) = dr(StringTable.ReadString(3786163)).ToString.Trim
                    End If

                    ' These four fields are written unconditionally, unlike the guarded fields
                    ' above, so a NULL becomes an empty-string cell.
                    oWS.Cells(row, 16) = dr(StringTable.ReadString(3786182)).ToString.Trim
                    oWS.Cells(row, 17) = dr("MODIFYBY").ToString.Trim
                    oWS.Cells(row, 18) = dr("CREATEDDATE").ToString.Trim
                    oWS.Cells(row, 19) = dr("CRTDDATE").ToString.Trim
                    row = row + 1
                Loop

                dr.Close()
                ' The column letters come from stored fragments and the rows from detailStartRow
                ' to the last written row. Autofit widens whole columns, so it can also change the
                ' widths of the sections above.
                oWS.Range(StringTable.ReadString(1461669) & detailStartRow.ToString, StringTable.ReadString(782691) & (row - 1).ToString).EntireColumn.AutoFit()
                oWS.Range(StringTable.ReadString(1160277) & detailStartRow.ToString, StringTable.ReadString(107650) & (row - 1).ToString).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                oWS.Range(StringTable.ReadString(782546) & detailStartRow.ToString, StringTable.ReadString(95057) & (row - 1).ToString).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

                ' Leaves three empty rows between the detail table and the totals block.
                row = row + 4

                sql = StringTable.ReadString(3786250) & facilitySql & StringTable.ReadString(18808)
                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                dr = cmd.ExecuteReader

                dr.Read()
                ' A1-style addresses are built by joining a stored column-letter fragment to the
                ' current row number. totalsStart and totalsEnd bracket the six label/value rows.
                Dim totalsStart As String = StringTable.ReadString(107650) & row.ToString
                Dim totalsFitStart As String = StringTable.ReadString(95054) & row.ToString
                ' Six label/value pairs go in columns F and G on consecutive rows, all taken from
                ' the single row the totals query returns.
                oWS.Cells(row, 6) = StringTable.ReadString(3764017)
                oWS.Cells(row, 7) = dr(StringTable.ReadString(918409))
                row = row + 1
                oWS.Cells(row, 6) = StringTable.ReadString(3764036)
                oWS.Cells(row, 7) = dr(StringTable.ReadString(3775196))
                row = row + 1
                oWS.Cells(row, 6) = StringTable.ReadString(3764065)
                oWS.Cells(row, 7) = dr(StringTable.ReadString(3775223))
                row = row + 1
                oWS.Cells(row, 6) = StringTable.ReadString(3764080)
                oWS.Cells(row, 7) = dr(StringTable.ReadString(3775250))
                row = row + 1
                oWS.Cells(row, 6) = StringTable.ReadString(3764107)
                oWS.Cells(row, 7) = dr(StringTable.ReadString(3775271))
                row = row + 1
                oWS.Cells(row, 6) = StringTable.ReadString(3764114)
                oWS.Cells(row, 7) = dr(StringTable.ReadString(3764114))
                Dim totalsEnd As String = StringTable.ReadString(107650) & row.ToString

                dr.Close()

                ' Four-decimal formatting covers the whole totals range. Only the last label, in
                ' column F, is made bold.
                oWS.Range(totalsStart, totalsEnd).NumberFormat = "0.0000"
                oWS.Range(oWS.Cells(row, 6), oWS.Cells(row, 6)).Font.Bold = True
                oWS.Range(totalsStart, totalsEnd).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                oWS.Range(totalsFitStart, totalsEnd).EntireColumn.AutoFit()

                ' Re-runs the company query for the second sheet. The reader stays open while the
                ' sheet is created and is read afterwards.
                sql = StringTable.ReadString(3755234) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3760990) & DictionaryAddIn.CompanyId.ToString
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                dr = cmd.ExecuteReader

                excelApp.ActiveWindow.DisplayGridlines = False
                ' Passing only the After argument, set to the current last sheet, appends the new
                ' sheet at the end of the workbook.
                oWS = workbook.Worksheets.Add(, workbook.Worksheets(workbook.Worksheets.Count))
                oWS.Name = StringTable.ReadString(3786636)
                oWS.Columns(1).ColumnWidth = 6.71
                oWS.Columns(2).ColumnWidth = 15.43
                oWS.Columns(3).ColumnWidth = 23.86
                oWS.Columns(4).ColumnWidth = 12.14
                oWS.Columns(5).ColumnWidth = 15.71
                oWS.Columns(6).ColumnWidth = 15.71
                oWS.Columns(7).ColumnWidth = 4.14
                oWS.Columns(8).ColumnWidth = 10.71
                oWS.Columns(9).ColumnWidth = 11.57
                oWS.Columns(10).ColumnWidth = 12.57

                oWS.Rows(1).rowheight = 30

                ' Rows 1–8 of this sheet repeat the first sheet's company and facility header with
                ' the same layout. Changes to either copy must be made to both.
                row = 1

                dr.Read()

                row = row + 1
                oWS.Cells(row, 1) = dr("CMPNYNAM")

                oWS.Range(StringTable.ReadString(3755882), StringTable.ReadString(3755882)).Font.Size = 14
                row = row + 1
                oWS.Cells(row, 1) = dr("ADDRESS1")

                If dr("ADDRESS2").ToString.Trim <> "" Then
                    row = row + 1
                    oWS.Cells(row, 1) = dr("ADDRESS2")
                End If

                If dr("ADDRESS3").ToString.Trim <> "" Then
                    row = row + 1
                    oWS.Cells(row, 1) = dr("ADDRESS3")
                End If

                If dr(StringTable.ReadString(3755904)).ToString.Trim <> "" Then
                    row = row + 1
                    oWS.Cells(row, 1) = dr(StringTable.ReadString(3755904))
                End If

                oWS.Range(StringTable.ReadString(3755929), StringTable.ReadString(3755934)).Font.Size = 9
                row = row + 1
                oWS.Cells(row, 1) = dr(StringTable.ReadString(3755939))

                dr.Close()

                sql = StringTable.ReadString(791640)
                sql &= StringTable.ReadString(3782474)
                sql &= StringTable.ReadString(3782513)
                sql &= StringTable.ReadString(3782560)
                sql &= StringTable.ReadString(3782605)
                sql &= StringTable.ReadString(3782668)
                sql &= StringTable.ReadString(3782711)
                sql &= StringTable.ReadString(3782772)
                sql &= StringTable.ReadString(3782835)
                ' Same facility header query as on the first sheet. The reader from the company
                ' query was closed just above, which frees the connection for it.
                sql = sql & StringTable.ReadString(3783119) & facilitySql & StringTable.ReadString(18808)
                cmd.CommandText = sql
                dr = cmd.ExecuteReader

                dr.Read()

                oWS.Cells(1, 6) = "Credit Facility :"
                oWS.Cells(2, 6) = "Relationship :"
                oWS.Cells(3, 6) = "Payable Term :"
                oWS.Cells(4, 6) = "Multicurrency ID :"
                oWS.Cells(5, 6) = "Include in ARR :"

                oWS.Cells(1, 7) = dr(StringTable.ReadString(2610474)).ToString.Trim
                oWS.Cells(2, 7) = dr(StringTable.ReadString(787578)).ToString.Trim
                oWS.Cells(3, 7) = dr(StringTable.ReadString(1154591))
                oWS.Cells(4, 7) = dr(StringTable.ReadString(787761)).ToString.Trim
                oWS.Cells(5, 7) = dr(StringTable.ReadString(1320041))

                oWS.Range(StringTable.ReadString(3763446), StringTable.ReadString(3763451)).Font.Size = 14
                oWS.Range(StringTable.ReadString(3763446), StringTable.ReadString(3763451)).Font.Bold = True
                oWS.Range(StringTable.ReadString(3763446), StringTable.ReadString(3775544)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignRight
                oWS.Range(StringTable.ReadString(3763446), StringTable.ReadString(3775544)).EntireColumn.AutoFit()

                dr.Close()

                ' Opens the query for the second sheet's table. The header row is fixed at row 9,
                ' which relies on the company block ending by row 7 as on the first sheet.
                sql = StringTable.ReadString(3786653) & facilitySql & StringTable.ReadString(18808)
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandText = sql
                cmd.CommandType = CommandType.Text
                dr = cmd.ExecuteReader

                row = 9
                oWS.Cells(row, 1) = "Amount $"
                oWS.Cells(row, 2) = "Remaining $"
                oWS.Cells(row, 3) = StringTable.ReadString(3784494)
                oWS.Cells(row, 4) = StringTable.ReadString(3784513)
                oWS.Cells(row, 5) = StringTable.ReadString(3784532)

                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 5)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 5)).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)
                ' This autofit runs before any data is written, so it sizes columns A–E to the
                ' header text. The autofit after the loop then resizes them to include the data.
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 5)).EntireColumn.AutoFit()
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 5)).Font.Bold = True
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 5)).Font.Size = 10
                oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 5)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter

                row = row + 1

                ' Uses the same even-row shading rule on columns 1–5. Blank or NULL values leave
                ' their cells empty because DBNull's ToString is empty.
                Do While dr.Read
                    If CInt(row / 2) = row / 2 Then
                        oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 5)).Interior.Color = System.Drawing.ColorTranslator.ToOle(Color.FromArgb(242, 247, 255))
                        oWS.Range(oWS.Cells(row, 1), oWS.Cells(row, 5)).Borders.Color = System.Drawing.ColorTranslator.ToOle(Color.LightGray)
                    End If
                    If dr(StringTable.ReadString(3786163)).ToString.Trim <> "" Then
                        oWS.Cells(row, 1) = dr(StringTable.ReadString(3786163)).ToString.Trim
                    End If
                    If dr(StringTable.ReadString(3786182)).ToString.Trim <> "" Then
                        oWS.Cells(row, 2) = dr(StringTable.ReadString(3786182)).ToString.Trim
                    End If
                    If dr("MODIFYBY").ToString.Trim <> "" Then
                        oWS.Cells(row, 3) = dr("MODIFYBY").ToString.Trim
                    End If
                    If dr("CREATEDDATE").ToString.Trim <> "" Then
                        oWS.Cells(row, 4) = dr("CREATEDDATE").ToString.Trim
                    End If
                    If dr("CRTDDATE").ToString.Trim <> "" Then
                        oWS.Cells(row, 5) = dr("CRTDDATE").ToString.Trim
                    End If
                    row = row + 1
                Loop

                dr.Close()

                ' The range runs from a fixed start cell to the last written row. With no data
                ' rows it covers only the header row.
                oWS.Range(StringTable.ReadString(3765921), StringTable.ReadString(107747) & (row - 1).ToString).EntireColumn.AutoFit()
                oWS.Range(StringTable.ReadString(3765921), StringTable.ReadString(107747) & (row - 1).ToString).BorderAround(, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic)

                ' The starting folder comes from a lookup keyed by the client name. The default
                ' file name joins the facility id, a separator fragment and the vendor id read
                ' earlier.
                saveDialog.InitialDirectory = LookupHandlers.LookupValue2(StringTable.ReadString(3760405), StringTable.ReadString(9819), DictionaryAddIn.ClientName, "", False, False)
                saveDialog.Filter = StringTable.ReadString(3760432)
                saveDialog.Title = StringTable.ReadString(3786931)
                saveDialog.FileName = facilityId & StringTable.ReadString(3760619) & vendorId
                ' Turning off CheckFileExists lets the user type a name for a file that does not
                ' exist yet.
                saveDialog.CheckFileExists = False
                result = saveDialog.ShowDialog

                ' ShowDialog returns DialogResult.Cancel or DialogResult.No when the user
                ' does not pick a file, and in either case nothing is saved.
                If result = DialogResult.Cancel Or result = DialogResult.No Then
                    ' The cancel path closes without saving, quits Excel, releases the COM objects
                    ' and deletes the logo itself. Exit Sub then skips the cleanup and file
                    ' opening at the end of the method.
                    workbook.Close(False, oMissing, oMissing)
                    excelApp.Quit()
                    ReleaseCom(oWS)
                    ReleaseCom(workbook)
                    ReleaseCom(excelApp)
                    If System.IO.File.Exists(Logo) Then System.IO.File.Delete(Logo)
                    Exit Sub
                End If

                ' BuiltinDocumentProperties is late-bound, so each property is looked up by its
                ' name string.
                objWorkBuiltInDocProperties = workbook.BuiltinDocumentProperties
                objWorkBuiltInDocProperties("Title").Value = facilityId & StringTable.ReadString(3760619) & vendorId
                ' Takes the current user and company names from the host application's globals.
                objWorkBuiltInDocProperties("Subject").Value = Microsoft.Dexterity.Applications.Dynamics.Globals.UserName.Value.ToString
                objWorkBuiltInDocProperties("Company").Value = Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyName.Value.ToString
                ' FilterIndex is 1-based. Index 1 saves as an Open XML workbook, 2 as the older
                ' binary format, and any other index as HTML. The file name keeps whatever
                ' extension the dialog produced.
                workbook.SaveAs(saveDialog.FileName, If(saveDialog.FilterIndex = 1, Microsoft.Office.Interop.Excel.XlFileFormat.xlOpenXMLWorkbook, If(saveDialog.FilterIndex = 2, Microsoft.Office.Interop.Excel.XlFileFormat.xlExcel9795, Microsoft.Office.Interop.Excel.XlFileFormat.xlHtml)), oMissing, oMissing, oMissing, oMissing, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlExclusive, oMissing, oMissing, oMissing, oMissing, oMissing)

                ' SaveChanges is true, so any pending changes go to the file just written by
                ' SaveAs.
                workbook.Close(True, oMissing, oMissing)

                excelApp.Quit()

            Catch ex As Exception
                Dim answer As DialogResult = MessageBox.Show(ex.Message)
                ' dr is still Nothing if the failure happened before the first ExecuteReader. An
                ' open reader is closed so that the shared connection can run later commands.
                If dr IsNot Nothing AndAlso Not dr.IsClosed Then dr.Close()
                ' Close is wrapped in its own Try so that a failure here does not stop Quit from
                ' running.
                Try
                    workbook.Close(False, oMissing, oMissing)
                Catch
                End Try
                excelApp.Quit()
            End Try

            '********************************************************
            ' REMOVE UN-USED OBJECTS
            '*******************************************************
            ReleaseCom(oWS)
            ReleaseCom(workbook)
            ReleaseCom(excelApp)
            If System.IO.File.Exists(Logo) Then
                System.IO.File.Delete(Logo)
            End If

            ' The saved workbook is opened for the user through Process.Start. If the dialog was
            ' never reached or the save did not create the file, nothing is opened.
            If System.IO.File.Exists(saveDialog.FileName) Then
                System.Diagnostics.Process.Start(saveDialog.FileName)
            End If
        End Sub
    End Class
End Namespace
