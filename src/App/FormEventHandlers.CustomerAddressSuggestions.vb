' Looks up suggested standard addresses for the customer address being maintained and lets the
' user copy one back into the address window. LoadCustomerAddressSuggestions joins the maintenance
' window's address fields into one query string and connects to an address web service whose URI
' and credentials come from per-client lookup values. It then rebuilds a one-column result grid
' with one row per suggestion: a summary line as the cell value, every returned field in the
' tooltip, and each field escaped separately in the Tag. ApplySelectedSuggestion handles a cell
' event on such a grid, reads the cell through late binding, parses text from it as XML, and after
' the user confirms writes the non-empty fields into the customer address window.
Imports Microsoft.Dexterity.Bridge
Imports Dynamics
Imports System.Data.SqlClient
Imports GPConnectionM.GPConnector
Imports GPConnectionM
Imports System.XML
Namespace App
Friend Partial Class FormEventHandlers
    ''' <summary>
    ''' Any failure, including a bad service URI, a missing grid control or a service error, is
    ''' caught at the end and shown in a message, so a partly built grid can remain on screen.
    ''' </summary>
    Public Shared Sub LoadCustomerAddressSuggestions(sender As Object, e As EventArgs)
        Dim strCurrentName As String = ""
        Try

            ' Each field is trimmed before joining; Address1 and Address2 share one separator
            ' entry and every later field gets another, so blank fields still leave their
            ' separators in the query.
            Dim strAddressValidate As String = DictionaryAddIn.CustomerMaintenanceWindow.Address1.Value.ToString.Trim + StringTable.ReadString(108849) + DictionaryAddIn.CustomerMaintenanceWindow.Address2.Value.ToString.Trim + StringTable.ReadString(798982) + DictionaryAddIn.CustomerMaintenanceWindow.City.Value.ToString.Trim + StringTable.ReadString(798982) + DictionaryAddIn.CustomerMaintenanceWindow.State.Value.ToString.Trim + StringTable.ReadString(798982) + DictionaryAddIn.CustomerMaintenanceWindow.ZipCode.Value.ToString.Trim + StringTable.ReadString(798982) + DictionaryAddIn.CustomerMaintenanceWindow.Country.Value.ToString.Trim
            Dim sServerName As String = StringTable.ReadString(799254)
            Dim sLoginName As String = StringTable.ReadString(785382)

            ' The endpoint, user name and password are three lookup values read for the current
            ' client name; an empty or malformed endpoint makes the Uri constructor throw, which
            ' ends in the Catch block.
            Dim addressService As daltaDex.MelissaData.AddressCheckContainer = New daltaDex.MelissaData.AddressCheckContainer(New Uri(LookupHandlers.LookupValue2(sServerName, sLoginName, DictionaryAddIn.ClientName, "", False, False)))
            Dim strServiceUser As String = LookupHandlers.LookupValue2(StringTable.ReadString(799261), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False)
            addressService.Credentials = New System.Net.NetworkCredential(strServiceUser, LookupHandlers.LookupValue2(StringTable.ReadString(799270), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False).ToString)

            Dim dgvBoxStyle As New DataGridViewCellStyle()
            ' The grid is reached through four nested control-name lookups on the form; if any
            ' name is missing, the indexer gives Nothing and the next step throws.
            Dim resultGrid As daltaDex.advDataGridView = CType(DictionaryAddIn.ThirdGridForm.Controls(StringTable.ReadString(783426)).Controls(StringTable.ReadString(786431)).Controls(StringTable.ReadString(797808)).Controls(StringTable.ReadString(797844)), daltaDex.advDataGridView)
            ' Rows and columns are both cleared so that repeated calls rebuild a single column
            ' rather than adding more.
            resultGrid.Rows.Clear()
            resultGrid.Columns.Clear()
            resultGrid.Columns.Add(StringTable.ReadString(18631), StringTable.ReadString(799362))
            ' The only column fills the grid less 10 pixels, for example 390 pixels on a 400-pixel
            ' grid.
            resultGrid.Columns(0).Width = resultGrid.Width - 10
            ' Rows added below set their own height of 60, so that value, not this template
            ' height, decides the size of suggestion rows.
            resultGrid.RowTemplate.Height = 50

            dgvBoxStyle.BackColor = Color.FromArgb(235, 248, 252)
            resultGrid.AlternatingRowsDefaultCellStyle = dgvBoxStyle
            resultGrid.Font = New System.Drawing.Font(StringTable.ReadString(17123), 9, FontStyle.Regular)
            resultGrid.RowHeadersVisible = False
            resultGrid.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]


            ' Each suggestion the service returns becomes one row; when none come back, the grid
            ' keeps only its empty column.
            For Each objStandardAddress In (From suggestion In addressService.SuggestAddresses(strAddressValidate, 3, 0) Select suggestion)
                Dim row = New DataGridViewRow()
                ' CreateCells gives the new row one cell per grid column, which Cells(0) below
                ' needs.
                row.CreateCells(resultGrid)
                ' Plus4 joins the ZIP code through its separator entry only when it has text, so
                ' ZIP 12345 with a blank Plus4 shows just 12345.
                Dim AddressSum As String = (objStandardAddress.AddressLine.ToString.Trim + StringTable.ReadString(87886) + objStandardAddress.City.ToString.Trim + StringTable.ReadString(798982) + objStandardAddress.State.ToString.Trim + StringTable.ReadString(87886) + objStandardAddress.ZipCode.ToString.Trim + IIf(objStandardAddress.Plus4.ToString.Trim = "", "", StringTable.ReadString(108101)) + objStandardAddress.Plus4.ToString.Trim + StringTable.ReadString(798982) + objStandardAddress.Country.ToString.Trim)
                row.Cells(0).Value = AddressSum
                ' The tooltip lists every returned field in turn, each after its label entry, so
                ' the summary can stay short while the full service result stays visible on hover.
                Dim tooltip1 As String = objStandardAddress.CompanyName.ToString + StringTable.ReadString(799531) + objStandardAddress.Confidence.ToString.ToString + StringTable.ReadString(799558) + objStandardAddress.AddressKey.ToString + StringTable.ReadString(87886)
                tooltip1 = tooltip1 + StringTable.ReadString(799585)
                tooltip1 = tooltip1 + StringTable.ReadString(799642) + objStandardAddress.AddressLine.ToString + StringTable.ReadString(87886)
                tooltip1 = tooltip1 + StringTable.ReadString(799671) + objStandardAddress.AddressLine2.ToString + StringTable.ReadString(799702) + objStandardAddress.AddressTypeCode.ToString
                tooltip1 = tooltip1 + StringTable.ReadString(799743) + objStandardAddress.AddressTypeDescription.ToString + StringTable.ReadString(799798)
                tooltip1 = tooltip1 + objStandardAddress.CarrierRoute.ToString + StringTable.ReadString(799833) + objStandardAddress.CBSACode.ToString + StringTable.ReadString(799858)
                tooltip1 = tooltip1 + objStandardAddress.CBSADivisionCode.ToString + StringTable.ReadString(799901) + objStandardAddress.CBSADivisionLevel.ToString + StringTable.ReadString(87886)
                tooltip1 = tooltip1 + StringTable.ReadString(799946) + objStandardAddress.CBSADivisionTitle.ToString + StringTable.ReadString(799989) + objStandardAddress.CBSALevel.ToString + StringTable.ReadString(87886)
                tooltip1 = tooltip1 + StringTable.ReadString(800016) + objStandardAddress.CensusBlock.ToString + StringTable.ReadString(87886)
                tooltip1 = tooltip1 + StringTable.ReadString(800047) + objStandardAddress.CensusTract.ToString + StringTable.ReadString(800076) + objStandardAddress.City.ToString + StringTable.ReadString(800091)
                tooltip1 = tooltip1 + StringTable.ReadString(800122)
                tooltip1 = tooltip1 + objStandardAddress.CongressionalDistrict.ToString + StringTable.ReadString(800173) + objStandardAddress.Country.ToString + StringTable.ReadString(800194)
                tooltip1 = tooltip1 + objStandardAddress.CountyFips.ToString + StringTable.ReadString(800221) + objStandardAddress.CountyName.ToString + StringTable.ReadString(800250)
                tooltip1 = tooltip1 + objStandardAddress.DeliveryPointCheckDigit.ToString + StringTable.ReadString(800309) + objStandardAddress.DeliveryPointCode.ToString + StringTable.ReadString(87886)
                tooltip1 = tooltip1 + StringTable.ReadString(800354) + objStandardAddress.Latitude.ToString + StringTable.ReadString(800375) + objStandardAddress.Longitude.ToString + StringTable.ReadString(800400)
                tooltip1 = tooltip1 + objStandardAddress.PlaceCode.ToString + StringTable.ReadString(800427) + objStandardAddress.PlaceName.ToString + StringTable.ReadString(800454) + objStandardAddress.Plus4.ToString
                tooltip1 = tooltip1 + StringTable.ReadString(800471) + objStandardAddress.PrivateMailbox.ToString + StringTable.ReadString(800510) + objStandardAddress.Results.ToString + StringTable.ReadString(87886)
                tooltip1 = tooltip1 + StringTable.ReadString(800531) + objStandardAddress.State.ToString + StringTable.ReadString(800546) + objStandardAddress.Suite.ToString + StringTable.ReadString(800563)
                tooltip1 = tooltip1 + objStandardAddress.TimeZoneCode.ToString + StringTable.ReadString(800600) + objStandardAddress.TimeZoneName.ToString + StringTable.ReadString(800635)
                tooltip1 = tooltip1 + objStandardAddress.Unrecognized.ToString + StringTable.ReadString(800666) + objStandardAddress.Urbanization.ToString + StringTable.ReadString(800697)
                tooltip1 = tooltip1 + objStandardAddress.ZipCode
                ' Trim drops only whitespace at the ends of the finished tooltip, not inside it.
                row.Cells(0).ToolTipText = tooltip1.Trim

                ' The Tag keeps each field separate so it can be copied on its own. Unlike the
                ' summary, Plus4 is not trimmed; as in the summary, its separator is added only
                ' when Plus4 has text.
                row.Cells(0).Tag = StringTable.ReadString(800718) + System.Security.SecurityElement.Escape(objStandardAddress.AddressLine.ToString.Trim) _
                    + StringTable.ReadString(800769) + System.Security.SecurityElement.Escape(objStandardAddress.AddressLine2.ToString.Trim) _
                    + StringTable.ReadString(800826) + System.Security.SecurityElement.Escape(objStandardAddress.City.ToString.Trim) _
                    + StringTable.ReadString(800869) + System.Security.SecurityElement.Escape(objStandardAddress.State.ToString.Trim) _
                    + StringTable.ReadString(800898) + System.Security.SecurityElement.Escape(objStandardAddress.ZipCode.ToString.Trim) + If(objStandardAddress.Plus4.ToString.Trim = "", "", StringTable.ReadString(108101)) + System.Security.SecurityElement.Escape(objStandardAddress.Plus4.ToString) _
                    + StringTable.ReadString(800933) + System.Security.SecurityElement.Escape(objStandardAddress.Country.ToString.Trim) + StringTable.ReadString(800972)
                ' The cell is read-only so the suggestion text cannot be edited before it is
                ' applied.
                row.Cells(0).ReadOnly = True
                row.Height = 60
                Dim rowIndex As Integer = resultGrid.Rows.Add(row)
                row = Nothing
            Next
        Catch ex As Exception
            Dim bolNew As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(797930) + ex.Message + StringTable.ReadString(87886) + strCurrentName, StringTable.ReadString(801019), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Intended as a grid cell event handler; it changes the address window only when the user
    ''' answers Yes.
    ''' </summary>
    Public Shared Sub ApplySelectedSuggestion(sender As Object, e As DataGridViewCellEventArgs)
        Try
            ' A header cell gives RowIndex or ColumnIndex -1, and such a click is ignored.
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
            ' Three member names from the string table are called by late binding: the first with
            ' the row index, the second with the column index, and the third on the resulting
            ' cell.
            Dim cellValue As Object = CallByName(CallByName(CallByName(sender, StringTable.ReadString(798852), CallType.Get, e.RowIndex), StringTable.ReadString(798861), CallType.Get, e.ColumnIndex), StringTable.ReadString(111736), CallType.Get)
            Dim xmlCell As New XmlDocument()
            ' With no resolver, the parser does not fetch external resources that the cell text
            ' refers to.
            xmlCell.XmlResolver = Nothing
            ' A cell with no value ends the handler before any parsing or prompt.
            If cellValue Is Nothing OrElse TypeOf cellValue Is System.DBNull Then Return
            ' Setting InnerXml parses the text and replaces the document; malformed text throws an
            ' XmlException, which goes to the Catch block.
            xmlCell.InnerXml = CStr(CallByName(CallByName(CallByName(sender, StringTable.ReadString(798852), CallType.Get, e.RowIndex), StringTable.ReadString(798861), CallType.Get, e.ColumnIndex), StringTable.ReadString(798872), CallType.Get))
            Dim xmlRoot As XmlNode = xmlCell.DocumentElement()

            ' The prompt shows the current address and then the suggested one, leaving out
            ' Address2 from either side when it is blank; the default button is the second one,
            ' No, and both No and Cancel leave the window unchanged.
            If MessageBox.Show(StringTable.ReadString(798879) _
                    + DictionaryAddIn.CustomerAddressWindow.Address1.Value.Trim + StringTable.ReadString(87886) _
                    + If(DictionaryAddIn.CustomerAddressWindow.Address2.Value.Trim = "", "", DictionaryAddIn.CustomerAddressWindow.Address2.Value.Trim + StringTable.ReadString(87886)) _
                    + DictionaryAddIn.CustomerAddressWindow.City.Value.Trim + StringTable.ReadString(798982) _
                    + DictionaryAddIn.CustomerAddressWindow.State.Value.Trim + StringTable.ReadString(798982) _
                    + DictionaryAddIn.CustomerAddressWindow.ZipCode.Value.Trim + StringTable.ReadString(798982) _
                    + DictionaryAddIn.CustomerAddressWindow.Country.Value.Trim + StringTable.ReadString(798987) _
                    + xmlRoot.Item(StringTable.ReadString(799000)).InnerXml.Trim + StringTable.ReadString(87886) _
                    + If(xmlRoot.Item(StringTable.ReadString(799023)).InnerXml.Trim = "", "", xmlRoot.Item(StringTable.ReadString(799023)).InnerXml.Trim + StringTable.ReadString(87886)) _
                    + xmlRoot.Item(StringTable.ReadString(90844)).InnerXml.Trim + StringTable.ReadString(798982) _
                    + xmlRoot.Item(StringTable.ReadString(90890)).InnerXml.Trim + StringTable.ReadString(798982) _
                    + xmlRoot.Item(StringTable.ReadString(90940)).InnerXml.Trim + StringTable.ReadString(798982) _
                    + xmlRoot.Item(StringTable.ReadString(90996)).InnerXml.Trim, _
                StringTable.ReadString(801230), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                ' A field is overwritten only when the suggestion has text for it, so a blank
                ' suggested Address2 keeps the current one; the window gets InnerText, with entity
                ' references decoded, so "&amp;" becomes "&". If an expected element is absent,
                ' Item returns Nothing and the read throws.
                If xmlRoot.Item(StringTable.ReadString(799000)).InnerXml.Trim <> "" Then DictionaryAddIn.CustomerAddressWindow.Address1.Value = xmlRoot.Item(StringTable.ReadString(799000)).InnerText
                If xmlRoot.Item(StringTable.ReadString(799023)).InnerXml.Trim <> "" Then DictionaryAddIn.CustomerAddressWindow.Address2.Value = xmlRoot.Item(StringTable.ReadString(799023)).InnerText
                If xmlRoot.Item(StringTable.ReadString(90844)).InnerXml.Trim() <> "" Then DictionaryAddIn.CustomerAddressWindow.City.Value = xmlRoot.Item(StringTable.ReadString(90844)).InnerText
                If xmlRoot.Item(StringTable.ReadString(90890)).InnerXml.Trim <> "" Then DictionaryAddIn.CustomerAddressWindow.State.Value = xmlRoot.Item(StringTable.ReadString(90890)).InnerText
                If xmlRoot.Item(StringTable.ReadString(90940)).InnerXml.Trim <> "" Then DictionaryAddIn.CustomerAddressWindow.ZipCode.Value = xmlRoot.Item(StringTable.ReadString(90940)).InnerText
                If xmlRoot.Item(StringTable.ReadString(90996)).InnerXml.Trim <> "" Then DictionaryAddIn.CustomerAddressWindow.Country.Value = xmlRoot.Item(StringTable.ReadString(90996)).InnerText
                ' The window is marked as changed after any Yes answer, even when every suggested
                ' field was blank.
                DictionaryAddIn.CustomerAddressWindow.IsChanged = True

            End If
        Catch ex As Exception
            ' Errors from parsing, a missing element or the late-bound calls are reported with
            ' their message text.
            Dim bolNew As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(801066) + ex.Message, StringTable.ReadString(801151), 0, 0, "", Nothing, StringTable.ReadString(12546))

        End Try
    End Sub

End Class
End Namespace
