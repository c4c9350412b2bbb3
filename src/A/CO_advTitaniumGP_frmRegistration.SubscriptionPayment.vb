' Handles the pay-subscription button on the registration form. It checks connectivity and the
' required billing fields, saves the billing profile and calls CO_CreateSubscriptionCustomer. It
' then builds an XML request from the checked products and asks a SOAP service for a hosted
' payment page. The reply is either an address, which opens in the default browser, or error text,
' which is logged and shown in the purchase label. HostedPageURL carries the outcome and stays
' empty unless the service answers, so the final label update acts only on a reply.
Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration

    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "Local Variables"
#End Region

    ''' <summary>
    ''' Only the event wiring matters here; e holds the sender and g the event arguments, and
    ''' neither is read.
    ''' </summary>
    Private Sub CO_btnPaySubscription_Click(ByVal e As Object, ByVal g As System.EventArgs) Handles CO_btnPaySubscription.Click
        Try
            Dim usEndpoint As System.ServiceModel.EndpointAddress
            Dim Command As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim URLbrokerService As String = "https://subscriptions.example/CreateSubscription.asmx"
            Dim HostedPageURL As String = ""
            Dim CO_subscriptionSoapClient As CO_advTitaniumGP_CreateSubscriptionSoapClient
            Dim SubScriptionCode As String = ""
            Dim i As Integer
            Dim CO_Products() As String
            Dim CO_Items() As String
            Dim CO_Text() As String
            Dim CO_Amount() As Decimal
            Dim CO_XMLString As String = ""

            ' clr stays Nothing and is passed as the color to every message except the no-product
            ' warning, which uses Gold.
            Dim clr As System.Drawing.Color = Nothing
            Me.CO_lbl_PurchaseMessage.Text = ""
            ' DoEvents lets the cleared label repaint before the connectivity check and the
            ' blocking service call.
            System.Windows.Forms.Application.DoEvents()

            ' Connectivity is checked first, so nothing is saved or sent while offline. The five
            ' required billing fields are checked after trimming, so whitespace-only input counts
            ' as blank.
            If Me.CO_IsConnectedToInternet = False Then
                ' No internet connection
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Unable to create a TGP subscription.  No Internet Connection.", pv_tgpGpCompanyid, 1, 1, "", clr)
            ElseIf Me.CO_txt_Bill_FirstName.Text.Trim = "" Or Me.CO_txt_Bill_LastName.Text.Trim = "" Or Me.CO_txt_Bill_City.Text.Trim = "" Or Me.CO_txt_Bill_State.Text.Trim = "" Or Me.CO_txt_Bill_Postal.Text.Trim = "" Then
                ' Company, address, country, phone and email are not required and are saved even
                ' when empty.
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Please complete the Billing Profile: First Name, Last Name, City, State and Postal Code are required.", pv_tgpGpCompanyid, 0, 0, "", clr)
            Else
                ' State is upper-cased in the text box before saving, so "tx" is both shown and
                ' stored as "TX".
                Me.CO_txt_Bill_State.Text = Me.CO_txt_Bill_State.Text.ToUpper
                ' Save all the Billing Profile fields.
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Company_Name", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_Company.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("First_Name", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_FirstName.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Last_Name", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_LastName.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Address_1", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_Address1.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("City", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_City.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("State", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_State.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Postal_Code", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_Postal.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Country", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_Country.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Phone_Number", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_Phone.Text)
                CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("Email_Address", gtCO_Table.LKUPPROFILE, "", Me.CO_txt_Bill_Email.Text)

                ' Make sure the customer is intact in the database.
                Me.CO_CreateSubscriptionCustomer()

                ' The binding is built in code. Transport security needs an https address, and the
                ' message and buffer limits cap a single reply at 65536 bytes.
                Dim CO_basicHTTPs As New System.ServiceModel.BasicHttpBinding
                CO_basicHTTPs.Name = "CO_HttpsEndpoint"
                CO_basicHTTPs.AllowCookies = True
                CO_basicHTTPs.MaxReceivedMessageSize = 65536
                CO_basicHTTPs.MaxBufferSize = 65536
                CO_basicHTTPs.MaxBufferPoolSize = CLng(524288)
                CO_basicHTTPs.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.Transport
                CO_basicHTTPs.ReaderQuotas.MaxDepth = 32
                CO_basicHTTPs.ReaderQuotas.MaxArrayLength = 16384
                CO_basicHTTPs.ReaderQuotas.MaxStringContentLength = 8192

                usEndpoint = daltaDex.VendorServiceAddress.For(URLbrokerService, CO_basicHTTPs)
                CO_subscriptionSoapClient = New CO_advTitaniumGP_CreateSubscriptionSoapClient(CO_basicHTTPs, usEndpoint)

                Try
                    ' Create a web-service call to CO_advTitaniumGP_CreateSubscriptionSoapClient.CO_CreateHostedPage.
                    CO_XMLString = ""
                    ' Each array holds indexes 0 to 10, so eleven checked products fit. A twelfth
                    ' raises an index error, which the inner Catch reports as a web service error.
                    ReDim CO_Products(10)
                    ReDim CO_Text(10)
                    ReDim CO_Items(10)
                    ReDim CO_Amount(10)
                    ' i starts at -1, so after the loop it is the index of the last checked
                    ' product, or -1 when none are checked.
                    i = -1

                    For j As Integer = 0 To Me.CO_lvProducts.Items.Count() - 1
                        If Me.CO_lvProducts.Items(j).Checked = True Then
                            i = i + 1
                            ' The row's Tag supplies the product code, column 2 the item name and
                            ' column 3 the price.
                            CO_Products(i) = Me.CO_lvProducts.Items(j).Tag
                            CO_Items(i) = Me.CO_lvProducts.Items(j).SubItems(2).Text.ToString()
                            ' Currency marks are stripped before Val, so "US$49.00" becomes 49 and
                            ' "$12.50" becomes 12.5. Val returns 0 for text with no leading
                            ' number.
                            CO_Amount(i) = Val(Me.CO_lvProducts.Items(j).SubItems(3).Text.ToString().Replace("US$", "").Replace("$", ""))
                        End If
                    Next

                    ' With nothing checked, slot 0 keeps its ReDim default of Nothing.
                    ' HostedPageURL stays empty, so only this message appears.
                    If CO_Products(0) Is Nothing Then
                        CO_advTitaniumGP_TitaniumGP.CO_advMessage("Please select at least One Product to purchase (on the Products Tab)", pv_tgpGpCompanyid, 0, 0, "", System.Drawing.Color.Gold)
                    Else

                        ' A blank Tag in slot 0 goes to the Else branch, which prompts through the
                        ' label without calling the service.
                        If CO_Products(0).ToString().Trim() <> "" Then

                            ' The first checked product goes in the CO_Products element, and any
                            ' further ones are listed as CO_item entries in the CO_CIR block.
                            CO_XMLString = CO_XMLString & "<CO_AddThingy xmlns=""" & pv_URLallFunctions & """ >"
                            CO_XMLString = CO_XMLString & "<CID>" & CO_advTitaniumGP_TitaniumGP.CO_TGPAccountNumber & "</CID>"
                            CO_XMLString = CO_XMLString & "<CName>" & Microsoft.Dexterity.Applications.Dynamics.Globals.SiteName.Value.ToString().Trim() & "</CName>"
                            CO_XMLString = CO_XMLString & "<CO_Products>" & "<**" & CO_Products(0) & "**>"
                            CO_XMLString = CO_XMLString & "<Item>" & CO_Items(0) & "</Item>"
                            CO_XMLString = CO_XMLString & "<Amount>" & CO_Amount(0).ToString() & "</Amount>"
                            CO_XMLString = CO_XMLString & "</CO_Products>"
                            CO_XMLString = CO_XMLString & "<CO_CIR>"
                            CO_XMLString = CO_XMLString & "<CID>" & CO_advTitaniumGP_TitaniumGP.CO_TGPAccountNumber & "</CID>"
                            CO_XMLString = CO_XMLString & "<CO_items>"
                            CO_XMLString = CO_XMLString & vbCrLf


                            ' Runs from 1 to i, so with one checked product (i = 0) the CO_items
                            ' list stays empty. Entries with a blank product code are skipped.
                            For j As Integer = 1 To i
                                If CO_Products(j).ToString().Trim <> "" Then
                                    CO_XMLString = CO_XMLString & "<CO_item>"
                                    ' Spaces are removed from the extra product codes only; the
                                    ' first product is written unchanged.
                                    CO_XMLString = CO_XMLString & "<Product>" & CO_Products(j).Replace(" ", "") & "</Product>"
                                    CO_XMLString = CO_XMLString & "<Item>" & CO_Items(j) & "</Item>"
                                    ' The item name fills both Item and Text, and CO_Text is never
                                    ' filled.
                                    CO_XMLString = CO_XMLString & "<Text>" & CO_Items(j) & "</Text>"
                                    CO_XMLString = CO_XMLString & "<Amount>" & CO_Amount(j).ToString() & "</Amount>"
                                    CO_XMLString = CO_XMLString & "</CO_item>"
                                    CO_XMLString = CO_XMLString & vbCrLf
                                End If

                            Next
                            CO_XMLString = CO_XMLString & "</CO_items>"
                            CO_XMLString = CO_XMLString & "</CO_CIR></CO_AddThingy>"


                            ' The XML is passed through CO_EncryptDocument before sending. The
                            ' reply is either the hosted page address or error text from the
                            ' service.
                            HostedPageURL = CO_subscriptionSoapClient.CO_CreateHostedPage(pv_URLallFunctions, Me.CO_EncryptDocument(CO_XMLString.ToString()), "YOUR_SUBSCRIPTION_SITE_ID")

                            ' A reply starting with "http" in any case, including "https", is
                            ' treated as the page address; anything else is logged with the
                            ' request XML. A reply shorter than four characters makes Substring
                            ' throw, and the inner Catch reports it.
                            If HostedPageURL.ToString().Substring(0, 4).ToUpper() = "HTTP" Then
                                ' Start the hosted payment page in the users default web browser.
                                System.Diagnostics.Process.Start(HostedPageURL.ToString())
                            Else
                                ' Hosted Page was not returned.  An error occured, which is being passed back from the CO_CreateHostedPage request
                                CO_advTitaniumGP_TitaniumGP.CO_advLogging("Purchased Parts", pv_tgpGpCompanyid, CO_XMLString, HostedPageURL.ToString())
                            End If
                        Else
                            Me.CO_lbl_PurchaseMessage.Text = "Select products on the Products Tab."
                        End If

                    End If


                Catch ex As Exception
                    ' Failures from the array setup onward land here, and execution continues to
                    ' the label update with whatever HostedPageURL held.
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error in Web Service " & vbCrLf & vbCrLf & ex.Message, pv_tgpGpCompanyid, 0, 1, , clr)
                End Try


                ' The length check guards the Substring below. After no selection or a thrown
                ' error HostedPageURL is still empty, so the label keeps its earlier text.
                If HostedPageURL.Length > 4 Then ' Basic valid response should be checked for.
                    If HostedPageURL.Substring(0, 4).ToUpper = "HTTP" Then
                        Me.CO_lbl_PurchaseMessage.ForeColor = System.Drawing.Color.Green
                        Me.CO_lbl_PurchaseMessage.Text = "Your browser is launched. Please use your new tab in your Browser. Re-validate access rights here after payment is complete."
                    Else
                        ' Non-address replies are shown as they are, so the service's error text
                        ' reaches the user.
                        Me.CO_lbl_PurchaseMessage.Text = HostedPageURL
                    End If
                End If

            End If
        Catch EX1 As Exception
            ' Throw with no argument rethrows the same exception with its stack trace intact.
            Throw
        End Try
    End Sub

End Class
End Namespace
