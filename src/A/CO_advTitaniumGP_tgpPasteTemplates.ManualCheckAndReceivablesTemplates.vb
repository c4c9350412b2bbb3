' Builds HTML paste templates for payables manual checks, receivables transactions, cash receipts
' and receivables apply screens, and hands each finished string to CO_HtmlToClipBoard. Every
' method follows the same sequence: clear the clipboard, start with a rule and the executing
' assembly's version, add a header row of column titles, add one row of fixed sample values and
' any footer tables, then copy. Three of the methods read the shared CO_TemplateExtended flag at
' call time and add extra header columns and settings tables when it is True; the apply template
' never reads it. On any exception each method passes the exception and the markup built so far to
' ILError and rethrows.
Namespace A

Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

#Region "Paste Text"

#Region " APPLICATIONS "
#Region " ACCOUNTS RECEIVABLE TEMPLATES "

#Region " AR CUSTOMER "

#End Region
#End Region
#Region " GENERAL LEDGER TEMPLATES "

#Region " PAYABLES TRANSACTIONS "

#End Region


#End Region
#End Region


#End Region

#Region "APPLICATIONS"

#Region "PAYABLES MANAGEMENT"

#Region "PM MANUAL CHECK"


    ''' <summary>
    ''' There are 13 header cells before the flag check and 14 more when CO_TemplateExtended is
    ''' True, and the header always ends with Apply Amount, Balance and Batch Total. That gives 16
    ''' cells in the plain layout or 30 in the extended one, while the sample row fills only four.
    ''' </summary>
    Public Shared Sub CO_GetPMManualCheckTemplate()

        Dim html As String

        Try
            ' Clearing first means the clipboard stays empty, rather than keeping earlier content,
            ' if anything below throws. Clipboard access needs a single-threaded apartment thread,
            ' so callers must run on such a thread, typically the UI thread.
            Clipboard.Clear()

            ' The version is read from the assembly running this code at call time, so every
            ' pasted template shows the build that produced it.
            html = "<hr><b>Titanium Version: " & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & "</b><br><br>"
            html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"

            '---- HEADER ROW ----
            html += "<COL WIDTH=7* bgcolor=#e2e8e9><COL WIDTH=22*>"
            html += "<THEAD><B>"
            html += "<TR>"
            html += "<TD VALIGN=MIDDLE WIDTH=4%>Mark</TD>"
            html += "<TD>Invoice</TD>"
            html += "<TD>Vendor Id</TD>"
            html += "<TD ALIGN=CENTER VALIGN=MIDDLE></TD>"
            html += "<TD>Doc. Amount</TD>"
            html += "<TD></TD>"
            html += "<TD></TD>"
            html += "<TD></TD>"
            html += "<TD>Tax Amount</TD>"
            html += "<TD>Amount Paid</TD>"
            html += "<TD ALIGN=CENTER VALIGN=MIDDLE></TD>"
            html += "<TD>Document Date</TD>"
            html += "<TD ALIGN=RIGHT VALIGN=MIDDLE></TD>"

            ' The extended columns are inserted before the closing three. This keeps Apply Amount,
            ' Balance and Batch Total as the last header cells in both layouts.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                html += "<TD></TD>"
                html += "<TD ALIGN=CENTER VALIGN=MIDDLE></TD>"
                html += "<TD></TD>"
                html += "<TD></TD>"
                html += "<TD ALIGN=RIGHT VALIGN=MIDDLE></TD>"
                html += "<TD>Description</TD>"
                html += "<TD>Available Discount</TD>"
                html += "<TD>Accrued Discount</TD>"
                html += "<TD></TD>"
                html += "<TD>Distribution Date</TD>"
                html += "<TD>Posting Date</TD>"
                html += "<TD></TD>"
                html += "<TD></TD>"
                html += "<TD>Vendor Checkbook ID</TD>"
            End If

            ' This line also closes the row, the bold tag and THEAD, so any new header cell has to
            ' be appended before it.
            html += "<TD>Apply Amount</TD><TD>Balance</TD><TD>Batch Total</TD></TR></b></THEAD>"
            '---- END HEADER ROW ----

            html += "<TBODY>"
            html += "<TR ALIGN=CENTER VALIGN=MIDDLE>"
            ' The sample values are fixed strings and are not read from any data.
            html += "<TD WIDTH=11%>INV001234567890xxxx</TD>"
            html += "<TD WIDTH=15%>01,234,567,890.12</TD>"
            html += "<TD WIDTH=15%>01,234,567,890.12</TD>"
            html += "<TD WIDTH=60%>01,234,567,890.12</TD>"
            html += "</TR>"
            html += "</TBODY>"
            html += "</TABLE>"

            '---------------- BEGIN FOOTER TABLE -------------------
            html += "<BR><TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9><COL WIDTH=35% BGCOLOR=#e2e8e9><COL WIDTH=65% bgcolor=#e2e8e9>"
            ' ROWSPAN=3 makes the Batch Totals label cover this row and the next two, Trx Amount
            ' and Entered Amount, so those three rows have to stay together and in this order.
            html += "<TR><TD ROWSPAN=3>Batch Totals</TD><TD ALIGN=MIDDLE>Doc.</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD></TR><TR><TD>Trx Amount</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR>"
            html += "<TR><TD>Entered Amount</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR></TABLE>"

            ' The same flag as the header also controls this section. The settings table appears
            ' only in extended mode, while the batch totals table above is emitted in every mode.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                html += "<BR>"
                html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"
                html += "<COL WIDTH=15% BGCOLOR=#e2e8e9><COL width=11% bgcolor=#e2e8e9><COL WIDTH=15% bgcolor=#e2e8e9><COL WIDTH=60% bgcolor=#e2e8e9>"
                html += "<TR><TD><B>Document Date: </B></TD><TD ALIGN=CENTER></TD></TR>"
                html += "<TR><TD><B>Vendor Checkbook ID: </B></TD><TD ALIGN=CENTER></TD></TR>"
                html += "<TR><TD WIDTH=100% VALIGN=MIDDLE ALIGN=LEFT><B>Settings: </B></TD>"
                html += "<TD WIDTH=88%>General: </b></TD></TR>"

                '-------------LINE 1 -----------------
                html += "<TR><TD ROWSPAN=7></TD>"
                html += "<TD>Posting Date:</TD>"
                html += "<TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"

                '-------------LINE 2 -----------------
                html += "<TR>"
                html += "<TD>Exclude unapplied checks:</TD>"
                html += "<TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"

                html += "</TABLE>" '---------------- END HEADER TABLE ------------------
            End If

            html += "<BR><BR>"
            ' This is reached only when every append succeeded, and the whole template is handed
            ' over in one call.
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            ' ILError receives the markup built up to the failure, or Nothing if Clipboard.Clear
            ' threw before html was first assigned.
            ILError(ex, html)
            ' A bare Throw rethrows the same exception with its original stack trace, so the
            ' caller still sees the failure after ILError has run.
            Throw
        End Try
    End Sub

#End Region


#End Region


#Region "RECEIVABLE TRANSACTIONS"

    ''' <summary>
    ''' The plain header is Mark, Type, Invoice and the closing three, which is 6 cells. The
    ''' extended header adds nine titles, for 15 cells. The sample row fills five cells in either
    ''' layout.
    ''' </summary>
    Public Shared Sub CO_GetReceivableTransactionsTemplate()

        Dim html As String

        Try
            Clipboard.Clear()

            html = "<hr><b>Titanium Version: " & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & "</b><br><br>"
            html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"

            '---- HEADER ROW ----
            html += "<COL WIDTH=7* bgcolor=#e2e8e9><COL WIDTH=22*>"
            html += "<THEAD><b>"
            html += "<TR>"
            html += "<TD VALIGN=MIDDLE WIDTH=4%>Mark</TD>"
            html += "<TD>Type</TD><TD>Invoice</TD>"

            ' The extended titles go between Invoice and the closing three, matching the layout
            ' rule used in the manual check template.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                html += "<TD>Description</TD><TD>Customer Id</TD>"
                html += "<TD>Doc. Amount</TD><TD>Tax Amount</TD>"
                html += "<TD>Available Discount</TD><TD>Accrued Discount</TD>"
                html += "<TD>Amount Paid</TD><TD>Document Date</TD>"
                html += "<TD>Distribution Date</TD>"
            End If

            html += "<TD>Apply Amount</TD><TD>Balance</TD><TD>Batch Total</TD></TR></b></THEAD>"
            '---- END HEADER ROW ----

            html += "<TBODY>"
            html += "<TR ALIGN=CENTER VALIGN=MIDDLE>"
            ' This is fixed sample text, like the amounts that follow.
            html += "<TD WIDTH=6%>INR</TD>"
            html += "<TD WIDTH=10%>INV001234567890xxxx</TD>"
            html += "<TD WIDTH=15%>01,234,567,890.12</TD>"
            html += "<TD WIDTH=15%>01,234,567,890.12</TD>"
            html += "<TD WIDTH=60%>01,234,567,890.12</TD>"
            html += "</TR>"
            html += "</TBODY>"
            html += "</TABLE>"

            ' This batch totals table is emitted in every mode, before any settings table.
            html += "<BR>"
            html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"
            html += "<COL WIDTH=35% BGCOLOR=#e2e8e9><COL WIDTH=65% bgcolor=#e2e8e9>"
            html += "<TR><TD ROWSPAN=3>Batch Totals</TD>"
            html += "<TD ALIGN=MIDDLE>Doc.</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD></TR>"
            html += "<TR><TD>Trx Amount</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR>"
            html += "<TR><TD>Entered Amount</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR>"
            html += "</TABLE>"

            ' In extended mode a settings table is added, listing the posting, apply-to and
            ' document number rows followed by a batch information block.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                html += "<BR>"
                html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"
                html += "<COL WIDTH=15% BGCOLOR=#e2e8e9>"
                html += "<COL width=11% bgcolor=#e2e8e9>"
                html += "<COL WIDTH=15% bgcolor=#e2e8e9>"
                html += "<COL WIDTH=60% bgcolor=#e2e8e9>"
                html += "<TR>"
                html += "</TR>"
                html += "<TR>"
                html += "<TD WIDTH=100% VALIGN=MIDDLE ALIGN=LEFT><B>Settings: </B></TD>"
                html += "<TD WIDTH=88%>General: </b></TD>"
                html += "</TR>"
                html += "<TR><TD>Posting Date:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Apply to:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Doc. No.:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"

                html += "<TR>"
                ' The Batch Info label sits inside a borderless nested table within a cell that
                ' spans several rows. The Description, Source and two Exclude rows that follow
                ' render beside it.
                html += "<TD ROWSPAN=7>"
                html += "<TABLE WIDTH=100% BORDER=0 BGCOLOR=#e2e8e9>"
                html += "<TR>"
                html += "<TD WIDTH=100%>Batch Info: </B></TD>"
                html += "</TR>"
                html += "</TABLE>"
                html += "</TD>"
                html += "<TD>Description:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Source:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Exclude unapplied transactions:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                ' The closing TABLE at the end of this row ends the outer settings table. The
                ' nested Batch Info table was already closed inside its own cell.
                html += "<TR><TD>Exclude zero balance transactions:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR></TABLE>" '---------------- END HEADER TABLE ------------------
            End If

            ' The two trailing breaks put anything pasted after the template below it.
            html += "<BR><BR>"
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            ILError(ex, html)
            Throw
        End Try
    End Sub


