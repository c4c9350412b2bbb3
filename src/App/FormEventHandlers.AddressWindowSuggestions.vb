' Looks up address suggestions from a WCF Data Services query for the address currently in the
' address window, lists them in a grid, and can write a chosen one back into the window.
' LoadAddressSuggestions joins the six window fields into one search string. It reads the service
' endpoint and credentials from per-client settings, rebuilds the grid with one column, and adds a
' row for each suggestion. Each row's cell carries display text, a tooltip of every field, and
' escaped XML markup of the address. ApplySuggestion handles a cell event, parses the clicked
' cell's markup, asks for confirmation and copies non-blank elements into the window. Both methods
' report errors through DictionaryAddIn.ShowMessage instead of letting them propagate.
Imports daltaDex.MelissaData
Imports System.Net

Namespace App
Partial Friend Class FormEventHandlers

    Public Shared Sub LoadAddressSuggestions(ByVal sender As Object, ByVal e As EventArgs)
        ' lastStep names the stage reached, for the error message; it stays empty if the failure
        ' happens while reading settings or creating the container.
        Dim lastStep As String = ""

        Try
            ' Each window field is trimmed before joining; a field whose Value is Nothing throws
            ' here and is reported by the catch below.
            Dim searchAddress As String = DictionaryAddIn.AddressWindow.Address1.Value.ToString().Trim() & StringTable.ReadString(108849) & DictionaryAddIn.AddressWindow.Address2.Value.ToString().Trim() & StringTable.ReadString(798982) & DictionaryAddIn.AddressWindow.City.Value.ToString().Trim() & StringTable.ReadString(798982) & DictionaryAddIn.AddressWindow.State.Value.ToString().Trim() & StringTable.ReadString(798982) & DictionaryAddIn.AddressWindow.ZipCode.Value.ToString().Trim() & StringTable.ReadString(798982) & DictionaryAddIn.AddressWindow.Country.Value.ToString().Trim()
            Dim settingKey As String = StringTable.ReadString(799254)
            Dim settingSection As String = StringTable.ReadString(785382)
            ' The endpoint comes from a setting looked up under the client name; an empty or
            ' relative value makes the Uri constructor throw before any grid work starts.
            Dim container As AddressCheckContainer = New AddressCheckContainer(New Uri(LookupHandlers.LookupValue2(settingKey, settingSection, DictionaryAddIn.ClientName, "", False, False)))

            ' Only the key changes for each setting; the section is read again from the same
            ' string-table entry.
            settingKey = StringTable.ReadString(799261)
            settingSection = StringTable.ReadString(785382)

            Dim userName As String = LookupHandlers.LookupValue2(settingKey, settingSection, DictionaryAddIn.ClientName, "", False, False)

            settingKey = StringTable.ReadString(799270)
            settingSection = StringTable.ReadString(785382)
            ' The user name and password are two further settings in the same section, both passed
            ' to the container as network credentials.
            container.Credentials = New System.Net.NetworkCredential(userName, LookupHandlers.LookupValue2(settingKey, settingSection, DictionaryAddIn.ClientName, "", False, False).ToString())

            ' From here on, any failure (grid lookup, service call, row building) is reported with
            ' this stage label.
            lastStep = StringTable.ReadString(799291)
            Dim alternateStyle As New DataGridViewCellStyle
            ' The grid is reached by four nested lookups by control name; if any name is missing,
            ' the lookup yields Nothing and the next member access throws.
            Dim grid As daltaDex.advDataGridView = DictionaryAddIn.FourthGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(786431)).Controls(StringTable.ReadString(797808)).Controls(StringTable.ReadString(797844))

            ' Rows and columns are cleared first, so repeated loads rebuild the grid instead of
            ' appending to earlier results.
            grid.Rows().Clear()
            grid.Columns().Clear()

            Dim columnIndex As Integer = grid.Columns.Add(StringTable.ReadString(18631), StringTable.ReadString(799362))
            ' The single column is the grid width less 10 pixels, so a 400-pixel grid gets a
            ' 390-pixel column.
            grid.Columns(0).Width = grid.Width - 10

            ' Each added row sets its own height of 60 further down, which replaces this template
            ' height.
            grid.RowTemplate.Height = 50
            alternateStyle.BackColor = Color.FromArgb(235, 248, 252)
            grid.AlternatingRowsDefaultCellStyle = alternateStyle

            grid.Font = New Font(StringTable.ReadString(17123), 9, FontStyle.Regular)

            grid.RowHeadersVisible = False
            ' Wrapping lets the long display text span several lines within the fixed row height.
            grid.DefaultCellStyle.WrapMode = DataGridViewTriState.True

            ' The request is only sent when the loop below enumerates the query, so service and
            ' network errors surface inside the loop.
            Dim suggestions As System.Data.Services.Client.DataServiceQuery(Of AddressCheckEntity) = container.SuggestAddresses(searchAddress, 3, 0)
            ' This projection passes every entity through without filtering or reordering.
            Dim query = From item In suggestions Select item

            For Each suggestion As AddressCheckEntity In query

                Dim row As New DataGridViewRow()
                ' CreateCells gives the row one cell per grid column, which here is just cell 0.
                row.CreateCells(grid)

                Dim displayText As String

                ' The Plus4 separator is added only when Plus4 is non-blank: Plus4 "" leaves the
                ' zip code alone, while "1234" appends the separator and then 1234.
                displayText = suggestion.AddressLine.ToString().Trim() & StringTable.ReadString(87886) & suggestion.City.ToString().Trim() & StringTable.ReadString(798982) & suggestion.State.ToString().Trim() & StringTable.ReadString(87886) & suggestion.ZipCode.ToString().Trim() & CType(IIf(suggestion.Plus4.ToString().Trim() = "", "", StringTable.ReadString(108101)), String) & suggestion.Plus4.ToString().Trim() & StringTable.ReadString(798982) & suggestion.Country.ToString().Trim()

                row.Cells(0).Value = displayText

                Dim details As String
                ' The tooltip lists every entity field with a label and does not trim individual
                ' values; only the finished text is trimmed.
                details = suggestion.CompanyName.ToString() & StringTable.ReadString(799531) & suggestion.Confidence.ToString().ToString() & StringTable.ReadString(799558) & suggestion.AddressKey.ToString() & StringTable.ReadString(87886)
                details = details & StringTable.ReadString(799585)
                details = details & StringTable.ReadString(799642) & suggestion.AddressLine.ToString() & StringTable.ReadString(87886)
                details = details & StringTable.ReadString(799671) & suggestion.AddressLine2.ToString() & StringTable.ReadString(799702) & suggestion.AddressTypeCode.ToString()
                details = details & StringTable.ReadString(799743) & suggestion.AddressTypeDescription.ToString() & StringTable.ReadString(799798)
                details = details & suggestion.CarrierRoute.ToString() & StringTable.ReadString(799833) & suggestion.CBSACode.ToString() & StringTable.ReadString(799858)
                details = details & suggestion.CBSADivisionCode.ToString() & StringTable.ReadString(799901) & suggestion.CBSADivisionLevel.ToString() & StringTable.ReadString(87886)
                details = details & StringTable.ReadString(799946) & suggestion.CBSADivisionTitle.ToString() & StringTable.ReadString(799989) & suggestion.CBSALevel.ToString() & StringTable.ReadString(87886)
                details = details & StringTable.ReadString(800016) & suggestion.CensusBlock.ToString() & StringTable.ReadString(87886)
                details = details & StringTable.ReadString(800047) & suggestion.CensusTract.ToString() & StringTable.ReadString(800076) & suggestion.City.ToString() & StringTable.ReadString(800091)
                details = details & StringTable.ReadString(800122)
                details = details & suggestion.CongressionalDistrict.ToString() & StringTable.ReadString(800173) & suggestion.Country.ToString() & StringTable.ReadString(800194)
                details = details & suggestion.CountyFips.ToString() & StringTable.ReadString(800221) & suggestion.CountyName.ToString() & StringTable.ReadString(800250)
                details = details & suggestion.DeliveryPointCheckDigit.ToString() & StringTable.ReadString(800309) & suggestion.DeliveryPointCode.ToString() & StringTable.ReadString(87886)
                details = details & StringTable.ReadString(800354) & suggestion.Latitude.ToString() & StringTable.ReadString(800375) & suggestion.Longitude.ToString() & StringTable.ReadString(800400)
                details = details & suggestion.PlaceCode.ToString() & StringTable.ReadString(800427) & suggestion.PlaceName.ToString() & StringTable.ReadString(800454) & suggestion.Plus4.ToString()
                details = details & StringTable.ReadString(800471) & suggestion.PrivateMailbox.ToString() & StringTable.ReadString(800510) & suggestion.Results.ToString() & StringTable.ReadString(87886)
                details = details & StringTable.ReadString(800531) & suggestion.State.ToString() & StringTable.ReadString(800546) & suggestion.Suite.ToString() & StringTable.ReadString(800563)
                details = details & suggestion.TimeZoneCode.ToString() & StringTable.ReadString(800600) & suggestion.TimeZoneName.ToString() & StringTable.ReadString(800635)
                details = details & suggestion.Unrecognized.ToString() & StringTable.ReadString(800666) & suggestion.Urbanization.ToString() & StringTable.ReadString(800697)
                details = details & suggestion.ZipCode

                row.Cells(0).ToolTipText = details.Trim()

                ' Each address part is escaped with SecurityElement.Escape, so characters such as
                ' & or < become entities and the markup parses in ApplySuggestion. The Plus4
                ' separator follows the same blank rule as the display text. ApplySuggestion finds
                ' the elements by name, so the element names built here must correspond to the
                ' ones it reads.
                row.Cells(0).Tag = StringTable.ReadString(800718) & System.Security.SecurityElement.Escape(suggestion.AddressLine.ToString().Trim()) & StringTable.ReadString(800769) & System.Security.SecurityElement.Escape(suggestion.AddressLine2.ToString().Trim()) & StringTable.ReadString(800826) & System.Security.SecurityElement.Escape(suggestion.City.ToString().Trim()) & StringTable.ReadString(800869) & System.Security.SecurityElement.Escape(suggestion.State.ToString().Trim()) & StringTable.ReadString(800898) & System.Security.SecurityElement.Escape(suggestion.ZipCode.ToString().Trim()) & CType(IIf(suggestion.Plus4.ToString().Trim() = "", "", StringTable.ReadString(108101)), String) & System.Security.SecurityElement.Escape(suggestion.Plus4.ToString().Trim()) & StringTable.ReadString(800933) & System.Security.SecurityElement.Escape(suggestion.Country.ToString().Trim()) & StringTable.ReadString(800972)

                ' The cell is read-only, so the stored value and markup cannot be edited in the
                ' grid.
                row.Cells(0).ReadOnly = True
                row.Height = 60
                ' Rows are appended in the order the service returns them; a later failure leaves
                ' the rows already added in place.
                Dim rowIndex As Integer = grid.Rows.Add(row)

                row = Nothing

            Next
        Catch ex As Exception
            ' The message joins the exception text with lastStep, which shows whether the failure
            ' came before or after grid setup.
            DictionaryAddIn.ShowMessage(StringTable.ReadString(797930) & ex.Message & StringTable.ReadString(87886) & lastStep, StringTable.ReadString(801019), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    Public Shared Sub ApplySuggestion(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)

        Try

            ' Each property is reached through late-bound CallByName calls on the sender, indexed
            ' by the event's row and column. This first value is read only for the DBNull check
            ' below.
            Dim cellValue As Object = CallByName(CallByName(CallByName(sender, StringTable.ReadString(798852), CallType.Get, e.RowIndex), StringTable.ReadString(798861), CallType.Get, e.ColumnIndex), StringTable.ReadString(111736), CallType.Get)

            Dim doc As New System.Xml.XmlDocument
            ' With no resolver set, parsing does not fetch external entities or DTDs that the
            ' markup refers to.
            doc.XmlResolver = Nothing

            ' A DBNull value leaves quietly; a Nothing value throws on GetType and is reported by
            ' the catch.
            If cellValue.GetType() Is GetType(DBNull) Then Return

            ' Malformed markup throws an XmlException here, before the window is touched.
            doc.InnerXml = CStr(CallByName(CallByName(CallByName(sender, StringTable.ReadString(798852), CallType.Get, e.RowIndex), StringTable.ReadString(798861), CallType.Get, e.ColumnIndex), StringTable.ReadString(798872), CallType.Get))

            ' Child elements are looked up by name on the root; a missing name returns Nothing,
            ' and the following InnerText access throws.
            Dim addressNode As System.Xml.XmlNode = doc.DocumentElement

            ' The prompt lists the current address and then the suggested one, leaving out blank
            ' Address2 values. Only Yes proceeds: No, Cancel or closing the dialog leaves the
            ' window unchanged, and the default button is No.
            If MessageBox.Show(StringTable.ReadString(798879) & _
                               DictionaryAddIn.AddressWindow.Address1.Value.Trim() & StringTable.ReadString(87886) & _
                               If(DictionaryAddIn.AddressWindow.Address2.Value.Trim() <> "", DictionaryAddIn.AddressWindow.Address2.Value.Trim() & StringTable.ReadString(87886), "") & _
                               DictionaryAddIn.AddressWindow.City.Value.Trim() & StringTable.ReadString(798982) & _
                               DictionaryAddIn.AddressWindow.State.Value.Trim() & StringTable.ReadString(798982) & _
                               DictionaryAddIn.AddressWindow.ZipCode.Value.Trim() & StringTable.ReadString(798982) & _
                               DictionaryAddIn.AddressWindow.Country.Value.Trim() & StringTable.ReadString(798987) & _
                               addressNode(StringTable.ReadString(799000)).InnerText.Trim() & StringTable.ReadString(87886) & _
                               If(addressNode(StringTable.ReadString(799023)).InnerText.Trim() = "", "", addressNode(StringTable.ReadString(799023)).InnerText.Trim() & StringTable.ReadString(87886)) & _
                               addressNode(StringTable.ReadString(90844)).InnerText.Trim() & StringTable.ReadString(798982) & _
                               addressNode(StringTable.ReadString(90890)).InnerText.Trim() & StringTable.ReadString(798982) & _
                               addressNode(StringTable.ReadString(90940)).InnerText.Trim() & StringTable.ReadString(798982) & _
                               addressNode(StringTable.ReadString(90996)).InnerText.Trim(), StringTable.ReadString(799048), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Return

            ' A field is overwritten only when its element has non-blank content, so a blank
            ' suggested Address2 keeps the current one. The test uses InnerXml, while the assigned
            ' InnerText has entities such as &amp; turned back into plain characters.
            If addressNode(StringTable.ReadString(799000)).InnerXml.Trim() <> "" Then DictionaryAddIn.AddressWindow.Address1.Value = addressNode(StringTable.ReadString(799000)).InnerText
            If addressNode(StringTable.ReadString(799023)).InnerXml.Trim() <> "" Then DictionaryAddIn.AddressWindow.Address2.Value = addressNode(StringTable.ReadString(799023)).InnerText
            If addressNode(StringTable.ReadString(90844)).InnerXml.Trim() <> "" Then DictionaryAddIn.AddressWindow.City.Value = addressNode(StringTable.ReadString(90844)).InnerText
            If addressNode(StringTable.ReadString(90890)).InnerXml.Trim() <> "" Then DictionaryAddIn.AddressWindow.State.Value = addressNode(StringTable.ReadString(90890)).InnerText
            If addressNode(StringTable.ReadString(90940)).InnerXml.Trim() <> "" Then DictionaryAddIn.AddressWindow.ZipCode.Value = addressNode(StringTable.ReadString(90940)).InnerText
            If addressNode(StringTable.ReadString(90996)).InnerXml.Trim() <> "" Then DictionaryAddIn.AddressWindow.Country.Value = addressNode(StringTable.ReadString(90996)).InnerText

            ' The window is marked changed after the copy, even if every element was blank and no
            ' field was assigned.
            DictionaryAddIn.AddressWindow.IsChanged = True

        Catch ex As Exception
            ' Parse, lookup and assignment errors all end here, and fields assigned before the
            ' failure keep their new values.
            DictionaryAddIn.ShowMessage(StringTable.ReadString(801066) & ex.Message, StringTable.ReadString(801151), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

End Class
End Namespace
