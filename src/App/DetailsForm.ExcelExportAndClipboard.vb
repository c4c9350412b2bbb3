' Exports the data grids on Panel2 to a new, visible Excel workbook, one worksheet per non-empty
' grid. Each grid goes through CopyGridToClipboard and is pasted at row 7, then gets header names,
' number formats, totals and a title block. A grid with more than 300 rows stops the export early.
' The Excel button stays disabled while the export runs and is re-enabled in Finally. The file
' also opens SqlObjectForm from the config button and handles Ctrl+V, Ctrl+A and paste events in
' text boxes, passing multi-line text to NormalizeMultilineText.
Imports Microsoft.Dexterity.Applications
Imports Excel = Microsoft.Office.Interop.Excel

Namespace App
Partial Friend Class DetailsForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub ExportToExcel(sender As Object, e As System.EventArgs) Handles btnExcel.Click
		Dim strError As String = ""

		Try
			Dim iRows As Integer        'number of row

			Dim missing As Object = System.Reflection.Missing.Value
			Me.btnExcel.Enabled = False
			Me.ToolStripStatusLabel1.Text = "Generate Excel document started..."

			' start excel and get application object
			Dim oExcel As New Microsoft.Office.Interop.Excel.Application
			Dim oBook As Microsoft.Office.Interop.Excel.Workbook
			Dim oSheet As Microsoft.Office.Interop.Excel.Worksheet

			' get workbook
			oExcel.Visible = True
			oBook = oExcel.Workbooks.Add(missing)
			Dim iWorksheetIndex As Integer = 0

			' Only direct children of Panel2 are checked, and the GetType Is test matches
			' DataGridView exactly, so subclasses of DataGridView are skipped.
			For Each ctrl As Control In Me.Panel2.Controls()
				If ctrl.GetType Is GetType(DataGridView) Then
					Select Case True
                        Case CType(ctrl, DataGridView).Rows.Count > 0
                            ' A grid over 300 rows jumps to bye, which skips any remaining grids
                            ' and the document properties. Sheets already filled stay in the open
                            ' workbook, and the status shows "successfully" followed by this
                            ' message.
                            If CType(ctrl, DataGridView).Rows.Count > 300 Then
                                strError = "Advanced Extender can't generate Excel file, number of lines > 300"

                                GoTo bye
                            End If

                            CopyGridToClipboard(CType(ctrl, DataGridView))
							' iWorksheetIndex counts the grids exported so far. Once it passes the
							' workbook's sheet count, a new sheet is added after the last one;
							' otherwise an existing sheet is reused in order.
							iWorksheetIndex += 1

							'get current worksheet
							If oBook.Worksheets.Count < iWorksheetIndex Then
								oSheet = oBook.Worksheets.Add(, oBook.Worksheets(oBook.Worksheets.Count))
							Else
								oSheet = oBook.Worksheets.Item(iWorksheetIndex)
							End If
							Dim rng As Microsoft.Office.Interop.Excel.Range

							' paste the clipboard content into cell 7,1
							rng = oSheet.Cells(7, 1)
							rng.Select()

							' The last argument is NoHTMLFormatting. The pasted block stays
							' selected, so the next line reads it through oExcel.Selection, and
							' its row count sizes every range below.
							oSheet.PasteSpecial(rng, Type.Missing, Type.Missing, Type.Missing, Type.Missing, Type.Missing, True)
							Dim rngSelectionRow As Microsoft.Office.Interop.Excel.Range = oExcel.Selection
							oSheet.Columns(1).AutoFit()

							oSheet.Cells(4, 1).Activate()

							' clear the clipboard
							Clipboard.Clear()

							Dim IntNewPosition As Integer = 0
							For Each column As DataGridViewColumn In CType(ctrl, DataGridView).Columns
								IntNewPosition += 1

								oSheet.Cells(6, IntNewPosition) = column.Name

								' This resizes the column on the form's own grid, not in Excel,
								' and it happens after the copy.
								If column.Width > 120 Then
									column.Width = 120
								End If

								If column.ValueType Is GetType(String) Then
									oSheet.Range(oSheet.Cells(6, IntNewPosition), oSheet.Cells(rngSelectionRow.Rows.Count + 6, IntNewPosition)).NumberFormat = "@"
                                ElseIf column.ValueType Is GetType(Int32) Then
                                    oSheet.Range(oSheet.Cells(6, IntNewPosition), oSheet.Cells(rngSelectionRow.Rows.Count + 7, IntNewPosition)).NumberFormat = "0"
                                    ' Item is relative to the selection, which starts at row 7.
                                    ' With 10 pasted rows the selection covers rows 7 to 16, and
                                    ' this writes =Sum over rows 6 to 16 into sheet row 17.
                                    rngSelectionRow.Item(rngSelectionRow.Rows.Count + 1, IntNewPosition).Formula = "=" & "Sum(" & oSheet.Cells(6, IntNewPosition).Address + ":" + oSheet.Cells(rngSelectionRow.Rows.Count + 6, IntNewPosition).Address & ")"
                                ElseIf column.ValueType Is GetType(Decimal) Then
                                    rngSelectionRow.Item(rngSelectionRow.Rows.Count + 1, IntNewPosition).Formula = "=" & "Sum(" & oSheet.Cells(6, IntNewPosition).Address + ":" + oSheet.Cells(rngSelectionRow.Rows.Count + 6, IntNewPosition).Address & ")"
                                    oSheet.Range(oSheet.Cells(6, IntNewPosition), oSheet.Cells(rngSelectionRow.Rows.Count + 7, IntNewPosition)).NumberFormat = "#,##0.00"
                                    ' The Decimal total cell, row Count+7, gets a thin top border
                                    ' and a thick double bottom border.
                                    With oSheet.Cells(rngSelectionRow.Rows.Count + 7, IntNewPosition).Borders(Excel.XlBordersIndex.xlEdgeTop)
                                        .LineStyle = Excel.XlLineStyle.xlContinuous
                                        .ColorIndex = 0
                                        .TintAndShade = 0
                                        .Weight = Excel.XlBorderWeight.xlThin
                                    End With

                                    With oSheet.Cells(rngSelectionRow.Rows.Count + 7, IntNewPosition).Borders(Excel.XlBordersIndex.xlEdgeBottom)
                                        .LineStyle = Excel.XlLineStyle.xlDouble
                                        .ColorIndex = 0
                                        .TintAndShade = 0
                                        .Weight = Excel.XlBorderWeight.xlThick
                                    End With
                                End If

                            Next
                            ' The column count limits the header band and the width loop below.
                            If IntNewPosition > 16380 Then
								IntNewPosition = 16380
							End If

							' When a grid has no columns, the header band is still drawn across 10
							' columns.
							If IntNewPosition < 1 Then  'neu ko co gia tri-tao bang voi 10 cot
								IntNewPosition = 10
                            End If

                            iRows = rngSelectionRow.Rows.Count
                            ' With fewer than 6 pasted rows, AutoFit still spans rows 6 to 12.
                            If iRows < 6 Then
                                iRows = 6
                            End If

                            'make header
                            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, IntNewPosition)).Interior.Color = ColorTranslator.ToOle(Color.FromArgb(194, 216, 255))
                            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(6, IntNewPosition)).BorderAround(, Excel.XlBorderWeight.xlThin, Excel.XlColorIndex.xlColorIndexAutomatic)
                            oSheet.Range(oSheet.Cells(6, 1), oSheet.Cells(iRows + 6, IntNewPosition)).Columns.AutoFit()

                            ' AutoFit can make columns wider than 120 units, so this caps each one
                            ' back to 120.
                            For i As Integer = 1 To IntNewPosition
								If oSheet.Columns(i).ColumnWidth > 120 Then
									oSheet.Columns(i).ColumnWidth = 120
								End If
                            Next

                            oSheet.Cells(1, 1) = Dynamics.Globals.CompanyName.Value.ToString.Trim
                            ' IIf evaluates both branches. The sheet title falls back to cmbSPName
                            ' when the description is empty, while the document Title below falls
                            ' back to txtSPName.
                            oSheet.Cells(2, 1) = IIf(Me.lblSPDescription.Text = "", Me.cmbSPName.Text, Me.lblSPDescription.Text)
                            oSheet.Cells(3, 1) = "Date/Time: " & Now.ToLongDateString & "-" & Now.ToLongTimeString

                            ' The filter text has ParameterKey and line breaks removed. It is
                            ' written only if more than 2 characters remain; then single quotes
                            ' are removed and the first character is dropped.
                            If Me._procedureName.Replace(ParameterKey, "").Replace(vbNewLine, "").Length > 2 Then
                                oSheet.Cells(4, 1) = "Filters: " & Me._procedureName.Replace(ParameterKey, "").Replace(vbNewLine, "").Replace("'", "").Substring(1)
                            End If

                            oSheet.Range("A1", "A1").Font.Bold = True
                            oSheet.Range("A1", "A1").Font.Size = 14
                            oSheet.Range("A2", "A2").Font.Size = 7
							' Clearing oSheet means the next grid always gets its sheet by index
							' again.
							oSheet = Nothing
					End Select
				End If
			Next

			' Workbook properties are set once, after all grids are done, and only when the loop
			' finishes without the 300-row jump.
			Dim docProperties = oBook.BuiltInDocumentProperties
			docProperties("Company").Value = "VelveTia Inc."
            docProperties("Title").Value = IIf(Me.lblSPDescription.Text = "", Me.txtSPName.Text, Me.lblSPDescription.Text)
			docProperties("Keywords").Value = "Financial Dashboard on GP"
			docProperties("Manager").Value = Dynamics.Globals.CompanyName.Value.ToString.Trim
            docProperties("Subject").Value = "Stored procedure name " & txtSPName.Text
			' Selecting the first sheet makes the workbook show the first grid instead of the last
			' one pasted.
			oBook.Worksheets(1).Select()

