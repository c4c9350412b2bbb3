' Runs the purchase flow on the license form. The pay button checks the subscription flag and the
' required billing fields, then saves every billing field through LookupHandlers.ExecuteWrite. It
' then sends an encrypted order for the product selected in the grid to a service over a
' transport-secured BasicHttpBinding. The reply is opened as a payment page, written to the
' session log, or shown in lbl_PurchaseMessage, which the other handlers also clear or leave
' alone. The other handlers clear that label on tab clicks, open the subscription portal, and
' reveal the coupon controls.
Namespace App
Partial Friend Class LicenseForm
    Inherits System.Windows.Forms.Form

    Private Sub SubmitPurchase(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPaySubscription.Click
        Dim unusedCommand As New SqlClient.SqlCommand
        Dim response As String = ""
        ' Read before any check, so the address is available once the order is actually sent
        ' further down.
        Dim serviceUrl As String = StringTable.ReadString(4122952)
        lbl_PurchaseMessage.Text = ""
        ' Pumps pending messages so the cleared label repaints before the saves and the service
        ' call run on the UI thread.
        Application.DoEvents()
        ' An unsubscribed form stops here, before any billing field is saved or any request is
        ' built.
        If IsSubscribed = False Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4123061), StringTable.ReadString(4120217), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        ' Only first name, last name, city, state and postal code are required; a value of all
        ' spaces counts as empty because of Trim. Company, address, country, phone, email and
        ' partner may be blank.
        If txt_Bill_FirstName.Text.Trim = "" Or txt_Bill_LastName.Text.Trim = "" Or txt_Bill_City.Text.Trim = "" Or txt_Bill_State.Text.Trim = "" Or txt_Bill_Postal.Text.Trim = "" Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4125158), StringTable.ReadString(4120217), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If
        ' Upper-cases the state in the text box itself, so the value saved next is upper case,
        ' e.g. "wa" becomes "WA".
        txt_Bill_State.Text = txt_Bill_State.Text.ToUpper
        Dim binding As System.ServiceModel.BasicHttpBinding, endpointAddress As System.ServiceModel.EndpointAddress, client As ProductServiceClient
        Dim keyName As String = StringTable.ReadString(4118601), keyGroup As String = StringTable.ReadString(96553)
        ' Each save passes a field-specific key first and the shared key from 96553 second. The
        ' two variables swap roles from line to line, but the argument order stays the same in
        ' every call.
        Dim companyResult = LookupHandlers.ExecuteWrite(keyName, keyGroup, "", txt_Bill_Company.Text, False)
        keyGroup = StringTable.ReadString(4118626) : keyName = StringTable.ReadString(96553) : LookupHandlers.ExecuteWrite(keyGroup, keyName, "", txt_Bill_FirstName.Text, False)
        keyName = StringTable.ReadString(4118655) : keyGroup = StringTable.ReadString(96553)
        Dim lastNameResult = LookupHandlers.ExecuteWrite(keyName, keyGroup, "", txt_Bill_LastName.Text, False)
        keyGroup = StringTable.ReadString(4118682) : keyName = StringTable.ReadString(96553)
        Dim addressResult = LookupHandlers.ExecuteWrite(keyGroup, keyName, "", txt_Bill_Address1.Text, False)
        keyName = StringTable.ReadString(4118709) : keyGroup = StringTable.ReadString(96553) : LookupHandlers.ExecuteWrite(keyName, keyGroup, "", txt_Bill_City.Text, False)
        keyGroup = StringTable.ReadString(4118728) : keyName = StringTable.ReadString(96553)
        Dim stateResult = LookupHandlers.ExecuteWrite(keyGroup, keyName, "", txt_Bill_State.Text, False)
        keyName = StringTable.ReadString(4118749) : keyGroup = StringTable.ReadString(96553) : LookupHandlers.ExecuteWrite(keyName, keyGroup, "", txt_Bill_Postal.Text, False)
        keyGroup = StringTable.ReadString(4118772) : keyName = StringTable.ReadString(96553)
        Dim countryResult = LookupHandlers.ExecuteWrite(keyGroup, keyName, "", txt_Bill_Country.Text, False)
        keyName = StringTable.ReadString(4118797) : keyGroup = StringTable.ReadString(96553)
        Dim phoneResult = LookupHandlers.ExecuteWrite(keyName, keyGroup, "", txt_Bill_Phone.Text, False)
        keyGroup = StringTable.ReadString(4118818) : keyName = StringTable.ReadString(96553) : LookupHandlers.ExecuteWrite(keyGroup, keyName, "", txt_Bill_Email.Text, False)
        keyName = StringTable.ReadString(4125281) : keyGroup = StringTable.ReadString(96553)
        Dim partnerResult = LookupHandlers.ExecuteWrite(keyName, keyGroup, "", txt_Bill_GPPartner.Text, False)
        ' Runs the parameterless SubmitPurchase overload only after all billing fields are written
        ' and before the service client exists.
        SubmitPurchase()
        ' Transport security requires an HTTPS endpoint. MaxBufferSize is set equal to
        ' MaxReceivedMessageSize, as buffered transfer needs, and the reader quotas are raised to
        ' the same limit so large replies are not rejected.
        binding = New System.ServiceModel.BasicHttpBinding() : binding.Name = StringTable.ReadString(4125306) : binding.AllowCookies = True : binding.MaxReceivedMessageSize = 400000000 : binding.MaxBufferSize = 400000000 : binding.MaxBufferPoolSize = 400000000 : binding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.Transport : binding.ReaderQuotas.MaxDepth = 400000000 : binding.ReaderQuotas.MaxArrayLength = 400000000 : binding.ReaderQuotas.MaxStringContentLength = 400000000 : endpointAddress = daltaDex.VendorServiceAddress.For(serviceUrl, binding) : client = New ProductServiceClient(binding, endpointAddress)
        Try
            Dim orderRequest As String = ""
            ' The arrays hold 21 slots, but rowIndex only ever reaches 0 because just the first
            ' selected row is read.
            Dim itemNumbers(20) As String : Dim unusedValues(20) As String : Dim descriptions(20) As String : Dim prices(20) As Decimal : Dim taxOptions(20) As String : Dim taxCodes(20) As String : Dim partNumbers(20) As String : Dim discounts(20) As Decimal : Dim rowIndex As Integer = -1
            If (IGrdProducts.SelectedRows.Count > 0) Then
                ' Grid columns map as: 2 item number, 1 description, 3 price, 4 both tax option
                ' and tax code, 6 part number, 7 discount. Val reads only the leading number, so
                ' "19.99x" gives 19.99 and non-numeric text gives 0.
                rowIndex += 1 : itemNumbers(rowIndex) = CType(IGrdProducts.SelectedRows(0).Cells(2).Value, String) : descriptions(rowIndex) = CType(IGrdProducts.SelectedRows(0).Cells(1).Value, String) : prices(rowIndex) = CDec(Val(IGrdProducts.SelectedRows(0).Cells(3).Value.ToString.Replace(StringTable.ReadString(4125353), ""))) : taxOptions(rowIndex) = CType(IGrdProducts.SelectedRows(0).Cells(4).Value, String) : taxCodes(rowIndex) = CType(IGrdProducts.SelectedRows(0).Cells(4).Value, String) : partNumbers(rowIndex) = CType(IGrdProducts.SelectedRows(0).Cells(6).Value, String) : discounts(rowIndex) = CDec(Val(IGrdProducts.SelectedRows(0).Cells(7).Value))
            End If
            ' With no selected row, slot 0 is still Nothing. Exit Sub here leaves the Try without
            ' touching the label.
            If itemNumbers(0) Is Nothing Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(4125362), StringTable.ReadString(4120217), 0, 0, "", Color.Gold, StringTable.ReadString(12546))
                Exit Sub
            End If
            ' A selected row whose item number is blank skips the request and shows a label
            ' message instead (see the Else below).
            If itemNumbers(0).ToString.Trim <> "" Then
                ' The request is built by wrapping the account number, the host site name, the
                ' item fields and the account number again in table strings, in this fixed order.
                orderRequest += StringTable.ReadString(4125435) : orderRequest += StringTable.ReadString(4123337) + DictionaryAddIn.SelectedAccountNumber + StringTable.ReadString(4123354)
                orderRequest += StringTable.ReadString(4123373) + Microsoft.Dexterity.Applications.Dynamics.Globals.SiteName.Value.ToString.Trim + StringTable.ReadString(4123394)
                orderRequest += StringTable.ReadString(4125466) + itemNumbers(0) + StringTable.ReadString(4125487)
                orderRequest += StringTable.ReadString(4125510) + descriptions(0) + StringTable.ReadString(4125545)
                ' Decimal.ToString follows the current culture, so the decimal separator sent
                ' depends on the machine's regional settings.
                orderRequest += StringTable.ReadString(4125582) + prices(0).ToString + StringTable.ReadString(4125605)
                orderRequest += StringTable.ReadString(4125630)
                orderRequest += StringTable.ReadString(4125681)
                orderRequest += StringTable.ReadString(4125726) + DictionaryAddIn.SelectedAccountNumber + StringTable.ReadString(4125753)
                orderRequest += StringTable.ReadString(4125782)
                orderRequest += StringTable.ReadString(4125887)
                ' The tax, part-number and discount block is added only when the tax option cell
                ' is not blank.
                If taxOptions(0).ToString.Trim <> "" Then
                    orderRequest += StringTable.ReadString(4125910)
                    orderRequest += StringTable.ReadString(4125933) + taxOptions(0) + StringTable.ReadString(4125960)
                    orderRequest += StringTable.ReadString(4125985) + taxCodes(0) + StringTable.ReadString(4126002)
                    orderRequest += StringTable.ReadString(4126017) + partNumbers(0) + StringTable.ReadString(4126048)
                    orderRequest += StringTable.ReadString(4126077) + discounts(0).ToString + StringTable.ReadString(4126096)
                    orderRequest += StringTable.ReadString(4126113)
                    orderRequest += StringTable.ReadString(4126162)
                End If
                orderRequest += StringTable.ReadString(4126187)
                orderRequest += StringTable.ReadString(4126212)
                ' The whole request text is encrypted to Base64 and sent between two fixed table
                ' strings.
                response = client.SubmitOrderRequest(StringTable.ReadString(846648), EncryptToBase64(orderRequest.ToString), StringTable.ReadString(885873))
                ' If the first five upper-cased characters differ from the table string, the reply
                ' is treated as an address. Only an absolute http or https URI is opened, so any
                ' other reply is silently dropped.
                If response.ToString.Substring(0, 5).ToUpper <> StringTable.ReadString(94628) Then
                    Dim paymentPage As Uri = Nothing
                    If Uri.TryCreate(response.ToString.Trim, UriKind.Absolute, paymentPage) AndAlso (paymentPage.Scheme = Uri.UriSchemeHttps OrElse paymentPage.Scheme = Uri.UriSchemeHttp) Then Process.Start(paymentPage.AbsoluteUri)
                Else
                    ' Replies that match the prefix are logged together with the exact request
                    ' text that produced them.
                    DictionaryAddIn.WriteSessionLog(StringTable.ReadString(4126245), StringTable.ReadString(4120217), orderRequest, response.ToString)
                End If
            Else
                lbl_PurchaseMessage.Text = StringTable.ReadString(4126318)
            End If
        Catch ex As Exception
            ' Any exception from the service call or from reading the reply ends up here; response
            ' then keeps its last value, often "".
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4126365) & ex.Message, StringTable.ReadString(4120217), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
        ' Replies of ten characters or fewer leave the label as already set. A four-character
        ' prefix match shows a green success text; otherwise the raw reply is shown.
        If response.Length > 10 Then
            If response.Substring(0, 4).ToUpper = StringTable.ReadString(793703) Then
                lbl_PurchaseMessage.ForeColor = Color.Green : lbl_PurchaseMessage.Text = StringTable.ReadString(4126426) : Exit Sub
            Else
                lbl_PurchaseMessage.Text = response : Exit Sub
            End If
        End If
    End Sub
    ''' <summary>
    ''' A click anywhere on the tab control clears the purchase message, because the Finally runs
    ''' whether or not the hit test throws.
    ''' </summary>
    Private Sub OnPurchaseTabMouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tabPurchase.MouseClick
        Try
            For i = 0 To Me.tabPurchase.TabCount - 1
                If Me.tabPurchase.GetTabRect(i).Contains(e.Location) Then
                End If
            Next
        Catch ex As Exception

        Finally
            lbl_PurchaseMessage.Text = ""
        End Try
    End Sub
    Private Sub OpenHelpLink(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_p_SubscriptionPortal.Click
        Try
            ' The portal address comes from the string table. Any exception from Process.Start is
            ' caught and ignored, so a failed launch shows nothing.
            Process.Start(StringTable.ReadString(4126513))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clicking the license status label reveals the coupon label, button and text box. Nothing in
    ''' these handlers hides them again.
    ''' </summary>
    Private Sub ShowCouponControls(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblLicenseStatus.Click
        lblCouponCode.Visible = True
        btnCouponCode.Visible = True : txt_p_CouponCode.Visible = True : lblCouponCode.Visible = True
    End Sub
End Class
End Namespace
