Imports System.Security.Cryptography
Imports System

Imports System.Resources
Imports System.Reflection
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Convert
Imports System.Data.SqlClient
Imports System.Windows.Forms

Imports Microsoft.Dexterity.Shell 'required for DEX_SQL Use
Imports System.String
Imports Microsoft.Dexterity.Applications
Imports System.ServiceModel
Imports System.ServiceModel.Description


Imports System.Drawing

Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits DexUIForm


#Region " Customer Creation "
    Private Sub CO_CreateSubscriptionCustomer()
        Dim cmd As New SqlClient.SqlCommand
        Dim ReturnValue As String = ""
        Dim SBHTTP As String = "http://www.bluepeak.example/WebServices/CO_advTitaniumGP_CreateSubscription/CO_advTitaniumGP_CreateSubscription.asmx"
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            If CO_IsConnectedToInternet = False Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("In order to proceed with the registration, The new user must verify that they are connected to the internet.", "Internet Connection Required")
            Else
                If CO_txt_Bill_FirstName.Text.Trim = "" Or CO_txt_Bill_LastName.Text.Trim = "" Or CO_txt_Bill_Address1.Text.Trim = "" Or CO_txt_Bill_City.Text.Trim = "" Or CO_txt_Bill_State.Text.Trim = "" Or CO_txt_Bill_Postal.Text.Trim = "" Or CO_txt_Bill_Email.Text.Trim = "" Then
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Please complete the form by entering all the information in the fields before clicking on the Purchase Subscription button.", "Missing Bill Information")
                Else

                    Dim binding As New BasicHttpBinding
                    Dim endpoint As EndpointAddress = daltaDex.VendorServiceAddress.For(SBHTTP, binding)
                    binding.[Name] = "CO_advTitaniumGP_CreateSubscriptionSoap"
                    binding.AllowCookies = False
                    binding.MaxReceivedMessageSize = 50000
                    binding.MaxBufferSize = 50000
                    binding.MaxBufferPoolSize = 524288
                    binding.Security.Mode = BasicHttpSecurityMode.None
                    binding.ReaderQuotas.MaxDepth = 32
                    binding.ReaderQuotas.MaxArrayLength = 16384
                    binding.ReaderQuotas.MaxStringContentLength = 8192

                    Dim service As New CO_advTitaniumGP_CreateSubscriptionSoapClient(binding, endpoint)

                    Dim xmlData As String = ""
                    xmlData = "<CO_advTitaniumGP_CreateSubscription>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Accnt>" & CO_advTitaniumGP_TitaniumGP.CO_TGPAccountNumber & "</CO_advTitaniumGP_Accnt>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Serial>" & Dynamics.Globals.SiteName.Value.ToString().Replace("DYNAMICS-", "").Trim() & "</CO_advTitaniumGP_Serial>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_TradingAs>" & CStr(CO_txt_Bill_Company.Text) & "</CO_advTitaniumGP_Bill_TradingAs>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_Address1>" & CStr(CO_txt_Bill_Address1.Text) & "</CO_advTitaniumGP_Bill_Address1>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_Address2>" & "</CO_advTitaniumGP_Bill_Address2>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_City>" & CStr(CO_txt_Bill_City.Text) & "</CO_advTitaniumGP_Bill_City>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_State>" & CStr(CO_txt_Bill_State.Text) & "</CO_advTitaniumGP_Bill_State>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_Postal>" & CStr(CO_txt_Bill_Postal.Text) & "</CO_advTitaniumGP_Bill_Postal>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_Country>" & CStr(CO_txt_Bill_Country.Text) & "</CO_advTitaniumGP_Bill_Country>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_Phone>" & CStr(CO_txt_Bill_Phone.Text) & "</CO_advTitaniumGP_Bill_Phone>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_FirstName>" & CStr(CO_txt_Bill_FirstName.Text) & "</CO_advTitaniumGP_Bill_FirstName>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_LastName>" & CStr(CO_txt_Bill_LastName.Text) & "</CO_advTitaniumGP_Bill_LastName>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Bill_Email>" & CStr(CO_txt_Bill_Email.Text) & "</CO_advTitaniumGP_Bill_Email>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Users>" & CO_advTitaniumGP_TitaniumGP.CO_GPNumberOfUsers.ToString() & "</CO_advTitaniumGP_Users>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Version>" & CO_advTitaniumGP_tgpFunctions.CO_GetGPVersion() & "</CO_advTitaniumGP_Version>"
                    xmlData = xmlData & "<CO_advTitaniumGP_Partner>" & CO_txtGPPartner.Text & "</CO_advTitaniumGP_Partner>"
                    xmlData = xmlData & "</CO_advTitaniumGP_CreateSubscription>"

                    ReturnValue = service.CO_CreateCustomer("<SERVICE_PASSWORD>", CO_EncryptDocument(xmlData.ToString()), "")


                    If ReturnValue.Length > 72 Then
                        If ReturnValue.ToString().Substring(0, 9) = "192.168.2" <> True Then
                            Dim ConfigFilePath As String = "CO_SubscriptionReg.config"
                            Dim ConfigFilePassPhrase As String = "<CONFIG_PASSPHRASE>"
                            Dim GenMessage As String = CO_advTitaniumGP_tgpFunctions.CO_tgpSaveConfig(ConfigFilePath, ConfigFilePassPhrase, "", ReturnValue.ToString(), True)
                            CO_lbl_PurchaseMessage.Text = "Congratulations, you now have a subscription account at Bluepeak Software, please take note of the following detail and store them somewhere safe for future reference." & ReturnValue

                        Else
                            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error - could not allocated a subscription number for your company, please contact support@bluepeak.example for more information." & ReturnValue.ToString(), "Error Encountered", , , , Color.Red)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("An error has occured - " & ex.Message, "Initial Creation Error")
        End Try
    End Sub
#End Region
End Class
End Namespace
