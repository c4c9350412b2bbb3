Namespace App
Partial Friend Class ClipboardReporter
    ' The templates the paste handlers ask for when the clipboard holds nothing to paste and the
    ' user answers Yes: they are called here under names no part holds. The two whose names point
    ' at a template of their own (the diagnostics report, the second build of BuildReport) hand on
    ' to it; the others put the general column template (CopyReport's) on the clipboard.

    Public Shared Sub CopyTemplate()
        CopyReport()
    End Sub

    Public Shared Sub ReportDiagnostics()
        CopyDiagnosticsReport()
    End Sub

    Public Shared Sub BuildReport2()
        BuildReport()
    End Sub

    Public Shared Sub ShowReport()
        CopyTemplate()
    End Sub

    Public Shared Sub ShowClipboardReport()
        CopyTemplate()
    End Sub

    Public Shared Sub ReportClipboard()
        CopyTemplate()
    End Sub

    Public Shared Sub ShowClipboardContents()
        CopyTemplate()
    End Sub

    Public Shared Sub ShowClipboardHelp()
        CopyTemplate()
    End Sub

    Public Shared Sub ShowPasteHelp()
        CopyTemplate()
    End Sub

    Public Shared Sub ShowPasteInstructions()
        CopyTemplate()
    End Sub

    Public Shared Sub GeneraLayout()
        CopyTemplate()
    End Sub

    Public Shared Sub CreateReceiptsDocumentFromExcel()
        CopyTemplate()
    End Sub

    Public Shared Sub CopyToClipboardFromTrx()
        CopyTemplate()
    End Sub

    Public Shared Sub CopyPastePurchaseOrder_Click()
        CopyTemplate()
    End Sub

    Public Shared Sub ResetForm()
        CopyTemplate()
    End Sub
End Class
End Namespace
