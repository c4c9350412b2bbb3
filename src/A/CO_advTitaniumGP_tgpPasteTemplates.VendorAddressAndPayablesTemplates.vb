' Builds two HTML paste templates, one for a vendor record and one for a payables transaction, and
' puts each on the Windows clipboard. Both shared methods follow the same path: clear the
' clipboard, then grow one string by concatenation, then hand it to CO_HtmlToClipBoard. The string
' starts with a version comment and a banner table, followed by labeled tables whose value cells
' hold brace tokens such as {PMVENDMSTR.VENDORID}, and ends with a closing html tag. Which
' sections appear depends on shared flags read from CO_advTitaniumGP_TitaniumGP at call time:
' CO_TemplateExtended in both methods, plus CO_TemplateAA and CO_TemplateIncludeExchangeRate in
' the payables one. Any exception is passed, with the partial string, to ErrorHandler and then
' rethrown to the caller.
Imports Dexterity.ApplicationExtensions
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications.DynamicsDictionary

Namespace A
Partial Public Class CO_advTitaniumGP_tgpPasteTemplates

    ''' <summary>
    ''' Emits the vendor template: a banner, a General table of master-record fields, an Address
    ''' block, a Ship To Address block and, only when CO_TemplateExtended is True, two Field Service
    ''' blocks. The flag is read at two separate points, so both Field Service blocks appear
    ''' together or not at all, as long as the flag does not change during the call.
    ''' </summary>
    Public Shared Sub CO_GetVendorAddressTemplate()
        ' Stays Nothing until the first header line is assigned, so if Clipboard.Clear throws, the
        ' Catch passes Nothing to ErrorHandler as the HTML.
        Dim sHTML As String
        Try
            ' Clearing comes first, and CO_HtmlToClipBoard is reached only after the whole string
            ' is built, so a failure part way leaves the clipboard as cleared here. Clipboard
            ' calls need a single-threaded apartment thread; on any other thread this call throws
            ' ThreadStateException, which the Catch reports and rethrows.
            System.Windows.Forms.Clipboard.Clear()

            ' Main Header
            sHTML = "<!-- tgp Paste Template Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & " -->"
            sHTML = sHTML & "<table border="" 0"" width="" 100%"" cellspacing="" 0"">"
            sHTML = sHTML & "  <tr>" &
                "    <th width="" 50%"" align=""left"" bgcolor=""#003366"" style=""color: #c0c0c0"" height="" 24"">" &
                "      <font size=""4"">Vendor Template</font></th>"
            sHTML = sHTML & "    <th width="" 50%"" align=""right"" height="" 24"" bgcolor=""#003366"" style=""color: #c0c0c0"">"
            ' {SERIAL}, {DATE} and {OPTIONS} are written as literal brace text; this method fills
            ' in no values, so these tokens reach CO_HtmlToClipBoard exactly as typed, like every
            ' field token below.
            sHTML = sHTML & "      Generated from {SERIAL} on {DATE}<br />"
            sHTML = sHTML & "<b>** Only items specified with {OPTIONS} are selected which your<br /> version of Microsoft Dynamics GP and tgp license supports **</b></th>"
            sHTML = sHTML & "  </tr>" & "</table>"

            ' General
            sHTML = sHTML & "<table border="" 0"" cellpadding="" 1"" width="" 100%"" cellspacing="" 0"">" &
                "  <tr>" &
                "    <td width="" 50%"" valign=""top"">" &
                "<table border="" 0"" cellpadding="" 1"" cellspacing=""0"">" &
                "<tr>" &
                "<td colspan=""2"" bgcolor=""#003366"" align=""left"" height=""24""><font size=""4"" style=""color: #c0c0c0"">General</font></td>" &
                "</tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">Vendor ID</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{PMVENDMSTR.VENDORID}<font color=""#008000""><i>" &
                "    </i></font></tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">Check Name</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{VENDOR_ADDRESS_INFO.CHEKNAME}</td>" &
                "  </tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">Description</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{PMVENDMSTR.VENDNAME}</td>" &
                "  </tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">Short Name</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{PMVENDMSTR.SHRTNAME}</td>" &
                "  </tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">Type</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{PMVENDMSTR.VENDORTYPE}</td>" &
                "  </tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">Parent Company ID</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{PMVENDMSTR.PRIMVND}</td>" &
                "  </tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">SOP Type</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{PMVENDMSTR.SOPTYPE}</td>" &
                "  </tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">State Tax ID</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{PMVENDMSTR.State_Tax_ID}</td>" &
                "  </tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">Federal Tax ID</td>" &
                "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{PMVENDMSTR.Federal_Tax_ID}</td>" &
                "  </tr>" &
                "  <tr>" &
                "    <td width=""146"" align=""left"">Notes</td>" &
                "    <td width=""199"" align=""left"" valign=""top"" bgcolor=""#D1D2CA"">{MWFR_NoteEntry}</td>" &
                "  </tr>"
            ' Each General row pairs a 146-wide label cell with a 199-wide shaded (#D1D2CA) value
            ' cell holding one token. Most tokens are {TABLE.FIELD} from PMVENDMSTR or
            ' VENDOR_ADDRESS_INFO; {MWFR_NoteEntry} is the only one without a table prefix and is
            ' top-aligned.
            sHTML = sHTML & "</table>"
            sHTML = sHTML & "</table>"
            sHTML = sHTML & "</table>"

            ' Main
            sHTML = sHTML & "<table border="" 0"" width="" 100%"" cellspacing="" 0"">" &
                "  <tr>" &
                "    <td width="" 50%"" valign=""top"">" &
                "      <table border="" 0"" width="" 100%"">"
            sHTML = sHTML & "        <tr>" &
                "          <td colspan="" 2"" align=""left"" bgcolor="" #003366"" height="" 24""><b>" &
                "          <font color="" #c0c0c0"" size="" 4"">Address</font></b></td>" &
                "        </tr>"
            ' Both the label and the value cell of the Address ID row span two rows.
            sHTML = sHTML & "        <tr>" &
                "          <td width="" 30%"" align=""left"" rowspan="" 2"">Address ID</td>" &
                "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"" rowspan=""2"">{ADDTEMP.ADDRESSID}</td>"
            sHTML = sHTML & "        </tr>"
            ' Only under CO_TemplateExtended are the battery rows appended inside the Address
            ' table, after the Address ID row and before that table closes below. With the flag
            ' False, the Address table holds just its heading and the Address ID row.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then
                ' Field Service
                sHTML = sHTML & "  <tr>"
                ' Together with the previous line, this writes an empty row ahead of the Field
                ' Service heading.
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "  <tr>"
                ' The heading spans both columns so it sits over the label and value cells of the
                ' two battery rows, which reuse the 146/199 widths of the General table.
                sHTML = sHTML & "<td colspan=""2"" bgcolor=""#003366"" align=""left"" height=""24""><font size=""4"" style=""color: #c0c0c0"">Field Service</font></td>"
                sHTML = sHTML & "  </tr>" & "  <tr>"
                sHTML = sHTML & "    <td width=""146"" align=""left"">Battery</td>"
                sHTML = sHTML & "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{FS_Battery_Information.fsBattery}</td>"
                sHTML = sHTML & "  </tr>" & "  <tr>" & "    <td width=""146"" align=""left"">Battery Information</td>"
                sHTML = sHTML & "    <td width=""199"" align=""left"" bgcolor=""#D1D2CA"">{FS_Battery_Information.UDS_DESCRIPTION}</td>" & "  </tr>"
            End If
            sHTML = sHTML & "</table>"
            sHTML = sHTML & "      </table>"
            ' The Ship To Address block is emitted regardless of any flag. Each row is one
            ' concatenated statement: a 20%-wide label and an unsized shaded value cell holding an
            ' ADDTEMP token, the same table prefix as the Address ID row.
            sHTML = sHTML & "<table border=""0"" width=""100%"">" &
                "<tr>" &
                "<td align=""left"" colspan=""2"" height=""24"" bgcolor=""#003366""><b>"
            sHTML = sHTML & "<font size=""4"" style=""color: #C0C0C0"">Ship To Address</font></b></td>" & "</tr>"
            ' Label text and token are separate literals in each row, so nothing ties a caption to
            ' its field. Changing a field means editing the token in the value cell; the label
            ' stays as written.
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Name</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.SHIPADDRESS}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Address 1</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.ADDRESS1}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Address 2</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.ADDRESS2}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Address 3</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.ADDRESS3}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">City</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.CITY}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">State</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.STATE}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Country</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.COUNTRY}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Zip Code</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.ZIP}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Phone</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.PHONE1}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Phone 2</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.PHONE2}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Phone 3</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.PHONE3}</td>" & "</tr>"
            sHTML = sHTML & "<tr>" & "<td align=""left"" width=""20%"">Fax</td>" & "<td align=""left"" bgcolor=""#D1D2CA"">{ADDTEMP.FAX}</td>" & "</tr>"
            sHTML = sHTML & "</table>"

            ' GP Field Service
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then
                ' This is the second check of CO_TemplateExtended. The standalone Field Service
                ' table, with FS_Address_Information tokens in a 30/70 split, is appended after
                ' Ship To only when the flag is True; with it False, the string goes straight from
                ' Ship To to the closing html tag.
                sHTML = sHTML & "<table border="" 0"" width="" 100%"">" &
                    "        <tr>" &
                    "          <td width="" 50%"" colspan="" 2"" align=""left"" bgcolor="" #003366"" height="" 24""><b>" &
                    "          <font color="" #c0c0c0"" size="" 4"">Field Service</font></b></td>" &
                    "        </tr>"
                ' From here, rows are built one tag per statement, unlike the single-statement
                ' rows of Ship To. Each <tr> has its matching </tr> three statements later, so
                ' adding a field means adding the four statements together.
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Address ID</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsAddressID}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Contact</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsContact}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Address</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsAddress}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">City</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsCity}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">State</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsState}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Zip Code</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsZipCode}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Country</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsCountry}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Phone</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsPhone}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Work Phone</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsWorkPhone}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Mobile Phone</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsMobilePhone}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Fax</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsFax}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">EMail</td>"
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsEMailAddress}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td width="" 30%"" align=""left"">Web Page</td>"
                ' The Web Page row closes both its own row and the Field Service table in the same
                ' statement, so any field added after Web Page must go before those closing tags.
                sHTML = sHTML & "          <td width="" 70%"" align=""left"" bgcolor="" #D1D2CA"">{FS_Address_Information.fsVendorWeb}</td>" & "        </tr>" & "      </table>"
            End If

            ' The closing tag is appended whatever the flags are. Only after it is the string
            ' handed over, in one call, so the clipboard receives nothing until every section has
            ' been built.
            sHTML = sHTML & "</html>"
            CO_HtmlToClipBoard(sHTML)
        Catch ex As Exception
            ' ErrorHandler gets the exception plus the HTML built so far, which shows how far the
            ' build got before it failed. Throw then rethrows the same exception with its original
            ' stack, so the caller still sees the failure.
            ErrorHandler(ex, sHTML)
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Emits the payables transaction template. Beyond the banner, the outer table always holds a
    ''' General Information heading and a column of label-only Amounts and Tax Information rows. The
    ''' General Information fields, the Accounting Transactions table and the amount grid need
    ''' CO_TemplateExtended; the Tax Commission row also needs CO_TemplateAA, and the tax detail
    ''' table also needs CO_TemplateIncludeExchangeRate. Neither inner flag has any effect while
    ''' CO_TemplateExtended is False.
    ''' </summary>
    Public Shared Sub CO_GetPayableTransactionsTemplate()
        Dim sHTML As String
        Try
            System.Windows.Forms.Clipboard.Clear()
            ' Main Header
            sHTML = "<!-- tgp Paste Template (Payable Transactions) Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString & " -->"
            ' The leading comment carries "(Payable Transactions)" before the version, which is
            ' the only text in it that tells this template apart from the vendor one.
            sHTML = sHTML & "<table border="" 0"" width="" 100%"" cellspacing="" 0"">"
            sHTML = sHTML & "  <tr>" &
                "    <th width="" 50%"" align=""left"" bgcolor=""#003366"" style=""color: #c0c0c0"" height="" 24"">"
            sHTML = sHTML & "      <font size=""4"">Payable Transactions Template</font></th>" &
                "    <th width="" 50%"" align=""right"" height="" 24"" bgcolor=""#003366"" style=""color: #c0c0c0"">"
            sHTML = sHTML & "      Generated from {SERIAL} on {DATE}<br />"
            sHTML = sHTML & "<b>** Only items specified with {OPTIONS} are selected which your<br /> version of Microsoft Dynamics GP and tgp license supports **</b></th>"
            sHTML = sHTML & "  </tr>" & "</table>"

            ' General
            sHTML = sHTML & "<table border="" 0"" width="" 100%"" cellspacing="" 0"">" &
                "  <tr>" &
                "    <td width="" 50%"" colspan=""3"" valign=""top"">"
            sHTML = sHTML & "      <table border="" 0"" cellpadding="" 2"" width="" 100%"">"
            ' The heading spans four columns because each General Information row below holds two
            ' label/value pairs, at 18% and 32% each, which together fill 100%.
            sHTML = sHTML & "        <tr>" &
                "          <td colspan="" 4"" bgcolor="" #003366"" align=""left"" height="" 24""><b>" &
                "          <font color="" #c0c0c0"" size="" 4"">General Information</font></b></td>" &
                "        </tr>"
            ' Every field row of General Information sits under CO_TemplateExtended. With it
            ' False, the heading is emitted with no rows beneath it, for example a clipboard
            ' holding only the banner, this heading and the label column further down.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then
                sHTML = sHTML & "        <tr>" &
                    "          <td align=""left"" width=""18%"">Batch ID</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.BACHNUMB}</td>" &
                    "          <td align=""left"" width=""18%"">Voucher </td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.VCHRNMBR}</td>" &
                    "        </tr>"
                sHTML = sHTML & "        <tr>" &
                    "          <td align=""left"" width=""18%"">Vendor ID</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.VENDORID}</td>" &
                    "          <td align=""left"" width=""18%"">Vendor Name</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.VENDNAME}</td>" &
                    "        </tr>"
                sHTML = sHTML & "        <tr>" &
                    "          <td align=""left"" width=""18%"">SOP Type</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.DOCTYPE}</td>" &
                    "          <td align=""left"" width=""18%"">Date Entered</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.DOCDATE}</td>" &
                    "        </tr>"
                ' Only when CO_TemplateAA is also True is an extra close-and-open row pair written
                ' between the Date Entered row and the GL Posting Date row. With AA False, those
                ' two rows follow each other directly.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateAA = True Then sHTML = sHTML & "  </tr>" & "  <tr>"
                sHTML = sHTML & "        <tr>" &
                    "          <td align=""left"" width=""18%"">GL Posting Date</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.GLPOSTDT}</td>" &
                    "        <td align=""left"" width=""18%"">Due Date</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.DUEDATE}</td>" &
                    "      </tr>"
                sHTML = sHTML & "        <tr>" &
                    "          <td align=""left"" width=""18%"">Check Number</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.CHEKNMBR}</td>" &
                    "          <td align=""left"" width=""18%"">Document Number</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.DOCNUMBR}</td>" &
                    "        </tr>"
                ' The Price Level row is left open here; its </tr> comes from the separate
                ' CO_TemplateExtended check just after End If. Both checks must test the same
                ' flag, or this row is written without its close.
                sHTML = sHTML & "        <tr>" &
                    "          <td align=""left"" width=""18%"">Price Level</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.PRCLEVEL}</td>" &
                    "          <td align=""left"" width=""18%"">Account Row ID</td>" &
                    "          <td align=""left"" bgcolor="" #D1D2CA"" width=""32%"">{PMTRANS.ARDSCTTYPID}</td>"
            End If
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then sHTML = sHTML & "        </tr>"
            ' These three closing tags run in every case. They finish the General Information cell
            ' so that the Amounts column starts as a new row of the same outer table.
            sHTML = sHTML & "      </table>"
            sHTML = sHTML & "    </td>"
            sHTML = sHTML & "  </tr>"

            ' This column is emitted regardless of flags. Its rows are captions only, with no
            ' {TABLE.FIELD} token, so the clipboard carries History Comment, Tax Schedule, Freight
            ' Amount and Tax Amount as text without values.
            sHTML = sHTML & "  <tr>"
            sHTML = sHTML & "    <td width=""50%"" valign=""top"">"
            sHTML = sHTML & "      <table border="" 0"" cellpadding="" 2"" width="" 100%"">"
            sHTML = sHTML & "        <tr>" &
                "          <td bgcolor="" #003366"" align=""left"" height="" 24""><b>"
            sHTML = sHTML & "          <font color="" #c0c0c0"" size="" 4"">Amounts</font></b></td>" &
                "        </tr>"
            sHTML = sHTML & "        <tr>" &
                "          <td align=""left"" height=""20"">History Comment</td>" &
                "        </tr>"
            sHTML = sHTML & "        <tr>" &
                "          <td bgcolor="" #003366"" align=""left"" height="" 24""><b>"
            sHTML = sHTML & "          <font color="" #c0c0c0"" size="" 4"">Tax Information</font></b></td>" &
                "        </tr>"
            sHTML = sHTML & "        <tr>" &
                "          <td align=""left"" height=""20"">Tax Schedule</td>" &
                "        </tr>"
            sHTML = sHTML & "        <tr>" &
                "          <td align=""left"" height=""20"">Freight Amount</td>" &
                "        </tr>"
            sHTML = sHTML & "        <tr>" &
                "          <td align=""left"" height=""20"">Tax Amount</td>" &
                "        </tr>"
            sHTML = sHTML & "      </table>"
            sHTML = sHTML & "    </td>"
            sHTML = sHTML & "  </tr>"

            ' Everything from here to the final table close needs CO_TemplateExtended: the
            ' Accounting Transactions table, the amount grid and, with a further flag, the tax
            ' detail table. The outer table's closing tag at the end of this block is also written
            ' only on this path.
            If CO_advTitaniumGP_TitaniumGP.CO_TemplateExtended = True Then
                sHTML = sHTML & "  <tr>"
                sHTML = sHTML & "    <td width=""50%"" colspan=""3"" valign=""top"">"
                sHTML = sHTML & "      <table border="" 0"" cellpadding="" 2"" width="" 100%"">"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td colspan="" 4"" bgcolor="" #003366"" align=""left"" height="" 24""><b>"
                sHTML = sHTML & "          <font color="" #c0c0c0"" size="" 4"">Accounting Transactions Information</font></b></td>"
                sHTML = sHTML & "        </tr>"
                ' The Accounting Transactions heading needs CO_TemplateExtended alone. Its only
                ' field row, Tax Commission, also needs CO_TemplateAA, so with AA False the table
                ' is a heading with no rows.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateAA = True Then
                    sHTML = sHTML & "        <tr>"
                    sHTML = sHTML & "          <td align=""left"" height=""20"" width=""18%"">Tax Commission</td>"
                    sHTML = sHTML & "          <td align=""left"" bgcolor="" #D1D2CA"" height=""20"" width=""82%"">{PMTRANS.TAXCMMSN}</td>"
                    sHTML = sHTML & "        </tr>"
                End If
                sHTML = sHTML & "      </table>"
                sHTML = sHTML & "    </td>"
                sHTML = sHTML & "  </tr>"

                ' Amounts
                sHTML = sHTML & "  <tr>"
                ' The amount grid is one row-label column plus four value columns. The header
                ' row's empty 41% cell sits above the row labels, and the tokens in each row must
                ' stay in the header's order: Original, Trade, Current, Reporting.
                sHTML = sHTML & "    <td width=""50%"" valign=""top"" colspan=""2"">"
                sHTML = sHTML & "      <table border="" 0"" cellpadding="" 2"" width="" 100%"">"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "<td width=""41%""></td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" width=""17%"">Original</td>" &
                    "           <td align=""right"" height=""20"" width=""14%"">Trade</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" width=""17%"">Current</td>" &
                    "           <td align=""right"" height=""20"" width=""14%"">Reporting</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td align=""left"" height=""20"">Amount</td>"
                ' In the Amount row that order maps DOCAMNT, TRDISAMT, CURTRXAM and REPORTAMT onto
                ' the four headers. Freight and Sales Tax below follow the same order, using
                ' fields with O, TR, CU and RP prefixes.
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.DOCAMNT}</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.TRDISAMT}</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.CURTRXAM}</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.REPORTAMT}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>"
                sHTML = sHTML & "          <td align=""left"" height=""20"">Freight</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.OFRTAMNT}</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.TRFRTAMT}</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.CUFRTAMT}</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.RPFRTAMT}</td>"
                sHTML = sHTML & "        </tr>"
                sHTML = sHTML & "        <tr>" &
                    "          <td align=""left"" height=""20"">Sales Tax</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.OTAXAMNT}</td>" &
                    "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.TRTAXAMT}</td>"
                sHTML = sHTML & "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.CUTAXAMT}</td>" &
                    "           <td align=""right"" height=""20"" bgcolor="" #D1D2CA"" width=""78%"">{PMTRANS.RPTAXAMT}</td>"
                sHTML = sHTML & "      </tr>"
                sHTML = sHTML & "      </table>"
                sHTML = sHTML & "    </td>" & "  </tr>"
                ' The tax detail table is nested one level deeper: it needs
                ' CO_TemplateIncludeExchangeRate on top of CO_TemplateExtended. Its heading spans
                ' three columns, for a label plus two value cells, which are 45% and 10% wide in
                ' the first row.
                If CO_advTitaniumGP_TitaniumGP.CO_TemplateIncludeExchangeRate = True Then
                    sHTML = sHTML & "  <tr>"
                    sHTML = sHTML & "    <td width=""50%"" valign=""bottom"" colspan=""2"">"
                    sHTML = sHTML & "      <table border="" 0"" cellpadding="" 2"" width="" 100%"">"
                    sHTML = sHTML & "<tr>"
                    sHTML = sHTML & "  <td colspan=""3"" bgcolor=""#003366"" align=""left"" height=""24""><b>"
                    sHTML = sHTML & "  <font color=""#c0c0c0"" size=""4"">Payables Transaction Tax Detail</font></b></td>" & "</tr>"
                    sHTML = sHTML & "  <tr>"
                    sHTML = sHTML & "    <td align=""left"" height=""20"">Tax Detail ID</td>"
                    ' {PM_TaxDetail.TAXDTLID} fills the middle cell and
                    ' {PM_TaxDetail.Custom_Col4g} the right one. The Transaction Amount and
                    ' Taxable Amount rows have only one value and pad their third column with an
                    ' empty 45% cell instead.
                    sHTML = sHTML & "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"" width=""45%"">{PM_TaxDetail.TAXDTLID}</td>"
                    sHTML = sHTML & "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"" width=""10%"">{PM_TaxDetail.Custom_Col4g}</td>"
                    sHTML = sHTML & "  </tr>"
                    sHTML = sHTML & "  <tr>"
                    sHTML = sHTML & "    <td align=""left"" height=""20""style=""border-bottom-style: solid; border-bottom-width: 0px""><b>Transaction Amount</b></td>"
                    sHTML = sHTML & "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"" style=""border-bottom-style: solid; border-bottom-width: 0px"">{PM_TaxDetail.PURTAX}</td>"
                ' The remaining tax rows and the closing tags of the tax detail table also need
                ' the exchange-rate option.
                sHTML = sHTML & "    <td width=""45%""></td>" & "  </tr>"
                ' Border styles group the three tax rows: Trade Tax draws a 1px top border and
                ' Reporting Tax a 1px bottom border across the label and both value cells. The
                ' Transaction Amount row above sets a bottom border 0px wide, which draws no line.
                sHTML = sHTML & "  <tr>" &
                    "    <td align=""left"" height=""20"" style=""border-top-style: solid; border-top-width: 1px"">Trade Tax</td>"
                sHTML = sHTML & "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"" style=""border-top-style: solid; border-top-width: 1px"">{PM_TaxDetail.TXDTLTAX}</td>" &
                    "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"" style=""border-top-style: solid; border-top-width: 1px"">{PM_TaxDetail.Custom_Tax1g}</td>" &
                    "  </tr>"
                ' Each of these rows pairs two PM_TaxDetail tokens. Which Custom_TaxNg token lands
                ' under which column depends only on its position in these strings.
                sHTML = sHTML & "  <tr>" &
                    "    <td align=""left"" height=""20"">Current Trade Tax</td>"
                sHTML = sHTML & "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"">{PM_TaxDetail.Custom_Tax2g}</td>" &
                    "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"">{PM_TaxDetail.Custom_Tax3g}</td>" &
                    "  </tr>"
                sHTML = sHTML & "  <tr>" &
                    "    <td align=""left"" height=""20""style=""border-bottom-style: solid; border-bottom-width: 1px"">Reporting Tax</td>"
                sHTML = sHTML & "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"" style=""border-bottom-style: solid; border-bottom-width: 1px"">{PM_TaxDetail.Custom_Tax4g}</td>" &
                    "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"" style=""border-bottom-style: solid; border-bottom-width: 1px"">{PM_TaxDetail.Custom_Tax5g}</td>" &
                    "  </tr>"
                sHTML = sHTML & "  <tr>" &
                    "    <td align=""left"" height=""20"">Taxable Amount</td>"
                sHTML = sHTML & "    <td align=""right"" bgcolor=""#D1D2CA"" height=""20"">{PM_TaxDetail.Custom_Tax16g}</td>" &
                    "    <td width=""45%""></td>" &
                    "  </tr>"
                ' These close the tax detail table, then the cell and row that hold it in the
                ' outer table, so the outer table is back at row level before its own close.
                sHTML = sHTML & "</table>"
                sHTML = sHTML & "</td>" & "</tr>"
                End If
                ' This closes the outer table opened before General Information. Because it sits
                ' inside the CO_TemplateExtended block, it is written only when that flag is True.
                sHTML = sHTML & "</table>"
            End If
            ' With every flag True, the string now holds, in order: banner, General Information,
            ' the Amounts/Tax caption column, Accounting Transactions, the amount grid and the tax
            ' detail table.
            sHTML = sHTML & "</html>"
            CO_HtmlToClipBoard(sHTML)
        Catch ex As Exception
            ' The failure path matches the vendor template: ErrorHandler sees whatever HTML was
            ' built, then the original exception propagates.
            ErrorHandler(ex, sHTML)
            Throw
        End Try
    End Sub

End Class
End Namespace
