' Fills a drop-down grid with address suggestions for the address typed into the collections
' window. The click handler joins the window's six address fields into one tab-separated string,
' sends it to an address-check service, and adds one grid row per suggestion returned. Each row
' shows a one-line address, carries a detailed tooltip, and stores the separate parts in its Tag.
' Any exception is caught and shown to the user as a single message box.
Namespace App


Partial Friend Class FormEventHandlers

    ''' <summary>
    ''' Handles a click by rebuilding the suggestion grid from scratch, so the grid only ever holds
    ''' results from the latest request.
    ''' </summary>
    Public Shared Sub OnSuggestAddressesClick(sender As Object, e As EventArgs)
        Dim stepName As String = ""
        Try

            ' Fields are trimmed and joined with tabs in a fixed order: Address1, Address2, City,
            ' State, ZipCode, Country. An empty field still keeps its place, so a blank Address2
            ' gives "1 Main St" & Tab & Tab & "Springfield" and so on.
            Dim fullAddress As String = DictionaryAddIn.CollectionsWindow.Address1.Value.ToString().Trim() & Chr(9) & DictionaryAddIn.CollectionsWindow.Address2.Value.ToString().Trim() & Chr(9) & DictionaryAddIn.CollectionsWindow.City.Value.ToString().Trim() & Chr(9) & DictionaryAddIn.CollectionsWindow.State.Value.ToString().Trim() & Chr(9) & DictionaryAddIn.CollectionsWindow.ZipCode.Value.ToString().Trim() & Chr(9) & DictionaryAddIn.CollectionsWindow.Country.Value.ToString().Trim()

            ' The service endpoint is looked up per client. If the lookup gives text that is not a
            ' valid URI, the constructor throws, and the error message carries no step name.
            Dim atrsMelissa As New daltaDex.MelissaData.AddressCheckContainer(New Uri(LookupHandlers.LookupValue2(StringTable.ReadString(799254), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False)))

            ' The user name and password come from the same per-client lookup as the endpoint.
            atrsMelissa.Credentials = New System.Net.NetworkCredential(LookupHandlers.LookupValue2(StringTable.ReadString(799261), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False), LookupHandlers.LookupValue2(StringTable.ReadString(799270), StringTable.ReadString(785382), DictionaryAddIn.ClientName, "", False, False).ToString())
            ' stepName is appended to the error message, so any failure after the connection setup
            ' names the drop-down list and any earlier failure adds nothing.
            stepName = "The DropDown List"

            Dim datGrid As daltaDex.advDataGridView
            Dim addressText As String

            Dim Style As New DataGridViewCellStyle()
            ' Reaches the grid through nested controls by name. If any name is missing, that
            ' lookup returns Nothing and the cast or the next call fails, which is reported under
            ' the drop-down step name.
            datGrid = CType(DictionaryAddIn.FourthGridForm.Controls.Item("DropDownList").Controls.Item("tbpMain").Controls.Item("PopAddress").Controls.Item("PopGrid"), daltaDex.advDataGridView)
            ' Rows and columns are both cleared before the single Address column is re-added, so
            ' repeated clicks do not stack columns.
            datGrid.Rows.Clear()
            datGrid.Columns.Clear()
            datGrid.Columns.Add("Address", "Address")
            ' The column fills the grid less 10 pixels, so a 400-pixel grid gives a 390-pixel
            ' column.
            datGrid.Columns.Item(0).Width = datGrid.Width - 10
            datGrid.RowTemplate.Height = 50
            Style.BackColor = Color.FromArgb(235, 248, 252)
            datGrid.AlternatingRowsDefaultCellStyle = Style
            datGrid.Font = New Font("Tahoma", 9, FontStyle.Regular)
            datGrid.RowHeadersVisible = False
            datGrid.DefaultCellStyle.WrapMode = DataGridViewTriState.True

            ' The query passes each result of SuggestAddresses through unchanged.
            Dim AddressList = (From addr In atrsMelissa.SuggestAddresses(fullAddress, 3, 0)
                                Select addr)

            For Each suggestion In AddressList
                Dim cbRow As DataGridViewRow = New DataGridViewRow()
                cbRow.CreateCells(datGrid)
                ' The hyphen is added only when Plus4 is non-blank. ZipCode "62701" with Plus4
                ' "1234" shows as "62701-1234", and with a blank Plus4 it shows as "62701".
                addressText = CType(suggestion.AddressLine.ToString.Trim & ", " & suggestion.City.ToString.Trim & ", " & suggestion.State.ToString.Trim & ", " & suggestion.ZipCode.ToString.Trim & IIf(suggestion.Plus4.ToString.Trim = "", "", "-") & suggestion.Plus4.ToString.Trim & ", " & suggestion.Country.ToString.Trim, String)
                cbRow.Cells(0).Value = addressText
                ' The tooltip lists the suggestion's fields one after another, separated by
                ' carriage returns.
                Dim strTooltipRes As String = suggestion.CompanyName.ToString & Chr(13) & suggestion.Confidence.ToString.ToString() & Chr(13) & suggestion.AddressKey.ToString & ", "
                strTooltipRes = strTooltipRes & Chr(13)
                strTooltipRes = strTooltipRes & "Address Section ------------------------" & Chr(13) & suggestion.AddressLine.ToString & ", "
                strTooltipRes = strTooltipRes & Chr(13) & suggestion.AddressLine2.ToString & Chr(13) & suggestion.AddressTypeCode.ToString
                strTooltipRes = strTooltipRes & Chr(13) & suggestion.AddressTypeDescription.ToString & Chr(13)
                strTooltipRes = strTooltipRes & suggestion.CarrierRoute.ToString & Chr(13) & suggestion.CBSACode.ToString & Chr(13)
                strTooltipRes = strTooltipRes & suggestion.CBSADivisionCode.ToString & Chr(13) & suggestion.CBSADivisionLevel.ToString & ", "
                strTooltipRes = strTooltipRes & Chr(13) & suggestion.CBSADivisionTitle.ToString & Chr(13) & suggestion.CBSALevel.ToString & ", "
                strTooltipRes = strTooltipRes & Chr(13) & suggestion.CensusBlock.ToString & ", "
                strTooltipRes = strTooltipRes & Chr(13) & suggestion.CensusTract.ToString & Chr(13) & suggestion.City.ToString & Chr(13)
                strTooltipRes = strTooltipRes & StringTable.ReadString(800122)
                strTooltipRes = strTooltipRes & suggestion.CongressionalDistrict.ToString & Chr(13) & suggestion.Country.ToString & Chr(13)
                strTooltipRes = strTooltipRes & suggestion.CountyFips.ToString & Chr(13) & suggestion.CountyName.ToString & Chr(13)
                strTooltipRes = strTooltipRes & suggestion.DeliveryPointCheckDigit.ToString & Chr(13) & suggestion.DeliveryPointCode.ToString & ", "
                strTooltipRes = strTooltipRes & Chr(13) & suggestion.Latitude.ToString & Chr(13) & suggestion.Longitude.ToString & Chr(13)
                strTooltipRes = strTooltipRes & suggestion.PlaceCode.ToString & Chr(13) & suggestion.PlaceName.ToString & Chr(13) & suggestion.Plus4.ToString
                strTooltipRes = strTooltipRes & Chr(13) & suggestion.PrivateMailbox.ToString & Chr(13) & suggestion.Results.ToString & ", "
                strTooltipRes = strTooltipRes & Chr(13) & suggestion.State.ToString & Chr(13) & suggestion.Suite.ToString & Chr(13)
                strTooltipRes = strTooltipRes & suggestion.TimeZoneCode.ToString & Chr(13) & suggestion.TimeZoneName.ToString & Chr(13)
                strTooltipRes = strTooltipRes & suggestion.Unrecognized.ToString & Chr(13) & suggestion.Urbanization.ToString & Chr(13)
                strTooltipRes = strTooltipRes & suggestion.ZipCode

                ' Trim strips leading and trailing whitespace, including any carriage returns left
                ' at either end.
                cbRow.Cells(0).ToolTipText = strTooltipRes.Trim
                ' The Tag keeps the separate parts as tab-separated "Label:value" pairs, so a row
                ' still holds each field and not only the joined display text.
                cbRow.Cells(0).Tag = "AddressLine:" & suggestion.AddressLine.ToString.Trim & Chr(9) & "AddressLine2:" & suggestion.AddressLine2.ToString.Trim & Chr(9) & "City:" & suggestion.City.ToString.Trim & Chr(9) & "State:" & suggestion.State.ToString.Trim & Chr(9) & "ZipCode:" & suggestion.ZipCode.ToString.Trim & "-" & suggestion.Plus4.ToString & Chr(9) & "Country:" & suggestion.Country.ToString.Trim & StringTable.ReadString(800972)
                cbRow.Cells(0).ReadOnly = True
                ' The height is set on each row directly, to 60, instead of relying on the
                ' template height of 50.
                cbRow.Height = 60
                Dim rowIndex As Int32 = datGrid.Rows.Add(cbRow)
                cbRow = Nothing

            Next


        Catch ex As Exception
            ' The message shows the exception text, then a carriage return, then stepName, which
            ' is empty for failures before the grid setup.
            Dim shown As Boolean = DictionaryAddIn.ShowMessage("Melissa Web Service Failed : " & ex.Message & Chr(13) & stepName, StringTable.ReadString(801019), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

End Class

End Namespace
