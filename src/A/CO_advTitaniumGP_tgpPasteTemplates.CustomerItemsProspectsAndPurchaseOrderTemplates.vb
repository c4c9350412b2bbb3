' Builds blank data-entry templates for customer items, prospects and purchase orders and places
' each on the clipboard for pasting. Each template is an HTML table whose only row is the header
' row. Each shared sub clears the clipboard, concatenates the markup into one string and puts the
' executing assembly's version in the heading. It then passes the finished string to
' CO_HtmlToClipBoard. The purchase order template reads two shared flags on
' CO_advTitaniumGP_TitaniumGP to decide which optional column blocks to include. On any failure
' the markup built so far goes to MSG and the exception is rethrown to the caller.
Imports System.Reflection

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates


#Region "Customers"
    ''' <summary>
    ''' Produces the customer items template, a fixed layout of ten header cells that no setting
    ''' changes.
    ''' </summary>
    Public Shared Sub CO_GetCustomerItemsTemplate()
        Dim sHTML As String

        ' The clipboard is cleared before any markup is built, so a failure part way through
        ' leaves it empty rather than holding a previously copied template.
        Try
            Clipboard.Clear()
            sHTML = "<HTML><HEAD>" & Assembly.GetExecutingAssembly.GetName().Version.ToString() & " Customer Items Data Form Template</HEAD><BODY>"
            sHTML = sHTML & "    <COLGROUP>"
            ' COL widths pair with header cells by position. Here the ten widths across these two
            ' lines match the ten TH cells below, so 150 belongs to Customer Number and the final
            ' centred COL to Purchasing Unit.
            sHTML = sHTML & "    <COL width=""150""><COL width=""100""><COL width=""80""><COL width=""50""><COL width=""100""><COL width=""50"">"
            sHTML = sHTML & "    <COL width=""100""><COL width=""50""><COL width=""150""><COL align=""center"">"
            sHTML = sHTML & "    </COLGROUP>"
            sHTML = sHTML & "    <TABLE border=""1"">"
            sHTML = sHTML & "        <TR>"
            sHTML = sHTML & "            <TH>Customer Number</TH>"
            sHTML = sHTML & "            <TH>Description</TH>"
            sHTML = sHTML & "            <TH>Currency</TH>"
            sHTML = sHTML & "            <TH>Account Label</TH>"
            sHTML = sHTML & "            <TH>Account Number</TH>"
            sHTML = sHTML & "            <TH>Item Code</TH>"
            sHTML = sHTML & "            <TH>Unit Price</TH>"
            sHTML = sHTML & "            <TH>Minimum Selling</TH>"
            sHTML = sHTML & "            <TH>Expense Code</TH>"
            sHTML = sHTML & "            <TH>Purchasing Unit</TH>"
            sHTML = sHTML & "</BODY></HTML>"

            ' Nothing is written to the clipboard until the whole string is complete.
            CO_HtmlToClipBoard(sHTML)
        Catch ex As Exception
            ' If Clipboard.Clear throws, sHTML has not yet been assigned and MSG receives Nothing.
            ' Otherwise it receives the partial markup. The bare Throw keeps the original stack
            ' trace for the caller.
            MSG(ex, sHTML)
            Throw
        End Try
    End Sub
#End Region 'Customers

