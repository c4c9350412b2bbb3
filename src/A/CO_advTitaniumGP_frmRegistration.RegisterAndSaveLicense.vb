' Registers the person typed into this Dynamics form with a remote web service, fetches a license
' when no key exists yet, and stores that license together with the form's contact fields.
' Registration validates input and connectivity, uploads the contact details, records the returned
' confirmation number and, if the billing section is still empty, fills it from the contact
' section. The license download runs only while neither the product-key box nor the license object
' holds a key. After a successful download, its key is passed to the save routine, which reads the
' same contact text boxes. Failures are reported through message boxes and are not rethrown.
Imports Microsoft.Dexterity.Shell
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits DexUIForm

    Private Sub CO_RegisterAtTitaniumGP()
        Dim service As daltaDex.TGPService
        Dim msgColor As Color
        ' First name, last name and email are the required fields; if any one is blank after
        ' trimming, a message is shown and nothing is uploaded.
        If CO_txtFirstName.Text.Trim = "" Or CO_txtLastName.Text.Trim = "" Or CO_txtEmail.Text.Trim = "" Then
            Dim bResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(EncodedStrings.Decode(3608211), EncodedStrings.Decode(80245), EncodedNumbers.Decode(330796), EncodedNumbers.Decode(330800), "", msgColor, EncodedStrings.Decode(16354))
        ElseIf CO_IsConnectedToInternet = False Then
            ' Connectivity is checked only once the required fields are filled.
            Dim bResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(EncodedStrings.Decode(3608314), EncodedStrings.Decode(80245), EncodedNumbers.Decode(330808), EncodedNumbers.Decode(330812), "", msgColor, EncodedStrings.Decode(16354))
        Else
            Try
                service = New daltaDex.TGPService()
                service.Url = EncodedStrings.Decode(15325)
                ' The target URL goes to the debug window before the upload, so it is recorded
                ' even when the upload fails.
                Dim bDebug As Boolean = CO_advTitaniumGP_TitaniumGP.CO_DebugWindow(EncodedStrings.Decode(3608417), EncodedStrings.Decode(3608458) & service.Url, EncodedStrings.Decode(79723))
                ' Only the account number is trimmed; the other fields are sent as typed. If
                ' Upload throws, the green flag and the billing copy below are skipped.
                CO_ConfirmationNo = service.Upload(EncodedStrings.Decode(125614), CO_txtFirstName.Text, CO_txtLastName.Text, CO_txtEmail.Text, CO_txtSiteName.Text, CO_txtAccountNumber.Text.ToString.Trim, CO_txtCompany.Text, CO_txtAddress1.Text, CO_txtAddress2.Text, CO_txtCity.Text, CO_txtState.Text, CO_txtPostalCode.Text, CO_txtCountry.Text, CO_txtPhone.Text)
                CO_picRegistrationStatus.Image = CO_advTitaniumGP_My_Resources_Resources.tab_flag_green
                ' The copy runs only when all five of these billing boxes are blank, so one filled
                ' box, e.g. city alone, stops it. Address2 has no billing counterpart here.
                If CO_txt_Bill_FirstName.Text.Trim = "" And CO_txt_Bill_LastName.Text.Trim = "" And CO_txt_Bill_City.Text.Trim = "" And CO_txt_Bill_State.Text.Trim = "" And CO_txt_Bill_Postal.Text.Trim = "" Then
                    CO_txt_Bill_Company.Text = CO_txtCompany.Text
                    CO_txt_Bill_FirstName.Text = CO_txtFirstName.Text
                    CO_txt_Bill_LastName.Text = CO_txtLastName.Text
                    CO_txt_Bill_Address1.Text = CO_txtAddress1.Text
                    CO_txt_Bill_City.Text = CO_txtCity.Text
                    CO_txt_Bill_State.Text = CO_txtState.Text
                    CO_txt_Bill_Postal.Text = CO_txtPostalCode.Text
                    CO_txt_Bill_Country.Text = CO_txtCountry.Text
                    CO_txt_Bill_Phone.Text = CO_txtPhone.Text
                    CO_txt_Bill_Email.Text = CO_txtEmail.Text
                End If
            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, EncodedStrings.Decode(3608493), EncodedNumbers.Decode(330856), EncodedNumbers.Decode(330860), "", Color.Red, EncodedStrings.Decode(16354))
            End Try
        End If
    End Sub

    Private Sub CO_DownloadAFreeLicense()
        Dim msgColor As Color
        Try
            ' When either key is present, the method does nothing and shows no message.
            If CO_txtProductKey.Text.Trim = "" And CO_license.LicenseKey.ToString.Trim = "" Then
                ' The download address is CO_sSite placed between two fixed pieces. On False, the
                ' last error is shown and Exit Try skips the save and the success message.
                If CO_license.DownloadLicense(EncodedStrings.Decode(3608556), EncodedStrings.Decode(3608591) & CO_sSite & EncodedStrings.Decode(3608612)) = False Then
                    Dim bResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_license.GetLastError(), EncodedStrings.Decode(3608637), EncodedNumbers.Decode(330884), EncodedNumbers.Decode(330888), "", Color.Red, EncodedStrings.Decode(16354))
                    Exit Try
                End If
                ' CO_FreeVersion is assigned only when the company-id test matches the second
                ' constant test; otherwise it keeps its earlier value.
                If (Dynamics.Globals.CompanyId.Value = EncodedNumbers.Decode(330892)) = (EncodedNumbers.Decode(330896) <> 0) Then CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = EncodedNumbers.Decode(330900) <> 0
                CO_SaveLicense(CO_license.LicenseKey)
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(EncodedStrings.Decode(3608680), EncodedStrings.Decode(3606293), EncodedNumbers.Decode(330904), EncodedNumbers.Decode(330908), "", msgColor, EncodedStrings.Decode(16354))
            End If
        Catch ex As Exception
            Dim bResult As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(EncodedStrings.Decode(3608824) & ex.Message, EncodedStrings.Decode(3606293), EncodedNumbers.Decode(330912), EncodedNumbers.Decode(330916), "", Color.Red, EncodedStrings.Decode(16354))
            Dim bDebug As Boolean = CO_advTitaniumGP_TitaniumGP.CO_DebugWindow(EncodedStrings.Decode(3608885), EncodedStrings.Decode(150829) & ex.Message, EncodedStrings.Decode(79723))
        End Try
    End Sub

    ''' <summary>
    ''' The key is stored with the trimmed contact fields and the partner box. Any exception is
    ''' discarded, so callers get no signal of whether the write happened.
    ''' </summary>
    Private Sub CO_SaveLicense(sLicenseKey As String)
        Try
            CO_advTitaniumGP_TitaniumGP.CO_SaveLicenseToDB(sLicenseKey, CO_txtCompany.Text.Trim, CO_txtAddress1.Text.Trim, CO_txtAddress2.Text.Trim, CO_txtCity.Text.Trim, CO_txtState.Text.Trim, CO_txtPostalCode.Text.Trim, CO_txtCountry.Text.Trim, CO_txtPhone.Text.Trim, CO_txtFirstName.Text.Trim, CO_txtLastName.Text.Trim, CO_txtEmail.Text.Trim, CO_txtGPPartner.Text.Trim)
        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
