Imports Microsoft.Dexterity.Applications
Imports Microsoft.Office.Interop

Namespace App
Partial Friend Class ExcelReportExporter
    ' The document exports ActionHandlers calls: each writes the document's
    ' header and lines, read from the company database by key, to a new workbook and shows it.

    ''' <summary>Sales document (SOP type and number) with the customer line under the title.</summary>
    Friend Sub ExportSalesDocument(ByVal sopType As Object, ByVal sopNumber As String, ByVal customer As String)
        ExportDocument(sopNumber, customer,
            "SELECT * FROM SOP10100 WHERE SOPTYPE = @TYPE AND SOPNUMBE = @NUMBER",
            "SELECT * FROM SOP10200 WHERE SOPTYPE = @TYPE AND SOPNUMBE = @NUMBER ORDER BY LNITMSEQ",
            sopType, sopNumber)
    End Sub

    ''' <summary>Journal entry with its distribution lines.</summary>
    Friend Sub ExportJournalEntry(ByVal journalEntry As String)
        ExportDocument(journalEntry, "",
            "SELECT * FROM GL10000 WHERE JRNENTRY = @NUMBER",
            "SELECT * FROM GL10001 WHERE JRNENTRY = @NUMBER ORDER BY SQNCLINE",
            Nothing, journalEntry)
    End Sub

    ''' <summary>Inventory document (type and number) with its lines.</summary>
    Friend Sub ExportWorkbook(ByVal documentType As Object, ByVal documentNumber As String)
        ExportDocument(documentNumber, "",
            "SELECT * FROM IV10000 WHERE IVDOCTYP = @TYPE AND IVDOCNBR = @NUMBER",
            "SELECT * FROM IV10001 WHERE IVDOCTYP = @TYPE AND IVDOCNBR = @NUMBER ORDER BY LNSEQNBR",
            documentType, documentNumber)
    End Sub

    Private Sub ExportDocument(ByVal title As String, ByVal subtitle As String, ByVal headerSql As String, ByVal linesSql As String, ByVal documentType As Object, ByVal documentNumber As String)
        Dim excelApp As New Excel.Application
        Dim workbook As Excel.Workbook = excelApp.Workbooks.Add(Reflection.Missing.Value)
        Try
            DictionaryAddIn.EnsureConnected(False)
            Dim sheet As Excel.Worksheet = DirectCast(workbook.Sheets(1), Excel.Worksheet)
            sheet.Cells(1, 1) = Dynamics.Globals.CompanyName.Value.ToString.Trim
            sheet.Cells(2, 1) = title.Trim
            sheet.Cells(3, 1) = subtitle
            Dim row As Integer = 5
            For Each sql As String In {headerSql, linesSql}
                Using cmd As New SqlClient.SqlCommand(sql, DictionaryAddIn.Connection)
                    If documentType IsNot Nothing Then cmd.Parameters.AddWithValue("@TYPE", documentType)
                    cmd.Parameters.AddWithValue("@NUMBER", documentNumber.Trim)
                    Using reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
                        For col As Integer = 0 To reader.FieldCount - 1
                            sheet.Cells(row, col + 1) = reader.GetName(col)
                        Next
                        While reader.Read()
                            row += 1
                            For col As Integer = 0 To reader.FieldCount - 1
                                sheet.Cells(row, col + 1) = If(reader.IsDBNull(col), "", reader.GetValue(col).ToString.Trim)
                            Next
                        End While
                    End Using
                End Using
                row += 2
            Next
            excelApp.Visible = True
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, title, 0, 0, "", Color.Red, StringTable.ReadString(12546))
            workbook.Close(False)
            excelApp.Quit()
        End Try
    End Sub
End Class
End Namespace
