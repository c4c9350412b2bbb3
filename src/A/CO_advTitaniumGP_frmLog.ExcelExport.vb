' Exports a DataGridView to a new Excel workbook through COM interop, using the clipboard to carry
' the cells: the grid is selected, copied and pasted into a worksheet. The row count of the pasted
' selection then sets where the headers, number formats, totals and borders go. A details row
' above the table is filled from the form's labels and the Dynamics company name, and the
' workbook's built-in document properties are set. The Excel button is disabled while this runs
' and re-enabled in Finally on every path, including the early jump taken for wide grids. The
' workbook is left open and visible in Excel; it is never saved or closed here.
#Region " Imports "

Imports System.Reflection
Imports Microsoft.Dexterity.Applications
Imports Excel = Microsoft.Office.Interop.Excel

#End Region

Namespace A
    Partial Public Class CO_advTitaniumGP_frmLog
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Pastes sourceGrid into the first worksheet of a new, visible Excel workbook, then adds
        ''' headers, number formats, totals and details text, with logName written into the details
        ''' cell.
        ''' The status label reports the result and any exception goes to CO_advMessage.
        ''' </summary>
        Private Sub CO_GenerateExcel(ByVal sourceGrid As DataGridView, ByVal logName As String)
            Dim sPageIdentifier As String
            Dim cmn As DataGridViewColumn
            Dim xlColEnd As Integer
            ' xlLastRow is reused as a worksheet index and xlShowPageNo as the sheet column being
            ' written; neither counts rows or pages.
            Dim xlLastRow, xlShowPageNo, columnWidthEx As Integer
            Dim x As Object
            Dim xlObj As Object
            Dim xlR, xlAllRange As Excel.Range
            Dim xlBook As Excel.Workbook
            Dim xlApp As Excel.Application
            Dim xlSheet As Excel.Worksheet
            Dim clippy As DataObject

            ' Stays empty on a normal export, so the status label shows only the export text; the
            ' jump for too many columns fills it with that message instead.
            sPageIdentifier = ""
            Try
                ' Passing Missing.Value to Workbooks.Add omits the optional template argument, so
                ' Excel creates a default blank workbook.
                xlObj = Missing.Value

                ' Disabling the button blocks a second export while this one drives Excel; the
                ' Finally block turns it back on whatever happens.
                CO_btnExcel_U.Enabled = (CO_FALSE_INT = 1)

                CO_ToolStripStatusLabel1.Text = CO_MsgStatus_MultiPurpose_InputTextBox_CONST

                xlApp = New Excel.ApplicationClass
                xlApp.Visible = (CO_TRUE_INT = 1)

                xlBook = xlApp.Workbooks.Add(xlObj)
                xlLastRow = CO_FALSE_INT

                ' A grid with no columns skips the paste and formatting, but the workbook is still
                ' created and its document properties are still set.
                If (sourceGrid.ColumnCount > CO_FALSE_INT) Then

                    ' Past 250 columns the export stops at the label below, leaving the new blank
                    ' workbook open.
                    If sourceGrid.ColumnCount > 250 Then
                        sPageIdentifier = CO_MsgTooManyColumns_CONST
                        GoTo _CO_NoExportPossible
                    End If
                    ' SelectAll changes the selection shown in the on-screen grid, and
                    ' GetClipboardContent copies only the selected cells.
                    sourceGrid.SelectAll()

                    clippy = sourceGrid.GetClipboardContent()
                    If Not clippy Is Nothing Then
                        Clipboard.SetDataObject(clippy)
                    End If

                    xlLastRow = xlLastRow + CO_TRUE_INT

                    ' Picks the worksheet at index xlLastRow, or appends one after the last sheet
                    ' if the workbook has fewer sheets.
                    If xlBook.Worksheets.Count < xlLastRow Then
                        xlSheet = xlBook.Worksheets.Add(, xlBook.Worksheets(xlBook.Worksheets.Count))
                    Else
                        xlSheet = xlBook.Worksheets.Item(xlLastRow)
                    End If

                    xlR = xlSheet.Cells(CO_FIX_INT_03, CO_TRUE_INT)
                    xlR.Select()
                    xlSheet.PasteSpecial(xlR, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, CBool(CO_TRUE_INT))
                    ' After the paste, Excel's selection is the pasted block, and its Rows.Count
                    ' sets every row bound used below.
                    xlAllRange = xlApp.Selection
                    xlSheet.Columns.Item(CO_FIX_INT_21, Missing.Value).AutoFit()
                    xlSheet.Cells.Item(CO_TRUE_INT, CO_TRUE_INT).Value()
                    ' Clearing the clipboard drops the copied grid data once Excel holds it.
                    Clipboard.Clear()

                    xlShowPageNo = CO_TRUE_INT

                    ' Because xlShowPageNo is incremented before use, each grid column's Name goes
                    ' one sheet column to the right of the last, starting one column right of the
                    ' paste column.
                    For Each cmn In sourceGrid.Columns
                        xlShowPageNo = xlShowPageNo + CO_TRUE_INT
                        xlSheet.Cells.Item(CO_FIX_INT_02, xlShowPageNo) = cmn.Name

                        ' This caps the width of the on-screen grid column, not the Excel column.
                        If cmn.Width > CO_200_INT Then
                            cmn.Width = CO_200_INT
                        End If

                        If cmn.ValueType Is GetType(String) Then
                            xlSheet.Range(xlSheet.Cells.Item(CO_FIX_INT_03, xlShowPageNo), xlSheet.Cells.Item(xlAllRange.Rows.Count + CO_TRUE_INT, xlShowPageNo)).NumberFormat = CO_NUMFORMAT_NOVALUE_CONST
                        ElseIf cmn.ValueType Is GetType(Integer) Then
                            xlSheet.Range(xlSheet.Cells.Item(CO_FIX_INT_02, xlShowPageNo), xlSheet.Cells.Item(xlAllRange.Rows.Count + CO_TRUE_INT, xlShowPageNo)).NumberFormat = CO_NUMFORMAT_ONLYNUMBER_CONST
                            ' xlAllRange.Item is relative to the pasted block, so the total goes
                            ' in the row just below it. It sums the block from row 3 to its last row,
                            ' Rows.Count + 2.
                            xlAllRange.Item(xlAllRange.Rows.Count + CO_TRUE_INT, xlShowPageNo).Formula = CO_EQUALS_CHAR_CONST & CO_XLSUMF_CONST & CO_OPEN_PARENTHESIS_CONST & xlSheet.Cells.Item(CO_FIX_INT_03, xlShowPageNo).Address + CO_COLON_CONST + xlSheet.Cells.Item(xlAllRange.Rows.Count + CO_FIX_INT_02, xlShowPageNo).Address & CO_CLOSE_BRACE_CONST
                        ElseIf cmn.ValueType Is GetType(Decimal) Then
                            xlAllRange.Item(xlAllRange.Rows.Count + CO_TRUE_INT, xlShowPageNo).Formula = CO_EQUALS_CHAR_CONST & CO_XLSUMF_CONST & CO_OPEN_PARENTHESIS_CONST & xlSheet.Cells.Item(CO_FIX_INT_03, xlShowPageNo).Address + CO_COLON_CONST + xlSheet.Cells.Item(xlAllRange.Rows.Count + CO_FIX_INT_02, xlShowPageNo).Address & CO_CLOSE_BRACE_CONST
                            xlSheet.Range(xlSheet.Cells.Item(CO_FIX_INT_03, xlShowPageNo), xlSheet.Cells.Item(xlAllRange.Rows.Count + CO_TRUE_INT, xlShowPageNo)).NumberFormat = CO_NUMFORMAT_CURRENCY_CONST

                            ' Draws a thin top edge and a thick double bottom edge on the cell in
                            ' sheet row Rows.Count + CO_FIX_INT_02, which the SUM formula treats
                            ' as the block's last row.
                            With xlSheet.Cells.Item(xlAllRange.Rows.Count + CO_FIX_INT_02, xlShowPageNo).Borders(Excel.XlBordersIndex.xlEdgeTop)
                                .LineStyle = Excel.XlLineStyle.xlContinuous
                                .ColorIndex = CO_FALSE_INT
                                .TintAndShade = CO_FALSE_INT
                                .Weight = Excel.XlBorderWeight.xlThin
                            End With

                            With xlSheet.Cells.Item(xlAllRange.Rows.Count + CO_FIX_INT_02, xlShowPageNo).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                                .LineStyle = Excel.XlLineStyle.xlDouble
                                .ColorIndex = CO_FALSE_INT
                                .TintAndShade = CO_FALSE_INT
                                .Weight = Excel.XlBorderWeight.xlThick
                            End With
                        End If
                    Next

                    ' The floor keeps the header ranges and the width loop below at least one
                    ' column wide when the grid adds few columns.
                    If xlShowPageNo < CO_FIX_INT_02 Then
                        xlShowPageNo = CO_FIX_INT_02
                    End If

                    If xlShowPageNo < CO_TRUE_INT Then
                        xlShowPageNo = CO_FALSE_INT
                    End If

                    ' Despite its name, xlColEnd holds the pasted row count, floored at
                    ' CO_FIX_INT_02, and is used as the last row for AutoFit.
                    xlColEnd = xlAllRange.Rows.Count
                    If xlColEnd < CO_FIX_INT_02 Then
                        xlColEnd = CO_FIX_INT_02
                    End If

                    ' Shades the header row light blue and boxes it from column CO_FIX_INT_02 to
                    ' the last header column.
                    xlSheet.Range(xlSheet.Cells.Item(CO_FIX_INT_02, CO_FIX_INT_02), xlSheet.Cells.Item(CO_FIX_INT_02, xlShowPageNo)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(198, 217, 241))
                    xlSheet.Range(xlSheet.Cells.Item(CO_FIX_INT_02, CO_FIX_INT_02), xlSheet.Cells.Item(CO_FIX_INT_02, xlShowPageNo)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                    xlSheet.Range(xlSheet.Cells.Item(CO_FIX_INT_03, CO_FIX_INT_02), xlSheet.Cells.Item(xlColEnd + CO_TRUE_INT, xlShowPageNo)).Columns.AutoFit()
                    ' AutoFit can widen columns to fit long text, so each column is then cut back
                    ' to at most CO_10_INT characters.
                    For columnWidthEx = CO_FIX_INT_02 To xlShowPageNo
                        If xlSheet.Columns.Item(columnWidthEx, Missing.Value).ColumnWidth > CO_10_INT Then
                            xlSheet.Columns.Item(columnWidthEx, Missing.Value).ColumnWidth = CO_10_INT
                        End If
                    Next

                    ' Row CO_TRUE_INT holds the details above the table: company name, the log
                    ' name with process and program labels joined by CO_LINBRK, the export
                    ' timestamp, and the user, date, time and event-ID labels.
                    xlSheet.Cells.Item(CO_TRUE_INT, CO_TRUE_INT) = Dynamics.Globals.CompanyName.Value.ToString.Trim
                    xlSheet.Cells.Item(CO_TRUE_INT, CO_FIX_INT_02) = CO_CompanyName_CONST & logName & CO_LINBRK & CO_UserComments_CONST & CO_lblProcess.Text & CO_LINBRK & CO_lblProgram.Text
                    xlSheet.Cells.Item(CO_TRUE_INT, CO_FIX_INT_03) = CO_Error_Page_CONST & _
                                                                        Now.ToLongDateString() & CO_EMPTY_STRING_CONST & Now.ToLongTimeString()
                    xlSheet.Cells.Item(CO_TRUE_INT, CO_FIX_INT_04) = CO_UserID_CONST & CO_lblUserID.Text & CO_TRAN_DATE_CONST & CO_lblDate.Text & CO_TRAN_TIME_CONST & CO_lblTime.Text & CO_EventLog_CONST & CO_lblEventID.Text

                    xlSheet.Range(CO_A_CONST, CO_A_CONST).Font.Bold = CBool(CO_TRUE_INT)

                    xlSheet.Range(CO_A_CONST, CO_ABS_CONST).Font.Size = CO_FIX_INT_02

                    xlSheet.Range(CO_RANGE_START_CONST, CO_AAE_CONST).Font.Size = CO_FIX_INT_02

                    ' Only the sheet reference is released; Excel, the workbook and its contents
                    ' stay open for the user.
                    xlSheet = Nothing
                End If

                ' Built-in properties are reached late-bound through an Object and indexed by
                ' property name.
                x = xlBook.BuiltinDocumentProperties
                x(CO_TITLE_CONST).Value = CO_EmbeddedValueTitle_CONST
                x(CO_SUBJECT_CONST).Value = CO_Report_Type_CONST
                x(CO_AUTHOR_CONST).Value = CO_AUTHOR_NAME_UL
                x(CO_COMPANY_CONST).Value = Dynamics.Globals.CompanyName.Value.ToString.Trim
                x(CO_KEYWORD_CONST).Value = CO_Report_Type_Keyword_CONST & CO_lblProcess.Text

                xlBook.Worksheets.Item(CO_FIX_INT_03).Name()

' Reached both by normal flow and by the GoTo, so the status text reflects whichever
' sPageIdentifier was set.
_CO_NoExportPossible:
                CO_ToolStripStatusLabel1.Text = CO_Export_to_Excel_CONST & sPageIdentifier
            Catch ex As Exception
                ' Any COM, clipboard or grid failure ends up here; an Excel instance created
                ' before the failure stays open, and the status label goes back to ready.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Export_to_Excel_Error_CONST + ex.Message, CO_Export_to_Excel_Error_Heading_CONST, CO_ICONEXCLAMATION_INT, CO_BTNOK_INT, "", Color.Red, CO_advMessage_Default_CONST)

                CO_ToolStripStatusLabel1.Text = CO_Ready_CONST
            Finally
                ' Runs after the Catch as well, so the button is never left disabled.
                CO_btnExcel_U.Enabled = (CO_TRUE_INT = 1)
            End Try
        End Sub

    End Class
End Namespace
