Imports System.Security.Cryptography
Imports System.ServiceModel


Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions


    Public Shared Sub CO_SendDebugToTitaniumGP(ByVal s_DebugText As String)
        If CO_advTitaniumGP_Constant.CO_DebugMode = True Then
            Dim i_Step As Integer
            Dim s_ClientURL As String
            Try
                s_ClientURL = CO_advTitaniumGP_Constant.CO_URLToClientWebservice
                Dim _triDes As New TripleDESCryptoServiceProvider
                Dim o_Client As CO_advTitaniumGP_EmailFunctionsSoapClient = Nothing
                Dim ClientBind As BasicHttpBinding
                Dim ClientEndpoint As EndpointAddress
                Dim _CS_Message As String
                Dim s_XML As String
                i_Step = 0
                Try
                    i_Step = 1
                    ClientBind = New BasicHttpBinding()
                    ClientEndpoint = daltaDex.VendorServiceAddress.For(s_ClientURL, ClientBind) 'This will be the calling Client's site and Webservice
                    ClientBind.Name = "CO_advTitaniumGP_EmailFunctionsSoap"
                    ClientBind.AllowCookies = False
                    ClientBind.MaxReceivedMessageSize = 999999999
                    ClientBind.MaxBufferSize = 999999999
                    ClientBind.MaxBufferPoolSize = 999999999
                    ClientBind.Security.Mode = BasicHttpSecurityMode.None
                    ClientBind.ReaderQuotas.MaxDepth = 999999999
                    ClientBind.ReaderQuotas.MaxArrayLength = 999999999
                    ClientBind.ReaderQuotas.MaxStringContentLength = 999999999
                    o_Client = New CO_advTitaniumGP_EmailFunctionsSoapClient(ClientBind, ClientEndpoint)

                    i_Step = 2
                    _triDes.Key = CO_TruncateHash(CO_advTitaniumGP_Constant.CO_TGPLicense, _triDes.KeySize \ 8)
                    _triDes.IV = CO_TruncateHash("", _triDes.BlockSize \ 8)

                    i_Step = 3
                    _CS_Message = ""
                    _CS_Message = _CS_Message & "The following is currently passing through CO_SendDebugToTitaniumGP. ;;"
                    _CS_Message = _CS_Message & CO_advTitaniumGP_TitaniumGP.CO_TGPAccountNumber & ";;"
                    _CS_Message = _CS_Message & "Class: CO_advTitaniumGP_tgpFunctions;;"
                    _CS_Message = _CS_Message & ";;"
                    _CS_Message = _CS_Message & ";;"
                    _CS_Message = _CS_Message & Microsoft.Dexterity.Applications.Dynamics.Globals.UserName.Value.ToString.Trim & ";;"
                    _CS_Message = String.Concat(_CS_Message, "CO_SendDebugToTitaniumGP" & ";;", System.Net.Dns.GetHostName.Trim, ";;PC Name^", Now.ToString, ";;")
                    _CS_Message = _CS_Message & s_DebugText
                    _CS_Message = _CS_Message & ";;"
                    _CS_Message = _CS_Message & ""

                    i_Step = 4
                    s_XML = CStr(CO_xmlTGPInstruction("CO_DebugInfo", Microsoft.Dexterity.Applications.Dynamics.Globals.SiteName.Value.ToString(), _CS_Message))

                    i_Step = 5
                    _CS_Message = o_Client.CO_DebugInfo(CO_advTitaniumGP_TitaniumGP.CO_xmlWebServiceSender, s_XML)
                    CO_advTitaniumGP_TitaniumGP.CO_advLogging("CO_SendDebugToTitaniumGP: Webservice reply", "", "", _CS_Message)

                    i_Step = 6
                    Dim _CO_advMessage As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Webservice returned: " & _CS_Message & ";;The CO_SendDebugToTitaniumGP Webservice call returned no value.", "CO_SendDebugToTitaniumGP", 0, 0, "", System.Drawing.Color.Blue, "TitaniumGP")

                Catch Ex_General As Exception
                    Dim _CO_advMessage As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(Ex_General.Message, "CO_SendDebugToTitaniumGP: Client called @ 1: STEP: " & i_Step.ToString.Trim & ".", 0, 0, "", System.Drawing.Color.Red, "TitaniumGP")
                Finally
                    If o_Client IsNot Nothing Then
                        Try
                            If o_Client.State = CommunicationState.Faulted Then o_Client.Abort() Else o_Client.Close()
                        Catch
                            o_Client.Abort()
                        End Try
                    End If
                End Try

            Catch Ex_General As Exception
                Dim _CO_advMessage As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("CO_SendDebugToTitaniumGP: Client called @ 1: STEP: " & i_Step.ToString.Trim & " :: Ex_Message: " & Ex_General.Message, "CO_SendDebugToTitaniumGP", 0, 0, "", System.Drawing.Color.Red, "TitaniumGP")
            End Try
        End If
    End Sub

    Public Function CO_PrintCurrentLine(ByVal e As Exception) As String
        Dim lineNumber As String
        Dim line As StackFrame
        Dim st As StackTrace
        Try

            st = New StackTrace(e, True)
            line = st.GetFrame(0)
            lineNumber = "Line Number: " & If(line Is Nothing, 0, line.GetFileLineNumber())
            Return lineNumber

        Catch Exception As Exception
            Throw
        End Try
    End Function

    Public Shared Function CO_RemoveWhitespace(ByVal word As String) As String
        Try
            Return New String(word.Where(Function(c) Not Char.IsWhiteSpace(c)).ToArray())
        Catch Exception As Exception
            Throw
        End Try
    End Function

End Class
End Namespace
