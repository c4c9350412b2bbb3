' Reads the vendor address fields from the vendor address window and joins them into one string.
' It sends that string to an address-suggestion web service, whose endpoint and credentials are
' looked up per user from configuration. It then rebuilds a grid on the extended vendor address
' form with one row per suggestion. Each row shows a one-line address, a tooltip listing the
' service's other fields, and a Tag holding the address parts in element-like markers. Any
' exception is caught and reported, along with the progress marker m.
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Office.Interop
Imports GpConnect
Imports System
Imports System.Net
Imports GPNavigationAddIn
Imports System.Data.Services.Client
Imports Application.VelveTiaCollections.Gateways.XlsImport
Imports Application.VelveTiaCollections.DataModel
Imports Application.VelveTiaCollections.Transformers
Imports Application.VelveTiaCollections.XlsModel
Imports daltaDex

Imports RSSRead

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Button handler for address verification; sender and e are never read.
    ''' </summary>
    Public Shared Sub CO_btnAddressVerify_VendorAddressMaint(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Progress marker appended to any error message; it stays empty through the service call
        ' and reads "Preping data" once grid building starts.
        Dim m As String
        Try
            m = ""
            ' Trimmed values alternate with single spaces, so a blank field still leaves its
            ' separators, e.g. an empty Address2 puts two spaces between Address1 and City.
            Dim myAddr() As String = {(CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address1.Value.ToString.Trim), " ", (CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Address2.Value.ToString.Trim), " ", (CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.City.Value.ToString.Trim), " ", (CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.State.Value.ToString.Trim), " ", (CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.ZipCode.Value.ToString.Trim), " ", (CO_advTitaniumGP_TitaniumGP.CO_tnVendAddrWindow.Country.Value.ToString.Trim)}
            Dim stt As String = String.Concat(myAddr)

            '-- Check Address fields ---------------------------------------------------------------
            Dim svcAdd As New MelissaData.AddressCheckContainer(New Uri(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MdaddressCheck", "s", Globals.UserId.Value.ToString)))
            ' User name and password come from configuration for the current user id, like the
            ' endpoint above.
            svcAdd.Credentials = New NetworkCredential(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MdaddressUser", "s", Globals.UserId.Value.ToString), CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MdaddressPassword", "s", Globals.UserId.Value.ToString).ToString)
            ' The whole address goes to the service as one free-form string rather than as
            ' separate fields.
            Dim result = svcAdd.SuggestAddresses(stt, 10, "US")


            '-- Fill result into grid -------------------------------------------------------------

            m = "Preping data"

            Dim acStyle As New DataGridViewCellStyle
            ' Controls(name) returns Nothing for a missing child, so a renamed control makes the
            ' next lookup throw, which lands in the catch.
            Dim addrGrid = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtVendAddr.Controls("expandGroup").Controls("container").Controls("frame").Controls("CheckAddressGrid"), advDataGridView)
            ' Rows and columns are cleared so each click rebuilds the grid and earlier suggestions
            ' don't pile up.
            addrGrid.Rows.Clear()
            addrGrid.Columns.Clear()
            addrGrid.Columns.Add("SuggAddr", "Suggested Address")
            ' A 400-pixel grid gives a 375-pixel column.
            addrGrid.Columns(0).Width = addrGrid.Width - 25
            ' Matches row.Height set per row below, giving wrapped text room for more than one
            ' line.
            addrGrid.RowTemplate.Height = 41

            acStyle.BackColor = Color.FromArgb(224, 224, 224)
            addrGrid.AlternatingRowsDefaultCellStyle() = acStyle

            addrGrid.Font = New Font("Tahoma", 8, FontStyle.Regular)
            addrGrid.RowHeadersVisible = False
            addrGrid.DefaultCellStyle.WrapMode = DataGridViewTriState.True

            'https://www.melissadata.com/LookupsTechnical/AddressWS/Orchestrated/search/address/
            Dim query = (From addr In result Select addr)
            Dim rs As String
            For Each addr As MelissaData.AddressCheckEntity In query
                Dim row = New DataGridViewRow()
                row.CreateCells(addrGrid)
                ' Appending "" turns Nothing into an empty string before Trim. The hyphen appears
                ' only when Plus4 is non-blank, so "12345" with "6789" gives "12345-6789", and
                ' with no Plus4 just "12345".
                rs = (addr.AddressLine & "").Trim & " " & (addr.City & "").Trim & " " & (addr.State & "").Trim & " " & (addr.ZipCode & "").Trim & IIf((addr.Plus4 & "").Trim = "" = True, "", "-") & (addr.Plus4 & "").Trim & " " & (addr.Country & "").Trim
                row.Cells(0).Value = rs
                ' The tooltip joins every entity field with literal marker strings and Chr(13)
                ' breaks, and it is shown as plain text.
                Dim V = addr.CompanyName & "<Row>" & addr.Confidence.ToString & "</Row>" & addr.AddressKey & Chr(13)
                V = V & "</Table>"
                V = V & "<Table>" & addr.AddressLine & Chr(13)
                V = V & "<Row>" & addr.AddressLine2 & "<Row>" & addr.AddressTypeCode
                V = V & "</Row></Row><Table>" & addr.AddressTypeDescription & "<Row>"
                V = V & addr.CarrierRoute & "<Row>" & addr.CBSACode & "</Row></Row></Table>"
                V = V & addr.CBSADivisionCode & "<Row>" & addr.CBSADivisionLevel & Chr(13)
                V = V & "<Table>" & addr.CBSADivisionTitle & "<Row>" & addr.CBSALevel & Chr(13)
                V = V & "<Table>" & addr.CensusBlock & Chr(13)
                V = V & "<Row>" & addr.CensusTract & "<Row>" & addr.City & "</Row>"
                V = V & "</Row></Table>"
                V = V & addr.CongressionalDistrict & "<Row>" & addr.Country & "</Row></Table>"
                V = V & addr.CountyFips & "<Row>" & addr.CountyName & "<Row>"
                V = V & addr.DeliveryPointCheckDigit & "</Row></Row>" & addr.DeliveryPointCode & Chr(13)
                V = V & "<Table>" & addr.Latitude & "<Row>" & addr.Longitude & "</Row></Row>"
                V = V & addr.PlaceCode & "<Row>" & addr.PlaceName & "<Row>" & addr.Plus4
                V = V & "</Row></Row>" & addr.PrivateMailbox & "<Row>" & addr.Results & Chr(13)
                V = V & "<Table>" & addr.State & "<Row>" & addr.Suite & "</Row></Table>"
                V = V & addr.TimeZoneCode & "<Row>" & addr.TimeZoneName & "</Row>"
                V = V & addr.Unrecognized & "<Row>" & addr.Urbanization & "</Row>"
                V = V & addr.ZipCode
                row.Cells(0).ToolTipText = V.Trim
                ' Unlike the display text, here the hyphen is always added and Plus4 isn't
                ' trimmed, so an empty Plus4 leaves the zip ending in "-".
                row.Cells(0).Tag = "<AddressKey>" & (addr.AddressLine & "").Trim & "</AddressKey><AddressLine1>" & (addr.AddressLine2 & "").Trim & "</AddressLine1><City>" & (addr.City & "").Trim & "</City><State>" & (addr.State & "").Trim & "</State><Zip>" & (addr.ZipCode & "").Trim & "-" & addr.Plus4 & "</Zip><Country>" & (addr.Country & "").Trim & "</Country>"
                ' The cell is left editable so the user can adjust a suggestion in place.
                row.Cells(0).ReadOnly = False
                row.Height = 41

                ' Add the row to the DataGridView. 
                addrGrid.Rows.Add(row)
                row = Nothing
            Next

        Catch ex As System.Exception
            ' Shows the exception text and, on a new line, m, which tells whether the failure came
            ' before or during grid building.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Unable to gather grid data: " & ex.Message & Chr(13) & m)
        End Try
    End Sub

End Class
End Namespace