#Region "Prospects"

    ''' <summary>
    ''' Produces the prospect template, with General tab columns followed by Addresses tab columns,
    ''' in a fixed layout.
    ''' </summary>
    Public Shared Sub CO_GetProspectsTemplate()
        Dim sHTML As String

        Try
            Clipboard.Clear()
            ' The heading starts with the shared CO_sWNProspect value, read at call time, followed
            ' by a space and the assembly version.
            sHTML = "<HTML><HEAD>" & CO_advTitaniumGP_TitaniumGP.CO_sWNProspect & " " & Assembly.GetExecutingAssembly.GetName().Version.ToString() & " Data Form Template</HEAD><BODY>"
            sHTML = sHTML & "<COLGROUP>"
            'General Tab
            sHTML = sHTML & "    <COL width=""150""><COL width=""100""><COL width=""80""><COL width=""100""><COL width=""150""><COL width=""150"">"
            'Addresses tab
            sHTML = sHTML & "    <COL width=""150""><COL width=""150""><COL width=""150""><COL width=""150""><COL width=""150""><COL width=""150""><COL width=""150"">"
            ' These single widths continue the Addresses tab run. Each COL applies to the next
            ' header cell in order.
            sHTML = sHTML & "    <COL width=""150""><COL width=""150""><COL width=""200""><COL width=""150""><COL width=""150"">"
            sHTML = sHTML & "    <COL width=""150"">"
            sHTML = sHTML & "    <COL width=""200"">"
            sHTML = sHTML & "    <COL width=""150"">"
            sHTML = sHTML & "    <COL width=""200"">"
            sHTML = sHTML & "    <COL width=""150"">"
            sHTML = sHTML & "    <COL width=""200"">"
            sHTML = sHTML & "    <COL width=""150"">"
            sHTML = sHTML & "    </COLGROUP>"
            sHTML = sHTML & "    <TABLE border=""1"">"
            sHTML = sHTML & "        <TR>"
            'General Tab columns
            sHTML = sHTML & "            <TH>Prospect Number</TH>"
            sHTML = sHTML & "            <TH>Prospect Name</TH>"
            sHTML = sHTML & "            <TH>Status</TH>"
            sHTML = sHTML & "            <TH>Primary Salesperson</TH>"
            sHTML = sHTML & "            <TH>Contact</TH>"
            sHTML = sHTML & "            <TH>Email</TH>"
            'Addresses tab columns
            sHTML = sHTML & "            <TH>CAddress ID</TH>"
            sHTML = sHTML & "            <TH>Primary Addresses</TH>"
            sHTML = sHTML & "            <TH>Long Name</TH>"
            sHTML = sHTML & "            <TH>Line 1</TH>"
            sHTML = sHTML & "            <TH>Line 2</TH>"
            sHTML = sHTML & "            <TH>Line 3</TH>"
            sHTML = sHTML & "            <TH>City</TH>"
            sHTML = sHTML & "            <TH>State</TH>"
            sHTML = sHTML & "            <TH>Postal Code</TH>"
            sHTML = sHTML & "            <TH>Country</TH>"
            sHTML = sHTML & "            <TH>Phone 1</TH>"
            sHTML = sHTML & "            <TH>Phone 2</TH>"
            sHTML = sHTML & "            <TH>Phone 3</TH>"
            sHTML = sHTML & "            <TH>Fax</TH>"
            sHTML = sHTML & "            <TH>WebAddress</TH>"
            sHTML = sHTML & "            <TH>WebAddress Title</TH>"
            sHTML = sHTML & "            <TH>EMailAddress</TH>"
            sHTML = sHTML & "            <TH>EMailAddress Title</TH>"
            sHTML = sHTML & "            <TH>Fax Number</TH>"
            sHTML = sHTML & "            <TH>Fax Number Title</TH>"
            sHTML = sHTML & "            <TH>Note Index</TH>"
            ' The document ends after the header row, so the pasted template has no data rows and
            ' entries go in the rows beneath.
            sHTML = sHTML & "</BODY></HTML>"

            CO_HtmlToClipBoard(sHTML)
        Catch ex As Exception
            MSG(ex, sHTML)
            Throw
        End Try
    End Sub 'GetProspectsTemplate

#End Region 'Prospect

