Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "Local Variables"

#End Region


    Private Sub CO_DownloadLicensesFromTitaniumGP()
        Dim CO_InternetAccess As Boolean
        Dim CO_VelveTiaLink As String = CO_advString(CO_advListString(11, 39, 1))
        Dim CO_LicenseCode As String = ""
        Dim CO_LicenseData As String = ""
        Dim CO_tgpClient As String = ""

        Dim xmlTGPInstruction As Xml.XmlDocument = New Xml.XmlDocument

        Dim myNode As Object

        CO_InternetAccess = False

        Try

            Dim CO_Binding As New ServiceModel.BasicHttpBinding()
            Dim CO_CoEndPointAddress As ServiceModel.EndpointAddress = daltaDex.VendorServiceAddress.For(CO_VelveTiaLink, CO_Binding)

            CO_Binding.Name = CO_advString(CO_AdvTX4Invoice_frmSubscription(100))
            CO_Binding.AllowCookies = True
            CO_Binding.MaxReceivedMessageSize = 2147483647
            CO_Binding.MaxBufferSize = 2147483647
            CO_Binding.MaxBufferPoolSize = 2147483647
            CO_Binding.Security.Mode = ServiceModel.BasicHttpSecurityMode.None
            CO_Binding.ReaderQuotas.MaxDepth = 2147483647
            CO_Binding.ReaderQuotas.MaxArrayLength = 2147483647
            CO_Binding.ReaderQuotas.MaxStringContentLength = 2147483647

            Dim CO_client As New CO_advTitaniumGP_TGPLicenseCheckSoapClient(CO_Binding, CO_CoEndPointAddress)

            Try

                CO_tgpClient = CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(100, "", "")
                CO_LicenseData = CO_client.GetLatestLicense(3, CO_tgpClient, "")

                CO_LicenseData = CO_advTitaniumGP_tgpFunctions.CO_DecDataTGPInstruction(CO_LicenseData)
                If CO_LicenseData.Length > 9 Then
                    If CO_LicenseData.Substring(3, 6) = CO_advTGPCnvT(50) Then
                        CO_LicenseData = CO_LicenseData.Substring(9)
                    End If
                End If


                xmlTGPInstruction.XmlResolver = Nothing
                xmlTGPInstruction.LoadXml(CO_LicenseData)

                For Each myNode In xmlTGPInstruction.SelectNodes(CO_advTGPCnvT(51))
                    CO_LicenseCode = myNode.InnerText
                    CO_license.CO_License = CO_LicenseCode
                    If CO_license.CO_Status = 4 Then
                        If CO_advTitaniumGP_tgpFunctions.CO_IsExpiredLicense(CO_license) = False Then
                            Dim CO_GoodToGo As Boolean = CO_advTitaniumGP_TitaniumGP.CO_SaveLicenseToDB(CO_license.CO_License, "", "", "", "", "", "", "", "", "", "", "", "")
                            If CO_GoodToGo Then _
                           CO_InternetAccess = True
                        End If
                    End If
                Next myNode

                If CO_InternetAccess = True Then
                    Dim CO_AddedLicenses As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advListString(10, 33, 1), CO_advListString(16, 15, 1), 1, 0, "", Nothing, CO_advListString(16, 14, 1))
                    Exit Sub
                Else
                    Dim CO_ValidationMessage As String = CO_advTitaniumGP_TitaniumGP.CO_ValidateLicense()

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
                End If
            Catch ex As Exception
            End Try

            ' TGP License is incorrect
            If CO_LicenseData = CO_advListString(0, 0, 1) Or CO_LicenseCode = CO_advListString(0, 0, 1) Then

                Dim CO_Response1 As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advListString(19, 63, 1), _
                                          CO_advListString(16, 15, 1), 1, 0, "", Nothing, CO_advListString(16, 14, 1))
                Exit Sub

            End If

            If CO_advTitaniumGP_TitaniumGP.CO_GoodLicense And CO_InternetAccess Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_advListString(19, 64, 1), _
                                                      CO_advListString(16, 15, 1), 1, 0, "", Color.LimeGreen, CO_advListString(16, 14, 1))
            End If

        Catch ex As Exception

            Dim CO_RespuestaX3 As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage( _
            CO_advListString(15, 43, 1) & ex.Message, CO_advListString(16, 15, 1), 1, 0, "", Color.Red, CO_advListString(16, 14, 1))
        End Try
    End Sub


End Class
End Namespace
