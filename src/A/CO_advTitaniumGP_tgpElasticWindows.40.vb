Imports System.Web

Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications

Imports advTitaniumGP.TitaniumGP
Imports Microsoft.Office.Interop
Imports DynamicDotNetTwain
Imports advTitaniumGP.STG
Imports Microsoft.VisualBasic
Imports System.Drawing
Imports System.Math
Imports System.Windows.Forms
Imports System.Xml.XPath
Imports System.Convert

Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

    ''' <summary>
    ''' Click handler for the vendor address-verify button. It sends the vendor window's address to
    ''' the checking service and lists each suggestion as one grid row.
    ''' </summary>
    Public Shared Sub CO_btnAddressVerify_VendorMaint(ByVal e As Object, ByVal g As System.EventArgs)

        Dim strErrorSource As String = ""

        Try

            strErrorSource = "CO_btnAddressVerify_VendorMaint"

            Dim sADDRESS As String = ""


            ' Fields are joined with single spaces into one free-form line, so empty fields leave
            ' runs of spaces.
            sADDRESS = CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address1.Value.ToString().Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address2.Value.ToString().Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.City.Value.ToString.Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.State.Value.ToString().Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.ZipCode.Value.ToString().Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Country.Value.ToString().Trim


            ' New Uri throws if the configured endpoint is not an absolute URI, and the Catch
            ' reports it.
            Dim objAddressCheck As New daltaDex.MelissaData.AddressCheckContainer(New Uri(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("IT_REST_SERVICE", "MELISSA_SETUP", Dynamics.Globals.UserId.Value.ToString.ToString, "", bSelect:=True, ReturnOnNull:=True)))


            objAddressCheck.Credentials = New System.Net.NetworkCredential(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("IT_REST_USER", "MELISSA_SETUP", Dynamics.Globals.UserId.Value.ToString.ToString, "", bSelect:=True, ReturnOnNull:=True), _
                                                                           CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("IT_REST_PASSWORD", "MELISSA_SETUP", Dynamics.Globals.UserId.Value.ToString.ToString, "", bSelect:=True, ReturnOnNull:=True).ToString)

            Dim myCellStyle As New DataGridViewCellStyle
            Dim dataGridView As daltaDex.advDataGridView = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor.Controls("ELASTIC").Controls("lelLayout").Controls("ELASTIC").Controls("cstWindowPane"), daltaDex.advDataGridView)
            ' The grid is cleared on every click so earlier suggestions do not accumulate.
            dataGridView.Rows.Clear()
            dataGridView.Columns.Clear()
            Dim ColX As Integer = dataGridView.Columns.Add("chrFormat", "CONTACTS")
            dataGridView.Columns(0).Width = dataGridView.Width - 5

            dataGridView.RowTemplate.Height = 46
            myCellStyle.BackColor = Color.FromArgb(240, 240, 240)
            dataGridView.AlternatingRowsDefaultCellStyle = myCellStyle

            dataGridView.Font = New Drawing.Font("Tahoma", 8.25, FontStyle.Regular)
            dataGridView.RowHeadersVisible = False
            dataGridView.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]


            ' The query is deferred, so the request is only sent when the For Each enumerates it.
            ' Service and credential errors therefore surface inside the loop and reach the same
            ' Catch.
            Dim obj As System.Data.Services.Client.DataServiceQuery(Of daltaDex.MelissaData.AddressCheckEntity) = objAddressCheck.SuggestAddresses(sADDRESS, 100, True)

            Dim CON = From objX In obj
             Select objX

            For Each CONR As daltaDex.MelissaData.AddressCheckEntity In CON

                Dim irow As New DataGridViewRow
                irow.CreateCells(dataGridView)

                ' Plus4 is appended straight after ZipCode with no separator, so 12345 and 6789
                ' give 123456789. An empty Plus4 yields a single space instead.
                Dim sCIL As String = CStr((CONR.AddressLine.ToString.Trim + " " + CONR.City.ToString.Trim + " " + CONR.State.ToString.Trim + " " + CONR.ZipCode.ToString.Trim) + IIf(CONR.Plus4.ToString.Trim <> "", CONR.Plus4.ToString.Trim & "", " ") & " " & CONR.Country.ToString.Trim)

                irow.Cells(0).Value = sCIL

                ' Calling ToString on a property that comes back Nothing throws, which ends the
                ' loop and leaves only the rows already added.
                Dim sVTP As String = CONR.CompanyName.ToString & " - " & CONR.Confidence.ToString.ToString & " - " & CONR.AddressKey.ToString & " " & _
                    vbCrLf & _
                    vbCrLf + "Address:  " & CONR.AddressLine.ToString & " " & _
                    vbCrLf + "Address 2:  " & CONR.AddressLine2.ToString & " " & _
                    vbCrLf + "Address Type Code:  " & CONR.AddressTypeCode.ToString & " " & CONR.AddressTypeDescription.ToString & " " & _
                    vbCrLf + "Carrier Route:  " & CONR.CarrierRoute.ToString & " " & _
                    vbCrLf + "CBSA Code:  " & CONR.CBSACode.ToString & " " & _
                    vbCrLf + "CBSA Division Code:  " & CONR.CBSADivisionCode.ToString & " " & CONR.CBSADivisionLevel.ToString & " " & _
                    vbCrLf + "CBSA Division Title:  " & CONR.CBSADivisionTitle.ToString & " " & CONR.CBSALevel.ToString & " " & _
                    vbCrLf + "Census Block:  " & CONR.CensusBlock.ToString & " " & _
                    vbCrLf + "Census Tract:  " & CONR.CensusTract.ToString & " " & CONR.City.ToString & " " & _
                    vbCrLf + "Congressional District:  " & CONR.CongressionalDistrict.ToString & " " & CONR.Country.ToString & " " & _
                    vbCrLf + "County Fips:  " & CONR.CountyFips.ToString & " " & CONR.CountyName.ToString & " " & _
                    vbCrLf + "Delivery Point Check Digit:  " & CONR.DeliveryPointCheckDigit.ToString & " " & CONR.DeliveryPointCode.ToString & " " & _
                    vbCrLf + "Latitude:  " & CONR.Latitude.ToString & " " & CONR.Longitude.ToString & " " & _
                    vbCrLf + "Place Code:  " & CONR.PlaceCode.ToString & " " & CONR.PlaceName.ToString & " " & CONR.Plus4.ToString & " " & _
                    vbCrLf + "Private Mailbox:  " & CONR.PrivateMailbox.ToString & " " & CONR.Results.ToString & " " & _
                    vbCrLf + "State:  " & CONR.State.ToString & " " & CONR.Suite.ToString & " " & _
                    vbCrLf + "Time Zone Code:  " & CONR.TimeZoneCode.ToString & " " & CONR.TimeZoneName.ToString & " " & _
                    vbCrLf + "Unrecognized:  " & CONR.Unrecognized.ToString & " " & CONR.Urbanization.ToString & " " & _
                    vbCrLf
                ' ZipCode is added after the final line break, so it becomes the last tooltip
                ' line.
                sVTP += CONR.ZipCode


                ' Trim removes the leading and trailing spaces and line breaks left by the
                ' concatenation.
                irow.Cells(0).ToolTipText = sVTP.Trim
                ' The Tag keeps a fuller form than the shown text, including AddressLine2 and with
                ' Plus4 as its own space-separated token.
                irow.Cells(0).Tag = CONR.AddressLine.ToString.Trim + " " + CONR.AddressLine2.ToString().Trim + " " + CONR.City.ToString.Trim + " " + CONR.State.ToString.Trim + " " + CONR.ZipCode.ToString.Trim + " " + CONR.Plus4.ToString + " " + CONR.Country.ToString().Trim

                irow.Cells(0).ReadOnly = True
                ' This is set after CreateCells, so every suggestion row is 60 high rather than
                ' the template's 46.
                irow.Height = 60

                Dim i As Integer = dataGridView.Rows.Add(irow)
                irow = Nothing
            Next




        Catch ex As Exception

            ' The text reads the exception message followed by the method name.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("ERROR in " & ex.Message & " " & strErrorSource)

        End Try


    End Sub



End Class
End Namespace
