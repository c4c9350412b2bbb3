' Builds blank HTML paste templates and hands them to CO_HtmlToClipBoard, one template for
' equipment maintenance and one for inventory bin-to-bin transfers. Both methods follow the same
' path. They clear the clipboard, write a heading with a template name from
' CO_advTitaniumGP_TitaniumGP and the running assembly's version, then add a single header row of
' column labels with no data rows. Any failure is passed to CO_ErrorLog along with the markup
' built so far, then rethrown to the caller.
Imports System.Windows.Forms

Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

#Region "Application Template Download"
    ''' <summary>
    ''' Produces a 66-column header row: 14 asset-level columns, then 14 per book for three books,
    ''' then 10 WN-prefixed columns.
    ''' </summary>
    Public Shared Sub CO_GetEquipmentMaintenanceTemplate()
        ' Left unassigned until the concatenation below, so if Clipboard.Clear fails, CO_ErrorLog
        ' receives Nothing here.
        Dim sTemplate As String

        Try
            ' Clipboard access in Windows Forms needs a single-threaded apartment thread, so a
            ' caller on an MTA thread fails here and goes straight to the Catch.
            Clipboard.Clear()

            ' The pieces form three paragraphs: the template name, the assembly version in its
            ' four-part major.minor.build.revision form, and an empty one that the next line
            ' closes.
            Dim sHTML As String() = {"<html><body><p>", CO_advTitaniumGP_TitaniumGP.CO_sWNEquipmentMaintenance, "</p><p>", Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString, "</p><p>"}
            sTemplate = String.Concat(sHTML)
            ' The table is opened right after the empty paragraph closes; border=1 and 100% width
            ' give a visible grid.
            sTemplate &= "</p><table border=1 width=""100%""><tbody>" 'Start Table
            sTemplate &= "<tr>"
            ' Each label is written as an opening td with its text, then a separate closing td
            ' line; keeping the pairs matched keeps the header cells aligned.
            sTemplate &= "<td>Asset ID"
            sTemplate &= "</td>"
            sTemplate &= "<td>Suite ID"
            sTemplate &= "</td>"
            sTemplate &= "<td>Description"
            sTemplate &= "</td>"
            sTemplate &= "<td>Class ID"
            sTemplate &= "</td>"
            ' Labels ending in "( opt)" mark optional columns; the four before this one carry no
            ' such mark.
            sTemplate &= "<td>Vendor ID ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Vendor Item Number ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Company ID ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Project ID ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Security ID ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Department ID ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Entrance Date ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Calendar ID ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Conversion ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Dispose Book Loss Account ( opt)"
            sTemplate &= "</td>"
            ' Book 1 ID has no "( opt)" mark, but the ID of Books 2 and 3 does, so only the first
            ' book's ID column is shown as required.
            sTemplate &= "<td>Book 1 ID"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Activation Date ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Adjusted Original Cost ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Additional Section 179 Expense ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Depreciation Start Date ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Number of Months Depreciated ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Depreciation Table ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Rounding Adjustment ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Prorated Zero Depreciation ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Initial Odometer ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Working Units ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Cost Recovery Period ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Increased Expensing Eligible Cost ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 1 Increased Bonus Eligible Cost ( opt)"
            sTemplate &= "</td>"
            ' The Book 2 and Book 3 groups repeat the Book 1 labels in the same 14-column order,
            ' with only the book number changed.
            sTemplate &= "<td>Book 2 ID ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Activation Date ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Adjusted Original Cost ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Additional Section 179 Expense ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Depreciation Start Date ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Number of Months Depreciated ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Depreciation Table ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Rounding Adjustment ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Prorated Zero Depreciation ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Initial Odometer ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Working Units ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Cost Recovery Period ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Increased Expensing Eligible Cost ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 2 Increased Bonus Eligible Cost ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 ID ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Activation Date ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Adjusted Original Cost ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Additional Section 179 Expense ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Depreciation Start Date ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Number of Months Depreciated ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Depreciation Table ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Rounding Adjustment ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Prorated Zero Depreciation ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Initial Odometer ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Working Units ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Cost Recovery Period ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Increased Expensing Eligible Cost ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>Book 3 Increased Bonus Eligible Cost ( opt)"
            sTemplate &= "</td>"
            ' Ten WN-prefixed columns close the row; WNType, WNEFinish, WNEvFinish and WNLFinish
            ' spell the mark "( Opt)" with a capital O, while the rest use "( opt)".
            sTemplate &= "<td>WNType ( Opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNEquip ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNMain ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNSGroup ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNPType ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNPriority ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNEFinish ( Opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNEvFinish ( Opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNLFinish ( Opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNUFinish ( opt)"
            sTemplate &= "</td>"
            ' Only this one header row is written; the template carries no data rows.
            sTemplate &= "</tr>"

            sTemplate &= "</tbody></table></body></html>"
            ' The finished markup is handed over only after the table and document tags are
            ' closed, so the clipboard never gets a partial template from this path.
            CO_HtmlToClipBoard(sTemplate)

        Catch e As Exception
            ' The exception and the template text as far as it was built are logged together,
            ' which shows how far the build got before the failure.
            CO_ErrorLog(e, sTemplate)
            ' A bare Throw rethrows the same exception with its original stack trace, so the
            ' caller still sees the failure after logging.
            Throw
        End Try
    End Sub
    ''' <summary>
    ''' Produces a 14-column header row: four item columns, three FROM columns, three TO columns and
    ''' four WN-prefixed columns.
    ''' </summary>
    Public Shared Sub CO_GetInvBinToBinTransferTemplate()
        Dim sTemplate As String

        Try
            ' Cleared first, as in the equipment template, so an earlier clipboard entry does not
            ' stay in place if building the template fails.
            Clipboard.Clear()

            ' The heading pattern matches the equipment template, but the name comes from
            ' CO_sWNIvBinToBinTransfer.
            Dim sHTML As String() = {"<html><body><p>", CO_advTitaniumGP_TitaniumGP.CO_sWNIvBinToBinTransfer, "</p><p>", Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString, "</p><p>"}
            sTemplate = String.Concat(sHTML)
            sTemplate &= "</p><table border=1 width=""100%""><tbody>" 'Start Table
            sTemplate &= "<tr>"
            ' None of the first ten labels carries an "( opt)" mark, so each of them is shown as
            ' required.
            sTemplate &= "<td>Suite ID"
            sTemplate &= "</td>"
            sTemplate &= "<td>Location ID"
            sTemplate &= "</td>"
            sTemplate &= "<td>Item Number"
            sTemplate &= "</td>"
            sTemplate &= "<td>Ordered Quantity"
            sTemplate &= "</td>"
            ' The FROM group and the TO group each hold Site ID, Zone ID and Override Bin in the
            ' same order, so the source and destination columns line up in parallel.
            sTemplate &= "<td>FROM ( Site ID)"
            sTemplate &= "</td>"
            sTemplate &= "<td>FROM ( Zone ID)"
            sTemplate &= "</td>"
            sTemplate &= "<td>FROM ( Override Bin)"
            sTemplate &= "</td>"
            sTemplate &= "<td>TO ( Site ID)"
            sTemplate &= "</td>"
            sTemplate &= "<td>TO ( Zone ID)"
            sTemplate &= "</td>"
            sTemplate &= "<td>TO ( Override Bin)"
            sTemplate &= "</td>"
            ' Only these last four columns carry the optional mark, with WNType again spelled "(
            ' Opt)".
            sTemplate &= "<td>WNType ( Opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNInvBtC ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNInvBtD1 ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "<td>WNInvBtD2 ( opt)"
            sTemplate &= "</td>"
            sTemplate &= "</tr>"
            ' As in the equipment template, the table is closed straight after the single header
            ' row.
            sTemplate &= "</tbody></table></body></html>"
            ' The finished markup is handed over only after all tags are closed, matching the
            ' equipment template.
            CO_HtmlToClipBoard(sTemplate)

        Catch e As Exception
            ' The partial markup is logged with the exception, then the same exception is rethrown
            ' unchanged.
            CO_ErrorLog(e, sTemplate)
            Throw
        End Try
    End Sub
#End Region

End Class
End Namespace
