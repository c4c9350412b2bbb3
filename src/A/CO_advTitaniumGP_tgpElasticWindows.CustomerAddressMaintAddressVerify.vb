' Builds a one-column grid of suggested addresses for the customer address window. The handler
' reads the window's address fields and joins them into one space-separated line. It sends that
' line to an address-check web service whose URL, user and password come from per-user
' configuration. Each returned entity becomes one grid row, with a display line, a tooltip listing
' every field and a formatted Tag. Any exception is reported in a message box together with the
' last progress marker.
Imports daltaDex.MelissaData
Imports Microsoft.Dexterity.Applications
Imports System.Net

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows
  Public Shared Sub CO_btnAddressVerify_CustomerAddressMaint(ByVal sender As System.Object, ByVal e As System.EventArgs)

    ' Progress marker appended to the error text, so the message shows whether the failure came
    ' before or after the service setup.
    Dim whereClause As String = ""
    Dim msgColor As System.Drawing.Color
    Try
      whereClause = "Start"

      ' Eleven slots (indexes 0 to 10): even slots hold the six fields and odd slots hold single
      ' spaces, so an empty Address2 still leaves two adjacent spaces between Address1 and City.
      Dim str(10) As String
      str(0) = CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Address1.Value.ToString.Trim
      str(1) = " "
      str(2) = CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Address2.Value.ToString.Trim
      str(3) = " "
      str(4) = CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.City.Value.ToString.Trim
      str(5) = " "
      str(6) = CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.State.Value.ToString.Trim
      str(7) = " "
      str(8) = CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Zip.Value.ToString.Trim
      str(9) = " "
      str(10) = CO_advTitaniumGP_TitaniumGP.CO_tnCustAddrWindow.Country.Value.ToString.Trim
      Dim strToMelissa As String = String.Concat(str)

      ' The endpoint, user name and password are each looked up with the same call shape, keyed by
      ' the current user id.
      Dim myService As New AddressCheckContainer(New Uri(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MelissaData_WeBServiceURL", "PASS", Dynamics.Globals.UserId.Value.ToString(), "", False, False)))
      Dim featureString As String = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MelissaData_WeBServiceUser", "PASS", Dynamics.Globals.UserId.Value.ToString(), "", False, False)
      myService.Credentials = New NetworkCredential(featureString, CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MelissaData_WebServicePWD", "PASS", Dynamics.Globals.UserId.Value.ToString(), "", False, False).ToString)

      whereClause = "166"

      Dim newSuggest As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
      Dim prevLocation As daltaDex.advDataGridView
      ' The grid is reached by its nested panel names, so renaming or moving any of these panels
      ' makes the lookup throw and land in the Catch.
      prevLocation = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtCustAddr.Controls("pnlBottom").Controls("pnlRight").Controls("pnlCustAddr").Controls("dgrSuggestedAddr"), daltaDex.advDataGridView)
      ' Rows and columns are both cleared so each click rebuilds the grid from nothing rather than
      ' appending to earlier suggestions.
      prevLocation.Rows.Clear()
      prevLocation.Columns.Clear()

      Dim res As Integer = prevLocation.Columns.Add("col", "col")
      ' The single column spans the grid width less 26 pixels.
      prevLocation.Columns(0).Width = prevLocation.Width - 26
      prevLocation.RowTemplate.Height = 60
      newSuggest.BackColor = Color.FromArgb(242, 245, 248)
      prevLocation.AlternatingRowsDefaultCellStyle = newSuggest
      prevLocation.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Regular)
      prevLocation.RowHeadersVisible = False
      prevLocation.DefaultCellStyle.WrapMode = DataGridViewTriState.False

      ' The service call and the row loop both sit inside the Try, so a failed request ends in the
      ' error message rather than an unhandled exception. A property that comes back Nothing
      ' gives empty text.
      Dim suggestAddresses = From x In myService.SuggestAddresses(strToMelissa, 4, True)

      For Each addrs As AddressCheckEntity In suggestAddresses
        Dim dataGridRow As New System.Windows.Forms.DataGridViewRow()
        Dim phoneStr As String
        dataGridRow.CreateCells(prevLocation)
        ' A space goes before Plus4 only when it is non-empty, so ZipCode "12345" with Plus4
        ' "6789" shows "12345 6789", and with no Plus4 just "12345" before the country.
        phoneStr = (addrs.AddressLine & "").Trim & " " & (addrs.City & "").Trim & " " & (addrs.State & "").Trim & " " & (addrs.ZipCode & "").Trim & IIf((addrs.Plus4 & "").Trim = "", "", " ") & (addrs.Plus4 & "").Trim & " " & (addrs.Country & "").Trim
        dataGridRow.Cells(0).Value = phoneStr
        ' The tooltip lists nearly every entity field, mostly one per line; ZipCode is appended to
        ' the Urbanization line with no line break between them.
        phoneStr = addrs.CompanyName & vbCrLf & addrs.Confidence.ToString() & vbCrLf & addrs.AddressKey & " "
        phoneStr &= vbCrLf
        phoneStr &= vbCrLf & addrs.AddressLine & " "
        phoneStr &= vbCrLf & addrs.AddressLine2 & vbCrLf & addrs.AddressTypeCode & " " & addrs.AddressTypeDescription & " "
        phoneStr &= vbCrLf & addrs.CarrierRoute & " " & vbCrLf & addrs.CBSACode & " "
        phoneStr &= vbCrLf & addrs.CBSADivisionCode & " " & vbCrLf & addrs.CBSADivisionLevel & " "
        phoneStr &= vbCrLf & addrs.CBSADivisionTitle & " " & vbCrLf & addrs.CBSALevel & " "
        phoneStr &= vbCrLf & addrs.CensusBlock & " " & vbCrLf & addrs.CensusTract & " "
        phoneStr &= vbCrLf & addrs.City & " "
        phoneStr &= vbCrLf & addrs.CongressionalDistrict & " " & vbCrLf & addrs.Country & " "
        phoneStr &= vbCrLf & addrs.CountyFips & " " & vbCrLf & addrs.CountyName & " "
        phoneStr &= vbCrLf & addrs.DeliveryPointCheckDigit & " " & vbCrLf & addrs.DeliveryPointCode & " " & vbCrLf & addrs.Latitude & " " & vbCrLf & addrs.Longitude & " "
        phoneStr &= vbCrLf & addrs.PlaceCode & " " & vbCrLf & addrs.PlaceName & " " & vbCrLf & addrs.Plus4 & " "
        phoneStr &= vbCrLf & addrs.PrivateMailbox & " " & vbCrLf & addrs.Results & " "
        phoneStr &= vbCrLf & addrs.State & " " & vbCrLf & addrs.Suite & " "
        phoneStr &= vbCrLf & addrs.TimeZoneCode & " " & vbCrLf & addrs.TimeZoneName & " "
        phoneStr &= vbCrLf & addrs.Unrecognized & " " & vbCrLf & addrs.Urbanization & " "
        phoneStr &= addrs.ZipCode
        ' Trim strips the leading and trailing spaces and line breaks left by the field-by-field
        ' build.
        dataGridRow.Cells(0).ToolTipText = phoneStr.Trim
        ' Tag holds a two-part text: an "Address:" line, a blank line, then "Country:". Plus4 is
        ' the one part left untrimmed.
        dataGridRow.Cells(0).Tag = String.Concat("Address: ", (addrs.AddressLine & "").Trim, " " _
                                                  , (addrs.AddressLine2 & "").Trim, " " _
                                                  , (addrs.City & "").Trim, " " _
                                                  , (addrs.State & "").Trim, " " _
                                                  , (addrs.ZipCode & "").Trim, " " _
                                                  , addrs.Plus4, vbCrLf & vbCrLf & "Country: " _
                                                  , (addrs.Country & "").Trim, " ")
        dataGridRow.Cells(0).ReadOnly = False
        dataGridRow.Height = 60
        res = prevLocation.Rows.Add(dataGridRow)
        dataGridRow = Nothing
      Next

    Catch ex As Exception
      ' msgColor is never assigned, so the message receives the default Color value; whereClause
      ' is appended so the marker shows which stage had been reached.
      Dim ww As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(String.Concat("It appears the following error has occurred - ", ex.Message, vbCrLf, whereClause), "SmartAdvantage 30", CInt(3), CInt(1), "", msgColor, "Error")
    End Try


  End Sub


End Class   ' CO_advTitaniumGP_tgpElasticWindows
End Namespace
