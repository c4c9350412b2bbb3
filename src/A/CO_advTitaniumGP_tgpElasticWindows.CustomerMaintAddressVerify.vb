' Looks up suggested postal addresses for the customer shown in the customer window and lists them
' in a grid on an extension form. The click handler joins the window's address fields into one
' string and builds a web service client from per-user configuration values. It then clears and
' restyles the grid and adds one read-only row per suggestion. Each row holds a one-line display
' address, a multi-line tooltip of the returned fields, and a pipe-delimited copy of the address
' in its Tag. A stage label is updated as work proceeds, so any exception is reported with the
' step where it occurred.
Imports daltaDex
Imports Microsoft.Dexterity.Applications
Imports System
Imports System.Drawing
Imports System.Linq
Imports System.Data.Services.Client
Imports System.Windows.Forms

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpElasticWindows
        ''' <summary>
        ''' Returns nothing; its only result is the rebuilt grid, or a message box if any step
        ''' throws.
        ''' </summary>
        Public Shared Sub CO_btnAddressVerify_CustomerMaint(ByVal sender As Object, ByVal e As EventArgs)

            ' Declared outside the Try so the Catch can read it; it always holds the name of the
            ' last stage reached.
            Dim sSrc As String = ""

            Try

                sSrc = "CO_btnAddressVerify_CustomerMaint"
                Dim sAddress As String
                Dim sAddressLine As String
                Dim ThisAddressLine As String
                Dim dgvRow As DataGridViewRow
                Dim dgrAddress As advDataGridView
                Dim dgvCellStyle As DataGridViewCellStyle
                ' Blank fields still get their separators. For example, "1 Main St", blank,
                ' "Springfield", "IL", "62701", "USA" becomes "1 Main St, , Springfield, IL,
                ' 62701, USA".
                sAddress = CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Address1 _
                    .Value.ToString _
                    .Trim _
                    & ", " _
                    & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Address2 _
                    .Value.ToString _
                    .Trim _
                    & ", " _
                    & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.City _
                    .Value.ToString _
                    .Trim _
                    & ", " _
                    & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.State _
                    .Value.ToString _
                    .Trim _
                    & ", " _
                    & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Zip _
                    .Value.ToString _
                    .Trim _
                    & ", " _
                    & CO_advTitaniumGP_TitaniumGP.CO_tnCustomerWindow.Country _
                    .Value.ToString _
                    .Trim

                ' The service URL, user name and password are each read from configuration with
                ' the current user id. The password is passed as the second argument of
                ' NetworkCredential.
                Dim objAddressCheckContainer As New daltaDex.MelissaData.AddressCheckContainer(New Uri(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MelissaData_WeBServiceURL", "PASS", Dynamics.Globals.UserId.Value.ToString)))
                objAddressCheckContainer.Credentials = New System.Net.NetworkCredential(CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MelissaData_WeBServiceUser", "PASS", Dynamics.Globals.UserId.Value.ToString), CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("MelissaData_WebServicePWD", "PASS", Dynamics.Globals.UserId.Value.ToString).ToString())

                sSrc = "CO_FormatAddress"


                dgvCellStyle = New DataGridViewCellStyle()
                ' The grid is reached by walking nested controls by name. If any name is not
                ' found, Controls returns Nothing and the next lookup throws, which the Catch
                ' reports under the stage "CO_FormatAddress".
                dgrAddress = CType(CO_advTitaniumGP_TitaniumGP.CO_fExtCustomer, Control).Controls("CO_tabAddress").Controls("CO_ppMain").Controls("CO_dps").Controls("advAddressGrid")

                ' Both rows and columns are cleared on every click so the grid is rebuilt from
                ' scratch. The single column added next is therefore always at index 0, which the
                ' later Cells(0) calls rely on.
                dgrAddress.Rows.Clear()
                dgrAddress.Columns.Clear()
                Dim columnIndex As Integer
                columnIndex = dgrAddress.Columns.Add("Address", "Address")

                ' The width is taken once, at click time. For example, a grid 445 pixels wide gets
                ' a 400-pixel column, and this code does not adjust it on later resizes.
                dgrAddress.Columns(0).Width = dgrAddress.Width - 45


                ' Matches the 50-pixel height set on each row below.
                dgrAddress.RowTemplate.Height = 50


                ' Every second row is drawn light blue.
                dgvCellStyle.BackColor = Color.FromArgb(222, 238, 249)
                dgrAddress.AlternatingRowsDefaultCellStyle = dgvCellStyle



                dgrAddress.Font = New System.Drawing.Font("Calibri", 11.75, FontStyle.Regular)


                'This is where the font is set.
                'This is for the size, family, and style of the font.

                dgrAddress.RowHeadersVisible = False


                ' With wrapping on, long addresses break across lines inside the 50-pixel rows.
                dgrAddress.DefaultCellStyle.WrapMode = DataGridViewTriState.True

                sSrc = "CO_LoadCollection"


                ' Sends the combined address string with True and Integer.MaxValue as the
                ' remaining arguments.
                Dim objCollection = objAddressCheckContainer _
                                    .SuggestAddresses(sAddress, True, Integer.MaxValue)

                ' The query only types each element as AddressCheckEntity, with no filter or
                ' ordering, so rows appear in the order the service returns them. An empty result
                ' leaves the grid with its column and no rows.
                Dim objList = From objAddressCheckEntity As daltaDex.MelissaData.AddressCheckEntity In
                              objCollection

                sSrc = "CO_dgr_Details"
                Dim objItem As daltaDex.MelissaData.AddressCheckEntity
                For Each objItem In objList

                    dgvRow = New DataGridViewRow
                    sSrc = "CO_CreateCells"
                    ' Gives the new row one cell per grid column, so Cells(0) exists before it is
                    ' filled.
                    dgvRow.CreateCells(dgrAddress)

                    sSrc = "CO_AddressLine"
                    ' The hyphen is added only when Plus4 is not blank. ZipCode "62701" with Plus4
                    ' "1234" shows "62701-1234", and with a blank Plus4 it shows "62701". A field
                    ' that comes back Nothing gives empty text, and the loop carries on.
                    ThisAddressLine = (objItem.AddressLine & "").Trim _
                        & ", " _
                        & (objItem.City & "").Trim _
                        & ", " _
                        & (objItem.State & "").Trim _
                        & ", " _
                        & (objItem.ZipCode & "").Trim _
                        & IIf((objItem.Plus4 & "").Trim = "" = True, "", "-") _
                        & (objItem.Plus4 & "").Trim _
                        & ", " _
                        & (objItem.Country & "").Trim
                    dgvRow.Cells(0).Value = ThisAddressLine

                    'This section writes to the tooltip
                    sAddressLine = objItem.CompanyName _
                        & vbNewLine _
                        & objItem.Confidence.ToString() _
                        & vbNewLine _
                        & vbNewLine _
                        & objItem.AddressKey _
                        & " - "
                    ' The tooltip text is built by appending fields one after another, each on a
                    ' new line indented by two spaces. Fields are not trimmed here, and any field
                    ' that is Nothing adds empty text through the & operator.
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.AddressLine _
                        & ", "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.AddressLine2 _
                        & ", " _
                        & vbNewLine _
                        & "  " _
                        & objItem.AddressTypeCode _
                        & " - " _
                        & objItem.AddressTypeDescription _
                        & ", "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.CarrierRoute _
                        & ", " _
                        & vbNewLine _
                        & "  " _
                        & objItem.CBSACode _
                        & ", "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.CBSADivisionCode _
                        & ", " _
                        & vbNewLine _
                        & "  " _
                        & objItem.CBSADivisionLevel _
                        & " - "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.CBSADivisionTitle _
                        & ", " _
                        & vbNewLine _
                        & "  " _
                        & objItem.CBSALevel _
                        & " - "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.CensusBlock _
                        & " - "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.CensusTract _
                        & " - " _
                        & objItem.City _
                        & " - "
                    sAddressLine = sAddressLine & ", " _
                        & vbNewLine _
                        & "  " _
                        & objItem.CongressionalDistrict _
                        & " - " _
                        & objItem.Country _
                        & " - "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.CountyFips _
                        & " - " _
                        & objItem.CountyName _
                        & " - "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.DeliveryPointCheckDigit _
                        & " - " _
                        & objItem.DeliveryPointCode _
                        & ", "
                    ' The & operator turns non-string values into text using the current culture's
                    ' formatting.
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.Latitude _
                        & " - " _
                        & objItem.Longitude _
                        & " - "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.PlaceCode _
                        & " - " _
                        & objItem.PlaceName _
                        & " - " _
                        & objItem.Plus4 _
                        & " - "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.PrivateMailbox _
                        & " - " _
                        & objItem.Results _
                        & ", "
                    sAddressLine = sAddressLine & vbNewLine & "  " _
                        & objItem.State _
                        & " - " _
                        & objItem.Suite _
                        & " - " _
                        & objItem.TimeZoneCode _
                        & " - " _
                        & objItem.TimeZoneName _
                        & " - " _
                        & objItem.Unrecognized _
                        & " - " _
                        & objItem.Urbanization _
                        & " - " _
                        & objItem.ZipCode
                    ' Trim removes only outer whitespace. If CompanyName is blank, the leading
                    ' line break is dropped, and the separators inside the text are kept.
                    dgvRow.Cells(0).ToolTipText = sAddressLine.Trim

                    ' The Tag holds a fixed layout: the prefix "Full:", then
                    ' AddressLine|AddressLine2|City|State|ZipCode-Plus4|Country|, ending in a
                    ' trailing pipe. Unlike the display text, the hyphen is always present and
                    ' Plus4 is not trimmed, so ZipCode "62701" with a blank Plus4 gives "62701-".
                    dgvRow.Cells(0).Tag = "Full:" _
                        & (objItem.AddressLine & "").Trim _
                        & "|" _
                        & (objItem.AddressLine2 & "").Trim _
                        & "|" _
                        & (objItem.City & "").Trim _
                        & "|" _
                        & (objItem.State & "").Trim _
                        & "|" _
                        & (objItem.ZipCode & "").Trim _
                        & "-" _
                        & objItem.Plus4 _
                        & "|" _
                        & (objItem.Country & "").Trim _
                        & "|"
                    ' Suggestion text cannot be edited in the grid.
                    dgvRow.Cells(0).ReadOnly = True
                    dgvRow.Height = 50
                    Dim index As Integer = dgrAddress.Rows.Add(dgvRow)
                    ' Clears the variable so the next pass builds a fresh row rather than reusing
                    ' the one already added to the grid.
                    dgvRow = Nothing
                Next objItem
            Catch ex As Exception
                ' Any failure ends the handler at once. The message gives the exception text and
                ' the stage label, and rows added before the failure stay in the grid.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO:AddressVerify:" & ex.Message & " - " & sSrc, "Address Verification", _
                                      1, 3, "", Nothing, "NavyBlue")
            End Try

        End Sub

    End Class
End Namespace