#Region "Purchasing"
    ''' <summary>
    ''' Produces the purchase order template. Its column set depends on CO_TemplateMultiDocument and
    ''' CO_TemplateExtended, each read when the sub runs.
    ''' </summary>
    Public Shared Sub CO_GetPurchaseOrderTemplate()
        Dim sHTML As String

        Try
            Clipboard.Clear()
            sHTML = "<HTML><HEAD>" & Assembly.GetExecutingAssembly.GetName().Version.ToString() & " Purchase Order Data Form Template</HEAD><BODY>"
            sHTML = sHTML & "<COLGROUP>"
            ' These three widths cover PO Number, Vendor ID and Date, the columns that appear
            ' whatever the flags are.
            sHTML = sHTML & "    <COL width=""150""><COL width=""100""><COL width=""80"">"

            ' When the multi-document flag is on, fifteen widths are inserted straight after the
            ' three fixed ones, matching the fifteen work distribution header cells added under
            ' the same flag further down.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                'Payables Transaction Entry Work Distribution window
                sHTML = sHTML & "    <COL width=""150""><COL width=""350""><COL width=""50""><COL width=""75""><COL width=""120"">"
                sHTML = sHTML & "    <COL width=""80""><COL width=""112""><COL width=""150""><COL width=""100""><COL width=""200""><COL width=""80"">"
                sHTML = sHTML & "    <COL width=""120""><COL width=""100""><COL width=""100""><COL width=""80"">"
            End If

            ' The widths from here to the end of the column group are written regardless of either
            ' flag.
            sHTML = sHTML & "   <COL width=""120"">"
            sHTML = sHTML & "   <COL width=""80""><COL width=""105""><COL width=""120""><COL width=""110""><COL width=""150""><COL width=""110"">"
            sHTML = sHTML & "   <COL width=""100""><COL width=""110""><COL width=""100""><COL width=""100""><COL width=""110""><COL width=""120"">"
            sHTML = sHTML & "   <COL width=""120""><COL width=""310""><COL width=""110""><COL width=""150""><COL width=""250""><COL width=""250"">"
            sHTML = sHTML & "   <COL width=""110""><COL width=""100""><COL width=""110""><COL width=""60""><COL width=""60""><COL width=""60"">"
            sHTML = sHTML & "   <COL width=""60""><COL width=""60""><COL width=""70"">"
            sHTML = sHTML & "   <COL width=""70""><COL width=""60""><COL width=""65""><COL width=""65"">"
            sHTML = sHTML & "   <COL width=""65""><COL width=""70""><COL width=""70"">"

            sHTML = sHTML & "</COLGROUP>"
            sHTML = sHTML & "<TABLE border=""1"">"
            sHTML = sHTML & "   <TR>"
            sHTML = sHTML & "       <TH>PO Number</TH>"
            sHTML = sHTML & "       <TH>Vendor ID</TH>"
            sHTML = sHTML & "       <TH>Date</TH>"

            ' The same flag is tested again, so the work distribution headers appear only when
            ' their widths were added above. Keeping both blocks under one flag keeps widths and
            ' headers in step.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                'Work Distribution
                sHTML = sHTML & "       <TH>Invoice Matched?</TH>"
                sHTML = sHTML & "       <TH>Paid</TH>"
                sHTML = sHTML & "       <TH>Amount Paid</TH>"
                sHTML = sHTML & "       <TH>Amount Remaining</TH>"
                sHTML = sHTML & "       <TH>Item Number</TH>"
                sHTML = sHTML & "       <TH>VAT Calculation Method</TH>"
                sHTML = sHTML & "       <TH>VAT Sum</TH>"
                sHTML = sHTML & "       <TH>Quantity</TH>"
                sHTML = sHTML & "       <TH>Unit of Measure</TH>"
                sHTML = sHTML & "       <TH>Unit Cost</TH>"
                sHTML = sHTML & "       <TH>Location</TH>"
                sHTML = sHTML & "       <TH>Distributing</TH>"
                sHTML = sHTML & "       <TH>Account Number</TH>"
                sHTML = sHTML & "       <TH>Debit</TH>"
                sHTML = sHTML & "       <TH>Credit</TH>"
            End If

            ' These 23 line-level columns always follow the optional block, so their positions
            ' shift by fifteen when multi-document is on. For example, Sequence Number is column 4
            ' with the flag off and column 19 with it on.
            sHTML = sHTML & "       <TH>Sequence Number</TH>"
            sHTML = sHTML & "       <TH>Description</TH>"
            sHTML = sHTML & "       <TH>Reference</TH>"
            sHTML = sHTML & "       <TH>Item Number</TH>"
            sHTML = sHTML & "       <TH>Quantity</TH>"
            sHTML = sHTML & "       <TH>ext desc</TH>"
            sHTML = sHTML & "       <TH>Line Note</TH>"
            sHTML = sHTML & "       <TH>Unit of Measure</TH>"
            sHTML = sHTML & "       <TH>Unit Price</TH>"
            sHTML = sHTML & "       <TH>Extended Amount</TH>"
            sHTML = sHTML & "       <TH>Location</TH>"
            sHTML = sHTML & "       <TH>Request Date</TH>"
            sHTML = sHTML & "       <TH>Promised Date</TH>"
            sHTML = sHTML & "       <TH>Status</TH>"
            sHTML = sHTML & "       <TH>Work Pod</TH>"
            sHTML = sHTML & "       <TH>Remaining Quantity</TH>"
            sHTML = sHTML & "       <TH>Quantity Cancelled</TH>"
            sHTML = sHTML & "       <TH>Return Required</TH>"
            sHTML = sHTML & "       <TH>Detailed Return</TH>"
            sHTML = sHTML & "       <TH>Extended Cost</TH>"
            sHTML = sHTML & "       <TH>Return Reference</TH>"
            sHTML = sHTML & "       <TH>Item Note Index</TH>"
            sHTML = sHTML & "       <TH>Pricing List</TH>"

            ' CO_TemplateExtended is tested independently of the multi-document flag, giving four
            ' layouts. Header cells total 26 with neither flag, 41 with multi-document only, 64
            ' with extended only and 79 with both. The 38 header-level columns are appended last,
            ' so they never move any earlier column.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                'Header Level
                sHTML = sHTML & "       <TH>Payment Terms</TH>"
                sHTML = sHTML & "       <TH>Dicsount Date</TH>"
                sHTML = sHTML & "       <TH>Due Date</TH>"
                sHTML = sHTML & "       <TH>RTV Number</TH>"
                sHTML = sHTML & "       <TH>Purchase Location</TH>"
                sHTML = sHTML & "       <TH>Reject Location</TH>"
                sHTML = sHTML & "       <TH>Status</TH>"
                sHTML = sHTML & "       <TH>Include on Invoice</TH>"
                sHTML = sHTML & "       <TH>Comment 1</TH>"
                sHTML = sHTML & "       <TH>Comment 2</TH>"
                sHTML = sHTML & "       <TH>Weight</TH>"
                sHTML = sHTML & "       <TH>Volume</TH>"
                sHTML = sHTML & "       <TH>Base Currency</TH>"
                sHTML = sHTML & "       <TH>Document Currency</TH>"
                'Header, Vendor Billing Address
                sHTML = sHTML & "       <TH>Include On Invocie</TH>"
                sHTML = sHTML & "       <TH>Attention</TH>"
                sHTML = sHTML & "       <TH>City</TH>"
                sHTML = sHTML & "       <TH>State</TH>"
                sHTML = sHTML & "       <TH>Country Region</TH>"
                sHTML = sHTML & "       <TH>Zip</TH>"
                sHTML = sHTML & "       <TH>Phone</TH>"
                sHTML = sHTML & "       <TH>Phone 2</TH>"
                sHTML = sHTML & "       <TH>Phone 3</TH>"
                sHTML = sHTML & "       <TH>Fax</TH>"
                'Header, Ship To Address
                sHTML = sHTML & "       <TH>Company Address</TH>"
                sHTML = sHTML & "       <TH>Contact Person</TH>"
                sHTML = sHTML & "       <TH>Name</TH>"
                sHTML = sHTML & "       <TH>Address 1</TH>"
                sHTML = sHTML & "       <TH>Address 2</TH>"
                sHTML = sHTML & "       <TH>Address 3</TH>"
                sHTML = sHTML & "       <TH>City</TH>"
                sHTML = sHTML & "       <TH>State</TH>"
                sHTML = sHTML & "       <TH>Country Region</TH>"
                sHTML = sHTML & "       <TH>Zip Postal Code</TH>"
                sHTML = sHTML & "       <TH>Phone 1</TH>"
                sHTML = sHTML & "       <TH>Phone 2</TH>"
                sHTML = sHTML & "       <TH>Phone 3</TH>"
                sHTML = sHTML & "       <TH>Fax</TH>"
            End If

            ' As in the other templates, only the header row is emitted before the document is
            ' closed.
            sHTML = sHTML & "</BODY></HTML>"

            ' The finished markup, with whichever optional blocks the flags selected, is handed
            ' over in one call.
            CO_HtmlToClipBoard(sHTML)
        Catch ex As Exception
            ' sHTML is Nothing here when Clipboard.Clear was the call that failed. The rethrow
            ' leaves the caller to decide whether to continue.
            MSG(ex, sHTML)
            Throw
        End Try
    End Sub 'GetPurchaseOrderTemplate

#End Region 'Purchasing

End Class
End Namespace