#End Region

#End Region

#Region "RECEIVABLE MANAGEMENT"

#Region "CASH RECEIPTS"
    ''' <summary>
    ''' The plain header is Mark, Invoice and the closing three, which is 5 cells, and extended mode
    ''' adds nine for 14. Unlike the other flag-driven templates, the batch totals table here is
    ''' emitted only in extended mode, after the settings table. The on-account table is emitted in
    ''' every mode.
    ''' </summary>
    Public Shared Sub CO_GetCashReceiptsTemplate()

        Dim html As String

        Try
            Clipboard.Clear()

            html = "<hr><b>Titanium Version: " & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & "</b><br><br>"
            html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"

            '---- HEADER ROW ----
            html += "<COL WIDTH=7* bgcolor=#e2e8e9><COL WIDTH=22*>"
            html += "<THEAD><b>"
            html += "<TR>"
            html += "<TD VALIGN=MIDDLE WIDTH=4%>Mark</TD>"
            html += "<TD>Invoice</TD>"

            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                html += "<TD>Description</TD><TD>Customer Id</TD><TD>Doc. Amount</TD><TD>Tax Amount</TD><TD>Available Discount</TD><TD>Accrued Discount</TD>"
                html += "<TD>Amount Paid</TD><TD>Document Date</TD>"
                html += "<TD>Distribution Date</TD>"
            End If

            html += "<TD>Apply Amount</TD><TD>Balance</TD><TD>Batch Total</TD></TR></b></THEAD>"
            '---- END HEADER ROW ----

            html += "<TBODY>"
            html += "<TR ALIGN=CENTER VALIGN=MIDDLE>"
            ' The sample row has three cells, whatever the header width.
            html += "<TD WIDTH=10%>INV001234567890xxxx</TD>"
            html += "<TD WIDTH=15%>01,234,567,890.12</TD>"
            html += "<TD WIDTH=60%>01,234,567,890.12</TD>"
            html += "</TR></TBODY></TABLE>"

            html += "<BR><TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9><COL WIDTH=35% BGCOLOR=#e2e8e9><COL WIDTH=65% bgcolor=#e2e8e9>"
            ' ROWSPAN=4 makes the On-account amount label cover the Amount, Comment, Remaining
            ' On-account and Credit Amount rows, so these four rows have to stay together.
            html += "<TR><TD ROWSPAN=4>On-account amount</TD><TD ALIGN=MIDDLE>Amount</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD></TR>"
            html += "<TR><TD>Comment</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR>"
            html += "<TR><TD>Remaining On-account</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR>"
            html += "<TR><TD>Credit Amount</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR>"
            html += "</TABLE>"

            ' Extended mode appends two tables here: the settings table, then the batch totals
            ' table.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                html += "<BR>"
                html += "<BR>"
                html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"
                html += "<COL WIDTH=15% BGCOLOR=#e2e8e9>"
                html += "<COL width=11% bgcolor=#e2e8e9>"
                html += "<COL WIDTH=15% bgcolor=#e2e8e9>"
                html += "<COL WIDTH=60% bgcolor=#e2e8e9>"
                html += "<TR>"
                html += "</TR>"
                html += "<TR>"
                html += "<TD WIDTH=100% VALIGN=MIDDLE ALIGN=LEFT><B>Settings: </B></TD>"
                html += "<TD WIDTH=88%>General: </b></TD>"
                html += "</TR>"
                html += "<TR><TD>Posting Date:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Apply to:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Doc. No.:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR>"
                ' This empty cell spans rows and leaves the left column blank beside the discount
                ' and include options.
                html += "<TD ROWSPAN=8>"
                html += "</TD>"
                html += "<TD>Accrued Discount:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Automatically apply discount available:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Include payments:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Include credit memos:</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD><TD ALIGN=RIGHT VALIGN=MIDDLE></TD></TR>"
                html += "</TABLE>" '---------------- END HEADER TABLE ------------------

                ' Because this sits inside the flag block, the plain cash receipts template has no
                ' batch totals table at all.
                html += "<BR>"
                html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"
                html += "<COL WIDTH=35% BGCOLOR=#e2e8e9><COL WIDTH=65% bgcolor=#e2e8e9>"
                html += "<TR><TD ROWSPAN=3>Batch Totals</TD><TD ALIGN=MIDDLE>Doc.</TD><TD ALIGN=CENTER VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Trx Amount</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR>"
                html += "<TR><TD>Entered Amount</TD><TD ALIGN=LEFT VALIGN=MIDDLE></TD></TR></TABLE>"
            End If

            html += "<BR><BR>"
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            ILError(ex, html)
            Throw
        End Try
    End Sub

