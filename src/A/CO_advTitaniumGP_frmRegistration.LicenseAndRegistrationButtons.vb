' Event handlers for a registration and licensing form saving a product key, installing, saving
' registration details, and switching tabs. Saving a key builds the shared CO_license object on
' first use, checks its format, stores it, validates it and refreshes the licenses table.
' Installing registers, installs into companies, validates, and then either downloads a license or
' stores the registration with the key before closing the form. Registration data goes to SQL
' objects when they exist, else to per-field DUOS values; the flags set here are later read by
' CO_WindowStatus. Option Compare Text makes string = and <> comparisons case-insensitive.
Option Compare Text
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A
    Partial Class CO_advTitaniumGP_frmRegistration
        Inherits Microsoft.Dexterity.Shell.DexUIForm

        ''' <summary>
        ''' The sender arrives as e and the event arguments as g; neither is used here.
        ''' </summary>
        Private Sub CO_btn_p_SaveLicense_Click(ByVal e As Object, ByVal g As System.EventArgs) Handles CO_btn_p_SaveLicense.Click

            Dim CO_CurrentLicenseStatus As String = ""

            Try
                ' And does not short-circuit, so both sides are evaluated; the inner Trim check
                ' then rejects a key made only of spaces.
                If CO_txtProductKey.Text <> "" And CO_FreeVersion = True Then
                    If CO_txtProductKey.Text.Trim <> "" Then
                        CO_advMessage("This is a licensed version of TitaniumGP." & vbCrLf & _
                                                         "Product Key not required.", "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Information)

                        ' Leaves before CO_license is touched, so nothing is stored or validated.
                        Exit Sub
                    End If

                End If

                ' CO_license is shared form state; creating it only when missing lets a later save
                ' or install reuse the same object.
                If CO_license Is Nothing Then
                    CO_license = CO_CreateLicenseObject()
                End If

                ' Assigning the trimmed key sets the value that LicenseStatus is read from on the
                ' next line.
                CO_license.ProductKey = CO_txtProductKey.Text.Trim

                ' Validate license format 
                If CO_license.LicenseStatus = Lic.LicenseStatus.FORMAT_OK Then
                    ' Stores the trimmed key only after the format check passes, so a malformed
                    ' key is never saved.
                    CO_SaveLicense((CO_txtProductKey.Text.Trim))
                    CO_advMessage("Your license has been saved successfully." & vbCrLf & ".", _
                                  "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Information, "", Drawing.Color.LimeGreen)
                Else
                    ' ToString on the enum shows the status member's name, e.g. FORMAT_OK style
                    ' text, to the user.
                    CO_advMessage("Information:" & CO_license.LicenseStatus.ToString, _
                                  "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    ' Stops before validation and the table reload, leaving the saved licenses
                    ' unchanged.
                    Exit Sub
                End If

                ' An empty string from CO_ValidateLicense means there is nothing to report; any
                ' other text is shown as-is.
                CO_CurrentLicenseStatus = CO_ValidateLicense()

                If CO_CurrentLicenseStatus.Trim <> "" Then
                    CO_advMessage(CO_CurrentLicenseStatus, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                ' Reloads the licenses table so the newly saved key appears in it.
                CO_LoadLicensesTable()
            Catch ex As Exception
                ' Any failure in creating, saving or validating the license is reported here
                ' rather than raised to the caller.
                CO_advMessage("Error while trying to validate this product key." & vbCrLf & _
                               ex.Message, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Error, "", Color.Red)
            End Try

        End Sub

        Private Sub CO_picHelp1_Click(ByVal e As Object, ByVal g As System.EventArgs)

            CO_advMessage("Enter the product key that you received in your registration email. " & vbCrLf & _
                           "This email is sent after you complete the sign up process for a free Professional license at: " & vbCrLf & _
                           "http://www.vendor.example/products/signup.html" & vbCrLf & _
                           "You can choose to enter the license during the installation process after you click on the Install button," & vbCrLf & _
                           "or add it later from this screen and update your installation.", _
                           "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End Sub

        Private Sub CO_btnInstall_Click(ByVal e As Object, ByVal g As System.EventArgs)

            Dim CO_CurrentLicenseStatus As String = ""

            ' Registration and company installation run before the Try, so exceptions from these
            ' two calls are not caught by this handler's Catch.
            CO_RegisterAtTitaniumGP()

            CO_InstallTGPInCompanies()

            Try

                CO_txtProductKey.Text = CO_txtProductKey.Text & vbCrLf

                ' Validation runs only when the license already holds a non-blank key; otherwise
                ' the status stays empty.
                If CO_license.ProductKey.ToString.Trim <> "" Then
                    CO_CurrentLicenseStatus = CO_ValidateLicense()
                Else
                    CO_CurrentLicenseStatus = ""
                End If

                ' And evaluates all three operands, so CO_CheckForInternetConnection is called
                ' even when the key is blank or CO_GoodLicense is False.
                If CO_txtProductKey.Text.Trim <> "" And CO_GoodLicense = True And CO_CheckForInternetConnection() Then

                    CO_DownloadAFreeLicense()

                    ' Validates again so the status reflects the license fetched by
                    ' CO_DownloadAFreeLicense.
                    CO_CurrentLicenseStatus = CO_ValidateLicense()

                    If CO_CurrentLicenseStatus <> "" Then
                        ' A New Color structure is Color.Empty, so the message gets no explicit
                        ' colour.
                        Dim CO_clr As New System.Drawing.Color
                        CO_advMessage(CO_CurrentLicenseStatus, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Information, "", CO_clr)
                    Else
                        ' The coupon button is enabled only when validation returns an empty
                        ' status.
                        CO_btnCoupon.Enabled = True

                    End If

                Else
                    CO_txtProductKey.Text = CO_txtProductKey.Text & "No Connection."

                    If CO_txtProductKey.Text.Trim <> "" Then
                        CO_advMessage("An internet connection is necessary to activate your free TitaniumGP license." & vbCrLf & _
                                      "Connect to the Internet and try again.", _
                                       "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Error, "")
                        Exit Sub
                    End If

                    ' The license object takes the box's trimmed text before it is stored with the
                    ' registration fields.
                    CO_license.ProductKey = CO_txtProductKey.Text.Trim
                    If CO_SaveLicenseToDB(CO_license.ProductKey, CO_txtCompany.Text.Trim, _
                                           CO_txtAddress1.Text.Trim, _
                                           "", CO_txtCity.Text.Trim, _
                                           CO_txtState.Text.Trim, _
                                           CO_txtPostalCode.Text.Trim, _
                                           CO_txtCountry.Text.Trim, _
                                           CO_txtPhone.Text.Trim, _
                                           CO_txtFirstName.Text.Trim, _
                                           CO_txtLastName.Text.Trim, _
                                           CO_txtEmail.Text.Trim, _
                                           CO_txtGPPartner.Text.Trim) = True Then
                    End If


                    ' The wait notice is shown only when a connection is available.
                    If CO_CheckForInternetConnection() = True Then
                        CO_advMessage("TitaniumGP requires a licensing check in. DO NOT CLOSE." & vbCrLf & _
                                              "This process can take up to 30 seconds,  please wait..." & vbCrLf & _
                                              "TitaniumGP lets you know when it is done with licensing.", _
                                              "TitaniumGP")
                    End If

                    ' Validating after the save lets the message below reflect the stored key.
                    CO_CurrentLicenseStatus = CO_ValidateLicense()

                    If CO_CurrentLicenseStatus <> "" Then
                        CO_advMessage(CO_CurrentLicenseStatus, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        CO_btnCoupon.Enabled = True
                    End If
                End If

                ' Runs on both branches, after validation, so feature checks see the latest
                ' license state.
                CO_CheckLicenseFeatures()

                Me.Close()

                CO_WindowStatus()

            Catch ex As Exception
                ' Exit Sub skips the final Me.Close, so the form stays open after an installation
                ' error.
                CO_advMessage("Error on license installation." & vbCrLf & _
                              ex.Message, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Error, "", Color.Red)
                Exit Sub
            End Try

            Me.Close()

        End Sub

        ''' <summary>
        ''' Unchecking the box leaves CO_AgreedOnEULA as it was; CO_WindowStatus still runs in both
        ''' cases.
        ''' </summary>
        Private Sub CO_chkAgree_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_chkAgree.CheckedChanged
            Try
                If CO_chkAgree.Checked = True Then
                    CO_AgreedOnEULA = True
                    CO_chkAgree.Visible = True
                End If

                CO_WindowStatus()

            Catch ex As Exception
                CO_advMessage("Error while checking the 'I agree' checkbox." & vbCrLf & _
                              ex.Message, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Error, "", Color.Red)
            End Try

        End Sub

        Private Sub CO_txtProductKey_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_txtProductKey.HandleDestroyed
            Try
                CO_txtProductKey.SelectAll()
            Catch ex As Exception

            End Try

        End Sub

        Private Sub CO_txtProductKey_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_txtProductKey.MouseDown
            Try
                ' Selects all text only when the box already has focus.
                If CO_txtProductKey.Focused Then CO_txtProductKey.SelectAll()
            Catch ex As Exception
                CO_advMessage("Error capturing any selected text in the Serial Number field:" & vbCrLf & _
                                ex.Message, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Error, "", Color.Red)
            End Try
        End Sub

        ''' <summary>
        ''' One handler serves all five tab buttons; the clicked button arrives as e, an Object, so
        ''' e.Name is resolved at run time.
        ''' </summary>
        Private Sub CO_btnTabControl_Click(ByVal e As Object, ByVal g As System.EventArgs) _
        Handles CO_btn_t_Registration.Click, _
        CO_btn_t_License.Click, _
        CO_btn_t_Install.Click, _
        CO_btn_t_Purchase.Click, _
        CO_btn_t_Splash.Click

            Try
                ' Passes the clicked button's Name; the empty Catch discards any failure, so a
                ' failed tab switch shows nothing to the user.
                CO_EstablishButtonControl(e.Name)
            Catch ex As Exception

            End Try

        End Sub

        Private Sub CO_btn_p_SaveRegistration_Click(ByVal e As Object, ByVal g As System.EventArgs) Handles CO_btn_p_SaveRegistration.Click
            Try

                ' Check whether the registration SQL objects exist
                ' If not, save the values in the DUOS table

                If CO_SQLObjectsExist("TitaniumGP_Registration") = True Then
                    ' Named arguments let the fields be passed in any order.
                    If CO_SaveRegistration(CO_COMPANY:=CO_txtCompany.Text.Trim, _
                                       CO_ADDRESS1:=CO_txtAddress1.Text.Trim, _
                                       CO_CITY:=CO_txtCity.Text.Trim, _
                                       CO_STATE:=CO_txtState.Text.Trim, _
                                       CO_ZIP:=CO_txtPostalCode.Text.Trim, _
                                       CO_PHONE:=CO_txtPhone.Text.Trim, _
                                       CO_FIRSTNAME:=CO_txtFirstName.Text.Trim, _
                                       CO_LASTNAME:=CO_txtLastName.Text.Trim, _
                                       CO_SMTP:=CO_txtEmail.Text.Trim, CO_ADDRESS2:=CO_txtAddress2.Text.Trim, CO_COUNTRY:=CO_txtCountry.Text.Trim, CO_PARTNER:=CO_txtGPPartner.Text.Trim) = True Then
                    End If

                    ' This flag is set only on the SQL branch, not when values go to the DUOS
                    ' table.
                    CO_RegistrationChangedFlag = True

                    ' Change the Registration button image
                    CO_btn_t_Registration.Image = My.Resources.tab_flag_green
                Else
                    ' Each field is a separate DUOS value under the "Company_Information" group,
                    ' keyed by field name; the first name is stored under "Administrator".
                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "CompanyName", CO_txtCompany.Text.Trim)
                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "Administrator", CO_txtFirstName.Text.Trim)
                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "LastName", CO_txtLastName.Text.Trim)
                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "Address1", CO_txtAddress1.Text.Trim)

                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "Address2", CO_txtAddress2.Text.Trim)

                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "City", CO_txtCity.Text.Trim)

                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "State", CO_txtState.Text.Trim)
                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "PostalCode", CO_txtPostalCode.Text.Trim)
                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "Country", CO_txtCountry.Text.Trim)

                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "Email", CO_txtEmail.Text.Trim)
                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "Telephone", CO_txtPhone.Text.Trim)
                    CO_SaveDUOSValue("TitaniumGP", "Company_Information", "GPPartner", CO_txtGPPartner.Text.Trim)

                End If

                ' Registration runs after either storage branch, so it happens whether SQL objects
                ' exist or not.
                CO_RegisterAtTitaniumGP()

                ' Set after storage and registration; an exception in any earlier step skips it
                ' and CO_WindowStatus.
                CO_SavedRegistrationFlag = True

                CO_WindowStatus()

            Catch ex As Exception
                ' Failures in either storage path or in registration are reported here; the flags
                ' set before the failure keep their new values.
                CO_advMessage("Error while trying to Save the Registration data." & vbCrLf & _
                               ex.Message, "TitaniumGP", MessageBoxButtons.OK, MessageBoxIcon.Error, "", Color.Red)

            End Try
        End Sub

    End Class
End Namespace
