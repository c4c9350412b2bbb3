Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports Excel = Microsoft.Office.Interop.Excel

Namespace A
Partial Public Class CO_advTitaniumGP_tgpReportGeneration

    ''' <summary>
    ''' Saves the sales document open in SOP Entry to a workbook: the company lines, the document
    ''' header and its lines.
    ''' </summary>
    Public Sub CO_SOPEntrySaveToExcel(ByVal iSopType As Object, ByVal strSopNumber As String)
        CO_DocumentSaveToExcel("tgpSOPEntry", "Save Sales Document", strSopNumber, _
            "SELECT SOPNUMBE AS [Document], DOCDATE AS [Date], CUSTNMBR AS [Customer], CUSTNAME AS [Name], DOCAMNT AS [Amount] FROM SOP10100 WHERE SOPTYPE = @Type AND SOPNUMBE = @Document", _
            "SELECT ITEMNMBR AS [Item Number], ITEMDESC AS [Description], UOFM AS [U of M], QUANTITY AS [Quantity], UNITPRCE AS [Unit Price], XTNDPRCE AS [Extended Price] FROM SOP10200 WHERE SOPTYPE = @Type AND SOPNUMBE = @Document ORDER BY LNITMSEQ", _
            New SqlParameter("@Type", iSopType), New SqlParameter("@Document", strSopNumber))
    End Sub

    ''' <summary>
    ''' Saves the journal entry open in Transaction Entry to a workbook.
    ''' </summary>
    Public Sub CO_JEEntrySaveToExcel(ByVal iJournalEntry As Object)
        CO_DocumentSaveToExcel("tgpJEEntry", "Save Journal Entry", "JE " & CStr(iJournalEntry), _
            "SELECT JRNENTRY AS [Journal Entry], BACHNUMB AS [Batch], REFRENCE AS [Reference], TRXDATE AS [Date], SOURCDOC AS [Source Document] FROM GL10000 WHERE JRNENTRY = @Document", _
            "SELECT ACTINDX AS [Account Index], DSCRIPTN AS [Description], DEBITAMT AS [Debit], CRDTAMNT AS [Credit] FROM GL10001 WHERE JRNENTRY = @Document ORDER BY SQNCLINE", _
            New SqlParameter("@Document", iJournalEntry))
    End Sub

    ''' <summary>
    ''' Saves the receipt open in Receivings Transaction Entry to a workbook.
    ''' </summary>
    Public Sub CO_ReceivingsSaveToExcel(ByVal strReceiptNumber As String)
        CO_DocumentSaveToExcel("tgpReceivings", "Save Receiving", strReceiptNumber, _
            "SELECT POPRCTNM AS [Receipt], VNDDOCNM AS [Vendor Document], receiptdate AS [Date], VENDORID AS [Vendor], VENDNAME AS [Name] FROM POP10300 WHERE POPRCTNM = @Document", _
            "SELECT PONUMBER AS [PO Number], ITEMNMBR AS [Item Number], ITEMDESC AS [Description], UOFM AS [U of M], UNITCOST AS [Unit Cost], EXTDCOST AS [Extended Cost], LOCNCODE AS [Site] FROM POP10310 WHERE POPRCTNM = @Document ORDER BY RCPTLNNM", _
            New SqlParameter("@Document", strReceiptNumber))
    End Sub

    ''' <summary>
    ''' Writes the company lines of tgpReportNames, the header row of the document (one label and
    ''' value a line) and its lines (a heading row, then one row a line) to the first sheet, asks
    ''' where to save, saves and opens the file, as CO_InventorySaveToExcel does.
    ''' </summary>
    Private Sub CO_DocumentSaveToExcel(ByVal strSheet As String, ByVal strTitle As String, ByVal strDocument As String, _
                                       ByVal strHeaderSql As String, ByVal strLinesSql As String, ByVal ParamArray aParameters() As SqlParameter)
        Dim misValue As Object = System.Reflection.Missing.Value
        Dim sf As New SaveFileDialog
        Dim xlApp As Excel.Application = New Excel.ApplicationClass
        Dim xlBk As Excel.Workbook = xlApp.Workbooks.Add(misValue)
        Dim xlSheet As Excel.Worksheet = xlBk.Sheets("Sheet1")
        Dim sheetRow As Integer = 0
        Dim iCol As Integer
        Try
            xlSheet.Name = strSheet
            ' the shared connection, opened again where an earlier failure closed it
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
            Using cmd As New SqlCommand()
                cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                cmd.CommandType = CommandType.Text
                For Each p As SqlParameter In aParameters
                    cmd.Parameters.Add(p)
                Next

                cmd.CommandText = "SELECT * FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.tgpReportNames WHERE Company = @Company"
                cmd.Parameters.AddWithValue("@Company", Dynamics.Globals.CompanyId.Value)
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read() Then
                        sheetRow += 1 : xlSheet.Cells(sheetRow, 1) = dr.Item("ID")
                        sheetRow += 1 : xlSheet.Cells(sheetRow, 1) = dr.Item("Name")
                    End If
                End Using

                cmd.CommandText = strHeaderSql
                Using dr As SqlDataReader = cmd.ExecuteReader
                    If dr.Read() Then
                        For iCol = 0 To dr.FieldCount - 1
                            xlSheet.Cells(iCol + 1, 4) = dr.GetName(iCol) & ":"
                            xlSheet.Cells(iCol + 1, 5) = dr.Item(iCol).ToString.Trim
                        Next
                        xlSheet.Range(xlSheet.Cells(1, 4), xlSheet.Cells(dr.FieldCount, 4)).Font.Bold = True
                        sheetRow = Math.Max(sheetRow, dr.FieldCount)
                    End If
                End Using

                cmd.CommandText = strLinesSql
                Using dr As SqlDataReader = cmd.ExecuteReader
                    sheetRow += 2
                    For iCol = 0 To dr.FieldCount - 1
                        xlSheet.Cells(sheetRow, iCol + 1) = dr.GetName(iCol)
                    Next
                    xlSheet.Range(xlSheet.Cells(sheetRow, 1), xlSheet.Cells(sheetRow, dr.FieldCount)).Font.Bold = True
                    While dr.Read()
                        sheetRow += 1
                        For iCol = 0 To dr.FieldCount - 1
                            xlSheet.Cells(sheetRow, iCol + 1) = If(TypeOf dr.Item(iCol) Is String, dr.Item(iCol).ToString.Trim, dr.Item(iCol))
                        Next
                    End While
                End Using
            End Using

            sf.Filter = "Excel Workbook (*.xlsx)|*.xlsx|All Files (*.*)|*.*"
            sf.Title = strTitle
            sf.FileName = strDocument.Trim & ".xlsx"
            If sf.ShowDialog() <> DialogResult.OK Then
                xlBk.Close(False, misValue, misValue)
                xlApp.Quit()
                Exit Sub
            End If
            xlBk.SaveAs(sf.FileName, Excel.XlFileFormat.xlOpenXMLWorkbook, misValue, misValue, misValue, _
                misValue, Excel.XlSaveAsAccessMode.xlNoChange, misValue, misValue, misValue, misValue, misValue)
            xlBk.Close(True, misValue, misValue)
            xlApp.Quit()
        Catch err As Exception
            MessageBox.Show(err.Message)
            Try
                xlBk.Close(False, misValue, misValue)
            Catch
            End Try
            xlApp.Quit()
            Exit Sub
        Finally
            CO_ReleaseObject(xlSheet)
            CO_ReleaseObject(xlBk)
            CO_ReleaseObject(xlApp)
        End Try
        Try
            Diagnostics.Process.Start(sf.FileName)
        Catch ex As System.ComponentModel.Win32Exception
            ' No program here opens the saved file; the file stays saved.
        End Try
    End Sub

End Class
End Namespace
