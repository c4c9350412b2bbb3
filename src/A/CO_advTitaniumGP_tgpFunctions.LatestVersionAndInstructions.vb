Imports Microsoft.Dexterity.Applications
Imports System.Security

Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

   Public Shared Function CO_GetLatestTitaniumGPVersion() As String

      Dim CO_Binding As System.ServiceModel.BasicHttpBinding
      Dim CO_FileStream As IO.FileStream
      Dim CO_Bytes As Byte()
      Dim CO_DataBytes As Byte()
      Dim CO_Address As System.ServiceModel.EndpointAddress
      Dim CO_TempFile As String
      Dim CO_OutStream As IO.FileStream
      Dim CO_Result As String
      Dim CO_Step As Integer
      Dim CO_MemoryStream As IO.MemoryStream
      Dim CO_TempPath As String
      Dim CO_ServiceUrl As String
      Dim CO_DownloadPath As String
      Dim CO_Client As CO_advTitaniumGP_CheckUpdatesSoapClient
      Dim CO_Request As String
      Dim CO_LatestVersion As String
      Dim CO_Latest As Version
      Dim CO_Current As Version
      Dim CO_Color As Color

      CO_ServiceUrl = "https://updates.example/CheckUpdates.asmx"
      CO_TempPath = IO.Path.GetTempPath()
      CO_MemoryStream = New IO.MemoryStream()
      CO_TempFile = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
      CO_OutStream = Nothing
      CO_Bytes = Nothing
      CO_DataBytes = Nothing
      CO_FileStream = Nothing
      CO_DownloadPath = IO.Path.GetTempPath()
      CO_Step = 0

      If CO_CheckForInternetConnection() = False Then
         CO_Result = ""
      Else
         CO_Binding = New System.ServiceModel.BasicHttpBinding()
         CO_Result = ""
         CO_Binding.Name = "CheckUpdatesSoap"
         CO_Binding.AllowCookies = False
         CO_Binding.MaxReceivedMessageSize = 65536
         CO_Binding.MaxBufferSize = 65536
         CO_Binding.MaxBufferPoolSize = 524288
         CO_Binding.Security.Mode = System.ServiceModel.BasicHttpSecurityMode.Transport
         CO_Binding.ReaderQuotas.MaxDepth = 32
         CO_Binding.ReaderQuotas.MaxArrayLength = 16384
         CO_Binding.ReaderQuotas.MaxStringContentLength = 8192
         CO_Address = daltaDex.VendorServiceAddress.For(CO_ServiceUrl, CO_Binding)
         CO_Client = New CO_advTitaniumGP_CheckUpdatesSoapClient(CO_Binding, CO_Address)

         Try
            CO_Step = 1
            CO_TripleDesDwn.Key = CO_TruncateHash("<update-key>", CO_TripleDesDwn.KeySize \ 8)
            CO_TripleDesDwn.IV = CO_TruncateHash("", CO_TripleDesDwn.BlockSize \ 8)
            CO_Step = 2
            CO_Request = CO_EncDataDWN(CStr(CO_xmlTGPInstruction("CHECK_VERSION", "", "")))
            CO_Step = 3

            If CO_Client Is Nothing Then
               CO_advTitaniumGP_TitaniumGP.CO_advMessage("The update service could not be reached.", "Check for Updates", 0, 0, "", CO_Color, "OK")
            End If

            If CO_Client.CO_CurrentVersion(CO_Request) Is Nothing Then
               CO_advTitaniumGP_TitaniumGP.CO_advMessage("The update service returned no version for: " & CO_Request, "Check for Updates", 0, 0, "", CO_Color, "OK")
            End If

            CO_LatestVersion = CO_Client.CO_CurrentVersion(CO_Request)
            If CO_LatestVersion.Trim() = "" Then CO_LatestVersion = "0.0.0.0"
            CO_Latest = New Version(CO_LatestVersion.Replace("v", ""))
            CO_Step = 4
            CO_Current = Reflection.Assembly.GetExecutingAssembly().GetName().Version
            CO_Step = 5
            CO_Result = ""

            Select Case CO_Latest.CompareTo(CO_Current)
               Case 0
                  CO_Result = "CURRENT"
               Case 1
                  CO_Result = "UPDATE"
               Case -1
                  CO_Result = "NEWER"
            End Select

            CO_Step = 6

         Catch CO_NullEx As NullReferenceException
            CO_Result = ""
         Catch CO_AccessEx As UnauthorizedAccessException
            CO_Result = ""
         Catch CO_WebEx As Net.WebException
            CO_Result = ""
         Catch CO_Ex As Exception
            CO_Result = ""
         Finally
            Try
               CO_Client.Close()
            Catch
               CO_Client.Abort()
            End Try
         End Try
      End If

      Return CO_Result

   End Function

   Public Shared Function CO_xmlTGPInstruction(ByVal CO_instruction As String, Optional ByVal CO_TGPSubscriptionNumber As String = "", Optional ByVal CO_TGPMachineID As String = "") As Object

      Dim CO_RetValue As String = ""

      Dim CO_xmlFeatures = ""

      Try

         CO_xmlFeatures = "<FEATURES>"

         CO_xmlFeatures += If(CO_advTitaniumGP_TitaniumGP.CO_tgpFixedAssets, "<FEATURE name=""Fixed Assets"" />", "")

         CO_xmlFeatures += If(CO_advTitaniumGP_TitaniumGP.CO_tgpAnalyticalAccounting, "<FEATURE name=""Analytical Accounting"" />", "")

         CO_xmlFeatures += If(CO_advTitaniumGP_TitaniumGP.CO_tgpProjectAccounting, "<FEATURE name=""Project Accounting"" />", "")

         CO_xmlFeatures += If(CO_advTitaniumGP_TitaniumGP.CO_tgpFieldService, "<FEATURE name=""Field Service"" />", "")

         CO_xmlFeatures += If(CO_advTitaniumGP_TitaniumGP.CO_tgpCollections, "<FEATURE name=""Collections"" />", "")

         CO_xmlFeatures += If(CO_advTitaniumGP_TitaniumGP.CO_tgpHumanResources, "<FEATURE name=""Human Resources"" />", "")

         CO_xmlFeatures = "<PRODUCTS>"

         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureElastic, "<PRODUCT name=""TitaniumGP for Elastic UI""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledElastic, " enabled=""true""/>", " />"), "")

         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureCopyPaste, "<PRODUCT name=""TitaniumGP Copy and Paste Across Records""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledCopyPaste, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureSearch, "<PRODUCT name=""TitaniumGP Extended \ 'Free' Search""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledSearch, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureSaveToExcel, "<PRODUCT name=""TitaniumGP Seamless Save To Excel""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledSaveToExcel, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureNextID, "<PRODUCT name=""TitaniumGP Next Available Nnn""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledNextID, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemember, "<PRODUCT name=""TitaniumGP Remember Login Information""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledRemember, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPRemoteControl, "<PRODUCT name=""TitaniumGP Multi Company Remote Control""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledRemoteControl, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPPasswordReset, "<PRODUCT name=""TitaniumGP Password Reset""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledPasswordReset, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPExecute, "<PRODUCT name=""TitaniumGP Execute any macro, reporting or stored procedure""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledExecute, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureTGPValidate, "<PRODUCT name=""TitaniumGP Use ADAX to Validate WPfG Reports""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledValidate, " enabled=""true""/>", " />"), "")
         CO_xmlFeatures &= If(CO_advTitaniumGP_TitaniumGP.CO_rFeatureFreeVersion, "<PRODUCT name=""TitaniumGP Free Version wIth No Subscription""" & If(CO_advTitaniumGP_TitaniumGP.CO_EnabledFreeVersion, " enabled=""true""/>", " />"), "")


         CO_RetValue = "<INSTRUCTION>"

         CO_RetValue += "<INSTRUCTION_TYPE>" & CO_instruction & "</INSTRUCTION_TYPE>"
         CO_RetValue += "<TGP_ACCOUNT_NUMBER>" & CO_advTitaniumGP_TitaniumGP.CO_TGPAccountNumber & "</TGP_ACCOUNT_NUMBER>"
         CO_RetValue += "<TGP_CUSTOMER_ID>" & CO_advTitaniumGP_TitaniumGP.CO_SubscriptionCustomerID & "</TGP_CUSTOMER_ID>"
         CO_RetValue += "<TGP_SUBSCRIPTION_NUMBER>" & SecurityElement.Escape(Dynamics.Globals.SiteName.Value.ToString.Replace("Do Not Use SiteMgr.", "").Trim()) & "</TGP_SUBSCRIPTION_NUMBER>"
         CO_RetValue += "<TGP_LICENSE_NUMBER>" & CO_TGPSubscriptionNumber & "</TGP_LICENSE_NUMBER>"
         CO_RetValue += "<TGP_MACHINE_ID>" & CO_Soundex(SecurityElement.Escape(CO_advTitaniumGP_TitaniumGP.CO_SQLServerName)) & "</TGP_MACHINE_ID>" & CO_xmlFeatures & "</PRODUCTS>"
         CO_RetValue += "<TGP_SQL_SERVER_VERSION>" & SecurityElement.Escape(CO_advTitaniumGP_tgpInitialize.CO_SQLServerVersion()) & "</TGP_SQL_SERVER_VERSION>"
         CO_RetValue += "<TGP_GP_VERSION>" & CO_advTitaniumGP_TitaniumGP.CO_DynamicsGPVersion & "</TGP_GP_VERSION>"
         CO_RetValue += "<TGP_APP_VERSION>" & My.Resources.TGPforGP.ToString & "</TGP_APP_VERSION>"
         CO_RetValue += "<TGP_APP_BUILD>" & Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString.Trim & "</TGP_APP_BUILD>"
         CO_RetValue += "<TGP_DATETIME>" & SecurityElement.Escape(Now().ToUniversalTime.ToString()) & "</TGP_DATETIME>"
         CO_RetValue += "<TGP_OSVERSION>" & SecurityElement.Escape(CO_TGPMachineID) & "</TGP_OSVERSION>"
         CO_RetValue += "<TGP_COUNTRY_REGION_CODE>" & CO_advTitaniumGP_TitaniumGP.CO_GPNumberOfUsers.ToString & "</TGP_COUNTRY_REGION_CODE>"

         CO_RetValue += "</INSTRUCTION>"

      Catch ex As Exception 'any exception as ex
         CO_advTitaniumGP_TitaniumGP.CO_advLogging("CO_tgpFunctions", "Error", CO_RetValue, ex.Message)
      Finally
         CO_xmlTGPInstruction = CO_EncDataTGPInstruction(CO_RetValue)
      End Try

   End Function

   Public Shared Function CO_Soundex( _
  ByVal CO_homophonString As String) _
As String

      Return CO_Soundex(CO_homophonString, 4)

   End Function

End Class
End Namespace
