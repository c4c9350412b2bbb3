' Fills a grid with address suggestions from a remote address-check service and lets the user copy
' one into the address maintenance window. LoadAddressMaintenanceSuggestions joins the user
' address fields into one query string. It gets the service URI and credentials from
' client-specific lookups, then rebuilds a one-column grid with one row per suggestion. Each cell
' holds the suggestion three ways: display text as its value, a detailed tooltip, and an XML
' fragment in its Tag. OnSuggestionCellClick parses that Tag, so the element names written by the
' loader must match the ones the click handler reads. Both handlers catch every exception and
' report it through DictionaryAddIn.ShowMessage.
Imports System.Xml
Imports System.Data.Services.Client
Imports daltaDex.MelissaData

Namespace App
Partial Friend Class FormEventHandlers

    Public Shared Sub LoadAddressMaintenanceSuggestions(ByVal sender As System.Object, ByVal e As System.EventArgs)
            Dim stepName As String = ""
            Try

                ' stepName records the stage reached, so the catch block can report where the
                ' failure happened along with ex.Message. It is replaced again before the grid is
                ' built.
                stepName = StringTable.ReadString(799223)

                ' Trims each user address field and joins them with separator strings into a
                ' single free-text query; a field whose Value is Nothing makes ToString raise, and
                ' the catch reports it with the first stage name.
                Dim strAddress As String = DictionaryAddIn.UserAddressWindow.Address1.Value.ToString().Trim + StringTable.ReadString(108849) + _
                                           DictionaryAddIn.UserAddressWindow.Address2.Value.ToString().Trim + StringTable.ReadString(798982) + _
                                           DictionaryAddIn.UserAddressWindow.City.Value.ToString().Trim + StringTable.ReadString(798982) + _
                                           DictionaryAddIn.UserAddressWindow.State.Value.ToString().Trim + StringTable.ReadString(798982) + _
                                           DictionaryAddIn.UserAddressWindow.Zip.Value.ToString().Trim + StringTable.ReadString(798982) + _
                                           DictionaryAddIn.UserAddressWindow.Country.Value.ToString().Trim
                Dim strService As String = StringTable.ReadString(799254)

                ' The endpoint comes from a lookup keyed by the client name, so each client can
                ' point to its own service; if the result is empty or not an absolute URI, New Uri
                ' throws before any request is made.
                Dim serviceUri As String = LookupHandlers.LookupValue2(strService, StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False)
                Dim addressCheckContainer As AddressCheckContainer = New AddressCheckContainer(New Uri(serviceUri))

                Dim melissaLicenseKey As String = LookupHandlers.LookupValue2(StringTable.ReadString(799261), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False)

                ' The license key lookup becomes the credential's user name and a second lookup
                ' its password.
                addressCheckContainer.Credentials = New System.Net.NetworkCredential(melissaLicenseKey, LookupHandlers.LookupValue2(StringTable.ReadString(799270), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False).ToString())

                ' The service call further down runs after this assignment, so a network or
                ' service failure is reported with this second stage name, not the setup one.
                stepName = StringTable.ReadString(799291)
                Dim ogvStyle As New DataGridViewCellStyle

                ' Finds the grid by walking four nested control names from SecondGridForm; if any
                ' name is missing, Controls returns Nothing and the next lookup throws into the
                ' catch.
                Dim dgr As daltaDex.advDataGridView = DictionaryAddIn.SecondGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(786431)).Controls(StringTable.ReadString(797808)).Controls(StringTable.ReadString(797844))
                Dim col As String = ""

                ' Clearing rows and columns first means each load replaces the earlier suggestions
                ' instead of adding to them.
                dgr.Rows.Clear()
                dgr.Columns.Clear()

                Dim intColumn As Integer
                ' Columns were just cleared, so the returned index is 0, and Columns(0) and
                ' Cells(0) below refer to this column.
                intColumn = dgr.Columns.Add(StringTable.ReadString(18631), StringTable.ReadString(799362))

                ' Keeps the single column just inside the grid, e.g. a 400-pixel grid gives a
                ' 390-pixel column.
                dgr.Columns(0).Width = dgr.Width - 10
                dgr.RowTemplate.Height = 50

                ogvStyle.BackColor = System.Drawing.Color.FromArgb(235, 248, 252)
                dgr.AlternatingRowsDefaultCellStyle = ogvStyle
                dgr.Font = New Font(StringTable.ReadString(17123), 9, FontStyle.Regular)

                dgr.RowHeadersVisible = False
                ' Wrapping lets the multi-part display text span lines within the fixed-width
                ' column.
                dgr.DefaultCellStyle.WrapMode = DataGridViewTriState.True


                ' The pass-through query adds no filtering or ordering, so rows appear in the
                ' order the service returns them; if there are no suggestions, the grid is left
                ' with only its header.
                Dim suggestedAddresses = From address In addressCheckContainer.SuggestAddresses(strAddress, 3, 0)
                             Select address

                For Each address In suggestedAddresses

                    Dim Row As DataGridViewRow = New DataGridViewRow()
                    ' CreateCells gives the row one cell per grid column, here exactly one, which
                    ' the Cells(0) assignments rely on.
                    Row.CreateCells(dgr)

                    ' The ZIP+4 separator is added only when Plus4 is non-blank: with Plus4 "" the
                    ' ZIP is followed straight by the country separator, and with "1234" it
                    ' becomes ZIP, separator, 1234.
                    Dim varAddress As String = CStr((address.AddressLine.ToString().Trim + StringTable.ReadString(87886) + _
                                         address.City.ToString().Trim + StringTable.ReadString(798982) + _
                                         address.State.ToString().Trim + StringTable.ReadString(87886) + _
                                         address.ZipCode.ToString().Trim) + _
                                         IIf(address.Plus4.ToString().Trim = "", "", StringTable.ReadString(108101)) + _
                                         address.Plus4.ToString().Trim + StringTable.ReadString(798982) + _
                                         address.Country.ToString().Trim)

                    Row.Cells(0).Value = varAddress

                    ' Builds the tooltip from every field of the suggestion with string-table
                    ' labels between them; if any property is Nothing, its ToString raises and the
                    ' catch ends the loop, keeping the rows already added.
                    Dim strCarret As String = address.CompanyName.ToString() + StringTable.ReadString(799531) + address.Confidence.ToString().ToString() + StringTable.ReadString(799558) + address.AddressKey.ToString() + StringTable.ReadString(87886)
                    strCarret += StringTable.ReadString(799585)
                    strCarret += StringTable.ReadString(799642) + address.AddressLine.ToString() + StringTable.ReadString(87886)
                    strCarret += StringTable.ReadString(799671) + address.AddressLine2.ToString() + StringTable.ReadString(799702) + address.AddressTypeCode.ToString()
                    strCarret += StringTable.ReadString(799743) + address.AddressTypeDescription.ToString() + StringTable.ReadString(799798)
                    strCarret += address.CarrierRoute.ToString() + StringTable.ReadString(799833) + address.CBSACode.ToString() + StringTable.ReadString(799858)
                    strCarret += address.CBSADivisionCode.ToString() + StringTable.ReadString(799901) + address.CBSADivisionLevel.ToString() + StringTable.ReadString(87886)
                    strCarret += StringTable.ReadString(799946) + address.CBSADivisionTitle.ToString() + StringTable.ReadString(799989) + address.CBSALevel.ToString() + StringTable.ReadString(87886)
                    strCarret += StringTable.ReadString(800016) + address.CensusBlock.ToString() + StringTable.ReadString(87886)
                    strCarret += StringTable.ReadString(800047) + address.CensusTract.ToString() + StringTable.ReadString(800076) + address.City.ToString() + StringTable.ReadString(800091)
                    strCarret += StringTable.ReadString(800122)
                    strCarret += address.CongressionalDistrict.ToString() + StringTable.ReadString(800173) + address.Country.ToString() + StringTable.ReadString(800194)
                    strCarret += address.CountyFips.ToString() + StringTable.ReadString(800221) + address.CountyName.ToString() + StringTable.ReadString(800250)
                    strCarret += address.DeliveryPointCheckDigit.ToString() + StringTable.ReadString(800309) + address.DeliveryPointCode.ToString() + StringTable.ReadString(87886)
                    strCarret += StringTable.ReadString(800354) + address.Latitude.ToString() + StringTable.ReadString(800375) + address.Longitude.ToString() + StringTable.ReadString(800400)
                    strCarret += address.PlaceCode.ToString() + StringTable.ReadString(800427) + address.PlaceName.ToString() + StringTable.ReadString(800454) + address.Plus4.ToString()
                    strCarret += StringTable.ReadString(800471) + address.PrivateMailbox.ToString() + StringTable.ReadString(800510) + address.Results.ToString() + StringTable.ReadString(87886)
                    strCarret += StringTable.ReadString(800531) + address.State.ToString() + StringTable.ReadString(800546) + address.Suite.ToString() + StringTable.ReadString(800563)
                    strCarret += address.TimeZoneCode.ToString() + StringTable.ReadString(800600) + address.TimeZoneName.ToString() + StringTable.ReadString(800635)
                    strCarret += address.Unrecognized.ToString() + StringTable.ReadString(800666) + address.Urbanization.ToString() + StringTable.ReadString(800697)
                    strCarret += address.ZipCode
                    ' Trim drops any whitespace left at either end by the final label pieces.
                    Row.Cells(0).ToolTipText = strCarret.Trim
                    ' Stores the suggestion as XML text for OnSuggestionCellClick;
                    ' SecurityElement.Escape turns &, <, >, quotes and apostrophes in field values
                    ' into entities, so values like "A & B St" do not break the markup when it is
                    ' parsed.
                    Row.Cells(0).Tag = StringTable.ReadString(800718) + _
                                 System.Security.SecurityElement.Escape(address.AddressLine.ToString().Trim) + StringTable.ReadString(800769) + _
                                 System.Security.SecurityElement.Escape(address.AddressLine2.ToString().Trim) + StringTable.ReadString(800826) + _
                                 System.Security.SecurityElement.Escape(address.City.ToString().Trim) + StringTable.ReadString(800869) + _
                                 System.Security.SecurityElement.Escape(address.State.ToString().Trim) + StringTable.ReadString(800898) + _
                                 System.Security.SecurityElement.Escape(address.ZipCode.ToString().Trim) + If(address.Plus4.ToString().Trim = "", "", StringTable.ReadString(108101)) + _
                                 System.Security.SecurityElement.Escape(address.Plus4.ToString()) + StringTable.ReadString(800933) + _
                                 System.Security.SecurityElement.Escape(address.Country.ToString().Trim) + StringTable.ReadString(800972)
                    ' Read-only lets a click select the suggestion without editing its text.
                    Row.Cells(0).ReadOnly = True


                    ' This explicit height replaces the template's 50 for each added row.
                    Row.Height = 60
                    Dim rowIndex As Integer = dgr.Rows.Add(Row)
                    Row = Nothing

                Next

            Catch ex As Exception
                ' The message joins the exception text and the stage name, so the user sees both
                ' what failed and where.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(797930) + ex.Message + StringTable.ReadString(87886) + stepName, StringTable.ReadString(801019), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try
    End Sub


    ''' <summary>
    ''' Clicking a header cell gives RowIndex or ColumnIndex -1, and such a click is ignored.
    ''' </summary>
    Public Shared Sub OnSuggestionCellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs)
        Try
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then
                Exit Sub
            End If

            ' sender is typed Object, so Rows is resolved late-bound; the handler works only when
            ' attached to a grid-like control with that member.
            Dim cellValue As Object = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value
            Dim xmlDoc As XmlDocument = New XmlDocument
            ' With no resolver, DTD or external entity references in the Tag text are not fetched
            ' while it is parsed.
            xmlDoc.XmlResolver = Nothing
            ' An empty or DBNull cell is ignored.
            If (cellValue Is Nothing OrElse cellValue.GetType() Is GetType(System.DBNull)) Then
                Exit Sub
            End If

            ' A Tag that is not well-formed XML raises XmlException here, and the catch shows it
            ' with only the error text.
            xmlDoc.InnerXml = sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Tag
            ' Child elements are looked up by name on the root; a missing name yields Nothing, so
            ' its InnerText throws into the catch.
            Dim xrlROOT As XmlNode = xmlDoc.DocumentElement

            ' Shows the current maintenance address, then the suggestion, so the user can compare
            ' them; either Address2 line appears only when non-blank, and Button2 (No) is the
            ' default, so pressing Enter changes nothing.
            Dim Selection As DialogResult = MessageBox.Show(StringTable.ReadString(798879) + _
                                                      DictionaryAddIn.AddressMaintenanceWindow.Address1.Value.Trim + StringTable.ReadString(87886) + _
                                                      If(DictionaryAddIn.AddressMaintenanceWindow.Address2.Value.Trim <> "", DictionaryAddIn.AddressMaintenanceWindow.Address2.Value.Trim + StringTable.ReadString(87886), "") + _
                                                      DictionaryAddIn.AddressMaintenanceWindow.City.Value.Trim + StringTable.ReadString(798982) + _
                                                      DictionaryAddIn.AddressMaintenanceWindow.State.Value.Trim + StringTable.ReadString(798982) + _
                                                      DictionaryAddIn.AddressMaintenanceWindow.ZipCode.Value.Trim + StringTable.ReadString(798982) + _
                                                      DictionaryAddIn.AddressMaintenanceWindow.Country.Value.Trim + StringTable.ReadString(798987) + _
                                                      xrlROOT(StringTable.ReadString(799000)).InnerText.Trim + StringTable.ReadString(87886) + _
                                                      If(xrlROOT(StringTable.ReadString(799023)).InnerText.Trim = "", "", xrlROOT(StringTable.ReadString(799023)).InnerText.Trim + StringTable.ReadString(87886)) + _
                                                      xrlROOT(StringTable.ReadString(90844)).InnerText.Trim + StringTable.ReadString(798982) + _
                                                      xrlROOT(StringTable.ReadString(90890)).InnerText.Trim + StringTable.ReadString(798982) + _
                                                      xrlROOT(StringTable.ReadString(90940)).InnerText.Trim + StringTable.ReadString(798982) + _
                                                      xrlROOT(StringTable.ReadString(90996)).InnerText.Trim, StringTable.ReadString(801230), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)

            ' No and Cancel both leave the maintenance window as it was.
            If Not (Selection = System.Windows.Forms.DialogResult.Yes) Then
                Exit Sub
            End If

            ' Each field is copied only when the suggestion has text for it, so a blank suggested
            ' Address2 keeps the existing Address2 instead of clearing it.
            If xrlROOT(StringTable.ReadString(799000)).InnerText.Trim <> "" Then DictionaryAddIn.AddressMaintenanceWindow.Address1.Value = xrlROOT(StringTable.ReadString(799000)).InnerText
            If xrlROOT(StringTable.ReadString(799023)).InnerText.Trim <> "" Then DictionaryAddIn.AddressMaintenanceWindow.Address2.Value = xrlROOT(StringTable.ReadString(799023)).InnerText
            If xrlROOT(StringTable.ReadString(90844)).InnerText.Trim <> "" Then DictionaryAddIn.AddressMaintenanceWindow.City.Value = xrlROOT(StringTable.ReadString(90844)).InnerText
            If xrlROOT(StringTable.ReadString(90890)).InnerText.Trim <> "" Then DictionaryAddIn.AddressMaintenanceWindow.State.Value = xrlROOT(StringTable.ReadString(90890)).InnerText
            If xrlROOT(StringTable.ReadString(90940)).InnerText.Trim <> "" Then DictionaryAddIn.AddressMaintenanceWindow.ZipCode.Value = xrlROOT(StringTable.ReadString(90940)).InnerText
            If xrlROOT(StringTable.ReadString(90996)).InnerText.Trim <> "" Then DictionaryAddIn.AddressMaintenanceWindow.Country.Value = xrlROOT(StringTable.ReadString(90996)).InnerText

            ' Set only after a confirmed copy, so the window records an edit even when every
            ' copied value equals the old one.
            DictionaryAddIn.AddressMaintenanceWindow.IsChanged = True

        Catch ex As Exception
            ' Unlike the loader, this report gives no stage name, only the exception text.
            Dim gintReply As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(801273) + ex.Message, StringTable.ReadString(801338), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

End Class
End Namespace