#End Region

#End Region

#Region "APPLY"

    ''' <summary>
    ''' This is the only template here that never reads CO_TemplateExtended. Its 15 header cells (12
    ''' fixed plus the closing three) and six-cell sample row are the same in every mode, and it has
    ''' no footer tables.
    ''' </summary>
    Public Shared Sub CO_GetRMApplyTemplate()

        Dim html As String

        Try
            Clipboard.Clear()

            html = "<hr><b>Titanium Version: " & Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & "</b><br><br>"
            html += "<TABLE WIDTH=100% BORDER=1 bgcolor=#e2e8e9>"

            '---- HEADER ROW ----
            html += "<COL WIDTH=7* bgcolor=#e2e8e9><COL WIDTH=22*>"
            html += "<THEAD><b>"
            html += "<TR>"
            html += "<TD VALIGN=MIDDLE WIDTH=4%>Mark</TD>"
            html += "<TD>Type</TD>"
            html += "<TD>Invoice</TD>"
            ' The blank titled cells keep their places in the header, so the named columns after
            ' them stay in fixed positions.
            html += "<TD WIDTH=10%></TD>"
            html += "<TD WIDTH=10%></TD>"
            html += "<TD></TD>"
            html += "<TD>Description</TD>"
            html += "<TD>Customer Id</TD>"
            html += "<TD>Doc. Amount</TD>"
            html += "<TD></TD>"
            html += "<TD></TD>"
            html += "<TD></TD>"
            html += "<TD>Apply Amount</TD><TD>Balance</TD><TD>Batch Total</TD></TR></b></THEAD>"
            '---- END HEADER ROW ----

            html += "<TBODY>"
            html += "<TR ALIGN=CENTER VALIGN=MIDDLE>"
            html += "<TD WIDTH=6%>INR</TD>"
            html += "<TD WIDTH=10%>INV001234567890xxxx</TD>"
            ' The description and customer values are fixed sample text and are not read from any
            ' data.
            html += "<TD WIDTH=10%>TITANIUM XXXXX ROCKS</TD>"
            html += "<TD WIDTH=10%>CUSTOMER0001</TD>"
            html += "<TD WIDTH=15%>01,234,567,890.12</TD>"
            html += "<TD WIDTH=60%>01,234,567,890.12</TD>"
            html += "</TR>"
            html += "</TBODY>"
            html += "</TABLE>"

            html += "<BR><BR>"
            ' After the two trailing breaks are appended, the finished markup is copied in a
            ' single call, just as in the other templates.
            CO_HtmlToClipBoard(html)

        Catch ex As Exception
            ILError(ex, html)
            Throw
        End Try
    End Sub

#End Region


End Class

End Namespace
