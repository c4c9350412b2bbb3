' Builds an HTML sales-order template as one string and passes it to CO_HtmlToClipBoard.
' CO_GetSalesOrderTemplate runs the adm_GetSalesOrderHTMLTemplate procedure on the shared CO_sConn
' connection. It then writes a style sheet whose rules depend on the shared flags
' CO_TemplateUpdate, CO_TemplateMultiDocument and CO_TemplateExtended, fills a header table from
' the first result row and lays out fixed tables for line items. Marker comments such as
' <!--LINEITEMS--> and <!--TOTALBLOCK--> are left in the output as written, and the clipboard is
' cleared before the markup is built, so a failure after that point leaves it empty.
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates




    ''' <summary>
    ''' Takes no arguments and returns nothing. All input comes from the shared fields of
    ''' CO_advTitaniumGP_TitaniumGP and from the procedure's result, and the only output is the call
    ''' to CO_HtmlToClipBoard at the end; being Shared, it is called without an instance.
    ''' </summary>
    Public Shared Sub CO_GetSalesOrderTemplate()


        ' Declared outside the Try so the Catch block can reach it. It stays Nothing until
        ' ExecuteReader returns, which is why the Catch tests it before closing.
        Dim sqlReader As SqlDataReader
        Try

            Dim cmdLocal As New SqlCommand
            Dim sHTMLbody As String
            Dim sSQL As String
            Dim x As Exception


            ' The procedure is run as plain command text with no parameters, so the header content
            ' depends only on what the procedure returns, not on anything the caller passes.
            sSQL = "exec adm_GetSalesOrderHTMLTemplate"
            ' Must run before the command is wired up. The command borrows CO_sConn rather than
            ' owning a connection of its own, and the reader reads over that shared connection.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)

            cmdLocal.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmdLocal.CommandType = CommandType.Text
            cmdLocal.CommandText = sSQL
            ' Only the first row is used later (see the If sqlReader.Read below); any further rows
            ' or result sets are ignored.
            sqlReader = cmdLocal.ExecuteReader

            ' Cleared before the string is built. If a column lookup or any later step throws, the
            ' Catch runs and CO_HtmlToClipBoard is never reached, so the clipboard is left empty
            ' rather than holding an older template.
            System.Windows.Forms.Clipboard.Clear()

            ' IIf evaluates both branches and returns Object, which & turns into a string; when
            ' CO_TemplateUpdate is False the extra namespace becomes an empty string. The
            ' TemplateVersion comment records the executing assembly's four-part version, so a
            ' pasted template carries the version of the build that produced it.
            sHTMLbody = "<html xmlns:v=""urn:schemas-microsoft-com:vml"" " & IIf(CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate, "xmlns:o=""urn:schemas-microsoft-com:office:office""", "") & _
                       "xmlns:w=""urn:schemas-microsoft-com:office:word"" xmlns:st1=""urn:schemas-microsoft-com:office:smarttags"" xmlns=""http://www.w3.org/TR/REC-html40"">" & _
                        "<!-- TemplateVersion=""" & System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString & """ -->" & _
                       "<head><META HTTP-EQUIV=""Content-Type"" CONTENT=""text/html; charset=us-ascii"">" & _
                       "<meta name=Generator content=TitaniumGP_v>" & _
                       "<style>v\:* {behavior:url(#default#VML);} </style>"
            ' The @page Section1 and Section2 rules size the page to 8.5 by 11 inches. The body
            ' div created later carries Class='Section1', which ties it to the 0.1in margins of
            ' the first rule.
            sHTMLbody = sHTMLbody & "<style> p.MsoNormal, li.MsoNormal, div.MsoNormal{margin-top:0in; margin-right:0in; margin-bottom:10.0pt;margin-left:0in;line-height:115%; " & _
                "font-size:10.0pt;font-family:""Calibri"",""Helvetica"",""sans-serif"";}" & _
                "a:link, span.MsoHyperlink {color:blue;text-decoration:underline;text-underline:single;}" & _
                "@page Section1{size:8.5in 11in;margin:0.1in; mso-header-margin:.25in; mso-footer-margin:0.25in; mso-paper-source:0;padding:0in;margin-top:0.10in}" & _
                "@page Section2{size:8.5in 11in;margin:.25in;mso-header-margin:.125in;mso-footer-margin:.125in;mso-paper-source:0;mso-header:h2;mso-footer:f2 }" & _
                "div.Section1 { page:Section1 }" & _
                "div.Section2 { page:Section2 }"
            ' Footer template elements are hidden only in update mode.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate Then
                sHTMLbody = sHTMLbody & "#footerTray-template { display:none; }" & vbCrLf
                sHTMLbody = sHTMLbody & "#footerContent-template { display:none; }" & vbCrLf
            End If
            ' Either flag switches this block on. The nested test adds the .visible rule here only
            ' when both flags are True, and the multi-document block below adds the same rule
            ' again in that case.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Or CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate Then
                sHTMLbody = sHTMLbody & ".warn {color:#FF0000;}" & vbCrLf
                sHTMLbody = sHTMLbody & "border-top:1px solid #000000; padding-top:4px;margin-top:15px" & vbCrLf
                sHTMLbody = sHTMLbody & """' ></td>" & vbCrLf
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate = True Then
                    If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                        sHTMLbody = sHTMLbody & ".visible, .visible * { visibility: visible !important;  }" & vbCrLf
                    End If
                End If
            End If
            ' Rules for printing long orders across pages: header and footer groups repeat on each
            ' printed page, and rows avoid being split by a page break. Example: with Update
            ' False, MultiDocument True and Extended True, the output gets the .warn group from
            ' above and this whole block including .shiftdown, but no edit-highlight classes.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateMultiDocument Then
                sHTMLbody = sHTMLbody & ".table-header-rep { display: table-header-group; }" & vbCrLf
                sHTMLbody = sHTMLbody & ".table-footer-rep { display: table-footer-group; }" & vbCrLf
                sHTMLbody = sHTMLbody & "tr { page-break-inside: avoid; }" & vbCrLf
                sHTMLbody = sHTMLbody & "@media print" & vbCrLf
                sHTMLbody = sHTMLbody & "{" & vbCrLf
                sHTMLbody = sHTMLbody & ".visible .hidden { display:none; }"
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate = True Then
                    sHTMLbody = sHTMLbody & ".visible, .visible * { visibility: visible !important;  }." & vbCrLf
                End If
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended Then
                    sHTMLbody = sHTMLbody & ".shiftdown { margin-top:0.00in; }" & vbCrLf
                End If
                sHTMLbody = sHTMLbody & "td,th,table,tr{page-break-inside: avoid; !important;border-Collapse: collapse; }" & vbCrLf
                sHTMLbody = sHTMLbody & "thead {display: table-header-group;}" & vbCrLf
                sHTMLbody = sHTMLbody & "tbody {display: table-row-group;}" & vbCrLf
                sHTMLbody = sHTMLbody & "tfoot {display: table-footer-group;}" & vbCrLf
                sHTMLbody = sHTMLbody & "thead.table-header-rep {  display: table-header-group;}" & vbCrLf
                sHTMLbody = sHTMLbody & "tbody.table-body-rep { visibility: visible !important;}" & vbCrLf
                sHTMLbody = sHTMLbody & "tfoot.table-footer-rep {display: table-footer-group;  }" & vbCrLf
                sHTMLbody = sHTMLbody & "p, h1, h2, h3, h4, h5, h6 { orphans: 2; widows: 2;   }" & vbCrLf
            End If
            ' Highlight classes for edited content. The header-edit and changed-detail classes
            ' share the pale yellow and the NEW classes use a pale violet, so new and changed
            ' items can be told apart.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate = True Then
                sHTMLbody = sHTMLbody & vbCrLf
                sHTMLbody = sHTMLbody & ".HREDITEM { " & vbCrLf
                sHTMLbody = sHTMLbody & "background-color:#FFFF99;" & vbCrLf
                sHTMLbody = sHTMLbody & "}" & vbCrLf & vbCrLf
                sHTMLbody = sHTMLbody & ".DETLEDITNEW { " & vbCrLf
                sHTMLbody = sHTMLbody & "background-color:#CCCCFF;" & vbCrLf
                sHTMLbody = sHTMLbody & "}" & vbCrLf & vbCrLf
                sHTMLbody = sHTMLbody & ".DETLEDITCHANGED { " & vbCrLf
                sHTMLbody = sHTMLbody & "background-color:#FFFF99;" & vbCrLf
                sHTMLbody = sHTMLbody & "}" & vbCrLf
                sHTMLbody = sHTMLbody & ".HREDITEMNEW { " & vbCrLf
                sHTMLbody = sHTMLbody & "background-color:#CCCCFF;" & vbCrLf
                sHTMLbody = sHTMLbody & "}" & vbCrLf & vbCrLf
                sHTMLbody = sHTMLbody & ".HREDITEMCHANGED { " & vbCrLf
                sHTMLbody = sHTMLbody & "background-color:#FFFF99; " & vbCrLf
                sHTMLbody = sHTMLbody & "}" & vbCrLf
            End If
            ' Pairs with the brace opened after @media print in the multi-document block. The
            ' @media rules therefore run from there to here, and include the edit classes when
            ' update mode is on.
            sHTMLbody = sHTMLbody & "}" & vbCrLf

            sHTMLbody = sHTMLbody & "</style></head>" & vbCrLf
            sHTMLbody = sHTMLbody & "<BODY style='line-height:95%;'>" & vbCrLf
            ' The outer div's id BUILDTEMPLATE and the ALTPART marker below stay in the string as
            ' written.
            sHTMLbody = sHTMLbody & "<div name='BUILD' id='BUILDTEMPLATE' Class='Section1'  >" & vbCrLf
            sHTMLbody = sHTMLbody & "<DIV><!--ALTPART-->" & vbCrLf

            sHTMLbody = sHTMLbody & "	<table  cellpadding=0 cellspacing=0 width=""100%"" style='width:100%;' border='1' ><tr> <td  >" & vbCrLf
            sHTMLbody = sHTMLbody & "		<table id='mastertable1' width=""100%""    class='table-header-rep'  style='table-layout:fixed'  border='0' cellspacing='0' cellpadding='2' bordercolor='#000000'>" & vbCrLf
            sHTMLbody = sHTMLbody & "		<tbody>" & vbCrLf

            ' A width-only row that fixes the columns of the fixed-layout mastertable1. With
            ' CO_TemplateUpdate False it holds two cells (0.10in and 1.0in); with True, a third
            ' 7.4in cell with id HREDIT sits between them.
            sHTMLbody = sHTMLbody & "		<tr align=right> <td style='width:0.10in;padding:0'></td> " & vbCrLf
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate Then
                sHTMLbody = sHTMLbody & "<td id='HREDIT' style='width:7.4in'></td>" & vbCrLf
            End If
            sHTMLbody = sHTMLbody & " <td style='width:1.0in'></td></tr>" & vbCrLf

            ' The logo row spans two columns and is 0.85in high. The CUSTOMLOGO marker, plus
            ' HREDITLOGO in update mode, is left as a placeholder in that cell.
            sHTMLbody = sHTMLbody & "		<tr> <td valign=top align=left colspan='2'  style=' font-weight:bold;height:0.85in;'>" & vbCrLf
            sHTMLbody = sHTMLbody & "<!--CUSTOMLOGO-->" & vbCrLf
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateUpdate Then
                sHTMLbody = sHTMLbody & ("<!--HREDITLOGO-->")
            End If
            sHTMLbody = sHTMLbody & "		</td> </tr>" & vbCrLf

            sHTMLbody = sHTMLbody & "		<tr> <td valign=top align=right  style='font-weight:bold;height:0.25in;'> <h2>Sales Order Header</h2>  </td> </tr>" & vbCrLf
            sHTMLbody = sHTMLbody & "	<tr>  " & vbCrLf
            sHTMLbody = sHTMLbody & "		<td colspan='2'  valign=top style='width:8in;'>" & vbCrLf
            sHTMLbody = sHTMLbody & "			<table id='mastertablehead' style='border:solid #999 1.0pt; mso-border-alt:solid #999 .5pt;table-layout:fixed;width:100%;'  border='0' cellspacing=0 cellpadding=0>" & vbCrLf
            sHTMLbody = sHTMLbody & "		<tr>" & vbCrLf
            sHTMLbody = sHTMLbody & "		<td width=""8In"" style='width:8in;padding:0.0in;margin:0in; " & vbCrLf
            sHTMLbody = sHTMLbody & "			<table width=""8In"" id='mastertablehead' class='MsoNormalTable' id ='mastertablehead'  style='table-layout:fixed;width:8in;font-size:9.0pt;font-family:""Times New Roman"",""serif"";' border='0' cellspacing='0' cellpadding='0' >" & vbCrLf

            ' An empty sizing row of four 1.5in columns, 6in in total inside the 8in table. With
            ' table-layout fixed, these widths set the columns for every header row below.
            sHTMLbody = sHTMLbody & "			<tr><td style='width:1.5in;'></td><td style='width:1.5in;' ></td><td style='width:1.5in;' ></td><td style='width:1.5in;' ></td></tr>" & vbCrLf

            ' Only the first row is read. If the procedure returns no rows, the header table holds
            ' just the sizing row and no title rows, and the rest of the template is still built.
            If sqlReader.Read Then

                ' Each of the ten slots RowTitle0 to RowTitle9 follows one rule. A title that is
                ' empty or only whitespace after Trim yields a hidden two-cell row; otherwise the
                ' title goes right-aligned in the first column with its value beside it. Example:
                ' RowTitle0 "Customer" with Row0 "ABC" gives a visible row, while RowTitle0 "   "
                ' trims to "" and gives a hidden row. Item looks columns up by name, so a result
                ' missing any RowTitleN or RowN column throws and ends in the Catch.
                If sqlReader.Item("RowTitle0").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td align='right'><label>" & sqlReader.Item("RowTitle0").ToString.Trim & "&nbsp;</label></td>" & vbCrLf
                    ' colspan 3 lets the value fill the remaining three 1.5in columns, 4.5in in
                    ' total.
                    sHTMLbody = sHTMLbody & "<td colspan=""3"" ><label>" & sqlReader.Item("Row0").ToString.Trim & "</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "</tr>" & vbCrLf
                Else
                    ' The hidden row keeps one row per slot in the table even when the slot is
                    ' unused.
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "</tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle1").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td align='right'><label> " & sqlReader.Item("RowTitle1").ToString.Trim & "&nbsp; </label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td colspan=""3"" ><label>" & sqlReader.Item("Row1").ToString.Trim & "</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "</tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "</tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle2").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr><td align='right'><label> " & sqlReader.Item("RowTitle2").ToString.Trim & "&nbsp;</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td colspan=""3"" ><label>" & sqlReader.Item("Row2").ToString.Trim & "</label></td></tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'><td></td><td></td></tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle3").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr><td align='right'><label> " & sqlReader.Item("RowTitle3").ToString.Trim & "&nbsp;</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td colspan=""3"" ><label>" & sqlReader.Item("Row3").ToString.Trim & "</label></td></tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'><td></td><td></td></tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle4").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr><td align='right'><label> " & sqlReader.Item("RowTitle4").ToString.Trim & "&nbsp;</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td colspan=""3"" ><label>" & sqlReader.Item("Row4").ToString.Trim & "</label></td></tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'><td></td><td></td></tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle5").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr><td align='right'><label> " & sqlReader.Item("RowTitle5").ToString.Trim & "&nbsp;</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td colspan=""3"" ><label>" & sqlReader.Item("Row5").ToString.Trim & "</label></td></tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'><td></td><td></td></tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle6").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr><td align='right'><label> " & sqlReader.Item("RowTitle6").ToString.Trim & "&nbsp;</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td colspan=""3"" ><label>" & sqlReader.Item("Row6").ToString.Trim & "</label></td></tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'><td></td><td></td></tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle7").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr><td align='right'><label> " & sqlReader.Item("RowTitle7").ToString.Trim & "&nbsp;</label></td> " & vbCrLf
                    sHTMLbody = sHTMLbody & "<td colspan=""3"" ><label>" & sqlReader.Item("Row7").ToString.Trim & "</label></td></tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'><td></td><td></td></tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle8").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr><td align='right'><label> " & sqlReader.Item("RowTitle8").ToString.Trim & "&nbsp;</label></td>" & vbCrLf
                    ' Unlike slots 0 to 7, the values of slots 8 and 9 have no colspan. Each sits
                    ' in a single 1.5in column, so the last two columns of those rows stay empty.
                    sHTMLbody = sHTMLbody & "<td  ><label>" & sqlReader.Item("Row8").ToString.Trim & "</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "</tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'><td></td><td></td></tr>" & vbCrLf
                End If

                If sqlReader.Item("RowTitle9").ToString.Trim <> "" Then
                    sHTMLbody = sHTMLbody & "<tr><td align='right'><label> " & sqlReader.Item("RowTitle9").ToString.Trim & "&nbsp;</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "<td ><label>" & sqlReader.Item("Row9").ToString.Trim & "</label></td>" & vbCrLf
                    sHTMLbody = sHTMLbody & "</tr>" & vbCrLf
                Else
                    sHTMLbody = sHTMLbody & "<tr style='display:none;'><td></td><td></td></tr>" & vbCrLf
                End If


            End If
            ' These closing tags are written whether or not a row was read, so the structure
            ' around the header is the same in both cases.
            sHTMLbody = sHTMLbody & "			</table>" & vbCrLf
            sHTMLbody = sHTMLbody & "	</td>" & vbCrLf
            sHTMLbody = sHTMLbody & "	</tr>" & vbCrLf
            sHTMLbody = sHTMLbody & "	</table>  " & vbCrLf
            sHTMLbody = sHTMLbody & "</td>" & vbCrLf
            sHTMLbody = sHTMLbody & "        </tr>" & vbCrLf

            sHTMLbody = sHTMLbody & "      </table>" & vbCrLf
            sHTMLbody = sHTMLbody & "		</tbody>" & vbCrLf
            sHTMLbody = sHTMLbody & "    </td></tr></table> " & vbCrLf

            ' The MAINSKU marker sits alone inside an otherwise empty table and is not filled
            ' here.
            sHTMLbody = sHTMLbody & "<TABLE style='page-break-before:auto;'  cellpadding=0 cellspacing=0 width=""100%"">" & vbCrLf
            sHTMLbody = sHTMLbody & "<!--MAINSKU-->" & vbCrLf


            sHTMLbody = sHTMLbody & "</TABLE>" 'mainsku

            ' A single-cell table with id LNEDIT is written in every mode, unlike the HREDIT cell,
            ' which appears only when CO_TemplateUpdate is True.
            sHTMLbody = sHTMLbody & "<TABLE style='page-break-before:auto;'  cellpadding=0 cellspacing=0 width=""100%""><tr>" & vbCrLf
            sHTMLbody = sHTMLbody & "<td id='LNEDIT' ></td></tr></TABLE>" & vbCrLf

            sHTMLbody = sHTMLbody & "<table id='LINESECTION' width=100% cellpadding=0 cellspacing=0 style='page-break-before:auto;'><tr><td>" & vbCrLf
            ' The line-item table has nine header columns whose widths add up to 7.95in: 0.2in
            ' blank, 2.3in Description, 0.50in UOM, three 0.75in quantity columns and three 0.90in
            ' price columns. No item rows are written here; the LINEITEMS marker after the header
            ' holds their place.
            sHTMLbody = sHTMLbody & "<TABLE id='master-table-lines'  style='width:100%;'  cellpadding=0 cellspacing=0 width=""100%"">" & vbCrLf
            'LineItems
            sHTMLbody = sHTMLbody & "<th align=left style='width:0.2in;'>&nbsp;</th><th align=left style='width:2.3in;'>Description</th>" & vbCrLf
            sHTMLbody = sHTMLbody & "<th align=left style='width:0.50in;'>UOM</th>" & vbCrLf


            sHTMLbody = sHTMLbody & "<th align=left style='width:0.75in;'>Ordered</th><th align='right' style='width:0.75in;'>Back</th><th align='right' style='width:0.75in;'>Invoiced</th>" & vbCrLf
            sHTMLbody = sHTMLbody & "<th align='right' style='width:0.90in;'>Price</th><th align='right' style='width:0.90in;'>Unit</th><th align='right' style='width:0.90in;'>Ext</th></tr>" & vbCrLf

            sHTMLbody = sHTMLbody & "<!--LINEITEMS-->" & vbCrLf

            sHTMLbody = sHTMLbody & "</TABLE>"
            sHTMLbody = sHTMLbody & "</td></tr></table>" & vbCrLf
            ' The TOTALBLOCK marker follows the line section and, like the other markers, is
            ' passed on unfilled.
            sHTMLbody = sHTMLbody & "	<!--TOTALBLOCK-->" & vbCrLf
            sHTMLbody = sHTMLbody & "</DIV></div></div></BODY></html>" & vbCrLf

            ' The reader is closed only after the last column read, so any new reader access must
            ' come before this. Setting cmdLocal to Nothing drops only the reference and leaves
            ' CO_sConn as it is.
            sqlReader.Close()
            cmdLocal = Nothing

            sHTMLbody = sHTMLbody & "</body>" & vbCrLf
            sHTMLbody = sHTMLbody & "</html>" & vbCrLf

            ' The finished string, markers and all, is handed over as the method's only result; on
            ' any exception this call is skipped.
            CO_HtmlToClipBoard(sHTMLbody)
        Catch x As Exception
            ' The exception is neither rethrown nor reported. The reader is closed if it was
            ' opened, and the method returns with the clipboard left cleared.
            If sqlReader IsNot Nothing Then sqlReader.Close()
        End Try
    End Sub

End Class
End Namespace
