' Builds an Excel workbook for the record keyed by e from SQL queries, asks where to save it and
' opens the saved file. The first worksheet gets a database logo, a company address block, a
' header row, a second address-style block, a line grid, an 18-column detail grid and a totals
' block. A second worksheet repeats the company block and header and adds a five-column table. One
' SqlCommand and one reader variable serve every query, and each reader is closed before the next
' opens. tempIndex is the row cursor most blocks advance; a few blocks start at fixed rows
' instead.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Office.Interop

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpReportGeneration
    ''' <summary>
    ''' e keys the whole report. With its apostrophes doubled it is spliced into the quoted filter
    ''' of every order query, and it also starts the suggested file name and a document property.
    ''' Errors are shown in a message box rather than thrown to the caller.
    ''' </summary>
    Public Sub CO_POSaveToExcel(ByVal e As String)
        Dim result As Integer
        Dim dlgResult As Integer
        Dim opt As Object

        ' Created outside the Try so the code after it can read dlg.FileName to open the saved
        ' workbook.
        Dim dlg As New System.Windows.Forms.SaveFileDialog
        Dim logoFilename As String
        Dim tempIndex As Integer

        ' Missing.Value fills the optional COM parameters of Workbooks.Add, BorderAround, SaveAs
        ' and Close, so Excel applies its own defaults for them.
        Dim ignoreMe As Object = System.Reflection.Missing.Value
        Dim sConnDoc As String
        Dim sngCommand As New System.Data.SqlClient.SqlCommand
        ' Starts as Nothing so the Catch block can tell whether a reader was ever opened before it
        ' tries to close one.
        Dim sngReader As System.Data.SqlClient.SqlDataReader = Nothing

        Dim sFill As String
        Dim sCurrencyID As String

        ' Starts a separate Excel instance through COM. Every exit path calls Quit and releases
        ' this object; otherwise the Excel process can keep running after the method returns.
        Dim excelApp As Microsoft.Office.Interop.Excel.Application = New Microsoft.Office.Interop.Excel.ApplicationClass
        ' A new workbook with Excel's default sheets; its first sheet is used now and a second
        ' sheet is appended later.
        Dim excelBook As Microsoft.Office.Interop.Excel.Workbook = excelApp.Workbooks.Add(ignoreMe)
        Dim excelSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim excelRange As String, ponumber As String, fitRange As String, sRange As String

        Dim itemStart As Integer
        Dim idx As Integer

        sFill = ""
        sCurrencyID = ""
        ' Stays empty when the logo query returns no row; cleanup deletes only a file that
        ' actually exists at this path.
        logoFilename = ""

        ' The sheet is looked up by a key from the resource table, so that key must match a sheet
        ' the new workbook already has. This lookup runs before the Try, so a failure here is not
        ' handled by the Catch below.
        excelSheet = excelBook.Sheets(CO_tgpResources.CO_View_Resource(3300172))

        Try

            ' Renames the sheet and hides gridlines in the active window, which shows the new
            ' workbook's active sheet at this point.
            excelSheet.Name = CO_tgpResources.CO_View_Resource(3301114)
            excelApp.ActiveWindow.DisplayGridlines = False

            ' CallByName with CallType.Let uses late binding to set a property, whose name comes
            ' from the resource table, to 15 on each of columns A through J. The same pattern sets
            ' a resource-named property of row 1 to 60 below.
            CallByName(excelSheet.Columns(1), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(2), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(3), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(4), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(5), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(6), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(7), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(8), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(9), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(10), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Rows(1), CO_tgpResources.CO_View_Resource(3301227), CallType.Let, 60)

            ' tempIndex is the row cursor. Starting at 1 keeps row 1 for the logo, so the first
            ' text lands on row 2.
            tempIndex = 1
            sConnDoc = CO_tgpResources.CO_View_Resource(3300185)
            ' Every query runs through this one command on the shared connection CO_sConn; only
            ' CommandText, and sometimes CommandType, change between queries.
            sngCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sngCommand.CommandText = sConnDoc

            sngReader = sngCommand.ExecuteReader

            ' The result of Read is ignored here; HasRows decides whether a logo exists, and only
            ' the first row is ever used.
            sngReader.Read()

            If sngReader.HasRows Then

                ' DirectCast requires the column to hold a byte array. A database NULL arrives as
                ' DBNull and raises an InvalidCastException, which the outer Catch reports.
                Dim imgData As Byte() = DirectCast(sngReader(CO_tgpResources.CO_View_Resource(3300503)), Byte())
                ' The image is decoded from the in-memory bytes. The stream and the image are both
                ' disposed when these Using blocks end, which happens after the picture has been
                ' inserted.
                Using ms As New IO.MemoryStream(imgData)
                Using imgOrig As System.Drawing.Image = System.Drawing.Image.FromStream(ms)

                ' The logo file is written to the folder returned by CO_GetUserDataPath, under a
                ' name taken from the resource table.
                logoFilename = System.IO.Path.Combine(CO_GetUserDataPath(), CO_tgpResources.CO_View_Resource(3300512))

                imgOrig.Save(logoFilename)

                ' AddPicture receives LinkToFile and SaveWithDocument both true and places the
                ' picture at the top-left corner, 75 by 75 points. Because the picture is stored
                ' in the workbook, the temporary file can be deleted at the end.
                excelSheet.Shapes.AddPicture(logoFilename, Microsoft.Office.Core.MsoTriState.msoCTrue, Microsoft.Office.Core.MsoTriState.msoCTrue, 0, 0, 75.0#, 75.0#)
                End Using
                ms.Close()
                End Using
            End If
            ' Closed before the next ExecuteReader, because the shared connection cannot run
            ' another command while this reader is open unless the connection allows multiple
            ' active result sets.
            sngReader.Close()

            '-------------------------------------------
            ' LOOP and RETURN THE INFORMATION
            '-------------------------------------------
            sConnDoc = CO_tgpResources.CO_View_Resource(3300573) & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & CO_tgpResources.CO_View_Resource(3306379) & Dynamics.Globals.CompanyId.Value.ToString
            ' The query just built appends the system database name held in CO_TGPSystemDatabase
            ' and the current Dynamics company ID to resource fragments.
            sngCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sngCommand.CommandType = CommandType.Text
            sngCommand.CommandText = sConnDoc
            sngReader = sngCommand.ExecuteReader

            ' Only the first row is read, and unlike the logo query there is no row check. With no
            ' row, the first column access throws and the Catch reports the error.
            sngReader.Read()

            'Company Name
            tempIndex += 1
            excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(1766254))
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301257), CO_tgpResources.CO_View_Resource(3301257)).Font.Size = 12

            'Address Line 1
            tempIndex += 1
            ' The company block fills column D downwards: row 2 holds the name and row 3 the first
            ' address line. Each optional line below is written only when it is not blank, so
            ' blank lines leave no gaps.
            excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(3301271))

            ' Trim of ToString treats DBNull as blank, because DBNull.ToString returns an empty
            ' string.
            If sngReader(CO_tgpResources.CO_View_Resource(366733)).ToString.Trim <> "" Then
                tempIndex += 1
                excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(366733))
            End If

            'Address Line 2
            If sngReader(CO_tgpResources.CO_View_Resource(366750)).ToString.Trim <> "" Then
                tempIndex += 1
                excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(366750))
            End If

            'Address Line 3
            If sngReader(CO_tgpResources.CO_View_Resource(3301288)).ToString.Trim <> "" Then
                tempIndex += 1
                excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(3301288))
            End If
            ' This font range comes from fixed resource cells, not from tempIndex, so it does not
            ' follow how many optional lines were written.
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301313), CO_tgpResources.CO_View_Resource(3301318)).Font.Size = 12

            'City,Sate Zip
            tempIndex += 1
            ' The city line lands on row 4 when all three optional lines are blank and on row 7
            ' when all are filled. Row 7's header cells are in columns A, B, C, F and H, so column
            ' D on that row is never overwritten.
            excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(3301323))

            sngReader.Close()

            '-------------------------------------------
            ' LOOP and RETURN THE INFORMATION
            '-------------------------------------------
            sConnDoc = CO_tgpResources.CO_View_Resource(87699)
            ' The order header query is assembled from nine resource fragments, and e is appended
            ' after them.
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3327857)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3327896)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3327943)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3327988)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328051)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328094)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328155)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328218)
            ' Replace doubles each apostrophe in e, so the value stays a single quoted literal in
            ' the SQL text; every query filtered by e does the same.
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328502) & Replace(e, "'", "''") & CO_tgpResources.CO_View_Resource(16747)
            sngCommand.CommandText = sConnDoc

            sngReader = sngCommand.ExecuteReader

            sngReader.Read()

            ' Header labels go in fixed row 7 at columns A, B, C, F and H, and the values from the
            ' first result row go directly beneath them in row 8.
            excelSheet.Cells(7, 1) = CO_tgpResources.CO_View_Resource(3328567)
            excelSheet.Cells(7, 2) = CO_tgpResources.CO_View_Resource(3328584)
            excelSheet.Cells(7, 3) = CO_tgpResources.CO_View_Resource(3306584)
            excelSheet.Cells(7, 6) = CO_tgpResources.CO_View_Resource(3301504)
            excelSheet.Cells(7, 8) = CO_tgpResources.CO_View_Resource(3318195)

            ' Text values are trimmed. The values for columns C and H are assigned as returned, so
            ' Excel receives the reader's own type instead of a string.
            excelSheet.Cells(8, 1) = sngReader(CO_tgpResources.CO_View_Resource(1766218)).ToString.Trim
            ponumber = sngReader(CO_tgpResources.CO_View_Resource(83978)).ToString.Trim
            excelSheet.Cells(8, 2) = sngReader(CO_tgpResources.CO_View_Resource(83978)).ToString.Trim
            excelSheet.Cells(8, 3) = sngReader(CO_tgpResources.CO_View_Resource(428472))
            excelSheet.Cells(8, 6) = sngReader(CO_tgpResources.CO_View_Resource(84125)).ToString.Trim
            excelSheet.Cells(8, 8) = sngReader(CO_tgpResources.CO_View_Resource(593423))
            ' Bold and 12-point text apply to one resource-defined range; centering and AutoFit
            ' use a range ending at another resource cell. AutoFit resizes whole columns, which
            ' overrides the width of 15 set earlier for those columns.
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3308818), CO_tgpResources.CO_View_Resource(3308823)).Font.Size = 12
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3308818), CO_tgpResources.CO_View_Resource(3308823)).Font.Bold = True
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3308818), CO_tgpResources.CO_View_Resource(3320927)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3308818), CO_tgpResources.CO_View_Resource(3320927)).EntireColumn.AutoFit()
            sngReader.Close()

            '------------------------------
            ' BEGIN LINE ITEMS 
            '------------------------------
            excelSheet.Cells(10, 1) = CO_tgpResources.CO_View_Resource(175208)
            ' The banner in A10 is bolded, then merged across to a resource cell, shaded light
            ' blue and boxed. Merging after writing keeps the text, because it sits in the
            ' top-left cell of the merge.
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301717)).Font.Bold = True
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301717), CO_tgpResources.CO_View_Resource(3301805)).Merge()
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301717), CO_tgpResources.CO_View_Resource(3301805)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(218, 227, 243))
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301717), CO_tgpResources.CO_View_Resource(3301805)).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)

            ' This query reads one row holding the currency ID and the second block. sCurrencyID
            ' is kept for the suggested file name and for the title property at save time.
            sConnDoc = CO_tgpResources.CO_View_Resource(3328605) & Replace(e, "'", "''") & CO_tgpResources.CO_View_Resource(16747)
            sngCommand.CommandText = sConnDoc
            sngCommand.CommandType = CommandType.Text
            sngReader = sngCommand.ExecuteReader
            sngReader.Read()
            sCurrencyID = CStr(sngReader(CO_tgpResources.CO_View_Resource(205445)))

            excelSheet.Cells(11, 1) = sngReader(CO_tgpResources.CO_View_Resource(205445)) + CO_tgpResources.CO_View_Resource(96823) + sngReader(CO_tgpResources.CO_View_Resource(1246910))
            ' The second block always starts at row 11. idx remembers that row so the right-hand
            ' border below can span the whole block.
            tempIndex = 11
            idx = tempIndex

            ' As in the company block, each optional line takes a row only when it is not blank.
            ' These lines use the same resource keys as the company lines but read them from this
            ' query's row.
            If sngReader(CO_tgpResources.CO_View_Resource(366733)).ToString.Trim <> "" Then
                tempIndex += 1
                excelSheet.Cells(tempIndex, 1) = sngReader(CO_tgpResources.CO_View_Resource(366733))
            End If

            If sngReader(CO_tgpResources.CO_View_Resource(366750)).ToString.Trim <> "" Then
                tempIndex += 1
                excelSheet.Cells(tempIndex, 1) = sngReader(CO_tgpResources.CO_View_Resource(366750))
            End If

            tempIndex += 1
            ' The last two lines each join reader values with the resource separator 94134. With
            ' both optional lines present the block ends at row 15; with neither it ends at row
            ' 13.
            excelSheet.Cells(tempIndex, 1) = sngReader(CO_tgpResources.CO_View_Resource(3301323)).ToString.Trim & CO_tgpResources.CO_View_Resource(94134) & sngReader(CO_tgpResources.CO_View_Resource(714562)).ToString.Trim

            tempIndex += 1
            excelSheet.Cells(tempIndex, 1) = sngReader(CO_tgpResources.CO_View_Resource(366784)) + CO_tgpResources.CO_View_Resource(94134) + sngReader(CO_tgpResources.CO_View_Resource(366793)) + CO_tgpResources.CO_View_Resource(94134) + sngReader(CO_tgpResources.CO_View_Resource(714495))

            ' A bottom edge under columns A to D on the last block row, plus a right edge on
            ' column D from idx downward, close the block on two sides.
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 4)).Borders(Excel.XlBordersIndex.xlEdgeBottom).Color = Excel.XlAutoFillType.xlFillDefault
            excelSheet.Range(excelSheet.Cells(idx, 4), excelSheet.Cells(tempIndex, 4)).Borders(Excel.XlBordersIndex.xlEdgeRight).Color = Excel.XlAutoFillType.xlFillDefault
            sngReader.Close()

            '--------------------
            '  Item Information
            '--------------------
            sConnDoc = CO_tgpResources.CO_View_Resource(3329167) & Replace(e, "'", "''") & CO_tgpResources.CO_View_Resource(16747)
            ' The line query's reader stays open while the header row is formatted; its rows are
            ' read in the loop below.
            sngCommand.CommandText = sConnDoc
            sngCommand.CommandType = CommandType.Text
            sngReader = sngCommand.ExecuteReader

            ' The header sits two rows below the block, so it falls on row 15, 16 or 17 depending
            ' on how many optional lines were written.
            tempIndex += 2
            excelSheet.Cells(tempIndex, 1) = CO_tgpResources.CO_View_Resource(3329439)
            ' Header cells A:B and C:E are merged, and the loop merges the same spans in each data
            ' row so the columns line up.
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 2)).Merge()

            excelSheet.Cells(tempIndex, 3) = CO_tgpResources.CO_View_Resource(3329470)
            excelSheet.Range(excelSheet.Cells(tempIndex, 3), excelSheet.Cells(tempIndex, 5)).Merge()

            excelSheet.Cells(tempIndex, 6) = CO_tgpResources.CO_View_Resource(3309030)
            excelSheet.Cells(tempIndex, 7) = CO_tgpResources.CO_View_Resource(3329495)
            ' The seven header cells get a light-blue fill, a thin outer box, wrapping, bold
            ' 12-point text and centering.
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(218, 227, 243))

            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).WrapText = True
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Font.Bold = True
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Font.Size = 12
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter

            ' Data rows restart at fixed row 22 rather than following the header, which leaves the
            ' rows between the header and row 22 empty.
            tempIndex = 22 'start at line 22

            While sngReader.Read

                ' Zebra shading: result equals tempIndex / 2 only on even rows. Row 22 gives 11 =
                ' 11.0 and is shaded grey with light grey borders. Row 23 gives 11.5, CInt rounds
                ' that to 12, the comparison fails, and the row stays white.
                result = CInt(tempIndex / 2)
                If result = tempIndex / 2 Then
                    excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(242, 242, 242))
                    excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Borders.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightGray)
                End If

                ' A NULL field comes back as DBNull, never Nothing, and its ToString is empty, so
                ' blank or NULL values leave the cell untouched.
                If sngReader(CO_tgpResources.CO_View_Resource(3329520)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3329520)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 1) = sngReader(CO_tgpResources.CO_View_Resource(3329520)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3329541)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3329541)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 3) = sngReader(CO_tgpResources.CO_View_Resource(3329541)).ToString.Trim
                ' The merges run for every row, even when the field was skipped, so the grid keeps
                ' the header's spans.
                excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 2)).Merge()
                excelSheet.Range(excelSheet.Cells(tempIndex, 3), excelSheet.Cells(tempIndex, 5)).Merge()
                If sngReader(CO_tgpResources.CO_View_Resource(3329566)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3329566)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 6) = sngReader(CO_tgpResources.CO_View_Resource(3329566)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3329601)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3329601)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 7) = sngReader(CO_tgpResources.CO_View_Resource(3329601)).ToString.Trim
                ' Each data row advances the cursor, so after the loop tempIndex is one past the
                ' last written row; with no rows it stays at 22.
                tempIndex += 1
            End While
            sngReader.Close()

            ' Boxes the line grid from a resource start cell down to the last written row; with no
            ' rows the end row is 21.
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301838), CO_tgpResources.CO_View_Resource(156529) & (tempIndex - 1).ToString).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)

            '--------------------------------
            'Do the Currency Information
            '-------------------------------
            tempIndex += 2
            ' The detail grid header starts two rows below the line grid and fills columns A
            ' through R. Several of its labels reuse resource keys that also name the columns read
            ' in the loop below.
            excelSheet.Cells(tempIndex, 1) = CO_tgpResources.CO_View_Resource(158586)
            excelSheet.Cells(tempIndex, 2) = CO_tgpResources.CO_View_Resource(3319914)
            excelSheet.Cells(tempIndex, 3) = CO_tgpResources.CO_View_Resource(87566)
            excelSheet.Cells(tempIndex, 4) = CO_tgpResources.CO_View_Resource(204912)
            excelSheet.Cells(tempIndex, 5) = CO_tgpResources.CO_View_Resource(3329624)
            excelSheet.Cells(tempIndex, 6) = CO_tgpResources.CO_View_Resource(3311553)
            excelSheet.Cells(tempIndex, 7) = CO_tgpResources.CO_View_Resource(3329657)
            excelSheet.Cells(tempIndex, 8) = CO_tgpResources.CO_View_Resource(3329684)
            excelSheet.Cells(tempIndex, 9) = CO_tgpResources.CO_View_Resource(3329701)
            excelSheet.Cells(tempIndex, 10) = CO_tgpResources.CO_View_Resource(3329738)
            excelSheet.Cells(tempIndex, 11) = CO_tgpResources.CO_View_Resource(3329765)
            excelSheet.Cells(tempIndex, 12) = CO_tgpResources.CO_View_Resource(3329792)
            excelSheet.Cells(tempIndex, 13) = CO_tgpResources.CO_View_Resource(3329837)
            excelSheet.Cells(tempIndex, 14) = CO_tgpResources.CO_View_Resource(3309314)
            excelSheet.Cells(tempIndex, 15) = CO_tgpResources.CO_View_Resource(3329858)
            excelSheet.Cells(tempIndex, 16) = CO_tgpResources.CO_View_Resource(3329877)
            excelSheet.Cells(tempIndex, 17) = CO_tgpResources.CO_View_Resource(3329896)
            excelSheet.Cells(tempIndex, 18) = CO_tgpResources.CO_View_Resource(3329915)

            ' Columns A to G and H to R are styled as two separate blocks, so each one gets its
            ' own outer border.
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(218, 227, 243))
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).WrapText = True
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Font.Bold = True
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Font.Size = 12
            excelSheet.Range(excelSheet.Cells(tempIndex, 8), excelSheet.Cells(tempIndex, 18)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            excelSheet.Range(excelSheet.Cells(tempIndex, 8), excelSheet.Cells(tempIndex, 18)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(218, 227, 243))
            excelSheet.Range(excelSheet.Cells(tempIndex, 8), excelSheet.Cells(tempIndex, 18)).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)
            excelSheet.Range(excelSheet.Cells(tempIndex, 8), excelSheet.Cells(tempIndex, 18)).WrapText = True
            excelSheet.Range(excelSheet.Cells(tempIndex, 8), excelSheet.Cells(tempIndex, 18)).Font.Bold = True
            excelSheet.Range(excelSheet.Cells(tempIndex, 8), excelSheet.Cells(tempIndex, 18)).Font.Size = 12

            ' The detail query is built from fourteen resource fragments, and e is appended after
            ' the last one.
            sConnDoc = CO_tgpResources.CO_View_Resource(3329934)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330057)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330363)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330523)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330554)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330593)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330642)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330699)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330748)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330793)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3330876)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3331084)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3331121)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3331325) & Replace(e, "'", "''") & CO_tgpResources.CO_View_Resource(16747)
            sngCommand.CommandText = sConnDoc
            sngCommand.CommandType = CommandType.Text
            sngReader = sngCommand.ExecuteReader

            tempIndex += 1
            ' Data rows start right under the header. itemStart keeps that row for the column fit
            ' and the borders applied after the loop.
            itemStart = tempIndex
            While sngReader.Read
                ' The same even-row test as the line grid, applied to both column blocks. Which
                ' rows turn grey depends on where this grid starts, not on each item's position in
                ' the results.
                result = CInt(tempIndex / 2)

                If result = tempIndex / 2 Then      'Colored the Line 
                    excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(242, 242, 242))
                    excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 7)).Borders.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightGray)
                    excelSheet.Range(excelSheet.Cells(tempIndex, 8), excelSheet.Cells(tempIndex, 18)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(242, 242, 242))
                    excelSheet.Range(excelSheet.Cells(tempIndex, 8), excelSheet.Cells(tempIndex, 18)).Borders.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightGray)
                End If

                ' Columns A to N are written only when the field is not blank. They are trimmed,
                ' except F, G and J to L, which keep the reader's type.
                If sngReader(CO_tgpResources.CO_View_Resource(158586)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(158586)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 1) = sngReader(CO_tgpResources.CO_View_Resource(158586)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3320100)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3320100)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 2) = sngReader(CO_tgpResources.CO_View_Resource(3320100)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(87566)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(87566)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 3) = sngReader(CO_tgpResources.CO_View_Resource(87566)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(204912)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(204912)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(204912)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3331364)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3331364)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 5) = sngReader(CO_tgpResources.CO_View_Resource(3331364)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3320134)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3320134)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 6) = sngReader(CO_tgpResources.CO_View_Resource(3320134))
                If sngReader(CO_tgpResources.CO_View_Resource(3331395)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3331395)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 7) = sngReader(CO_tgpResources.CO_View_Resource(3331395))
                ' Column G gets the resource number format on every data row, whether or not a
                ' value was written there.
                excelSheet.Range(excelSheet.Cells(tempIndex, 7), excelSheet.Cells(tempIndex, 7)).NumberFormat = CO_tgpResources.CO_View_Resource(3305570)
                If sngReader(CO_tgpResources.CO_View_Resource(3329684)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3329684)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 8) = sngReader(CO_tgpResources.CO_View_Resource(3329684)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3331420)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3331420)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 9) = sngReader(CO_tgpResources.CO_View_Resource(3331420)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3331455)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3331455)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 10) = sngReader(CO_tgpResources.CO_View_Resource(3331455))
                If sngReader(CO_tgpResources.CO_View_Resource(3331480)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3331480)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 11) = sngReader(CO_tgpResources.CO_View_Resource(3331480))
                If sngReader(CO_tgpResources.CO_View_Resource(3331505)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3331505)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 12) = sngReader(CO_tgpResources.CO_View_Resource(3331505))
                If sngReader(CO_tgpResources.CO_View_Resource(3329837)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3329837)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 13) = sngReader(CO_tgpResources.CO_View_Resource(3329837)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3331546)) IsNot Nothing And sngReader(CO_tgpResources.CO_View_Resource(3331546)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 14) = sngReader(CO_tgpResources.CO_View_Resource(3331546)).ToString.Trim
                ' Columns O to R are written unconditionally, so a NULL becomes an empty string in
                ' those cells.
                excelSheet.Cells(tempIndex, 15) = sngReader(CO_tgpResources.CO_View_Resource(3331565)).ToString.Trim
                excelSheet.Cells(tempIndex, 16) = sngReader(CO_tgpResources.CO_View_Resource(3331582)).ToString.Trim
                excelSheet.Cells(tempIndex, 17) = sngReader(CO_tgpResources.CO_View_Resource(3331599)).ToString.Trim
                excelSheet.Cells(tempIndex, 18) = sngReader(CO_tgpResources.CO_View_Resource(3331616)).ToString.Trim
                tempIndex += 1

            End While
            sngReader.Close()

            ' After the loop, tempIndex - 1 is the last data row. AutoFit covers resource-named
            ' columns over the data rows, and two borders box the left and right column groups.
            ' For example, items on rows 26 to 30 give ranges ending at row 30.
            excelSheet.Range(CO_tgpResources.CO_View_Resource(729820) & itemStart.ToString, CO_tgpResources.CO_View_Resource(483566) & (tempIndex - 1).ToString).EntireColumn.AutoFit()
            excelSheet.Range(CO_tgpResources.CO_View_Resource(434116) & itemStart.ToString, CO_tgpResources.CO_View_Resource(156529) & (tempIndex - 1).ToString).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)
            excelSheet.Range(CO_tgpResources.CO_View_Resource(602061) & itemStart.ToString, CO_tgpResources.CO_View_Resource(156750) & (tempIndex - 1).ToString).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)

            '--------------------------------
            ' TOTALS
            '--------------------------------
            tempIndex += 1
            ' Totals begin one blank row below the detail grid. This query also reads a single row
            ' filtered by e.
            sConnDoc = CO_tgpResources.CO_View_Resource(3331633) & Replace(e, "'", "''") & CO_tgpResources.CO_View_Resource(16747)
            sngCommand.CommandText = sConnDoc
            sngCommand.CommandType = CommandType.Text
            sngReader = sngCommand.ExecuteReader
            sngReader.Read()

            ' sRange marks the first total's cell and fitRange a resource-named column on that
            ' row. excelRange, set below, marks the last total's cell; together they define the
            ' format, border and AutoFit ranges.
            sRange = CO_tgpResources.CO_View_Resource(156529) & tempIndex.ToString
            fitRange = CO_tgpResources.CO_View_Resource(509575) & tempIndex.ToString
            ' Six label and value pairs go in columns F and G on consecutive rows. Example: detail
            ' rows ending at 30 leave tempIndex at 31, the totals then use rows 32 to 37, and only
            ' row 37 is bolded.
            excelSheet.Cells(tempIndex, 6) = CO_tgpResources.CO_View_Resource(3309389)
            excelSheet.Cells(tempIndex, 7) = sngReader(CO_tgpResources.CO_View_Resource(207494))
            tempIndex += 1
            excelSheet.Cells(tempIndex, 6) = CO_tgpResources.CO_View_Resource(3309408)
            excelSheet.Cells(tempIndex, 7) = sngReader(CO_tgpResources.CO_View_Resource(3320579))
            tempIndex += 1
            excelSheet.Cells(tempIndex, 6) = CO_tgpResources.CO_View_Resource(3309437)
            excelSheet.Cells(tempIndex, 7) = sngReader(CO_tgpResources.CO_View_Resource(3320606))
            tempIndex += 1
            excelSheet.Cells(tempIndex, 6) = CO_tgpResources.CO_View_Resource(3309452)
            excelSheet.Cells(tempIndex, 7) = sngReader(CO_tgpResources.CO_View_Resource(3320633))
            tempIndex += 1
            excelSheet.Cells(tempIndex, 6) = CO_tgpResources.CO_View_Resource(3309479)
            excelSheet.Cells(tempIndex, 7) = sngReader(CO_tgpResources.CO_View_Resource(3320654))
            tempIndex += 1
            excelSheet.Cells(tempIndex, 6) = CO_tgpResources.CO_View_Resource(3309486)
            ' The last pair reads the column that has the same resource key as its label.
            excelSheet.Cells(tempIndex, 7) = sngReader(CO_tgpResources.CO_View_Resource(3309486))
            excelRange = CO_tgpResources.CO_View_Resource(156529) & tempIndex.ToString
            sngReader.Close()

            ' The number format and the outer border cover everything from sRange to excelRange,
            ' while bold applies to the final pair only.
            excelSheet.Range(sRange, excelRange).NumberFormat = CO_tgpResources.CO_View_Resource(3305570)
            excelSheet.Range(excelSheet.Cells(tempIndex, 6), excelSheet.Cells(tempIndex, 7)).Font.Bold = True
            excelSheet.Range(sRange, excelRange).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)
            excelSheet.Range(fitRange, excelRange).EntireColumn.AutoFit()

            '-------------------------------------------
            ' LOOP and RETURN THE INFORMATION
            '-------------------------------------------
            sConnDoc = CO_tgpResources.CO_View_Resource(3300573) & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & CO_tgpResources.CO_View_Resource(3306379) & Dynamics.Globals.CompanyId.Value.ToString
            ' The company query is run again for the second sheet because the first reader was
            ' closed. This reader stays open while the sheet is added and sized.
            sngCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sngCommand.CommandType = CommandType.Text
            sngCommand.CommandText = sConnDoc
            sngReader = sngCommand.ExecuteReader

            excelApp.ActiveWindow.DisplayGridlines = False
            ' Passing only the After argument appends the new sheet after the current last sheet.
            ' excelSheet now points at it, so every following cell write targets the second sheet.
            excelSheet = excelBook.Worksheets.Add(, excelBook.Worksheets(excelBook.Worksheets.Count))
            excelSheet.Name = CO_tgpResources.CO_View_Resource(3332019)

            ' Applies the same column and row-1 sizing as the first sheet; no logo is placed on
            ' this sheet.
            CallByName(excelSheet.Columns(1), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(2), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(3), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(4), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(5), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(6), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(7), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(8), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(9), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Columns(10), CO_tgpResources.CO_View_Resource(3301204), CallType.Let, 15.0)
            CallByName(excelSheet.Rows(1), CO_tgpResources.CO_View_Resource(3301227), CallType.Let, 60)

            ' The second sheet's company block repeats the first sheet's layout, starting from row
            ' 2.
            tempIndex = 1
            sngReader.Read()

            'Company Name
            tempIndex += 1
            excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(1766254))
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301257), CO_tgpResources.CO_View_Resource(3301257)).Font.Size = 12

            'Address Line 1
            tempIndex += 1
            excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(3301271))

            If sngReader(CO_tgpResources.CO_View_Resource(366733)).ToString.Trim <> "" Then
                tempIndex += 1
                excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(366733))
            End If

            'Address Line 2
            If sngReader(CO_tgpResources.CO_View_Resource(366750)).ToString.Trim <> "" Then
                tempIndex += 1
                excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(366750))
            End If

            'Address Line 3
            If sngReader(CO_tgpResources.CO_View_Resource(3301288)).ToString.Trim <> "" Then
                tempIndex += 1
                excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(3301288))
            End If
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3301313), CO_tgpResources.CO_View_Resource(3301318)).Font.Size = 12

            'City,Sate Zip
            tempIndex += 1
            excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(3301323))

            sngReader.Close()

            '-------------------------------------------
            ' LOOP and RETURN THE INFORMATION
            '-------------------------------------------
            sConnDoc = CO_tgpResources.CO_View_Resource(87699)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3327857)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3327896)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3327943)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3327988)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328051)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328094)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328155)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328218)
            sConnDoc = sConnDoc & CO_tgpResources.CO_View_Resource(3328502) & Replace(e, "'", "''") & CO_tgpResources.CO_View_Resource(16747)
            sngCommand.CommandText = sConnDoc

            sngReader = sngCommand.ExecuteReader

            sngReader.Read()

            ' Rows 7 and 8 repeat the first sheet's order header, using the same query and the
            ' same cells.
            excelSheet.Cells(7, 1) = CO_tgpResources.CO_View_Resource(3328567)
            excelSheet.Cells(7, 2) = CO_tgpResources.CO_View_Resource(3328584)
            excelSheet.Cells(7, 3) = CO_tgpResources.CO_View_Resource(3306584)
            excelSheet.Cells(7, 6) = CO_tgpResources.CO_View_Resource(3301504)
            excelSheet.Cells(7, 8) = CO_tgpResources.CO_View_Resource(3318195)

            excelSheet.Cells(8, 1) = sngReader(CO_tgpResources.CO_View_Resource(1766218)).ToString.Trim
            excelSheet.Cells(8, 2) = sngReader(CO_tgpResources.CO_View_Resource(83978)).ToString.Trim
            excelSheet.Cells(8, 3) = sngReader(CO_tgpResources.CO_View_Resource(428472))
            excelSheet.Cells(8, 6) = sngReader(CO_tgpResources.CO_View_Resource(84125)).ToString.Trim
            excelSheet.Cells(8, 8) = sngReader(CO_tgpResources.CO_View_Resource(593423))
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3308818), CO_tgpResources.CO_View_Resource(3308823)).Font.Size = 12
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3308818), CO_tgpResources.CO_View_Resource(3308823)).Font.Bold = True
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3308818), CO_tgpResources.CO_View_Resource(3320927)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3308818), CO_tgpResources.CO_View_Resource(3320927)).EntireColumn.AutoFit()
            sngReader.Close()

            ' The second sheet's table comes from its own query filtered by e, and the connection
            ' is assigned again before it runs.
            sConnDoc = CO_tgpResources.CO_View_Resource(3332036) & Replace(e, "'", "''") & CO_tgpResources.CO_View_Resource(16747)
            sngCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sngCommand.CommandText = sConnDoc
            sngCommand.CommandType = CommandType.Text
            sngReader = sngCommand.ExecuteReader

            ' The table header is fixed at row 10, with labels that match columns N to R of the
            ' detail grid. Its AutoFit runs before any data exists; the fit after the loop
            ' measures again with the data in place.
            tempIndex = 10
            excelSheet.Cells(tempIndex, 1) = CO_tgpResources.CO_View_Resource(3309314)
            excelSheet.Cells(tempIndex, 2) = CO_tgpResources.CO_View_Resource(3329858)
            excelSheet.Cells(tempIndex, 3) = CO_tgpResources.CO_View_Resource(3329877)
            excelSheet.Cells(tempIndex, 4) = CO_tgpResources.CO_View_Resource(3329896)
            excelSheet.Cells(tempIndex, 5) = CO_tgpResources.CO_View_Resource(3329915)
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 5)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(218, 227, 243))
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 5)).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 5)).EntireColumn.AutoFit()
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 5)).Font.Bold = True
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 5)).Font.Size = 12
            excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 5)).HorizontalAlignment = Microsoft.Office.Interop.Excel.XlHAlign.xlHAlignCenter
            tempIndex += 1

            ' Rows start at 11, so the even-row test shades rows 12, 14 and so on.
            While sngReader.Read
                result = CInt(tempIndex / 2)

                If result = tempIndex / 2 Then      'Colored the Line 
                    excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 5)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(242, 242, 242))
                    excelSheet.Range(excelSheet.Cells(tempIndex, 1), excelSheet.Cells(tempIndex, 5)).Borders.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.LightGray)
                End If

                ' Blank fields are skipped with the same Trim check, but without the Nothing test
                ' used on the first sheet.
                If sngReader(CO_tgpResources.CO_View_Resource(3331546)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 1) = sngReader(CO_tgpResources.CO_View_Resource(3331546)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3331565)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 2) = sngReader(CO_tgpResources.CO_View_Resource(3331565)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3331582)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 3) = sngReader(CO_tgpResources.CO_View_Resource(3331582)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3331599)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 4) = sngReader(CO_tgpResources.CO_View_Resource(3331599)).ToString.Trim
                If sngReader(CO_tgpResources.CO_View_Resource(3331616)).ToString.Trim <> "" Then excelSheet.Cells(tempIndex, 5) = sngReader(CO_tgpResources.CO_View_Resource(3331616)).ToString.Trim
                tempIndex += 1

            End While
            sngReader.Close()

            ' Fits the columns and draws a box from a resource start cell down to tempIndex - 1;
            ' with no rows that end row is 10, the header.
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3311304), CO_tgpResources.CO_View_Resource(156626) & (tempIndex - 1).ToString).EntireColumn.AutoFit()
            excelSheet.Range(CO_tgpResources.CO_View_Resource(3311304), CO_tgpResources.CO_View_Resource(156626) & (tempIndex - 1).ToString).BorderAround(ignoreMe, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic, ignoreMe)

            '-------------------------------- 
            ' SAVE THE FILE
            '--------------------------------
            dlg.InitialDirectory = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_tgpResources.CO_View_Resource(3305862), CO_tgpResources.CO_View_Resource(7725), Dynamics.Globals.UserId.Value.ToString, "", False, False)
            dlg.Filter = CO_tgpResources.CO_View_Resource(3305889)
            dlg.Title = CO_tgpResources.CO_View_Resource(3332314)
            ' The suggested name is e, then a resource separator, then the currency ID read by the
            ' second-block query.
            dlg.FileName = e & CO_tgpResources.CO_View_Resource(3306076) & sCurrencyID
            dlg.CheckFileExists = False
            ' ShowDialog is modal. Its DialogResult is stored as an Integer and compared against
            ' the enum below.
            dlgResult = dlg.ShowDialog

            ' On Cancel or No nothing is saved. The workbook closes unsaved, Excel quits, and the
            ' COM objects and logo file are released and deleted here, because Exit Sub skips the
            ' cleanup after the Try.
            If dlgResult = Windows.Forms.DialogResult.Cancel Or dlgResult = Windows.Forms.DialogResult.No Then
                excelBook.Close(False, ignoreMe, ignoreMe)
                excelApp.Quit()
                CO_ReleaseObject(excelSheet)
                CO_ReleaseObject(excelBook)
                CO_ReleaseObject(excelApp)
                If System.IO.File.Exists(logoFilename) Then
                    System.IO.File.Delete(logoFilename)
                End If
                Exit Sub
            End If

            ' The built-in document properties are reached by late binding. CallByName sets a
            ' resource-named member on three properties looked up by resource names: the
            ' name-plus-currency text, the Dynamics user name and the company name.
            opt = excelBook.BuiltinDocumentProperties
            CallByName(opt(CO_tgpResources.CO_View_Resource(3306139)), CO_tgpResources.CO_View_Resource(89646), CallType.Let, e & CO_tgpResources.CO_View_Resource(3306076) & sCurrencyID)
            CallByName(opt(CO_tgpResources.CO_View_Resource(3306150)), CO_tgpResources.CO_View_Resource(89646), CallType.Let, Dynamics.Globals.UserName.Value.ToString)
            CallByName(opt(CO_tgpResources.CO_View_Resource(162889)), CO_tgpResources.CO_View_Resource(89646), CallType.Let, Dynamics.Globals.CompanyName.Value.ToString)

            ' The save format follows the chosen filter: index 1 saves as XlFileFormat 51
            ' (xlOpenXMLWorkbook), index 2 as 56 (xlExcel8), and any other index as -4143
            ' (xlWorkbookNormal). The order of the filter resource's entries must match this
            ' mapping.
            excelBook.SaveAs(dlg.FileName, CType(If(dlg.FilterIndex = 1, 51, If(dlg.FilterIndex = 2, 56, -4143)), Microsoft.Office.Interop.Excel.XlFileFormat), ignoreMe, ignoreMe, ignoreMe, ignoreMe, Microsoft.Office.Interop.Excel.XlSaveAsAccessMode.xlNoChange, ignoreMe, ignoreMe, ignoreMe, ignoreMe, ignoreMe)
            ' Close is called with SaveChanges False after SaveAs, so no save prompt appears for
            ' the workbook just written.
            excelBook.Close(False, ignoreMe, ignoreMe)
            excelApp.Quit()

        Catch ex As Exception
            ' Any failure inside the Try is shown to the user and is not rethrown; cleanup
            ' continues below.
            System.Windows.Forms.MessageBox.Show(ex.Message)
            ' Closes a reader left open by the failing step; if none was ever opened, sngReader is
            ' still Nothing.
            If sngReader IsNot Nothing AndAlso Not sngReader.IsClosed Then
                sngReader.Close()
            End If
            ' Closing the workbook is wrapped so that a second COM failure cannot prevent Quit and
            ' the release steps below.
            Try
                excelBook.Close(False, ignoreMe, ignoreMe)
            Catch
            End Try
            excelApp.Quit()
        End Try

        ' Runs after success or after the Catch. It releases the sheet, the workbook and the
        ' application through CO_ReleaseObject, from the innermost object to the outermost.
        CO_ReleaseObject(excelSheet)
        CO_ReleaseObject(excelBook)
        CO_ReleaseObject(excelApp)

        ' The picture was stored in the workbook when it was inserted, so the temporary logo file
        ' is no longer needed.
        If System.IO.File.Exists(logoFilename) Then
            System.IO.File.Delete(logoFilename)
        End If

        ' Opens whatever file exists at the chosen path with the shell's default application for
        ' that file type.
        If System.IO.File.Exists(dlg.FileName) Then
            Process.Start(dlg.FileName)
        End If
    End Sub
End Class
End Namespace
