' Drives the registration form's tab-style navigation, its license feature display and its SQL
' object setup step. A keyword string passed to CO_EstablishButtonControl picks which panels are
' shown and which tab buttons are highlighted. The create-SQL handler ends by calling it with
' "TGPInstall" and then CO_ReviewTGPInstall. CO_CheckLicenseFeatures validates the stored license
' code through CO_advTitaniumGP_TitaniumGP and copies its shared feature flags into the
' checkboxes. The companies grid is written by the select-all toggle through its "SelectBox"
' cells, and read by the create-SQL handler to build a pipe-separated company list.
Imports TGPResources
Imports Microsoft.Dexterity.Applications

Namespace A

Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm


    ''' <summary>
    ''' Shows the panel or panels named by e. Every panel is hidden and every tab button reset
    ''' first. Then each panel whose keyword appears anywhere in e, matched case-sensitively as a
    ''' substring, is shown, docked to fill, and its button shaded and bolded. Several keywords in
    ''' one string light several panels, e.g. "Splash,Install" shows two. A Nothing e throws on the
    ''' first Contains and lands in the catch, leaving the splash panel visible.
    ''' </summary>
    Private Sub CO_EstablishButtonControl(ByVal e As String)

        Dim CO_Message As String
        Try

            CO_Message = ""
            ' The If body is empty; the call is made only for its debug output.
            If CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("CO_EstablishButtonControl Start", "", "") Then

            End If

            'turn off all the panels
            CO_pnlSplash.Visible = False
            CO_pnlRegistration.Visible = False
            CO_pnlInstall.Visible = False
            CO_pnlLicense.Visible = False
            CO_pnlPurchase.Visible = False

            'turn off all button colors
            CO_btn_t_Splash.BackColor = Color.FromKnownColor(KnownColor.GradientInactiveCaption)
            CO_btn_t_Registration.BackColor = Color.FromKnownColor(KnownColor.GradientInactiveCaption)
            CO_btn_t_Install.BackColor = Color.FromKnownColor(KnownColor.GradientInactiveCaption)
            CO_btn_t_Purchase.BackColor = Color.FromKnownColor(KnownColor.GradientInactiveCaption)
            CO_btn_t_License.BackColor = Color.FromKnownColor(KnownColor.GradientInactiveCaption)

            ' The splash button's regular font is rebuilt from the registration button's family
            ' and size, and so is its bold font further down.
            CO_btn_t_Splash.Font = New Font(CO_btn_t_Registration.Font.FontFamily, CO_btn_t_Registration.Font.Size, FontStyle.Regular)
            CO_btn_t_Registration.Font = New Font(CO_btn_t_Registration.Font.FontFamily, CO_btn_t_Registration.Font.Size, FontStyle.Regular)
            CO_btn_t_Install.Font = New Font(CO_btn_t_Install.Font.FontFamily, CO_btn_t_Install.Font.Size, FontStyle.Regular)
            CO_btn_t_Purchase.Font = New Font(CO_btn_t_Purchase.Font.FontFamily, CO_btn_t_Purchase.Font.Size, FontStyle.Regular)
            CO_btn_t_License.Font = New Font(CO_btn_t_License.Font.FontFamily, CO_btn_t_License.Font.Size, FontStyle.Regular)


            ' An empty string selects both the splash and the registration panels, since each of
            ' these two checks also accepts "".
            If e.Contains("Splash") Or e = "" Then

                'set Splash active
                CO_btn_t_Splash.BackColor = Color.FromKnownColor(KnownColor.GradientActiveCaption)
                CO_btn_t_Splash.Font = New Font(CO_btn_t_Registration.Font.FontFamily, CO_btn_t_Registration.Font.Size, FontStyle.Bold)

                CO_pnlSplash.Visible = True
                CO_pnlSplash.Dock = DockStyle.Fill

            End If

            If e.Contains("Registration") Or e = "" Then

                'set Registration active
                CO_btn_t_Registration.BackColor = Color.FromKnownColor(KnownColor.GradientActiveCaption)
                CO_btn_t_Registration.Font = New Font(CO_btn_t_Registration.Font.FontFamily, CO_btn_t_Registration.Font.Size, FontStyle.Bold)

                CO_pnlRegistration.Visible = True
                CO_pnlRegistration.Dock = DockStyle.Fill

            End If

            ' Because matching is by substring, "TGPInstall", as sent after creating SQL objects,
            ' selects this panel.
            If e.Contains("Install") Then

                'set Install active
                CO_btn_t_Install.BackColor = Color.FromKnownColor(KnownColor.GradientActiveCaption)
                CO_btn_t_Install.Font = New Font(CO_btn_t_Install.Font.FontFamily, CO_btn_t_Install.Font.Size, FontStyle.Bold)

                CO_pnlInstall.Visible = True
                CO_pnlInstall.Dock = DockStyle.Fill

            End If

            If e.Contains("Purchase") Then

                'set Purchase active
                CO_btn_t_Purchase.BackColor = Color.FromKnownColor(KnownColor.GradientActiveCaption)
                CO_btn_t_Purchase.Font = New Font(CO_btn_t_Purchase.Font.FontFamily, CO_btn_t_Purchase.Font.Size, FontStyle.Bold)

                CO_pnlPurchase.Visible = True
                CO_pnlPurchase.Dock = DockStyle.Fill

            End If


            If e.Contains("License") Then

                'set License active
                CO_btn_t_License.BackColor = Color.FromKnownColor(KnownColor.GradientActiveCaption)
                CO_btn_t_License.Font = New Font(CO_btn_t_License.Font.FontFamily, CO_btn_t_License.Font.Size, FontStyle.Bold)

                CO_pnlLicense.Visible = True
                CO_pnlLicense.Dock = DockStyle.Fill

            End If


        Catch ex As Exception

            ' Whatever the try block had already hidden, the splash panel is turned back on so at
            ' least one panel is visible after an error.
            CO_pnlSplash.Visible = True
            CO_pnlSplash.Dock = DockStyle.Fill

            CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("CO_EstablishButtonControl Catch", "Error: " & ex.Message, "")

        End Try

    End Sub

    Private Sub CO_btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btn_t_Info.Click

        Dim CO_frmAbout As CO_advTitaniumGP_frmAbout

        ' A new about form is created on every click and shown modeless, so repeated clicks open
        ' several copies.
        CO_frmAbout = New CO_advTitaniumGP_frmAbout
        CO_frmAbout.Show()

    End Sub

    ''' <summary>
    ''' Does nothing beyond clearing the status label unless a license object exists and its code is
    ''' non-blank.
    ''' </summary>
    Private Sub CO_CheckLicenseFeatures()

        Dim CO_Message As String
        Dim CO_ScreenColor As Color

        Try

            CO_lblLicenseStatus.Text = ""

            If Not CO_license Is Nothing Then

                ' A missing code is turned into an empty string so the Trim test below cannot
                ' throw.
                If CO_license.CO_LicenseCode Is Nothing Then

                    CO_license.CO_LicenseCode = ""

                End If

                If Not CO_license.CO_LicenseCode.Trim = "" Then

                    CO_chkElastic.Checked = True
                    CO_chkCopyPaste.Checked = True
                    CO_chkMenuCodeSearch.Checked = True
                    CO_chkSaveToExcel.Checked = True
                    CO_chkNextID.Checked = True

                    CO_chkTGPExecute.Checked = True
                    CO_chkTGPRemember.Checked = True
                    CO_chkTGPRemote.Checked = True
                    CO_chkTGPValidate.Checked = True

                    CO_chkFreeVersion.Checked = True

                    CO_Message = ""
                    ' Validation runs before the shared feature flags are read, so the boxes below
                    ' reflect the flags as they stand after this call. Its returned text, if
                    ' non-blank, is shown to the user afterwards.
                    CO_Message = CO_advTitaniumGP_TitaniumGP.CO_ValidateLicense()
                    CO_NeedLicense = False
                    CO_HasValidLicense = True

                    CO_chkElastic.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic
                    CO_chkCopyPaste.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste
                    CO_chkMenuCodeSearch.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureSearch
                    CO_chkSaveToExcel.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureSaveToExcel
                    CO_chkNextID.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureNextID

                    CO_chkTGPExecute.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPExecute
                    CO_chkTGPRemember.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemember
                    CO_chkTGPRemote.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl
                    CO_chkTGPValidate.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPValidate

                    CO_chkFreeVersion.Checked = CO_advTitaniumGP_TitaniumGP.CO_rFeatureFreeVersion

                    ' Only a good license sets the status text; otherwise the label stays blank,
                    ' as cleared at the top.
                    If CO_advTitaniumGP_TitaniumGP.CO_GoodLicense = True Then

                        CO_lblLicenseStatus.Text = "Valid License"

                    Else

                        ' When the configuration lookup for the coupon setting comes back empty,
                        ' the coupon box is prefilled with a fixed default.
                        If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_TGPLicense", "CO_TGPCoupon", "", "", True, True) = "" Then

                            CO_txt_p_CouponCode.Text = "1||2||1||0"

                        End If

                    End If

                    If CO_Message.Trim <> "" Then

                        CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_Message, "Validate License", CO_YESNO, CO_EXCLAMATION, "", CO_ScreenColor, "")

                    End If

                End If

            End If

        Catch ex As Exception

            ' Any failure in validation or in reading the flags is reported as a critical message.
            ' The checkboxes keep whatever values were set before the error.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Validate License Error", CO_YESNO, CO_CRITICAL, "", Color.Red, "")

        End Try
    End Sub

    Private Sub CO_chkSelectAll_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_chkSelectAll.CheckedChanged

        Dim CO_Loop As Integer

        Try

            ' Applies the select-all state to every grid row's "SelectBox" cell; with no rows the
            ' loop does nothing.
            For CO_Loop = 0 To CO_dgvCompanies.RowCount - 1

                If CO_chkSelectAll.Checked = True Then


                    CO_dgvCompanies.Rows(CO_Loop).Cells("SelectBox").Value = True

                Else

                    CO_dgvCompanies.Rows(CO_Loop).Cells("SelectBox").Value = False

                End If

            Next CO_Loop

        Catch ex As Exception

            CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("Click: " & ex.Message, "CO_chkSelectAll_CheckedChanged", "")

        End Try

    End Sub

    ''' <summary>
    ''' Creates the SQL objects for the companies ticked in the grid, then saves the registration
    ''' details and switches to the install view.
    ''' </summary>
    Private Sub CO_btnCreateSQL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btn_p_CreateSQL.Click

        Dim CO_ScreenColor As Color
        Dim CO_SelectedCompanies As String
        Dim CO_Loop As Integer
        Dim CO_CreateSQLObject As CO_advTitaniumGP_TGPConfig

        CO_CreateSQLObject = New CO_advTitaniumGP_TGPConfig

        CO_SelectedCompanies = ""

        Try
            ' Both conditions are required: the user must be a sysadmin and the Dexterity
            ' power-user global must be set. Otherwise only an informational message appears and
            ' nothing is created.
            If Not (CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin = True And Dynamics.Globals.PowerUser.Value = True) Then

                If CO_advTitaniumGP_TitaniumGP.CO_advMessage("Log into SQL Server and SmartList with a Contoso level user." & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "For installing first time, this must be a " & Chr(34) & "SysAdmin" & Chr(34) & " member.", "Need Administrator rights to install.", CO_OKCANCEL, CO_INFO, "", CO_ScreenColor, "") Then

                End If

            Else

                For CO_Loop = 0 To CO_dgvCompanies.RowCount - 1

                    ' CBool turns an unset cell into False, so rows never touched count as
                    ' unticked.
                    If CBool(CO_dgvCompanies.Rows(CO_Loop).Cells("SelectBox").Value) = True Then

                        ' Column 0 holds the company value. Each entry is followed by "|", e.g. "TWO"
                        ' and "FAB" give "TWO|FAB|".
                        CO_SelectedCompanies = CO_SelectedCompanies & CO_dgvCompanies.Rows(CO_Loop).Cells(0).Value.ToString().Trim() & "|"

                    End If

                Next

                ' Nothing ticked: no selection.
                If CO_SelectedCompanies.Trim = "" Then

                    ' With no companies selected, this notice is shown and no objects are created.
                    ' The registration save and the install review below still run.
                    If CO_advTitaniumGP_TitaniumGP.CO_advMessage("If there is an error in running SQL scripts, it can be run manually using Tools>Customize>TitaniumGP>Create SQL scripts.", "Creating SQL Objects in Dynamics.", CO_OKCANCEL, CO_INFO, "", CO_ScreenColor, "") Then

                    End If

                Else

                    ' Answering No skips creation, but the steps after this block still run.
                    If MessageBox.Show("Do you have a dedicated folder with restored Dynamics SQL databases for the selected companies to create these SQL Objects in??" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Depending on how many companies you have, this process could take some time.", "Creating SQL Objects", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then

                        If Not CO_CreateSQLObject.CO_CreateSQLObjects(CO_SelectedCompanies, True) Then

                            ' Mid keeps only the first 1000 characters of the error text for
                            ' display.
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Creating TitaniumGP SQL Objects - Error: " & Mid(CO_CreateSQLObject.CO_ErrorMessage, 1, 1000), "Error!", CO_OK, CO_CRITICAL, "", CO_ScreenColor, "")

                        Else

                            ' Runs only after CO_CreateSQLObjects reports success.
                            CO_advTitaniumGP_TitaniumGP.CO_VerifyInstallation()

                        End If

                    End If

                End If

                ' Registration is saved whenever the objects exist, whichever branch ran above,
                ' with every field trimmed.
                If CO_advTitaniumGP_TitaniumGP.CO_SQLObjectsExist("") Then

                    CO_advTitaniumGP_TitaniumGP.CO_SaveRegistration(CO_COMPANY:=CO_txtCompany.Text.Trim, CO_ADDRESS1:=CO_txtAddress1.Text.Trim, CO_CITY:=CO_txtCity.Text.Trim, CO_STATE:=CO_txtState.Text.Trim, CO_ZIP:=CO_txtPostalCode.Text.Trim, CO_PHONE:=CO_txtPhone.Text.Trim, CO_FIRSTNAME:=CO_txtFirstName.Text.Trim, CO_LASTNAME:=CO_txtLastName.Text.Trim, CO_SMTP:=CO_txtEmail.Text.Trim, CO_ADDRESS2:=CO_txtAddress2.Text.Trim, CO_COUNTRY:=CO_txtCountry.Text.Trim, CO_PARTNER:=CO_txtGPPartner.Text.Trim)

                End If

                ' "TGPInstall" contains "Install" and no other panel keyword, so only the install
                ' panel and its button are made active before the installation is reviewed.
                CO_EstablishButtonControl("TGPInstall")
                CO_ReviewTGPInstall()

            End If

        Catch ex As Exception

            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error creating Dexterity SQL Objects: " & ex.Message, "Create SQL Objects Error", CO_OK, CO_CRITICAL, "", Color.Red, "")

        End Try

    End Sub

End Class

End Namespace
