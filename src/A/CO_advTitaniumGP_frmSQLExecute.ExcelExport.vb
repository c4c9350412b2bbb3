' Exports data grids to a new Excel workbook that is left open and visible. It walks `CO_Panel2`,
' and each `DataGridView` with more than one row gets its own worksheet, in panel order. Each grid
' goes through the clipboard and is pasted at A5, with column names in row 4. The column's value
' type decides its number format, SUM total and borders. A header block and the workbook
' properties are written after the data, and the button stays disabled until the `Finally` block
' runs.
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_btnExcel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_btnExcel.Click
        Dim sMessage As String = "" : Dim oColumn As DataGridViewColumn : Dim oDocProps As Object
        Dim iCol As Integer : Dim iLastRow As Integer : Dim iSheet As Integer
        Dim oMissing As Object : Dim oSelection As Microsoft.Office.Interop.Excel.Range : Dim oExcel As Microsoft.Office.Interop.Excel.Application
        Dim oBook As Microsoft.Office.Interop.Excel.Workbook : Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet
        Dim oControl As Object : Dim oCell As Microsoft.Office.Interop.Excel.Range : Dim iColumn As Integer

        Try
            oMissing = System.Reflection.Missing.Value
            ' Blocks a second export while Excel is being driven; `Finally` re-enables the button
            ' on every path, including errors.
            CO_btnExcel.Enabled = False
            CO_ToolStripStatusLabel1.Text = "Excel running..."
            oExcel = New Microsoft.Office.Interop.Excel.Application
            oExcel.Visible = True
            oBook = oExcel.Workbooks.Add(oMissing)
            ' The counter is raised before each use, so the first grid targets sheet 1. A sheet
            ' is appended after the last one whenever the workbook holds fewer sheets than that.
            iSheet = 0
            For Each oControl In CO_Panel2.Controls
                If oControl.GetType Is (GetType(DataGridView)) Then
                    ' Grids with one row or fewer are skipped and use up no sheet number.
                    If oControl.RowCount > 1 Then
                        ' Jumping to `ExcelFinished` skips the remaining grids and the document
                        ' properties, but sheets already filled stay in the open workbook and the
                        ' message appears in the status text.
                        If oControl.RowCount > 65000 Then
                            sMessage = "Too many rows to export to Excel."
                            GoTo ExcelFinished
                        End If
                        ' The paste below reads the clipboard, so this call must come first; the
                        ' clipboard is cleared once the sheet holds the data.
                        CO_copyAlltoClipboard(oControl)
                        iSheet = iSheet + 1
                        If oBook.Worksheets.Count < iSheet Then
                            ' Adding `After:` the current last sheet appends to the end; with one
                            ' sheet in the workbook, the second grid makes `iSheet` 2, which
                            ' exceeds the count, so a new sheet 2 is appended.
                            oSheet = DirectCast(oBook.Worksheets.Add(After:=oBook.Worksheets(oBook.Worksheets.Count)), Microsoft.Office.Interop.Excel.Worksheet)
                        Else
                            oSheet = DirectCast(oBook.Worksheets.Item(iSheet), Microsoft.Office.Interop.Excel.Worksheet)
                        End If
                        oCell = oSheet.Cells(5, 1)
                        ' A5 must be selected before pasting so the pasted block starts there and
                        ' becomes the `Selection` read next.
                        oCell.Select()
                        oSheet.PasteSpecial(oCell, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, False)
                        ' The pasted range's row count sizes every data range below: data occupies
                        ' rows 5 to `Rows.Count + 4`.
                        oSelection = oExcel.Selection

                        oSheet.Columns(1).AutoFit()
                        oSheet.Cells(5, 1).Select()
                        System.Windows.Forms.Clipboard.Clear()

                        'Colum Headings
                        iCol = 0
                        For Each oColumn In oControl.Columns
                            iCol = iCol + 1
                            ' Headers sit in row 4, directly above the data; A4 and D4 are
                            ' overwritten later by the print time and the filter.
                            oSheet.Cells(4, iCol) = oColumn.Name
                            ' This caps the width of the grid column on the form, not the
                            ' worksheet column.
                            If oColumn.Width > 128 Then oColumn.Width = 128
                            If oColumn.ValueType Is GetType(String) Then
                                oSheet.Range(oSheet.Cells(5, iCol), oSheet.Cells(oSelection.Rows.Count + 4, iCol)).NumberFormat = "@"
                            ElseIf oColumn.ValueType Is GetType(Integer) Then
                                oSheet.Range(oSheet.Cells(5, iCol), oSheet.Cells(oSelection.Rows.Count + 4, iCol)).NumberFormat = "0"
                                ' The index is relative to the selection's top-left cell A5, so
                                ' this writes sheet row Rows.Count + 5. For 10 rows that is row
                                ' 15.
                                oSelection(oSelection.Rows.Count + 1, iCol).Formula = "=SUM(" & oSheet.Cells(5, iCol).AddressLocal + ":" + oSheet.Cells(oSelection.Rows.Count + 4, iCol).Address & ")"
                            ElseIf oColumn.ValueType Is GetType(Decimal) Then
                                ' For decimals the total goes in row `Rows.Count + 5`, while both
                                ' borders mark the last data row; for 10 rows, the borders are on
                                ' row 14 and the SUM in row 15.
                                oSelection(oSelection.Rows.Count + 1, iCol).Formula = "=SUM(" & oSheet.Cells(5, iCol).AddressLocal + ":" + oSheet.Cells(oSelection.Rows.Count + 4, iCol).Address & ")"
                                oSheet.Range(oSheet.Cells(5, iCol), oSheet.Cells(oSelection.Rows.Count + 4, iCol)).NumberFormat = "0.00"
                                With oSheet.Cells(oSelection.Rows.Count + 4, iCol).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeTop)
                                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlContinuous
                                    .ColorIndex = 0
                                    .TintAndShade = 0
                                    .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThin
                                End With
                                With oSheet.Cells(oSelection.Rows.Count + 4, iCol).Borders(Microsoft.Office.Interop.Excel.XlBordersIndex.xlEdgeBottom)
                                    .LineStyle = Microsoft.Office.Interop.Excel.XlLineStyle.xlDouble
                                    .ColorIndex = 0
                                    .TintAndShade = 0
                                    .Weight = Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick
                                End With
                            End If
                        Next
                        ' Clamps the shaded header and autofit width to columns D through Z; 30
                        ' columns shade to Z, and 2 columns still shade to D.
                        If iCol > 26 Then iCol = 26
                        If iCol < 4 Then iCol = 4 'Minimum

                        iLastRow = oSelection.Rows.Count
                        ' Autofit covers rows 4 to `iLastRow + 3`, so at least rows 4–29; for 10
                        ' data rows that is still 4–29.
                        If iLastRow < 26 Then iLastRow = 26

                        oSheet.Range(oSheet.Cells(4, 1), oSheet.Cells(4, iCol)).Interior.Color = System.Drawing.ColorTranslator.ToOle(System.Drawing.Color.FromArgb(224, 224, 224))
                        oSheet.Range(oSheet.Cells(4, 1), oSheet.Cells(4, iCol)).BorderAround(System.Reflection.Missing.Value, Microsoft.Office.Interop.Excel.XlBorderWeight.xlThick, Microsoft.Office.Interop.Excel.XlColorIndex.xlColorIndexAutomatic, System.Reflection.Missing.Value)
                        oSheet.Range(oSheet.Cells(4, 1), oSheet.Cells(iLastRow + 3, iCol)).Columns.AutoFit()

                        For iColumn = 1 To iCol
                            ' After autofit, any column wider than 50 is cut back to 50.
                            If oSheet.Columns(iColumn).ColumnWidth > 50 Then oSheet.Columns(iColumn).ColumnWidth = 50
                        Next
                        oSheet.Cells(3, 1) = Dynamics.Globals.CompanyName.Value.ToString.Trim
                        ' C3 shows the stored procedure name from the combo when the label reads
                        ' "Call Stored Proc", otherwise the label text.
                        oSheet.Cells(3, 3) = IIf(CO_lblSPDescription.Text = "Call Stored Proc", CO_cmbSPName.Text, CO_lblSPDescription.Text)
                        oSheet.Cells(4, 1) = "Printed: " & Now.ToLongDateString & " " & Now.ToLongTimeString

                        ' Requiring a cleaned length above 1 keeps `Substring(2)`, which drops the
                        ' first two characters, from throwing on a shorter string.
                        If CO_sParamValues.Replace(vbNewLine, " ").Replace(vbTab, " ").Length > 1 Then
                            oSheet.Cells(4, 4) = "Filter: " & CO_sParamValues.Replace(vbNewLine, " ").Replace(vbTab, " ").Replace(vbCrLf, " ").Substring(2)
                        End If

                        oSheet.Range("A1", "A1").Font.Bold = True
                        oSheet.Range("A1", "D1").Font.Size = 12
                        oSheet.Range("D3", "D3").Font.Size = 14
                        oSheet = Nothing
                    End If
                End If
            Next

            oDocProps = oBook.BuiltinDocumentProperties
            oDocProps("Author").Value = "TitaniumGP"
            ' The title uses `CO_txtSPName`, whereas cell C3 uses `CO_cmbSPName`.
            oDocProps("Title").Value = IIf(CO_lblSPDescription.Text = "Call Stored Proc", CO_txtSPName.Text, CO_lblSPDescription.Text)
            oDocProps("Subject").Value = "SQL Server Query"
            oDocProps("Company").Value = Dynamics.Globals.CompanyName.Value.ToString.Trim
            oDocProps("Keywords").Value = "Query: " & CO_txtSPName.Text
            ' Activating sheet 1 makes the workbook show the first exported grid.
            oBook.Worksheets(1).Activate()

ExcelFinished:

            CO_ToolStripStatusLabel1.Text = "Excel finished. " & sMessage
        Catch ex As Exception
            ' Any automation error ends here, and the status reads "time out" whatever the cause;
            ' the Excel instance stays open.
            Dim dlgResult As DialogResult = MessageBox.Show("Error reading data into Excel: " & ex.Message, "Excel Time Out")
            CO_ToolStripStatusLabel1.Text = "Excel time out."

        Finally
            CO_btnExcel.Enabled = True
        End Try
    End Sub


End Class
End Namespace
