' Applies a registration coupon through a SOAP licensing service and sets which parts of the
' registration window are enabled, visible and docked. The coupon routine first reads a config
' flag, then builds a BasicHttpBinding from the shared CO_g* settings and sends an APPLY request.
' It decodes the reply and passes any LicenseBlock XML to CO_license, saving it when its status is
' Valid. It then reloads the licenses table and records that a coupon was used. CO_WindowStatus
' reads CO_AgreedOnEULA and the registration and install flags to choose which tabs and panels are
' usable and which panel fills the form.
Imports System.ServiceModel
Imports System.Web
Imports System.Xml

Imports TGPResources

Imports A.DEX
Imports Dexterity.ApplicationRuntime

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration

    Inherits Microsoft.Dexterity.Shell.DexUIForm


    ''' <summary>
    ''' Applies the coupon typed in CO_txt_p_CouponCode for the email in CO_txtEmail, and reports
    ''' the outcome only through CO_advMessage. The parameter e is not read.
    ''' </summary>
    Private Sub CO_ApplyCouponToGetLicense(ByVal e As String)

        Dim Liniciar_i_Ok As Boolean
        Dim str_Response As String = ""
        Dim str_ErrorDescr As String = ""
        Dim str_WebService As String = "https://licensing.example:442/CO_advTitaniumGP_TGPLicenseCheck.asmx"
        Dim xmlResponse As New XmlDocument
        Dim xmlnLicense As Object
        Dim str_ParamXMLidentification As String

        Dim st_license_xml As String
        ' `1 = 0` is a comparison, so this assigns False. The flag turns True only when a returned
        ' license reports Valid, and it alone gates the success message and the table reload.
        Liniciar_i_Ok = 1 = 0
        st_license_xml = ""

        str_ParamXMLidentification = ""

        Try

            ' A stored value of "1" means a coupon was already applied, so the method stops before
            ' any network call.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("CO_advTitaniumGP_Coupon", "CO_CouponApplied", "", "0", False, False) = "1" Then

                CO_advTitaniumGP_TitaniumGP.CO_advMessage("A coupon was already applied on this installation.", "Coupon NOT APPLIED.", 1, 1, "", Color.Red)
                Exit Sub

            End If

            Dim basicBinding As ServiceModel.BasicHttpBinding = New BasicHttpBinding()
            Dim CO_MyEndPointAddress As ServiceModel.EndpointAddress
            ' The endpoint is created before the binding is configured. The binding's settings
            ' still apply because the client is only built from it further down.
            CO_MyEndPointAddress = daltaDex.VendorServiceAddress.For(str_WebService, basicBinding)

            Dim clientCO_SG As CO_advTitaniumGP_TGPLicenseCheckSoapClient

            basicBinding.Name = "CO_advTitaniumGP_TGPLicenseCheckSoap"
            basicBinding.AllowCookies = CO_gbol_AllowCookies
            basicBinding.MaxReceivedMessageSize = CO_gint_MaxReceivedMessageSize
            basicBinding.MaxBufferSize = CO_gint_MaxBufferSize
            basicBinding.MaxBufferPoolSize = CO_gint_MaxBufferPoolSize
            basicBinding.Security.Mode = CO_gbool_SecurityMode
            basicBinding.ReaderQuotas.MaxDepth = CO_gint_MaxDepth
            basicBinding.ReaderQuotas.MaxArrayLength = CO_gint_MaxArrayLength
            basicBinding.ReaderQuotas.MaxStringContentLength = CO_gint_MaxStringContentLength


            clientCO_SG = New CO_advTitaniumGP_TGPLicenseCheckSoapClient(basicBinding, CO_MyEndPointAddress)

            ' If building the instruction or calling the service throws, a message is shown and
            ' processing goes on. When the call itself fails, str_Response is still empty, so the
            ' empty-response message below is also shown.
            Try
                str_ParamXMLidentification = CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction("CO_advTitaniumGP", CO_txtEmail.Text, "")


                str_Response = clientCO_SG.Coupon("APPLY", str_ParamXMLidentification, CO_txt_p_CouponCode.Text)
                str_Response = CO_advTitaniumGP_tgpFunctions.CO_DecDataTGPInstruction(str_Response)

            Catch ex As Exception

                CO_advTitaniumGP_TitaniumGP.CO_advMessage("ERROR: " & ex.Message, "Registration ERRONEOUS.", 1, 1, "", Color.Red)

            End Try

            ' Strips a leading "??" marker before parsing. For example,
            ' "??<LicenseBlock>…</LicenseBlock>" becomes "<LicenseBlock>…</LicenseBlock>".
            If str_Response.Length > 0 Then
                If str_Response.Substring(0, 2) = "??" Then
                    str_Response = str_Response.Substring(2)
                End If
            End If

            If str_Response.Trim <> "" Then

                ' A reply that is not well-formed XML throws here and is caught by the outer
                ' handler. That skips both the success handling and the saving of the coupon flag.
                xmlResponse.LoadXml(str_Response)

                ' The path is evaluated from the document node, so it matches only a root element
                ' named LicenseBlock. The loop therefore runs at most once.
                For Each xmlnLicense In xmlResponse.SelectNodes("LicenseBlock")

                    st_license_xml = xmlnLicense.InnerXml
                    ' Assigning the inner XML is what lets CO_license compute the Status checked
                    ' next.
                    CO_license.LicenseXml = st_license_xml

                    If CO_license.Status = LicenseStatus.Valid Then
                        Liniciar_i_Ok = 1 = 1
                        CO_SaveLicense(CO_license.LicenseXml)

                    Else
                        ' Only a non-empty ERROR text sets str_ErrorDescr, and that value selects
                        ' the "not accepted" branch below.
                        If xmlResponse.SelectSingleNode("ERROR") Is Nothing = False Then
                            str_ErrorDescr = xmlResponse.SelectSingleNode("ERROR").InnerText
                        End If

                    End If
                Next

                ' The error description is checked before the literal "NORECORDSREAD" reply, and
                ' either case exits before the coupon flag is saved.
                If str_ErrorDescr.ToString <> "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("ERROR: " & "Coupon was not accepted.", "Registration ERRONEOUS.", 1, 1, "", Drawing.Color.Red)
                    Exit Sub

                ElseIf str_Response = "NORECORDSREAD" Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("ERROR: " & "License reading failed.", "Registration ERRONEOUS.", 1, 1, "")
                    Exit Sub

                End If

            Else

                CO_advTitaniumGP_TitaniumGP.CO_advMessage("ERROR: " & "Response to installation of this Registration Code was unsuccesful.", "Registration ERRONEOUS.", 1, 1, "")

            End If

            ' Shown only when a license was validated and saved above. CO_LoadLicensesTable then
            ' refreshes the visible list.
            If Liniciar_i_Ok Then


                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Registration SUCCESSFUL.", "INSTRUCTION INSTALLATION FINISHED.", 1, 1, "", Drawing.Color.LimeGreen)

                CO_LoadLicensesTable()

            End If

            ' Marks the coupon as applied, which makes the check at the start of this method exit
            ' on later attempts. It is reached whenever no earlier Exit Sub or exception occurred,
            ' including when the reply was empty.
            CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig("CO_advTitaniumGP_Coupon", "CO_CouponApplied", "", "1", False)

        Catch ex As Exception

            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Coupon ERROR: " & ex.Message, "Registration ERRONEOUS.", 1, 1, "", Drawing.Color.Red)

        End Try

    End Sub

    ''' <summary>
    ''' Recomputes the enabled, visible and docked state of the tab buttons and panels from the
    ''' EULA, registration and install flags.
    ''' </summary>
    Private Sub CO_WindowStatus()

        Try

            With Me

                Dim CO_Debug As Boolean = CO_advTitaniumGP_TitaniumGP.CO_DebugWindow("CO_WindowStatus", "CO_advTitaniumGP.frmRegistration", "20191114")

                ' After EULA agreement every tab and panel is enabled and made visible, and only
                ' the choice of which panel fills the form remains.
                If CO_AgreedOnEULA Then


                    CO_chkAgree.Visible = True

                    CO_btn_t_Splash.Enabled = True
                    CO_btn_t_Registration.Enabled = True
                    CO_btn_t_Install.Enabled = True
                    CO_btn_t_Purchase.Enabled = True
                    CO_btn_t_License.Enabled = True
                    CO_pnlGroup.Enabled = True

                    CO_pnlSplash.Enabled = True
                    CO_pnlRegistration.Enabled = True
                    CO_pnlLicense.Enabled = True
                    CO_pnlInstall.Enabled = True
                    CO_pnlPurchase.Enabled = True
                    CO_pnlSplash.Visible = True
                    CO_pnlRegistration.Visible = True
                    CO_pnlLicense.Visible = True
                    CO_pnlInstall.Visible = True
                    CO_pnlPurchase.Visible = True

                    ' A saved registration makes the registration panel fill the form. Otherwise,
                    ' having all companies installed makes the install panel fill it.
                    If CO_SavedRegistrationFlag = True Then
                        CO_pnlRegistration.Visible = 1 = 1
                        CO_pnlRegistration.Dock = DockStyle.Fill

                    ElseIf CO_AllCompaniesInstalled = True Then
                        CO_pnlInstall.Visible = 1 = 1
                        CO_pnlInstall.Dock = DockStyle.Fill

                    ElseIf CO_AllCompaniesInstalled And CO_SavedRegistrationFlag Then

                        CO_pnlRegistration.Visible = 1 = 1
                        CO_pnlRegistration.Dock = DockStyle.Fill

                    End If


                Else

                    ' Without agreement only the splash tab and panel stay usable. Each `1 = 2`
                    ' evaluates to False.
                    CO_pnlSplash.Dock = DockStyle.Fill


                    CO_btn_t_Splash.Enabled = True
                    CO_btn_t_Registration.Enabled = 1 = 2
                    CO_btn_t_Install.Enabled = 1 = 2
                    CO_btn_t_Purchase.Enabled = 1 = 2
                    CO_btn_t_License.Enabled = 1 = 2
                    CO_pnlGroup.Enabled = 1 = 2

                    CO_pnlSplash.Enabled = True
                    CO_pnlRegistration.Enabled = 1 = 2
                    CO_pnlLicense.Enabled = 1 = 2
                    CO_pnlInstall.Enabled = 1 = 2
                    CO_pnlPurchase.Enabled = 1 = 2

                End If

                Dim CO_advTITANIUM_ModuleName_App As String = "CO_advTITANIUM_ModuleName"
                Dim CO_advTITANIUM_ModuleNickName_App As String = "CO_advTITANIUM"

                ' And does not short-circuit, so CO_TGPADVConfigDYN is evaluated even when the
                ' config check fails. The green image is only set here and never cleared.
                If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(CO_advTITANIUM_ModuleName_App _
                                , CO_advTITANIUM_ModuleNickName_App _
                                , "", "", False, False) = "1" And
                                  CO_advTitaniumGP_TitaniumGP.CO_TGPADVConfigDYN Then
                    CO_picRegistrationStatus.Image = My.Resources.tab_flag_green

                End If


            End With

        Catch ex As Exception

            ' Any exception while updating controls is reported and the remaining updates are
            ' skipped.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("ERROR: " & ex.Message, "System CO ERROR!", 1, 1, "")

        End Try
    End Sub

    Private Sub CO_VerifyRegistrationAtTitaniumGP()

    End Sub

    Private Sub CO_TGPLicenseStatus()

    End Sub

End Class
End Namespace
