' Loads contact and billing details into the form, registers them with a web service, activates a
' license key and saves company details alongside that key. LoadCustomerInfo chooses between two
' sources based on a boolean check. It sets SetupPath, which ValidateProductKey later uses to
' build its activation argument. SubmitRegistration and SaveCompanyInfo read the same text boxes
' that LoadCustomerInfo fills, so their values reflect whatever was loaded or typed since.
' Failures are caught in each method rather than thrown back to the caller.
Imports System.Data.SqlClient
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics

Namespace App
Partial Class LicenseForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the contact boxes and sets the status flag. Billing boxes and license loading happen
    ''' only when the check returns True; otherwise contact values come from user object storage.
    ''' </summary>
    Private Sub LoadCustomerInfo()
        Dim Cmd As New SqlCommand
        Try

            DictionaryAddIn.WriteTrace(StringTable.ReadString(4118500), StringTable.ReadString(4118543), StringTable.ReadString(109851))
            ' Runs before the branch, so whatever connection setup it performs happens before any
            ' lookup below.
            DictionaryAddIn.EnsureConnected(False)
            ' The True branch reads from lookups, fills billing, marks the flag green and loads
            ' licenses. The False branch fills only the contact boxes and marks the flag red.
            If DictionaryAddIn.ExecuteDayClose(StringTable.ReadString(92900)) Then 'Check for TGP Database
                Dim x As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(4118500), StringTable.ReadString(4118558), StringTable.ReadString(109851))

                ' Replace removes every occurrence of the prefix, not just a leading one. For
                ' example, with prefix "P", a site name of "PNorth " becomes "North". SetupPath is
                ' assigned only on this branch.
                SetupPath = Dynamics.Globals.SiteName.Value.ToString.Replace(StringTable.ReadString(96206), "").Trim 'sites saved as "Sitename" - strip out prefix
                lblSQLServerVersion.Text = DatabaseQueries.GetEscapedFirstValue()

                'GP Partner Information
                txtCompany.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90020), StringTable.ReadString(90061), "", "", False, True)
                txtFirstName.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90561), StringTable.ReadString(90061), "", "", False, True)
                txtLastName.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90627), StringTable.ReadString(90061), "", "", False, True)
                txtAddress1.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90689), StringTable.ReadString(90061), "", "", False, True)
                txtAddress2.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90749), StringTable.ReadString(90061), "", "", False, True)
                txtCity.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90809), StringTable.ReadString(90061), "", "", False, True)
                txtState.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90853), StringTable.ReadString(90061), "", "", False, True)
                txtPostalCode.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90901), StringTable.ReadString(90061), "", "", False, True)
                txtCountry.Text = LookupHandlers.LookupValue2(StringTable.ReadString(90955), StringTable.ReadString(90061), "", "", False, True)
                txtPhone.Text = LookupHandlers.LookupValue2(StringTable.ReadString(91011), StringTable.ReadString(90061), "", "", False, True)
                txtEmail.Text = LookupHandlers.LookupValue2(StringTable.ReadString(91059), StringTable.ReadString(90061), "", "", False, True)
                txtGPPartner.Text = LookupHandlers.LookupValue2(StringTable.ReadString(91109), StringTable.ReadString(90061), "", "", False, True)

                ' Billing fields use a separate second argument. There is no billing counterpart
                ' to Address2.
                txt_Bill_Company.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118601), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_FirstName.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118626), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_LastName.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118655), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_Address1.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118682), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_City.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118709), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_State.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118728), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_Postal.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118749), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_Country.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118772), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_Phone.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118797), StringTable.ReadString(96553), "", "", False, True)
                txt_Bill_Email.Text = LookupHandlers.LookupValue2(StringTable.ReadString(4118818), StringTable.ReadString(96553), "", "", False, True)


                ' Only these five billing fields decide the fallback. If a stored billing value
                ' exists only in company, address, country, phone or email, it is still replaced
                ' by the contact value.
                If txt_Bill_FirstName.Text.Trim = "" And
                    txt_Bill_LastName.Text.Trim = "" And
                    txt_Bill_City.Text.Trim = "" And
                    txt_Bill_State.Text.Trim = "" And
                    txt_Bill_Postal.Text.Trim = "" Then

                    ' Copies contact values field by field. txtAddress2 is not copied because
                    ' billing has no second address line.
                    txt_Bill_Company.Text = txtCompany.Text
                    txt_Bill_FirstName.Text = txtFirstName.Text
                    txt_Bill_LastName.Text = txtLastName.Text
                    txt_Bill_Address1.Text = txtAddress1.Text
                    txt_Bill_City.Text = txtCity.Text
                    txt_Bill_State.Text = txtState.Text
                    txt_Bill_Postal.Text = txtPostalCode.Text
                    txt_Bill_Country.Text = txtCountry.Text
                    txt_Bill_Phone.Text = txtPhone.Text
                    txt_Bill_Email.Text = txtEmail.Text
                End If

                ' The green flag and LoadLicenses are reached only when every lookup above
                ' completed without an exception.
                picSQLObjects.Image = ImageResources.tab_flag_green
                LoadLicenses()
            Else

                ' Here each value comes from GetUserObjectValue with the same first two arguments
                ' and the field name as the third. Billing boxes keep whatever they already held.
                txtCompany.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90020))
                txtFirstName.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90561))
                txtLastName.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90627))
                txtAddress1.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90689))
                txtAddress2.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90749))
                txtCity.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90809))
                txtState.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90853))
                txtPostalCode.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90901))
                txtCountry.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(90955))
                txtPhone.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(91011))
                txtEmail.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(91059))
                txtGPPartner.Text = LookupHandlers.GetUserObjectValue(StringTable.ReadString(9819), StringTable.ReadString(90061), StringTable.ReadString(91109))
                ' LoadLicenses is not called on this branch, so the license list is left as it
                ' was.
                picSQLObjects.Image = ImageResources.tab_flag_red
            End If



        Catch ex As Exception
            ' Any exception from either branch ends up here. Fields assigned before the failing
            ' lookup keep their new values.
            Dim x As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4118839) +
                        ex.Message, StringTable.ReadString(4118920), 0, 0, "", Color.Red, StringTable.ReadString(12546))

        End Try
    End Sub
    Private Sub OnEmptyHandler()
    End Sub
    ''' <summary>
    ''' Validates the form, uploads the registration to the web service and marks registration as
    ''' done. On success it also fills blank billing fields from the contact fields.
    ''' </summary>
    Private Sub SubmitRegistration()
        ' First name, last name and email are required. If any of them is blank after trimming, a
        ' message is shown and nothing is sent.
        If txtFirstName.Text.Trim = "" Or txtLastName.Text.Trim = "" Or txtEmail.Text.Trim = "" Then
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4118965), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        ' Registration also requires IsSubscribed to be True. This check runs only after the
        ' required-field check has passed.
        If IsSubscribed = False Then
            Dim x As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4119068), StringTable.ReadString(126998), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Exit Sub
        End If

        Try
            ' The service URL comes from the string table and is written to the trace before the
            ' upload, so a failed call can be matched to its endpoint.
            Dim dOT_TitaniumGP1 As New daltaDex.TGPService
            dOT_TitaniumGP1.Url = StringTable.ReadString(17399)
            Dim x As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(4119171),
                                                          StringTable.ReadString(4119212) +
                                                          dOT_TitaniumGP1.Url, StringTable.ReadString(109851))
            ' The value returned by Upload is stored in SetupDirectory. Only the account number is
            ' trimmed; the other fields are sent exactly as typed. Billing fields are not part of
            ' the upload.
            SetupDirectory = dOT_TitaniumGP1.Upload(StringTable.ReadString(846648), txtFirstName.Text, txtLastName.Text,
                                                    txtEmail.Text, txtSiteName.Text,
                                                    txtAccountNumber.Text.ToString.Trim,
                                                    txtCompany.Text, txtAddress1.Text, txtAddress2.Text,
                                                    txtCity.Text, txtState.Text, txtPostalCode.Text,
                                                    txtCountry.Text, txtPhone.Text)
            ' Both flags and the instruction text change only after Upload returns without an
            ' exception.
            picRegistrationStatus.Image = ImageResources.tab_flag_green
            btn_t_Registration.Image = ImageResources.tab_flag_green
            lblPicInstructions.Text = StringTable.ReadString(4119247)

            ' Uses the same five-field blank test and copy as LoadCustomerInfo, so billing values
            ' already entered are kept.
            If txt_Bill_FirstName.Text.Trim = "" And
                        txt_Bill_LastName.Text.Trim = "" And
                        txt_Bill_City.Text.Trim = "" And
                        txt_Bill_State.Text.Trim = "" And
                        txt_Bill_Postal.Text.Trim = "" Then

                txt_Bill_Company.Text = txtCompany.Text
                txt_Bill_FirstName.Text = txtFirstName.Text
                txt_Bill_LastName.Text = txtLastName.Text
                txt_Bill_Address1.Text = txtAddress1.Text
                txt_Bill_City.Text = txtCity.Text
                txt_Bill_State.Text = txtState.Text
                txt_Bill_Postal.Text = txtPostalCode.Text
                txt_Bill_Country.Text = txtCountry.Text
                txt_Bill_Phone.Text = txtPhone.Text
                txt_Bill_Email.Text = txtEmail.Text
            End If


        Catch ex As Exception
            ' On failure the flags and instruction text keep their previous state, and only the
            ' exception message is shown.
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(4119282), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try

    End Sub
    ''' <summary>
    ''' Activates a key and saves company details only when both txtProductKey and
    ''' License.LicenseKey are empty. In any other case the method does nothing and shows no
    ''' message.
    ''' </summary>
    Private Sub ValidateProductKey()
        Try


            If txtProductKey.Text.Trim = "" And
                License.LicenseKey.ToString.Trim = "" Then

                ' The activation argument is SetupPath placed between two string table values. If
                ' LoadCustomerInfo never took its first branch, SetupPath has not been set by this
                ' code.
                If Not License.ActivateKey(StringTable.ReadString(4119345), StringTable.ReadString(4119380) +
                    SetupPath + StringTable.ReadString(4119401)) Then

                    ' Shows the License error and returns before any company details are saved.
                    DictionaryAddIn.ShowMessage(License.GetLastError(), StringTable.ReadString(4119426), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                    Exit Sub
                End If

                ' IsProcessing is set only when CompanyId is not -1; otherwise it is left
                ' unchanged.
                If DictionaryAddIn.CompanyId <> -1 Then
                    DictionaryAddIn.IsProcessing = True
                End If

                ' Passes the key that License holds after activation. txtProductKey is always
                ' empty on this path.
                SaveCompanyInfo(License.LicenseKey)

                ' The success message follows SaveCompanyInfo. An exception from either
                ' ActivateKey or this save path skips to the handler below.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(4119469), StringTable.ReadString(4117028), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End If
        Catch ex As Exception
            ' The error is both shown to the user and written to the trace with the exception
            ' message appended.
            Dim y As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(4119613) + ex.Message, StringTable.ReadString(4117028), 0, 0, "", Color.Red, StringTable.ReadString(12546))

            Dim x As Boolean = DictionaryAddIn.WriteTrace(StringTable.ReadString(4119674),
                                                          StringTable.ReadString(97512) +
                                                          ex.Message, StringTable.ReadString(109851))



        End Try
    End Sub
    ''' <summary>
    ''' Writes the trimmed contact fields together with the given key in a single SaveDocument call.
    ''' The argument order puts the address and phone before the name and email, and it includes
    ''' Address2 and the partner field but no billing fields.
    ''' </summary>
    Private Sub SaveCompanyInfo(ByVal licenseKey As String)
        Try

            DictionaryAddIn.SaveDocument(licenseKey, txtCompany.Text.Trim,
                                         txtAddress1.Text.Trim, txtAddress2.Text.Trim,
                                         txtCity.Text.Trim, txtState.Text.Trim,
                                         txtPostalCode.Text.Trim, txtCountry.Text.Trim,
                                         txtPhone.Text.Trim, txtFirstName.Text.Trim,
                                         txtLastName.Text.Trim, txtEmail.Text.Trim,
                                         txtGPPartner.Text.Trim)

        Catch ex As Exception

        End Try

    End Sub
End Class
End Namespace