' This label is reached both after a normal finish and from the 300-row jump.
bye:
		Me.ToolStripStatusLabel1.Text = "Generate Excel document successfully..." & strError

    Catch ex As Exception
        ' This also catches the exception CopyGridToClipboard throws when a grid yields no
        ' clipboard content.
        Dim result2 As DialogResult = MessageBox.Show("Error: " & ex.Message, "Note")
        Me.ToolStripStatusLabel1.Text = "Generate Excel document failed..."
    Finally
        Me.btnExcel.Enabled = True
    End Try

End Sub

#Region "Private Sub CopyGridToClipboard(ByVal dgv As DataGridView)"
''' <summary>
''' Errors are passed on to the caller. If there is no content, an error is raised so that nothing
''' old from the clipboard gets pasted.
''' </summary>
Private Sub CopyGridToClipboard(ByVal dgv As DataGridView)
    Try
        ' SelectAll changes the grid's visible selection on the form, because GetClipboardContent
        ' copies only the selected cells.
        dgv.SelectAll()
        Dim dataObj As DataObject = dgv.GetClipboardContent()
        If dataObj IsNot Nothing Then
            Clipboard.SetDataObject(dataObj)
        Else
            Throw New InvalidOperationException("The grid content could not be copied to the clipboard.")
        End If
    Catch e As Exception
        ' Throw without an argument rethrows and keeps the original stack trace.
        Throw
    End Try
