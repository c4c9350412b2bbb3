' Event handlers that start Excel exports for the current record of several host windows. Each
' handler first checks DictionaryAddIn.HasErrors and, in four of the six handlers,
' DictionaryAddIn.IsProcessing. When a flag is set it shows a message built from StringTable
' entries and returns without exporting. Otherwise it creates a fresh ExcelReportExporter and
' passes it values read from one window's fields, so the exporter works only with those plain
' values and never with the windows themselves.
Namespace App

    Friend Class ActionHandlers

        ''' <summary>
        ''' Errors are checked before the busy state, so when both flags are set only the error
        ''' message appears.
        ''' </summary>
        Public Shared Sub HandleSopInquiry(ByVal sender As Object, ByVal e As EventArgs)
            If DictionaryAddIn.HasErrors Then
                Dim result As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            If DictionaryAddIn.IsProcessing Then
                Dim busyResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            Dim exporter As New ExcelReportExporter()
            ' The third argument joins the trimmed customer number, a separator read from the
            ' string table and the trimmed customer name, so padded field values leave no blanks
            ' around the separator.
            exporter.ExportSalesDocument(DictionaryAddIn.EntryWindow.SopTypeDatabase.Value, DictionaryAddIn.EntryWindow.SopNumber.Value.ToString().Trim(), DictionaryAddIn.EntryWindow.CustomerNumber.Value.Trim() & StringTable.ReadString(18986) & DictionaryAddIn.EntryWindow.CustomerName.Value.Trim())
        End Sub

        Public Shared Sub HandleJournalEntry(ByVal sender As Object, ByVal e As EventArgs)
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            If DictionaryAddIn.IsProcessing Then
                Dim busyResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            Dim exporter As New ExcelReportExporter()
            ' The journal entry value is converted with CStr and passed without trimming, unlike
            ' the SOP and receipt numbers.
            exporter.ExportJournalEntry(CStr(DictionaryAddIn.JournalEntryWindow.JournalEntry.Value))
        End Sub

        ''' <summary>
        ''' Only the error flag is checked here, so an export can start while IsProcessing is set.
        ''' </summary>
        Public Shared Sub HandlePoNumber(ByVal sender As Object, ByVal e As EventArgs)
            If DictionaryAddIn.HasErrors Then
                Dim result As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            Dim exporter As New ExcelReportExporter()
            ' The PO number is passed as ToString gives it, with no trimming.
            exporter.ExportFacilityReport(DictionaryAddIn.PurchaseOrderWindow.PoNumber.Value.ToString())
        End Sub

        Public Shared Sub HandlePopReceipt(ByVal sender As Object, ByVal e As EventArgs)
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            If DictionaryAddIn.IsProcessing Then
                Dim busyResult As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            Dim exporter As New ExcelReportExporter()
            exporter.ExportReport(DictionaryAddIn.ReceivingsWindow.PopReceiptNumber.Value.ToString().Trim())
        End Sub

        ''' <summary>
        ''' Like HandlePoNumber, this checks only the error flag before exporting.
        ''' </summary>
        Public Shared Sub HandleIvDocumentNumber(ByVal sender As Object, ByVal e As EventArgs)
            If DictionaryAddIn.HasErrors Then
                Dim result As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            Dim exporter As New ExcelReportExporter()
            ' The document type is fixed at 3 here, while HandleIvDocument reads it from its
            ' window's IvDocumentType field.
            exporter.ExportWorkbook(3, DictionaryAddIn.IvTransferWindow.IvDocumentNumber.Value.ToString())
        End Sub

        Public Shared Sub HandleIvDocument(ByVal sender As Object, ByVal e As EventArgs)
            If DictionaryAddIn.HasErrors Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(126762), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            If DictionaryAddIn.IsProcessing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(127045), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If
            Dim exporter As New ExcelReportExporter()
            exporter.ExportWorkbook(DictionaryAddIn.IvTransactionWindow.IvDocumentType.Value, DictionaryAddIn.IvTransactionWindow.IvDocumentNumber.Value.ToString())
        End Sub

    End Class

End Namespace
