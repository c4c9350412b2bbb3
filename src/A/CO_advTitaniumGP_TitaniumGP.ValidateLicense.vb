Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports System.ServiceModel
Imports System.Web
Imports System.Type
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Reflection
Imports System.ComponentModel
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Strings
Imports Microsoft.VisualBasic.FileIO
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Windows.Forms
Imports System.Windows.Forms.MessageBox
Imports Microsoft.Win32
Imports DynamicDotNetTWAIN
Imports System.Drawing.Imaging
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.Services.Client
Namespace A

Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn

#Region "WORKING FUNCTIONS"

    Public Shared Function CO_ValidateLicense() As String

        Try

            Dim strGPVersion As String = ""
            Dim strProduct As String = ""
            Dim goodlicense As String = ""
            Dim strProd As String = ""
            Dim numberOfUsers As Integer = 0
            Dim sqlCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim sqlCommand2 As SqlClient.SqlCommand = New SqlClient.SqlCommand
            Dim tgplic As New CO_TGPADVLicense
            Dim strSQL As String = ""
            Dim bExpired As Boolean = False
            Dim bDomainUser As Boolean = False
            Dim bNumberOfUsers As Boolean = False

            Dim myLicense As String
            Dim BadLicense As String
            Dim dateExpiration As String
            Dim dateSDate As String
            Dim sqlReader As SqlClient.SqlDataReader
            Dim Extender As String

            myLicense = ""
            BadLicense = ""
            Extender = Dynamics.Globals.SiteName.Value.ToString.Trim

            Try
                strProd = ""
                dateExpiration = "01/01/1900"
                dateSDate = ""
                CO_rFeatureElastic = False
                CO_rFeatureCopyPaste = False
                CO_rFeatureSearch = False
                CO_rFeatureSaveToExcel = False
                CO_rFeatureNextID = False
                CO_rFeatureFreeVersion = False
                CO_rFeatureTGPExecute = False
                CO_rFeatureTGPRemember = False
                CO_rFeatureTGPPasswordReset = False
                CO_rFeatureTGPValidate = False
                CO_rFeatureAdmin = False
                CO_rFeatureTGPRemoteControl = False

                If Dynamics.Globals.CompanyId.Value = 2050 And (Dynamics.Globals.IntercompanyId.Value = "TITANIUM" = True Or Dynamics.Globals.CompanyName.Value.Trim = "Barcelona Training Center") = True Then
                    CO_FreeVersion = True

                    If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig("tgp", "Value", "", "TitaniumGP", True, True) = "TRUE" Then
                        CO_DemoVersion = True
                    End If
                End If

                If CO_rFeatureFreeVersion = True Then
                    CO_FreeVersion = True
                End If

                If Dynamics.Globals.CompanyId.Value = 2050 And (Dynamics.Globals.IntercompanyId.Value.ToString.ToUpper.Trim = "TITANIUM" = True Or Dynamics.Globals.CompanyName.Value.Trim = "Barcelona Training Center") = True Then
                    CO_FreeVersion = True
                    CO_rFeatureElastic = True
                    CO_rFeatureCopyPaste = True
                    CO_rFeatureSearch = True
                    CO_rFeatureSaveToExcel = True
                    CO_rFeatureNextID = True
                    CO_rFeatureTGPValidate = True
                    CO_rFeatureTGPRemember = True
                    CO_EnabledPasswordReset = True
                    CO_EnabledAdmin = True
                End If

                CO_sConnOpen(True)

                sqlCommand = New SqlClient.SqlCommand
                sqlCommand.CommandType = CommandType.Text
                sqlCommand.Connection = CO_sConn

                strSQL = "SELECT " & "*" & " FROM [" & CO_TGPSystemDatabase.Trim.Replace("]", "]]") & "].[dbo].[CO_tClientNoSystemD]"
                strSQL = strSQL & " WHERE [DEX_ROW_ID] > 0 and [SiteName] = @SiteName"

                sqlCommand.CommandText = strSQL
                sqlCommand.CommandTimeout = 0
                sqlCommand.Connection = CO_sConn
                sqlCommand.Parameters.Clear()
                sqlCommand.Parameters.AddWithValue("@SiteName", CO_TGPSystemDatabase.Trim)

                sqlReader = sqlCommand.ExecuteReader
                If sqlReader.Read Then
                    bDomainUser = IIf(sqlReader.Item("rDomainUser") = "1", True, False)
                End If

                sqlReader.Close()
                sqlCommand.Dispose()

                If bDomainUser = True Then
                    strSQL = "SELECT " & "*" & " FROM [" & CO_TGPSystemDatabase.Trim.Replace("]", "]]") & "].[dbo].[CO_tClients]"
                    strSQL = strSQL & " WHERE [DEX_ROW_ID] > 0 and [SiteName] = @SiteName and [dateInactive] in ('', '01/01/1900')"
                Else
                    strSQL = "SELECT " & "*" & " FROM [" & CO_TGPSystemDatabase.Trim.Replace("]", "]]") & "].[dbo].[CO_tClients]"
                    strSQL = strSQL & " WHERE [DEX_ROW_ID] > 0 and [SiteName] = @SiteName and [dateInactive] in ('', '01/01/1900')"
                End If

                sqlCommand.CommandText = strSQL
                sqlCommand.CommandTimeout = 0
                sqlCommand.Connection = CO_sConn
                sqlCommand.Parameters.Clear()
                sqlCommand.Parameters.AddWithValue("@SiteName", CO_TGPSystemDatabase)

                sqlReader = sqlCommand.ExecuteReader
                If sqlReader.HasRows = True Then
                    bNumberOfUsers = True
                End If

                While sqlReader.Read
                    If sqlReader.Item("serialNumber").ToString.Trim <> "" Then

                        ' Leer llave secreta generada por el tgpProc 
                        tgplic = Nothing
                        tgplic = CO_CreateLicenseObject()

                        tgplic.CO_GPSerial = Encrypt.Md5DecryptionKey
                        tgplic.CO_GPLicense = sqlReader.Item("serialNumber").ToString.Trim

                        If tgplic.CO_LicError = True Then

                        Else
                            'NO ERROR

                            strProd = ""
                            dateExpiration = "01/01/1900"
                            dateSDate = ""
                            If tgplic.Product.IndexOf("[") > 0 Then
                                strProduct = tgplic.CO_GetLicenseValue("Product-", "[")
                                strProd = tgplic.CO_GetLicenseValue("Site-", "[")
                                dateExpiration = tgplic.CO_GetLicenseValue("Exp-", "[")
                                dateSDate = tgplic.CO_GetLicenseValue("Users-", "[")

                                If IsNumeric(tgplic.CO_GetLicenseValue("GPU-", "[")) Then
                                    numberOfUsers = CInt(tgplic.CO_GetLicenseValue("GPU-", "["))
                                Else
                                    numberOfUsers = 0
                                End If

                                If dateSDate = "Training" And dateExpiration = "" Then
                                    dateExpiration = "01/01/2100"
                                End If
                            End If

                            If Extender.ToUpper.Trim <> "" And strProd.ToUpper.Trim <> "" And Extender.ToUpper.Trim <> "TITATNIUM" And Extender.ToUpper.Trim <> strProd.ToUpper.Trim Then
                                goodlicense = goodlicense & " LICENSE SITE DOES NOT MATCH: " & Extender & " / " & strProd
                            Else
                                strGPVersion = CO_advTitaniumGP_tgpFunctions.CO_GetGPVersion & " LICENSE PRODUCT DOES NOT MATCH"
                                If strGPVersion.Substring(1, 11) = "TitaniumGP," And strProduct <> "TitaniumGP" And dateSDate <> "Training" And dateSDate <> "Demo" Then
                                    goodlicense = goodlicense & " LICENSE VERSION DOES NOT MATCH: " & strGPVersion & " / " & strProduct
                                Else
                                    If tgplic.CO_ExpirationDate < Today Then
                                        BadLicense = BadLicense & " License expired on " & tgplic.CO_ExpirationDate.ToShortDateString & "."
                                        bExpired = True
                                    Else
                                        If IsDate(dateExpiration) Then
                                            If tgplic.CO_ExpirationDate < CDate(dateExpiration) Then
                                                dateExpiration = tgplic.CO_ExpirationDate.ToShortDateString
                                            End If

                                            If CDate(dateExpiration) > CO_ServerDate.AddDays(0) And (CDate(dateExpiration) > CO_ServerDate.AddDays(30)) = False Then
                                                bNumberOfUsers = True
                                            End If

                                            If CDate(dateExpiration) < Today Then
                                                bExpired = True
                                                Continue While
                                            End If
                                        End If

                                        If CO_GPNumberOfUsers > numberOfUsers Then
                                            goodlicense = goodlicense & " NUMBER OF USERS EXCEEDED: " & CO_GPNumberOfUsers.ToString & " ALLOWED: " & numberOfUsers.ToString
                                        Else
                                            If strProd Is Nothing Then
                                                goodlicense = goodlicense & " LICENSE SITE IS MISSING"
                                                CO_ValidateLicense = goodlicense
                                            Else
                                                CO_advTitaniumGP_tgpFunctions.CO_SetLicenseFeatures(tgplic)
                                            End If
                                        End If
                                    End If
                                End If
                            End If

                        End If

                    End If

                End While
                sqlReader.Close()

                If bDomainUser = True And bNumberOfUsers = True Then
                    myLicense = ""
                    myLicense = CO_advTitaniumGP_tgpFunctions.CO_DownloadLicensesFromTitaniumGP()
                    If myLicense = "OK" Then
                        CO_DeleteExpiredLicenses(1)
                    Else
                        If CDate(dateExpiration) < CO_ServerDate Then
                            BadLicense = BadLicense & " License expires on " & CDate(dateExpiration).ToShortDateString & "."
                        End If
                    End If
                End If

                CO_DeleteExpiredLicenses(0)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Help Desk")
            End Try

            If CO_rFeatureElastic = True Or CO_rFeatureCopyPaste = True Or CO_rFeatureSearch = True Or CO_rFeatureSaveToExcel = True Or CO_rFeatureNextID = True Or CO_rFeatureTGPExecute = True Or CO_rFeatureTGPRemember = True Or CO_rFeatureTGPValidate = True Or CO_rFeatureAdmin = True Or CO_rFeatureTGPRemoteControl = True Then
                BadLicense = ""
                CO_rFeatureFreeVersion = False
            End If

            goodlicense = goodlicense & BadLicense

            CO_GoodLicense = False
            If goodlicense.Trim = "" Then
                If CO_rFeatureElastic = True Or CO_rFeatureCopyPaste = True Or CO_rFeatureSearch = True Or CO_rFeatureSaveToExcel = True Or CO_rFeatureFreeVersion = True Or CO_rFeatureNextID = True Or CO_rFeatureTGPExecute = True Or CO_rFeatureTGPRemember = True Or CO_rFeatureTGPValidate = True Or CO_rFeatureAdmin = True Or CO_rFeatureTGPRemoteControl = True Then
                    CO_GoodLicense = True
                End If
                CO_DisabledTitaniumGP = True
            Else
                CO_advLogging("Validate TitaniumGP License->" & "HOT ZONE" & "->Error on TRY not set features license", "Health Check", "", goodlicense)
            End If

            Return goodlicense

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Help Desk")
            Return "Error on License " & ex.Message
        End Try

    End Function


#End Region

End Class

End Namespace
