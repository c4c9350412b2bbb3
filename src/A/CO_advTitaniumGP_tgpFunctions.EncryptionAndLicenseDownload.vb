Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Security.Cryptography
Imports System.ServiceModel

Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions

    Public Shared Function CO_Soundex(ByVal data As String, ByVal length As Integer) As String
        'Purpose:	Build a soundex string from a character String.
        'Inputs:    data        String to convert to soundex value
        '	        length	    Length of soundex value to extract
        'Returns:	Soundex string

        Dim len As Integer
        Dim value As String
        Dim result As System.Text.StringBuilder
        Dim sdArray() As Char
        Dim code As Integer
        Dim ptr As Integer
        Dim ix As Integer
        Dim lastCode As Integer

        Try
            value = ""
            len = data.Length

            If len > 0 Then
                data = data.ToUpper()
                sdArray = data.ToCharArray()

                result = New System.Text.StringBuilder
                result.Length = 0
                lastCode = -1
                code = 0
                result.Append(sdArray(0))
                ix = len - 1
                For ptr = 1 To ix
                    Select Case sdArray(ptr)
                        Case "A"c, "E"c, "I"c, "O"c, "U"c, "Y"c, "H"c, "W"c
                            code = 0
                            Exit Select
                        Case "B"c, "F"c, "P"c, "V"c
                            code = 1
                            Exit Select
                        Case "C"c, "G"c, "J"c, "K"c, "Q"c, "S"c, "X"c, "Z"c
                            code = 2
                            Exit Select
                        Case "D"c, "T"c
                            code = 3
                            Exit Select
                        Case "L"c
                            code = 4
                            Exit Select
                        Case "M"c, "N"c
                            code = 5
                            Exit Select
                        Case "R"c
                            code = 6
                            Exit Select
                    End Select

                    If code <> lastCode Then
                        If code <> 0 Then
                            result.Append(code)
                        End If
                    End If

                    If result.Length = length Then Exit For
                Next ptr

                len = result.Length
                If len < length Then result.Append("0"c, length - len)
                value = result.ToString()
            End If

            Return value
        Catch ex As Exception
            Dim aErr(16) As Object
            aErr(0) = data
            aErr(1) = length
            aErr(2) = len
            aErr(3) = CO_Soundex
            aErr(4) = value
            aErr(5) = result
            aErr(6) = sdArray
            aErr(7) = code
            aErr(8) = ptr
            aErr(9) = ix
            aErr(10) = lastCode
            CO_LogError(ex, aErr)
            Throw
        End Try
    End Function

    Private Shared Function CO_EncDataDWN(ByVal cInput As String) As String
        Dim xCrStream As CryptoStream
        Dim xOutputStream As MemoryStream
        Dim xBytes() As Byte

        Try
            ' convert from string to bytes.
            xBytes = System.Text.Encoding.Unicode.GetBytes(cInput)

            xOutputStream = New MemoryStream
            xCrStream = New CryptoStream(xOutputStream, CO_TripleDesDwn.CreateEncryptor, CryptoStreamMode.Write)

            xCrStream.Write(xBytes, 0, xBytes.Length)
            xCrStream.FlushFinalBlock()

            Return Convert.ToBase64String(xOutputStream.ToArray)
        Catch ex As Exception
            CO_LogError(ex, cInput, CO_EncDataDWN, xCrStream, xOutputStream, xBytes)
            Throw
        End Try
    End Function
    Public Shared Function CO_TruncateHash( _
        ByVal key As String, _
        ByVal length As Integer) As Byte()

        Dim hash() As Byte
        Dim keyBytes() As Byte
        Dim sha1 As SHA1CryptoServiceProvider

        Try
            sha1 = New SHA1CryptoServiceProvider
            ' Convert the secret to its byte representation.
            keyBytes = System.Text.Encoding.Unicode.GetBytes(key)
            hash = sha1.ComputeHash(keyBytes)

            ' Truncate the hash value.
            ReDim Preserve hash(length - 1)

            Return hash
        Catch ex As Exception
            Call CO_LogError(ex, key, length, hash, keyBytes, sha1, CO_TruncateHash)
            Throw
        End Try
    End Function
    Public Shared Function CO_EncData(ByVal cInput As String) As String
        Dim xCrStream As CryptoStream
        Dim xOutputStream As MemoryStream
        Dim xBytes() As Byte

        Try
            ' convert from string to bytes.
            xBytes = System.Text.Encoding.Unicode.GetBytes(cInput)

            xOutputStream = New MemoryStream
            xCrStream = New CryptoStream(xOutputStream, CO_advTitaniumGP_TitaniumGP.CO_TripleDes.CreateEncryptor, CryptoStreamMode.Write)

            xCrStream.Write(xBytes, 0, xBytes.Length)
            xCrStream.FlushFinalBlock()

            Return Convert.ToBase64String(xOutputStream.ToArray)
        Catch ex As Exception
            CO_LogError(ex, cInput, CO_EncData, xCrStream, xOutputStream, xBytes)
            Throw
        End Try
    End Function

    Public Shared Function CO_DecData(ByVal cInput As String) As String
        Dim xcrstream As CryptoStream, xBytes() As Byte, xOutputStream As MemoryStream, xEx As Exception

        Try
            CO_DecData = ""
            Try
                xBytes = Convert.FromBase64String(cInput)

                xOutputStream = New MemoryStream

                xcrstream = _
                   New CryptoStream( _
                          xOutputStream, _
                          CO_advTitaniumGP_TitaniumGP.CO_TripleDes.CreateDecryptor, _
                          CryptoStreamMode.Write _
                          )
                xcrstream.Write(xBytes, 0, xBytes.Length)
                xcrstream.FlushFinalBlock()

                CO_DecData = System.Text.Encoding.Unicode.GetString(xOutputStream.ToArray)
            Catch xEx
            End Try
        Catch ex As Exception
            Call CO_LogError(ex, cInput, CO_DecData, xcrstream, xBytes, xOutputStream, xEx)
            Throw
        End Try
    End Function
    Public Overloads Function CO_TruncateHashReg( _
    ByVal key As String, _
    ByVal length As Integer) As Byte()

        Dim hash() As Byte
        Dim keyBytes() As Byte
        Dim sha1 As SHA1CryptoServiceProvider

        Try
            sha1 = New SHA1CryptoServiceProvider
            ' Convert the secret to its byte representation.
            keyBytes = System.Text.Encoding.Unicode.GetBytes(key)
            hash = sha1.ComputeHash(keyBytes)

            ' Truncate the hash value.
            ReDim Preserve hash(length - 1)

            Return hash
        Catch ex As Exception
            Call CO_LogError(ex, Me, key, length, hash, keyBytes, sha1, CO_TruncateHashReg)
            Throw
        End Try
    End Function

    Public Overloads Function CO_EncDataReg(ByVal cInput As String) As String
        Dim xCrStream As CryptoStream
        Dim xOutputStream As MemoryStream
        Dim xBytes() As Byte

        Try
            ' convert from string to bytes.
            xBytes = System.Text.Encoding.Unicode.GetBytes(cInput)

            xOutputStream = New MemoryStream
            xCrStream = New CryptoStream(xOutputStream, CO_TripleDesReg.CreateEncryptor, CryptoStreamMode.Write)

            xCrStream.Write(xBytes, 0, xBytes.Length)
            xCrStream.FlushFinalBlock()

            Return Convert.ToBase64String(xOutputStream.ToArray)
        Catch ex As Exception
            CO_LogError(ex, Me, cInput, CO_EncDataReg, xCrStream, xOutputStream, xBytes)
            Throw
        End Try
    End Function

    Public Overloads Function CO_DecDataReg(ByVal cInput As String) As String
        Dim xcrstream As CryptoStream, xBytes() As Byte, xOutputStream As MemoryStream, xEx As Exception

        Try
            CO_DecDataReg = ""
            Try
                xBytes = Convert.FromBase64String(cInput)

                xOutputStream = New MemoryStream

                xcrstream = _
                   New CryptoStream( _
                          xOutputStream, _
                          CO_TripleDesReg.CreateDecryptor, _
                          CryptoStreamMode.Write _
                          )
                xcrstream.Write(xBytes, 0, xBytes.Length)
                xcrstream.FlushFinalBlock()

                CO_DecDataReg = System.Text.Encoding.Unicode.GetString(xOutputStream.ToArray)
            Catch xEx
            End Try
        Catch ex As Exception
            Call CO_LogError(ex, Me, cInput, CO_DecDataReg, xcrstream, xBytes, xOutputStream, xEx)
            Throw
        End Try
    End Function
    Public Shared Function CO_EncDataTGPInstruction(ByVal cInput As String) As String
        Dim xCrStream As CryptoStream
        Dim xOutputStream As MemoryStream
        Dim xBytes() As Byte

        Try
            ' convert from string to bytes.
            xBytes = System.Text.Encoding.Unicode.GetBytes(cInput)

            xOutputStream = New MemoryStream
            xCrStream = New CryptoStream(xOutputStream, CO_advTitaniumGP_TitaniumGP.CO_TripleDesTGPInstruction.CreateEncryptor, CryptoStreamMode.Write)

            xCrStream.Write(xBytes, 0, xBytes.Length)
            xCrStream.FlushFinalBlock()

            Return Convert.ToBase64String(xOutputStream.ToArray)
        Catch ex As Exception
            CO_LogError(ex, cInput, CO_EncDataTGPInstruction, xCrStream, xOutputStream, xBytes)
            Throw
        End Try
    End Function
    Public Shared Function CO_DecDataTGPInstruction(ByVal cInput As String) As String
        Dim xcrstream As CryptoStream, xBytes() As Byte, xOutputStream As MemoryStream, xEx As Exception

        Try
            CO_DecDataTGPInstruction = ""
            Try
                xBytes = Convert.FromBase64String(cInput)

                xOutputStream = New MemoryStream

                xcrstream = _
                   New CryptoStream( _
                          xOutputStream, _
                          CO_advTitaniumGP_TitaniumGP.CO_TripleDesTGPInstruction.CreateDecryptor, _
                          CryptoStreamMode.Write _
                          )
                xcrstream.Write(xBytes, 0, xBytes.Length)
                xcrstream.FlushFinalBlock()

                CO_DecDataTGPInstruction = System.Text.Encoding.Unicode.GetString(xOutputStream.ToArray)
            Catch xEx
            End Try
        Catch ex As Exception
            Call CO_LogError(ex, cInput, CO_DecDataTGPInstruction, xcrstream, xBytes, xOutputStream, xEx)
            Throw
        End Try
    End Function

    Public Shared Function CO_CheckForInternetConnection() As Boolean
        Dim client As WebClient
        Dim stream As Stream

        Try
            Try
                client = New WebClient()
                Using client
                    stream = client.OpenRead(CO_TitaniumGPserver)
                    Using stream
                        Return True
                    End Using
                End Using
            Catch
                Return False
            End Try
        Catch ex As Exception
            Call CO_LogError(ex, CO_CheckForInternetConnection, client, stream)
            Throw
        End Try
    End Function

    Public Shared Function CO_DownloadLicensesFromTitaniumGP() As String

        Const Soundex As String = "A44B"
        Dim LicensesDownloaded As Boolean
        Dim LicenseObject As CO_TGPADVLicense
        Dim LatestLicense As String
        Dim Licenses As String
        Dim cLicenseDownloadUrl As String
        Dim xmlDoc As XmlDocument
        Dim xInstruction As String
        Dim xBasicHttpBinding As System.ServiceModel.BasicHttpBinding
        Dim xEndpointAddress As EndpointAddress
        Dim xTGPLicenseCheckSoapClient As CO_advTitaniumGP_TGPLicenseCheckSoapClient
        Dim xnode As Object
        Dim xExLicense As Exception
        Dim xExDownload As Exception

        Try
            cLicenseDownloadUrl = CO_TitaniumGPUrl + "TGPLicenseCheck.asmx"
            Licenses = ""
            LatestLicense = ""
            xInstruction = ""
            xmlDoc = New XmlDocument
            LicensesDownloaded = True
            LicenseObject = New CO_TGPADVLicense
            CO_DownloadLicensesFromTitaniumGP = ""

            Try
                If CO_CheckForInternetConnection() = False Then
                    Return "No Internet Connection"
                End If

                xBasicHttpBinding = New System.ServiceModel.BasicHttpBinding
                xEndpointAddress = daltaDex.VendorServiceAddress.For(cLicenseDownloadUrl, xBasicHttpBinding)
                xBasicHttpBinding.Name = "TGPLicenseCheckSoap"
                xBasicHttpBinding.AllowCookies = True
                xBasicHttpBinding.MaxReceivedMessageSize = 50000000
                xBasicHttpBinding.MaxBufferSize = 50000000
                xBasicHttpBinding.MaxBufferPoolSize = 524288000
                xBasicHttpBinding.Security.Mode = BasicHttpSecurityMode.None
                xBasicHttpBinding.ReaderQuotas.MaxDepth = 50000000
                xBasicHttpBinding.ReaderQuotas.MaxArrayLength = 50000000
                xBasicHttpBinding.ReaderQuotas.MaxStringContentLength = 50000000
                xTGPLicenseCheckSoapClient = New CO_advTitaniumGP_TGPLicenseCheckSoapClient( _
                 xBasicHttpBinding, xEndpointAddress)

                Try
                    LicenseObject = CO_advTitaniumGP_TitaniumGP.CO_CreateLicenseObject()
                    xInstruction = CStr(CO_xmlTGPInstruction("GetLatestLicense", "", ""))
                    LatestLicense = xTGPLicenseCheckSoapClient.GetLatestLicense(Soundex, xInstruction, "")

                    LatestLicense = CO_DecDataTGPInstruction(LatestLicense)

                    If LatestLicense.Length > 9 Then
                        If LatestLicense.Substring(0, 9) = "<![CDATA[" Then
                            LatestLicense = LatestLicense.Substring(9)
                        End If
                    End If
                    xmlDoc.LoadXml(LatestLicense)

                    For Each xnode In xmlDoc.SelectNodes("//license")
                        Licenses = CStr(xnode.InnerText)
                        LicenseObject.Licenses = Licenses
                        If LicenseObject.EnumLicenseType = LicenseType.Full Then
                            If CO_IsExpiredLicense(LicenseObject) Then
                                If CO_advTitaniumGP_TitaniumGP.CO_SaveLicenseToDB(LicenseObject.Licenses, "", "", "", "", "", "", "", "", "", "", "", "") Then LicensesDownloaded = True
                                CO_SetLicenseFeatures(LicenseObject)
                            End If

                        End If
                    Next
                    If LicensesDownloaded Then
                        Return "Licenses Downloaded"
                    End If
                Catch xExLicense
                End Try
                If LatestLicense = "OK" Or Licenses = "OK" Then Return " No new licenses"
                If LicensesDownloaded Then Return "No new licenses"

            Catch xExDownload
            End Try

        Catch ex As Exception
            Dim xErr(13) As Object
            xErr(0) = CO_DownloadLicensesFromTitaniumGP
            xErr(1) = LicensesDownloaded
            xErr(2) = LicenseObject
            xErr(3) = LatestLicense
            xErr(4) = Licenses
            xErr(5) = cLicenseDownloadUrl
            xErr(6) = xmlDoc
            xErr(7) = xInstruction
            xErr(8) = xBasicHttpBinding
            xErr(9) = xEndpointAddress
            xErr(10) = xTGPLicenseCheckSoapClient
            xErr(11) = xnode
            xErr(12) = xExLicense
            xErr(13) = xExDownload

            Call CO_LogError(ex, xErr)
            Throw

        End Try
    End Function

End Class
End Namespace
