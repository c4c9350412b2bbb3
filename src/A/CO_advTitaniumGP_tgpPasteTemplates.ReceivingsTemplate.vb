' Builds an HTML table template titled tgpPurchasingReceivings_ReceivingTransactionEdit and puts
' it on the clipboard through CO_HtmlToClipBoard. CO_GetReceivingsTemplate first runs the SQL text
' from sGetSPX on the shared CO_sConn connection and closes the reader unread. It then clears the
' clipboard and builds the markup in sResults: an empty first row, a row of field names, and one
' row of <%...%> placeholders whose cells line up column for column with the names. The shared
' flags CO_TemplateMultiDocument and CO_TemplateExtended decide how many columns both rows get,
' and any failure is passed to TG_Error_Handler and rethrown.
Imports System.Reflection

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

    ''' <summary>
    ''' Column count depends on the two shared flags: with neither set the table has 6 columns, with
    ''' CO_TemplateMultiDocument alone 26 (20+6), and with both 44 (20+18+6); CO_TemplateExtended
    ''' alone still gives 6 because it is only checked inside the multi-document branch.
    ''' </summary>
    Public Shared Sub CO_GetReceivingsTemplate()
        Dim cmd As New SqlClient.SqlCommand
        Dim sResults As String
        Dim dr As SqlClient.SqlDataReader
        Dim sCommand As String

        'LOAD LOOKUPS          
        Try
            ' sCommand and the other locals are declared before the Try so the Catch can pass them
            ' to TG_Error_Handler.
            sCommand = sGetSPX(201610)
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(CInt(ConnectionState.Closed))
            ' The command uses the shared connection opened just above rather than one of its own,
            ' so it is neither created nor disposed here.
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn                                 ' SQL Connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sCommand
            ' The reader is closed straight away without reading a row, so none of the query's
            ' results reach the template; closing it frees the shared connection for the next
            ' reader.
            dr = cmd.ExecuteReader
            dr.Close()
            ' The clipboard is cleared before the markup is built, so if anything after this
            ' throws, the clipboard is left without its earlier content.
            Clipboard.Clear()
            'create the base header
            sResults = vbLf & vbLf & "<!--START COPYING HERE--><!--TITLE:tgpPurchasingReceivings_ReceivingTransactionEdit-->" & vbLf & "<!--begin table created by Titanium GP, v " & Assembly.GetExecutingAssembly().GetName().Version.ToString & "-->" & vbLf
            sResults &= "<table>" & vbLf
            ' SKIP THE FIRST ROW
            sResults &= "<tr>" & vbLf
            ' The first row holds a tab line and a single empty header cell ahead of the
            ' field-name row.
            sResults &= vbTab & vbLf
            sResults &= "<th></th>" & vbLf
            sResults &= "</tr>" & vbLf

            'GENERATE THE FIELD NAME ROW

            sResults &= "<tr>" & vbLf
            ' Multi-document mode adds twenty field-name headers ahead of the six columns every
            ' template has.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then

                sResults &= "<th>IVC_Purchase_Order_Number</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf
                sResults &= "<th>IVC_Transaction_Description</th>" & vbLf

                ' The extended set adds eighteen more headers, which the data row below matches
                ' with eighteen empty cells.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then '2

                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                    sResults &= "<th>POP_Receipt_Number</th>" & vbLf
                End If
            End If
            ' These six headers are always present and pair in order with the six cells written
            ' after the conditional block in the data row.
            sResults &= "<th>tgpSecurity_UserName</th>" & vbLf
            sResults &= "<th>tgpSecurity_UserName</th>" & vbLf
            sResults &= "<th>tgpSecurity_UserName</th>" & vbLf
            sResults &= "<th>POP_Receipts_Master.VNDDOCNM</th>" & vbLf
            sResults &= "<th>LINKS</th>" & vbLf

            sResults &= "<th>DELETE</th>" & vbLf
            sResults &= "</tr>" & vbLf

            ' DO THE REST OF THE ROWS
            sResults &= "<tr>" & vbLf
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then

                ' Five header-level placeholders plus the four Tab: line placeholders give nine
                ' filled cells for the first twenty columns.
                sResults &= "<td><%pop_receipts_master.PONUMBER%></td>" & vbLf
                sResults &= "<td><%pop_receipts_master.VENDORDESC%></td>" & vbLf                                   ' VendorDesc
                sResults &= "<td><%pop_receipts_master.POPRCTNM%></td>" & vbLf
                sResults &= "<td><%pop_receipts_master.DOCDATE%></td>" & vbLf
                sResults &= "<td><%pop_receipts_master.LOCNCODE%></td>" & vbLf
                ' LINE DETAILS

                sResults &= " <td><%Tab:POP_ReceiptLine.ITEMNMBR%></td>" & vbLf
                sResults &= " <td><%Tab:POP_ReceiptLine.UOFM%></td>" & vbLf
                sResults &= "<td><%Tab:IVC_Transaction_Entry.TRXQTY%></td>" & vbLf
                sResults &= "<td><%Tab:IVC_Transaction_Entry.TRXLOCTN%></td>" & vbLf
                ' These eleven cells hold no placeholder; with the nine above they make the twenty
                ' cells that match the twenty multi-document headers.
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf
                sResults &= "<td>" & vbLf

                ' Eighteen empty cells, one for each extended header, keep the data row the same
                ' width as the field-name row.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then '2

                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                    sResults &= "<td>" & vbLf
                End If
            End If

            ' Six cells in the same order as the six trailing headers; the second and sixth are
            ' left empty.
            sResults &= "<td><%SY.USER_NAME%></td>" & vbLf
            sResults &= "<td></td>" & vbLf
            sResults &= "<td><%pop_receipts_master.POPRCTNM%></td>" & vbLf
            sResults &= "<td><%pop_receipts_master.VNDDOCNM%></td>" & vbLf
            ' The link target is itself a placeholder whose argument is another placeholder for
            ' the purchase order number, so the PO number is filled in inside the link.
            sResults &= "<td><a href=<%JalriViaKeys/tgpPurchasingAPInvoiceEntry_HistoricalInvoiceEntry(<%pop_receipts_master.ponumber%>)%>>Purchase</a></td>" & vbLf

            sResults &= "<td></td>" & vbLf
            sResults &= "</tr>" & vbLf
            sResults &= "</table>" & vbLf
            sResults &= "<!--end table created by Titanium GP-->" & vbLf & vbLf

            ' The finished markup, from the START COPYING HERE marker to the end comment, goes to
            ' the clipboard in one call.
            CO_HtmlToClipBoard(sResults)

        Catch ex As Exception
            ' The command, partial markup, reader and SQL text go to the handler, and Throw then
            ' rethrows the same exception with its stack trace to the caller.
            TG_Error_Handler(ex, cmd, sResults, dr, sCommand) : Throw
        End Try
    End Sub

End Class
End Namespace
