' Suggests postal addresses for the vendor shown in the vendor maintenance window and lists them
' in a grid on the extended vendor form. It joins the window's address fields into one search
' string and reads the service address and login from setup configuration. It then sends a single
' suggestion query and turns each result into a read-only grid row that carries display text, a
' detailed tooltip and a full address in its Tag.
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
    ''' Click handler. Each call rebuilds the grid from scratch, so earlier suggestions are
    ''' discarded before the new query runs.
    ''' </summary>
    Public Shared Sub CO_btnAddressVerify_VendorMaint(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim strErrorSource As String = ""

        Try

            ' Set before any work so the catch message can name the routine.
            strErrorSource = "CO_btnAddressVerify_VendorMaint"

            Dim sADDRESS As String = ""


            ' Each field is trimmed and joined by one space, so an empty field leaves a double
            ' space; with an empty Address2, "1 Main St", "Springfield" gives "1 Main St
            ' Springfield ...".
            sADDRESS = CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address1.Value.ToString().Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Address2.Value.ToString().Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.City.Value.ToString.Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.State.Value.ToString().Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.ZipCode.Value.ToString().Trim + " " + _
                       CO_advTitaniumGP_TitaniumGP.CO_tnVendorWindow.Country.Value.ToString().Trim


            ' The endpoint comes from the setup configuration, looked up with the current user's
            ' id. A malformed value makes the Uri constructor throw, which lands in the catch.
            Dim objAddressCheck As New daltaDex.MelissaData.AddressCheckContainer(New Uri(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("IT_REST_SERVICE", "MELISSA_SETUP", Dynamics.Globals.UserId.Value.ToString.ToString, "", bSelect:=True, ReturnOnNull:=True)))


            ' User name and password are read the same way as the endpoint.
            objAddressCheck.Credentials = New System.Net.NetworkCredential(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("IT_REST_USER", "MELISSA_SETUP", Dynamics.Globals.UserId.Value.ToString.ToString, "", bSelect:=True, ReturnOnNull:=True), _
                                                                           CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("IT_REST_PASSWORD", "MELISSA_SETUP", Dynamics.Globals.UserId.Value.ToString.ToString, "", bSelect:=True, ReturnOnNull:=True).ToString)

            Dim myCellStyle As New DataGridViewCellStyle
            ' Walks nested controls by name. A name that is not found yields Nothing, so the next
            ' lookup throws and the catch reports it.
            Dim dataGridView As daltaDex.advDataGridView = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtVendor.Controls("ELASTIC").Controls("lelLayout").Controls("ELASTIC").Controls("cstWindowPane"), daltaDex.advDataGridView)
            ' Rows are cleared before columns, and this happens before the query, so a failed
            ' query leaves the grid empty or partly filled.
            dataGridView.Rows.Clear()
            dataGridView.Columns.Clear()
            ' The grid has a single column, which is why later code indexes column 0 and Cells(0)
            ' directly.
            Dim ColX As Integer = dataGridView.Columns.Add("chrFormat", "CONTACTS")
            dataGridView.Columns(0).Width = dataGridView.Width - 5

            ' Rows built below set their own height of 60, overriding this template value.
            dataGridView.RowTemplate.Height = 46
            myCellStyle.BackColor = Color.FromArgb(240, 240, 240)
            dataGridView.AlternatingRowsDefaultCellStyle = myCellStyle

            dataGridView.Font = New Drawing.Font("Tahoma", 8.25, FontStyle.Regular)
            dataGridView.RowHeadersVisible = False
            ' Wrapping lets the long suggestion text span the tall rows.
            dataGridView.DefaultCellStyle.WrapMode = DataGridViewTriState.[True]


            ' Asks for at most 100 suggestions. The query is deferred, so the request is only sent
            ' when it is enumerated below.
            Dim obj As System.Data.Services.Client.DataServiceQuery(Of daltaDex.MelissaData.AddressCheckEntity) = objAddressCheck.SuggestAddresses(sADDRESS, 100, True)

            Dim CON = From objX In obj
             Select objX

            ' Enumeration runs the request, so network or service errors surface here. Rows added
            ' before a failure stay in the grid.
            For Each CONR As daltaDex.MelissaData.AddressCheckEntity In CON

                Dim irow As New DataGridViewRow
                ' Gives the row one cell per grid column, so this row gets exactly one cell.
                irow.CreateCells(dataGridView)

                ' Plus4 follows ZipCode after a space, as in the Tag, so 12345 and 6789
                ' give 12345 6789. An empty Plus4 yields a single space instead.
                Dim sCIL As String = CStr(((CONR.AddressLine & "").Trim + " " + (CONR.City & "").Trim + " " + (CONR.State & "").Trim + " " + (CONR.ZipCode & "").Trim) + IIf((CONR.Plus4 & "").Trim <> "", " " & (CONR.Plus4 & "").Trim, " ") & " " & (CONR.Country & "").Trim)

                irow.Cells(0).Value = sCIL

                ' Properties are joined with &, so one that comes back Nothing adds empty
                ' text and the loop carries on.
                Dim sVTP As String = CONR.CompanyName & " - " & CONR.Confidence & " - " & CONR.AddressKey & " " & _
                    vbCrLf & _
                    vbCrLf + "Address:  " & CONR.AddressLine & " " & _
                    vbCrLf + "Address 2:  " & CONR.AddressLine2 & " " & _
                    vbCrLf + "Address Type Code:  " & CONR.AddressTypeCode & " " & CONR.AddressTypeDescription & " " & _
                    vbCrLf + "Carrier Route:  " & CONR.CarrierRoute & " " & _
                    vbCrLf + "CBSA Code:  " & CONR.CBSACode & " " & _
                    vbCrLf + "CBSA Division Code:  " & CONR.CBSADivisionCode & " " & CONR.CBSADivisionLevel & " " & _
                    vbCrLf + "CBSA Division Title:  " & CONR.CBSADivisionTitle & " " & CONR.CBSALevel & " " & _
                    vbCrLf + "Census Block:  " & CONR.CensusBlock & " " & _
                    vbCrLf + "Census Tract:  " & CONR.CensusTract & " " & CONR.City & " " & _
                    vbCrLf + "Congressional District:  " & CONR.CongressionalDistrict & " " & CONR.Country & " " & _
                    vbCrLf + "County Fips:  " & CONR.CountyFips & " " & CONR.CountyName & " " & _
                    vbCrLf + "Delivery Point Check Digit:  " & CONR.DeliveryPointCheckDigit & " " & CONR.DeliveryPointCode & " " & _
                    vbCrLf + "Latitude:  " & CONR.Latitude & " " & CONR.Longitude & " " & _
                    vbCrLf + "Place Code:  " & CONR.PlaceCode & " " & CONR.PlaceName & " " & CONR.Plus4 & " " & _
                    vbCrLf + "Private Mailbox:  " & CONR.PrivateMailbox & " " & CONR.Results & " " & _
                    vbCrLf + "State:  " & CONR.State & " " & CONR.Suite & " " & _
                    vbCrLf + "Time Zone Code:  " & CONR.TimeZoneCode & " " & CONR.TimeZoneName & " " & _
                    vbCrLf + "Unrecognized:  " & CONR.Unrecognized & " " & CONR.Urbanization & " " & _
                    vbCrLf
                ' ZipCode follows the final line break, so it forms the last tooltip line.
                sVTP += CONR.ZipCode


                ' Trim also removes the trailing line break when ZipCode is empty.
                irow.Cells(0).ToolTipText = sVTP.Trim
                ' The Tag keeps AddressLine2, which the displayed text leaves out.
                irow.Cells(0).Tag = (CONR.AddressLine & "").Trim + " " + (CONR.AddressLine2 & "").Trim + " " + (CONR.City & "").Trim + " " + (CONR.State & "").Trim + " " + (CONR.ZipCode & "").Trim + " " + (CONR.Plus4 & "") + " " + (CONR.Country & "").Trim

                ' Read-only, so clicking a suggestion cannot alter its text.
                irow.Cells(0).ReadOnly = True
                irow.Height = 60

                Dim i As Integer = dataGridView.Rows.Add(irow)
                irow = Nothing
            Next




        Catch ex As Exception

            ' Any failure in configuration, service or grid lookup ends here. It shows the
            ' exception text followed by the routine name.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("ERROR in " & ex.Message & " " & strErrorSource)

        End Try


    End Sub



End Class
End Namespace
