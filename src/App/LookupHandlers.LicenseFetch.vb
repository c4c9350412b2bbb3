' Fetches the latest license from a remote service, stores each returned key in a fresh default
' settings object and, for qualifying keys, saves it and turns on feature flags. FetchLicense
' builds a transport-secured basic HTTP binding and a client, and posts one request. It decodes
' the reply, trims an optional four-character prefix and parses it as XML. Then it hands each
' qualifying settings object to ApplySettings. The caller gets back a message string from
' StringTable chosen by the outcome, or an empty string.
Imports System.Xml
Imports System.ServiceModel

Namespace App
Partial Friend Class LookupHandlers

	Friend Shared Function FetchLicense() As String
        Dim serviceUrl As String = StringTable.ReadString(846428)
        Dim licenseText As String = ""
        Dim response As String = ""
        Dim settingValue As String = ""
        Dim xmlDoc As New XmlDocument
        Dim saved As Boolean = False
        Dim settings As New AddInSettings
        Dim result As String = ""
        Try
            If A.CO_advTitaniumGP_tgpFunctions.CO_CheckForInternetConnection() = False Then
                result = StringTable.ReadString(846531)
                Return result
            End If

            Dim binding As New System.ServiceModel.BasicHttpBinding
            binding.Name = StringTable.ReadString(846576)
            binding.AllowCookies = True
            ' In buffered transfer mode, WCF requires MaxBufferSize to equal
            ' MaxReceivedMessageSize, so the two are set to the same value.
            binding.MaxReceivedMessageSize = 400000000
            binding.MaxBufferSize = 400000000
            binding.MaxBufferPoolSize = 400000000
            ' Transport mode means the endpoint address must use https.
            binding.Security.Mode = BasicHttpSecurityMode.Transport
            binding.ReaderQuotas.MaxDepth = 400000000
            binding.ReaderQuotas.MaxArrayLength = 400000000
            binding.ReaderQuotas.MaxStringContentLength = 400000000
            Dim endpoint As System.ServiceModel.EndpointAddress = daltaDex.VendorServiceAddress.For(serviceUrl, binding)
            Dim client As New LicenseClient(binding, endpoint)
            ' Any exception in this block is swallowed and control falls to the checks below with
            ' whatever response and licenseText were reached. Exceptions outside it end the
            ' function with the current result.
            Try
                settings = DictionaryAddIn.CreateDefaultSettings
                settingValue = A.CO_advTitaniumGP_tgpFunctions.CO_xmlTGPInstruction(StringTable.ReadString(846615), "", "")

                response = client.GetLatestLicense(StringTable.ReadString(846648), settingValue, "")
                response = A.CO_advTitaniumGP_tgpFunctions.CO_DecDataTGPInstruction(response)
                ' A length of at least 4 keeps Substring(0, 4) in range. A reply of length 3 skips
                ' the prefix check.
                If response.Length > 3 Then
                    If response.Substring(0, 4) = StringTable.ReadString(846657) Then
                        response = response.Substring(4)
                    End If
                End If

                ' With no resolver, loading resolves no external resources.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.LoadXml(response)
                For Each nod As Object In xmlDoc.SelectNodes(StringTable.ReadString(846666))
                    ' This is a late-bound property read on the node, with the property name taken
                    ' from StringTable.
                    licenseText = CStr(CallByName(nod, StringTable.ReadString(846695), CallType.Get))
                    settings.LicenseKey = licenseText
                    If CType(settings.Status, LicenseStatus) = 0 Then
                        If IsSubscriptionActive(settings) = False Then
                            ' saved stays True once any node's save succeeds, even if later saves
                            ' fail.
                            If DictionaryAddIn.SaveDocument(settings.LicenseKey, "", "", "", "", "", "", "", "", "", "", "", "") Then saved = True
                            ApplySettings(settings)
                        End If
                    End If
                Next nod
                ' When nothing was saved, the function returns here. The checks below are
                ' therefore reached only after a save or after a swallowed exception.
                If saved = False Then
                    result = StringTable.ReadString(846712)

                    Return result
                End If

            Catch ex As Exception
            End Try


            If response = StringTable.ReadString(846846) Or licenseText = StringTable.ReadString(846846) Then
                result = StringTable.ReadString(846897)

                Return result
            End If

            ' If saved is False here, result is still the empty string and that is returned.
            If saved = True Then
                result = StringTable.ReadString(97214)

            End If
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Copies features 1 through 15 into the flags, with FlagBitN taking feature N+1 (for example,
    ''' feature 9 goes to FlagBit8). A flag is only ever set to True here; a missing feature leaves
    ''' the existing flag unchanged.
    ''' </summary>
    Friend Shared Sub ApplySettings(ByVal settings As AddInSettings)
        If CType(settings.Status, LicenseStatus) = LicenseStatus.Active And IsSubscriptionActive(settings) = False Then
            If settings.HasFeature(1) Then DictionaryAddIn.FlagBit0 = settings.HasFeature(1)
            If settings.HasFeature(2) Then DictionaryAddIn.FlagBit1 = settings.HasFeature(2)
            If settings.HasFeature(3) Then DictionaryAddIn.FlagBit2 = settings.HasFeature(3)
            If settings.HasFeature(4) Then DictionaryAddIn.FlagBit3 = settings.HasFeature(4)
            If settings.HasFeature(5) Then DictionaryAddIn.FlagBit4 = settings.HasFeature(5)
            If settings.HasFeature(6) Then DictionaryAddIn.FlagBit5 = settings.HasFeature(6)
            If settings.HasFeature(9) Then DictionaryAddIn.FlagBit8 = settings.HasFeature(9)
            If settings.HasFeature(8) Then DictionaryAddIn.FlagBit7 = settings.HasFeature(8)
            If settings.HasFeature(11) Then DictionaryAddIn.FlagBit10 = settings.HasFeature(11)
            If settings.HasFeature(10) Then DictionaryAddIn.FlagBit9 = settings.HasFeature(10)
            If settings.HasFeature(7) Then DictionaryAddIn.FlagBit6 = settings.HasFeature(7)
            If settings.HasFeature(12) Then DictionaryAddIn.FlagBit11 = settings.HasFeature(12)
            If settings.HasFeature(13) Then DictionaryAddIn.FlagBit12 = settings.HasFeature(13)
            If settings.HasFeature(15) Then DictionaryAddIn.FlagBit14 = settings.HasFeature(15)
            If settings.HasFeature(14) Then DictionaryAddIn.FlagBit13 = settings.HasFeature(14)
        End If
    End Sub


End Class
End Namespace
