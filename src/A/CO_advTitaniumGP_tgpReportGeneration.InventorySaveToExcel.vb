' Builds a two-sheet Excel workbook for one inventory control document, selected by control number
' and document number, then lets the user save it and opens the saved file. The first sheet lists
' every control line with its serial/lot and bin. The second sums counted quantity and extended
' cost per item. Every query runs on one SqlCommand, whose @DocumentNumber parameter is bound
' once, and a running row counter places each value in its cell. Cancelling the save dialog
' discards the workbook, while a failure while building shows a message; both paths quit Excel and
' delete the temporary logo file.
Option Explicit On

Imports System.Math
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports System.IO
Imports System.Drawing
Imports Excel = Microsoft.Office.Interop.Excel
Imports CO = Microsoft.Office.Core


Namespace A
Partial Public Class CO_advTitaniumGP_tgpReportGeneration

#Region " CO_InventorySaveToExcel - "
    Public Sub CO_InventorySaveToExcel(ByVal intControlNumber As Integer, ByVal strDocumentNumber As String)

        Dim n As Integer
        Dim dr As Integer
        Dim objDP As Object
        Dim sf As SaveFileDialog
        Dim sImageFile As String
        Dim l1 As Integer
        Dim misValue As Object
        Dim sExp As String
        Dim stmtExp As SqlCommand
        Dim drExp As SqlDataReader
        Dim ImagePath As String
        Dim sSheet As String
        Dim xlApp As Excel.Application
        Dim xlBk As Excel.Workbook
        Dim xlCurrentWkSht As Excel.Worksheet
        Dim strSumEndingRange As String
        Dim strSumBeginningRange As String
        Dim strBeginningRange As String
        Dim strEndingRange As String
        Dim strDocType As String
        Dim intIndex As Integer
        Dim ImgData As Byte()
        Dim imag As Image
        Dim msImg As MemoryStream
        Dim bSaved As Boolean

        Try

            ' Missing.Value fills the optional COM arguments that are left out in the
            ' Workbooks.Add, Close and SaveAs calls below.
            misValue = System.Reflection.Missing.Value
            stmtExp = New SqlCommand
            ' The parameter is added once and stays on the command while its CommandText changes
            ' for each query below.
            stmtExp.Parameters.AddWithValue("@DocumentNumber", strDocumentNumber)

            sf = New SaveFileDialog
            ImagePath = ""
            sImageFile = ""
            sSheet = ""

            'CO_SaveToExcel with Multiple Sheets - Start-
            'l1 = Resets the line count for each sheet as being the first line.

            xlApp = New Excel.ApplicationClass
            ' The sheet lookup that follows needs the new default workbook to contain a sheet
            ' named Sheet1.
            xlBk = xlApp.Workbooks.Add(misValue)
            xlCurrentWkSht = xlBk.Sheets("Sheet1")
            ' Any exception from here on shows its message, closes the workbook unsaved and leaves
            ' bSaved False, so no file is opened afterwards.
            Try

                'Cell Comments - Page Header -
                xlCurrentWkSht.Name = "tgpInvControlRPT"
                ' DisplayGridlines belongs to the window, so it affects the sheet that is active
                ' at the time; it is set again after the second sheet is added and activated.
                xlApp.ActiveWindow.DisplayGridlines = False
                xlCurrentWkSht.Columns(1).ColumnWidth = 18.0
                xlCurrentWkSht.Columns(2).ColumnWidth = 30.0
                xlCurrentWkSht.Rows(1).RowHeight = 20
                ' The row counter is raised before each write, so the first title value lands in
                ' row 1.
                l1 = 0

                sExp = "SELECT CompanyLogo FROM tgpCompanyLogo"

                ' One command and one connection serve every query. Each reader is closed before
                ' the next ExecuteReader, because a connection holds one open reader at a time.
                ' the shared connection, opened again where an earlier failure closed it
                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
                stmtExp.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn ' DBConnection
                stmtExp.CommandText = sExp
                drExp = stmtExp.ExecuteReader
                ' A missing logo row only skips the picture, because HasRows is checked after this
                ' Read.
                drExp.Read()

                If drExp.HasRows = True Then
                    ' AddPicture accepts only a file path, so the stored logo bytes are decoded
                    ' and written to a file in the user data folder.
                    ImgData = drExp.Item("CompanyLogo")
                    msImg = New MemoryStream(ImgData)
                    imag = Image.FromStream(msImg)

                    sImageFile = Path.Combine(CO_GetUserDataPath(), "TGP_Company.jpg")
                    imag.Save(sImageFile)
                    ' The picture sits in the top-left corner, 120 by 40 points, and is embedded
                    ' rather than linked, so the temporary file can be deleted once Excel is done
                    ' with it.
                    xlCurrentWkSht.Shapes.AddPicture(sImageFile, CO.MsoTriState.msoFalse, CO.MsoTriState.msoCTrue, 0, 0, 120, 40)

                    imag.Dispose()
                    msImg.Close()
                End If
                drExp.Close()

                ' Only the first report-name row for the current company is used. If no row
                ' exists, reading Item throws and control passes to the inner Catch.
                sExp = "SELECT * FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.tgpReportNames WHERE Company = " & Dynamics.Globals.CompanyId.Value.ToString

                stmtExp.CommandType = CommandType.Text
                stmtExp.CommandText = sExp
                drExp = stmtExp.ExecuteReader
                drExp.Read()
                ' Title rows stack downward and skip blank optional fields. For example, with
                ' Description and IntID set but InitDate blank, the rows are ID 1, Name 2,
                ' Description 3, IntID 4 and Notes 5.
                l1 = l1 + 1
                xlCurrentWkSht.Cells(l1, 1) = drExp.Item("ID")
                xlCurrentWkSht.Range("A1", "A1").Font.Size = 16
                l1 = l1 + 1
                xlCurrentWkSht.Cells(l1, 1) = drExp.Item("Name")
                If drExp.Item("Description").ToString.Trim <> "" Then
                    l1 = l1 + 1
                    xlCurrentWkSht.Cells(l1, 1) = drExp.Item("Description")
                End If

                If drExp.Item("InitDate").ToString.Trim <> "" Then
                    l1 = l1 + 1
                    xlCurrentWkSht.Cells(l1, 1) = drExp.Item("InitDate")
                End If

                If drExp.Item("IntID").ToString.Trim <> "" Then
                    l1 = l1 + 1
                    xlCurrentWkSht.Cells(l1, 1) = drExp.Item("IntID")
                End If

                ' This size applies to the fixed range A2:A4, whichever rows the optional fields
                ' actually used.
                xlCurrentWkSht.Range("A2", "A4").Font.Size = 9
                l1 = l1 + 1
                xlCurrentWkSht.Cells(l1, 1) = drExp.Item("Notes")
                drExp.Close()

                'Document Header
                sExp = "SELECT ControlNumber, DocumentNumber, DocumentDate,"
                sExp += " LocationCode, DocumentDescription"
                sExp += " FROM tgpInvControlHeader"
                ' This header query runs again for the second sheet with the same text and
                ' parameter.
                sExp = sExp & " WHERE ControlNumber = " & intControlNumber.ToString & " AND DocumentNumber = @DocumentNumber"
                stmtExp.CommandText = sExp
                drExp = stmtExp.ExecuteReader
                drExp.Read()
                xlCurrentWkSht.Cells(1, 4) = "Control Number:"
                xlCurrentWkSht.Cells(2, 4) = "Document:"
                xlCurrentWkSht.Cells(3, 4) = "Date:"
                xlCurrentWkSht.Cells(4, 4) = "Location:"
                xlCurrentWkSht.Cells(5, 4) = "Description:"
                xlCurrentWkSht.Cells(1, 5) = drExp.Item("ControlNumber").ToString.Trim
                ' The trimmed document number also supplies the default file name and the workbook
                ' Title property.
                strDocType = drExp.Item("DocumentNumber").ToString.Trim
                ' The leading apostrophe makes Excel keep the value as text, so a number such as
                ' 00123 keeps its zeros.
                xlCurrentWkSht.Cells(2, 5) = "'" & drExp.Item("DocumentNumber").ToString.Trim
                xlCurrentWkSht.Cells(3, 5) = drExp.Item("DocumentDate")
                xlCurrentWkSht.Cells(4, 5) = drExp.Item("LocationCode").ToString.Trim
                xlCurrentWkSht.Cells(5, 5) = drExp.Item("DocumentDescription").ToString.Trim
                xlCurrentWkSht.Range("D1", "D5").Font.Size = 10
                xlCurrentWkSht.Range("D1", "D5").Font.Bold = True
                xlCurrentWkSht.Range("D1", "E5").HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                ' This AutoFit widens column E to the longest header value; its return value is
                ' not used.
                Dim tmprng = xlCurrentWkSht.Range("E1", "E5").EntireColumn.AutoFit
                drExp.Close()

                'Worksheet 1 - Worksheet Headers - Start -
                l1 = 7
                ' The column header row is fixed at 8 no matter how many title rows were written.
                ' The left title block uses at most six rows, so row 7 stays empty.
                l1 = l1 + 1

                xlCurrentWkSht.Cells(l1, 1) = "Item Number"
                xlCurrentWkSht.Cells(l1, 2) = "Description"
                xlCurrentWkSht.Cells(l1, 3) = "Class"
                xlCurrentWkSht.Cells(l1, 4) = "Location"
                xlCurrentWkSht.Cells(l1, 5) = "On Hand"
                xlCurrentWkSht.Cells(l1, 6) = "Counted"
                xlCurrentWkSht.Cells(l1, 7) = "Comments"
                xlCurrentWkSht.Cells(l1, 8) = "Status"
                xlCurrentWkSht.Cells(l1, 9) = "Serial/Lot"
                xlCurrentWkSht.Cells(l1, 10) = "Bin"
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(197, 217, 241))
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                ' The second BorderAround call redraws the same outline at medium weight.
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).EntireColumn.AutoFit()
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).Font.Bold = True
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).Font.Size = 10
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                'Worksheet 1 - Worksheet Headers - End -

                'Worksheet 1 - tgpInvControl - Start
                sExp = "SELECT ItemIndex, ItemNumber, Description, ItemClass, Location,"
                sExp += " QtyOnHand, QtyCounted, Comments, ItemStatus, SerialLot, Bin"
                sExp += " FROM tgpInvControlLines"
                sExp = sExp & " WHERE ControlNumber = " & intControlNumber.ToString & " AND DocumentNumber = @DocumentNumber"
                stmtExp.CommandText = sExp
                stmtExp.CommandType = CommandType.Text
                drExp = stmtExp.ExecuteReader
                l1 = l1 + 1
                ' The data block starts on row 9, directly below the column headers.
                strBeginningRange = "A" & l1.ToString
                ' intIndex holds the previous row's ItemIndex, so repeated rows of one item can be
                ' told apart.
                intIndex = 0
                While drExp.Read()
                    ' Even rows are shaded. For row 10, 10/2 = 5.0 and CInt gives 5, so they
                    ' match. For row 9, 9/2 = 4.5 and CInt gives 4, so they differ and the row
                    ' stays unshaded.
                    n = CInt(l1 / 2)
                    If n = l1 / 2 Then
                        xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(242, 242, 242))
                        xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 10)).Borders.Color = ColorTranslator.ToOle(Color.LightGray)
                    End If
                    ' Item columns are written only when ItemIndex changes, so later rows of the
                    ' same item show only serial/lot and bin. Rows collapse this way only when
                    ' they arrive one after another, and a first row with ItemIndex 0 matches the
                    ' starting value and also gets no item columns.
                    If intIndex <> drExp.Item("ItemIndex") Then
                        xlCurrentWkSht.Cells(l1, 1) = drExp.Item("ItemNumber").ToString.Trim
                        xlCurrentWkSht.Cells(l1, 2) = drExp.Item("Description").ToString.Trim
                        xlCurrentWkSht.Cells(l1, 3) = drExp.Item("ItemClass").ToString.Trim
                        xlCurrentWkSht.Cells(l1, 4) = drExp.Item("Location").ToString.Trim
                        xlCurrentWkSht.Cells(l1, 5) = drExp.Item("QtyOnHand")
                        xlCurrentWkSht.Cells(l1, 6) = drExp.Item("QtyCounted")
                        xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 5), xlCurrentWkSht.Cells(l1, 6)).NumberFormat = "#,##0.00"
                        xlCurrentWkSht.Cells(l1, 7) = drExp.Item("Comments").ToString.Trim
                        xlCurrentWkSht.Cells(l1, 8) = drExp.Item("ItemStatus").ToString.Trim
                    End If
                    ' Serial/lot and bin are written on every row, because each returned line can
                    ' carry its own serial or lot.
                    xlCurrentWkSht.Cells(l1, 9) = drExp.Item("SerialLot").ToString.Trim
                    xlCurrentWkSht.Cells(l1, 10) = drExp.Item("Bin").ToString.Trim
                    intIndex = CInt(drExp.Item("ItemIndex"))
                    l1 = l1 + 1
                End While
                ' The end cell uses the last row written. With no lines the pair becomes A9 to J8,
                ' which Excel reads as rows 8 to 9.
                strEndingRange = "J" & (l1 - 1).ToString
                drExp.Close()
                xlCurrentWkSht.Range(strBeginningRange, strEndingRange).EntireColumn.AutoFit()
                xlCurrentWkSht.Range(strBeginningRange, strEndingRange).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)

                'Worksheet 2 - Header - Start -
                sExp = "SELECT * FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.tgpReportNames WHERE Company = " & Dynamics.Globals.CompanyId.Value.ToString
                stmtExp.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                stmtExp.CommandType = CommandType.Text
                stmtExp.CommandText = sExp
                drExp = stmtExp.ExecuteReader

                ' Leaving Before empty and passing the last sheet as After appends the new sheet
                ' at the end. xlCurrentWkSht then refers to this sheet for every write that
                ' follows and for the final release.
                xlCurrentWkSht = xlBk.Worksheets.Add(, xlBk.Worksheets(xlBk.Worksheets.Count))
                xlCurrentWkSht.Name = "tgpInvSummary"
                xlApp.ActiveWindow.DisplayGridlines = False
                xlCurrentWkSht.Columns(1).ColumnWidth = 18.0
                xlCurrentWkSht.Columns(2).ColumnWidth = 30.0
                xlCurrentWkSht.Rows(1).RowHeight = 20
                l1 = 0
                ' The title block is laid out the same way as on the first sheet, with ID at size
                ' 16 and the optional fields skipped when blank.
                drExp.Read()
                l1 = l1 + 1
                xlCurrentWkSht.Cells(l1, 1) = drExp.Item("ID")
                xlCurrentWkSht.Range("A1", "A1").Font.Size = 16
                l1 = l1 + 1
                xlCurrentWkSht.Cells(l1, 1) = drExp.Item("Name")
                If drExp.Item("Description").ToString.Trim <> "" Then
                    l1 = l1 + 1
                    xlCurrentWkSht.Cells(l1, 1) = drExp.Item("Description")
                End If

                If drExp.Item("InitDate").ToString.Trim <> "" Then
                    l1 = l1 + 1
                    xlCurrentWkSht.Cells(l1, 1) = drExp.Item("InitDate")
                End If

                If drExp.Item("IntID").ToString.Trim <> "" Then
                    l1 = l1 + 1
                    xlCurrentWkSht.Cells(l1, 1) = drExp.Item("IntID")
                End If

                xlCurrentWkSht.Range("A2", "A4").Font.Size = 9
                l1 = l1 + 1
                xlCurrentWkSht.Cells(l1, 1) = drExp.Item("Notes")
                drExp.Close()

                sExp = "SELECT ControlNumber, DocumentNumber, DocumentDate,"
                sExp += " LocationCode, DocumentDescription"
                sExp += " FROM tgpInvControlHeader"
                sExp = sExp & " WHERE ControlNumber = " & intControlNumber.ToString & " AND DocumentNumber = @DocumentNumber"
                stmtExp.CommandText = sExp
                drExp = stmtExp.ExecuteReader
                drExp.Read()
                ' This sheet has only four data columns, so the labels move to column C and the
                ' values to column D.
                xlCurrentWkSht.Cells(1, 3) = "Control Number:"
                xlCurrentWkSht.Cells(2, 3) = "Document:"
                xlCurrentWkSht.Cells(3, 3) = "Date:"
                xlCurrentWkSht.Cells(4, 3) = "Location:"
                xlCurrentWkSht.Cells(5, 3) = "Description:"
                xlCurrentWkSht.Cells(1, 4) = drExp.Item("ControlNumber").ToString.Trim
                ' This value has no leading apostrophe, unlike the first sheet, so Excel may store
                ' a numeric-looking document number as a number.
                xlCurrentWkSht.Cells(2, 4) = drExp.Item("DocumentNumber").ToString.Trim
                xlCurrentWkSht.Cells(3, 4) = drExp.Item("DocumentDate")
                xlCurrentWkSht.Cells(4, 4) = drExp.Item("LocationCode").ToString.Trim
                xlCurrentWkSht.Cells(5, 4) = drExp.Item("DocumentDescription").ToString.Trim
                xlCurrentWkSht.Range("C1", "C5").Font.Size = 10
                xlCurrentWkSht.Range("C1", "C5").Font.Bold = True
                xlCurrentWkSht.Range("C1", "D5").HorizontalAlignment = Excel.XlHAlign.xlHAlignLeft
                xlCurrentWkSht.Range("D1", "D5").EntireColumn.AutoFit()
                drExp.Close()

                'Worksheet 2 - Worksheet Headers - Start -
                l1 = 8
                xlCurrentWkSht.Cells(8, 1) = "Item Number"
                xlCurrentWkSht.Cells(8, 2) = "Description"
                xlCurrentWkSht.Cells(8, 3) = "Quantity"
                xlCurrentWkSht.Cells(8, 4) = "Amount"
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(197, 217, 241))
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).EntireColumn.AutoFit()
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).Font.Bold = True
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).Font.Size = 10
                xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter

                'Worksheet 2 - Grand Total Inventory - Start
                sExp = "SELECT ItemNumber, Description,"
                sExp += " SUM(QtyCounted) AS Quantity, SUM(ExtendedCost) AS Amount"
                sExp += " FROM tgpInvControlLines"
                sExp = sExp & " WHERE ControlNumber = " & intControlNumber.ToString & " AND DocumentNumber = @DocumentNumber"
                sExp += " GROUP BY ItemNumber, Description"
                stmtExp.CommandText = sExp
                stmtExp.CommandType = CommandType.Text
                drExp = stmtExp.ExecuteReader
                l1 = l1 + 1
                ' The summary range starts on row 9 and ends on the last row written, closing at
                ' column D.
                strSumBeginningRange = "A" & l1.ToString
                While drExp.Read()
                    ' This uses the same even-row shading test as the first sheet.
                    n = CInt(l1 / 2)
                    If n = l1 / 2 Then
                        xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(242, 242, 242))
                        xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 1), xlCurrentWkSht.Cells(l1, 4)).Borders.Color = ColorTranslator.ToOle(Color.LightGray)
                    End If
                    xlCurrentWkSht.Cells(l1, 1) = drExp.Item("ItemNumber").ToString.Trim
                    xlCurrentWkSht.Cells(l1, 2) = drExp.Item("Description")
                    xlCurrentWkSht.Cells(l1, 3) = drExp.Item("Quantity")
                    xlCurrentWkSht.Cells(l1, 4) = drExp.Item("Amount")
                    xlCurrentWkSht.Range(xlCurrentWkSht.Cells(l1, 3), xlCurrentWkSht.Cells(l1, 4)).NumberFormat = "#,##0.00"
                    l1 = l1 + 1
                End While
                strSumEndingRange = "D" & (l1 - 1).ToString
                drExp.Close()
                xlCurrentWkSht.Range(strSumBeginningRange, strSumEndingRange).EntireColumn.AutoFit()
                xlCurrentWkSht.Range(strSumBeginningRange, strSumEndingRange).BorderAround(, Excel.XlBorderWeight.xlMedium, Excel.XlColorIndex.xlColorIndexAutomatic)

                ' The dialog's starting folder comes from CO_tgpCheckConfig, called with the
                ' current Dynamics user id.
                sf.InitialDirectory = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("ExcelExportFolder", "Path", Dynamics.Globals.UserId.Value.ToString, "", False, False)
                ' The filter order must match the FilterIndex test in SaveAs: 1 is .xlsx, 2 is
                ' .xls and 3 falls through to the default format.
                sf.Filter = "Excel Workbook (*.xlsx)|*.xlsx|Excel 97-2003 Workbook (*.xls)|*.xls|All Files (*.*)|*.*"
                sf.Title = "Save Inventory Control Report"
                sf.FileName = strDocType & ".xlsx"
                dr = sf.ShowDialog()
                ' This path returns before the common release below, so it closes without saving,
                ' quits Excel, releases the objects and deletes the logo file itself.
                If dr = DialogResult.Cancel Or dr = DialogResult.Abort Then
                    xlBk.Close(False, misValue, misValue)
                    xlApp.Quit()
                    CO_ReleaseObject(xlCurrentWkSht)
                    CO_ReleaseObject(xlBk)
                    CO_ReleaseObject(xlApp)
                    If System.IO.File.Exists(sImageFile) Then System.IO.File.Delete(sImageFile)
                    Exit Sub
                End If

                ' The properties collection is late-bound through an Object variable, so each
                ' entry is looked up by its name.
                objDP = xlBk.BuiltinDocumentProperties
                objDP("Title").Value = strDocType & ".xlsx"
                objDP("Author").Value = Dynamics.Globals.UserName.Value.ToString
                objDP("Company").Value = Dynamics.Globals.CompanyName.Value.ToString

                ' FilterIndex is 1-based. For example, choosing Excel 97-2003 gives index 2 and
                ' xlExcel8, while All Files gives index 3 and xlWorkbookDefault.
                xlBk.SaveAs(sf.FileName, If(sf.FilterIndex = 1, Excel.XlFileFormat.xlOpenXMLWorkbook, If(sf.FilterIndex = 2, Excel.XlFileFormat.xlExcel8, Excel.XlFileFormat.xlWorkbookDefault)), misValue, misValue, misValue, _
                misValue, Excel.XlSaveAsAccessMode.xlNoChange, misValue, misValue, _
                misValue, misValue, misValue)
                xlBk.Close(True, misValue, misValue)
                xlApp.Quit()
                ' bSaved is set only after SaveAs and Close have both returned, and it alone
                ' allows the file to be opened later.
                bSaved = True

            Catch err As Exception
                Dim myResponse As System.Windows.Forms.DialogResult
                myResponse = MessageBox.Show(err.Message)
                ' the failed query's reader is closed, so the next export finds the shared connection free
                If drExp IsNot Nothing Then drExp.Close()
                ' A failure while closing is swallowed, so Quit still runs and the COM objects
                ' below are still released.
                Try
                    xlBk.Close(False, misValue, misValue)
                Catch
                End Try
                xlApp.Quit()
            End Try

            ' The release runs after both the saved path and the failed path of the inner Try.
            CO_ReleaseObject(xlCurrentWkSht)
            CO_ReleaseObject(xlBk)
            CO_ReleaseObject(xlApp)

            ' The logo can be deleted here because the picture was embedded into the workbook, not
            ' linked to this file.
            If System.IO.File.Exists(sImageFile) = True Then
                System.IO.File.Delete(sImageFile)
            End If
            ' After a failure of the inner Try (its message shown) there is no saved file to open.
            If bSaved = False Then Exit Sub
            Dim psInfo As System.Diagnostics.Process
            ' Opens the saved file with the program associated with its extension.
            Try
                psInfo = Diagnostics.Process.Start(sf.FileName)
            Catch ex As System.ComponentModel.Win32Exception
                ' No program here opens the saved file; the file stays saved.
            End Try

        Catch exError As Exception
            ' Throw without an argument passes the original exception and its stack trace to the
            ' caller.
            Throw
        End Try
    End Sub
#End Region   ' CO_InventorySaveToExcel - Customization Code - 2009.09.23 - Forms

End Class
End Namespace