End Sub

#End Region

    Private Sub OpenDetailForm(sender As Object, e As System.EventArgs) Handles btnConfig.Click
		Dim SPFilterDetail As New SqlObjectForm
		SPFilterDetail.Show()
	End Sub


    ''' <summary>
    ''' There is no Handles clause, so this runs only on text boxes it has been attached to with
    ''' AddHandler.
    ''' </summary>
    Private Sub HandleTextBoxKeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs)
        Dim tb1 As TextBox = CType(sender, TextBox)

        If e.Modifiers = (Keys.Control) AndAlso e.KeyCode = Keys.V Then
            ' DoEvents processes pending window messages before the text is read. Errors while
            ' normalizing are ignored, and single-line text is left as it is.
            Application.DoEvents()
            Try
                If tb1.Lines.Count > 1 Then
                    sender.Text = NormalizeMultilineText(tb1.Text)
                End If
                e.Handled = True
            Catch ex As Exception
            End Try
        End If
        ' Because sender is typed Object, SelectAll is called late-bound on whatever control
        ' raised the event.
        If e.Modifiers = (Keys.Control) AndAlso e.KeyCode = Keys.A Then
            sender.SelectAll()
        End If

    End Sub
    ''' <summary>
    ''' The target box is found late-bound through sender.Parent.TextBox. Its whole text is replaced
    ''' by the clipboard text instead of inserting at the caret, and multi-line text is then
    ''' normalized, with errors ignored.
    ''' </summary>
    Private Sub PasteCleanedText(sender As Object, e As System.EventArgs)
        Dim tb_temp As daltaDex.advTextBox = CType(sender.Parent.TextBox, daltaDex.advTextBox)
        tb_temp.Text = Clipboard.GetText()
        Try
            If tb_temp.Lines.Count > 1 Then
                tb_temp.Text = NormalizeMultilineText(tb_temp.Text)
            End If
        Catch ex As Exception
        End Try
    End Sub

End Class
End Namespace
