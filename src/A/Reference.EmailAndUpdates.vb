' SOAP message contracts and two WCF client proxies, one for an email and feedback service and one
' for an update service. Each request or response class carries a single daltaDex body object in
' CO_Body, serialized unwrapped under the element name given in its attribute. Each proxy has two
' layers per operation: a method that takes and returns the message classes and forwards to the
' ClientBase channel, and a CO_ method that builds the request body from plain values, calls the
' first layer through the service interface and returns the single result field. On failure, every
' method passes its arguments and partial locals to advTitaniumGPShared.CO_HandleException and
' then rethrows the original exception.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace A
    
    ''' <summary>
    ''' With IsWrapped set to False, no extra wrapper element surrounds the body, so the element
    ''' named by the MessageBodyMember attribute below is the direct child of the SOAP body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_TestEmailRequest
        
        ''' <summary>
        ''' Name and Namespace here fix the XML element the service expects. Renaming the field does
        ''' not change the wire format, but changing either attribute argument does. Order 0 is the
        ''' only position because the contract has one body part.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="TestEmail", Order:=0)>  _
        Public CO_Body As daltaDex.TestEmailRequestBody
        
        ''' <summary>
        ''' Leaves CO_Body as Nothing, so a caller using this constructor must assign a body before
        ''' the message is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Wraps an existing body; passing Nothing gives the same state as the parameterless
        ''' constructor.
        ''' </summary>
        Public Sub New(ByVal TestEmail As daltaDex.TestEmailRequestBody)
            MyBase.New
            Me.CO_Body = TestEmail
        End Sub
    End Class
    
    ''' <summary>
    ''' Response contract for TestEmail. It is unwrapped like the request, so the service's
    ''' TestEmailResponse element maps straight onto CO_Body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_TestEmailResponse
        
        ''' <summary>
        ''' CO_TestEmail reads TestEmailResult from this body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="TestEmailResponse", Order:=0)>  _
        Public CO_Body As daltaDex.TestEmailResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal TestEmailResponse As daltaDex.TestEmailResponseBody)
            MyBase.New
            Me.CO_Body = TestEmailResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for EmailCode; its body carries the CCode and tEncMessage values that CO_EmailCode
    ''' copies in.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_EmailCodeRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="EmailCode", Order:=0)>  _
        Public CO_Body As daltaDex.EmailCodeRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal EmailCode As daltaDex.EmailCodeRequestBody)
            MyBase.New
            Me.CO_Body = EmailCode
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for SaveFeedback; it sends the same two strings as TestEmail under the element name
    ''' SaveFeedback.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_SaveFeedbackRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="SaveFeedback", Order:=0)>  _
        Public CO_Body As daltaDex.SaveFeedbackRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SaveFeedback As daltaDex.SaveFeedbackRequestBody)
            MyBase.New
            Me.CO_Body = SaveFeedback
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_DebugInfoResponse
        
        ''' <summary>
        ''' CO_DebugInfo reads DebugInfoResult from this body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="DebugInfoResponse", Order:=0)>  _
        Public CO_Body As daltaDex.DebugInfoResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal DebugInfoResponse As daltaDex.DebugInfoResponseBody)
            MyBase.New
            Me.CO_Body = DebugInfoResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' SubsTest's body gets only tEncMessage from CO_SubsTest; unlike the other email operations,
    ''' no CCode is sent.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_SubsTestRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="SubsTest", Order:=0)>  _
        Public CO_Body As daltaDex.SubsTestRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal SubsTest As daltaDex.SubsTestRequestBody)
            MyBase.New
            Me.CO_Body = SubsTest
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy for daltaDex.EmailFunctionsSoap. Its Channel property supplies the transport that the
    ''' message-level methods forward to.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CO_advTitaniumGP_EmailFunctionsSoapClient
        Inherits System.ServiceModel.ClientBase(Of daltaDex.EmailFunctionsSoap)
        Implements daltaDex.EmailFunctionsSoap
        
        ''' <summary>
        ''' Reads the endpoint for this contract from the application configuration, which must
        ''' define exactly one such endpoint for this constructor to work.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Selects a named endpoint element from configuration when several exist for the contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding and behaviour from the named configuration but overrides its address
        ''' with the given URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Bypasses configuration entirely; both the binding and the address are supplied in code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function TestEmail(ByVal request As CO_advTitaniumGP_TestEmailRequest) As CO_advTitaniumGP_TestEmailResponse Implements daltaDex.EmailFunctionsSoap.TestEmail
            Dim response As CO_advTitaniumGP_TestEmailResponse = Nothing
            Try
                response = MyBase.Channel.TestEmail(request)
                Return response
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, request, response)
                Throw
            End Try
        End Function
        
        ''' <summary>
        ''' Builds a request whose body holds CCode and tEncMessage, sends it, and returns
        ''' TestEmailResult. For example, calling with "A" and "B" produces a TestEmail body with
        ''' CCode "A" and tEncMessage "B", and returns whatever string the service put in
        ''' TestEmailResult.
        ''' </summary>
        Public Function CO_TestEmail(ByVal CCode As String, ByVal tEncMessage As String) As String
            Dim inValue As CO_advTitaniumGP_TestEmailRequest = Nothing
            Dim retVal As CO_advTitaniumGP_TestEmailResponse = Nothing
            Dim result As String = Nothing
            Try
                inValue = New CO_advTitaniumGP_TestEmailRequest()
                inValue.CO_Body = New daltaDex.TestEmailRequestBody()
                inValue.CO_Body.CCode = CCode
                inValue.CO_Body.tEncMessage = tEncMessage
                ' The cast routes the call through the interface implementation above, so it
                ' passes through that method's exception handling too. On a failure the handler
                ' therefore runs twice, once in each method.
                retVal = CType(Me,daltaDex.EmailFunctionsSoap).TestEmail(inValue)
                ' If the service returns no body, reading the result throws
                ' NullReferenceException, which the Catch below passes on like a transport error.
                result = retVal.CO_Body.TestEmailResult
                Return result
            Catch ex As Exception
                ' Locals not yet assigned reach the handler as Nothing, which shows how far the
                ' call got: inValue set but retVal Nothing means the failure came before a
                ' response was received.
                advTitaniumGPShared.CO_HandleException(ex, Me, CCode, tEncMessage, inValue, retVal, result)
                Throw
            End Try
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EmailCode(ByVal request As CO_advTitaniumGP_EmailCodeRequest) As CO_advTitaniumGP_EmailCodeResponse Implements daltaDex.EmailFunctionsSoap.EmailCode
            Dim response As CO_advTitaniumGP_EmailCodeResponse = Nothing
            Try
                response = MyBase.Channel.EmailCode(request)
                Return response
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, request, response)
                Throw
            End Try
        End Function
        
        ''' <summary>
        ''' Uses the same request shape as CO_TestEmail, sent to the EmailCode operation, and
        ''' returns EmailCodeResult.
        ''' </summary>
        Public Function CO_EmailCode(ByVal CCode As String, ByVal tEncMessage As String) As String
            Dim result As String = Nothing
            Dim inValue As CO_advTitaniumGP_EmailCodeRequest = Nothing
            Dim retVal As CO_advTitaniumGP_EmailCodeResponse = Nothing
            Try
                inValue = New CO_advTitaniumGP_EmailCodeRequest()
                inValue.CO_Body = New daltaDex.EmailCodeRequestBody()
                inValue.CO_Body.CCode = CCode
                inValue.CO_Body.tEncMessage = tEncMessage
                retVal = CType(Me,daltaDex.EmailFunctionsSoap).EmailCode(inValue)
                result = retVal.CO_Body.EmailCodeResult
                Return result
            Catch ex As Exception
                ' The argument order differs from CO_TestEmail: result comes before inValue and
                ' retVal.
                advTitaniumGPShared.CO_HandleException(ex, Me, CCode, tEncMessage, result, inValue, retVal)
                Throw
            End Try
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SaveFeedback(ByVal request As CO_advTitaniumGP_SaveFeedbackRequest) As CO_advTitaniumGP_SaveFeedbackResponse Implements daltaDex.EmailFunctionsSoap.SaveFeedback
            Dim response As CO_advTitaniumGP_SaveFeedbackResponse = Nothing
            Try
                response = MyBase.Channel.SaveFeedback(request)
                Return response
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, request, response)
                Throw
            End Try
        End Function
        
        ''' <summary>
        ''' Sends CCode and tEncMessage to SaveFeedback and returns SaveFeedbackResult as a string.
        ''' </summary>
        Public Function CO_SaveFeedback(ByVal CCode As String, ByVal tEncMessage As String) As String
            Dim inValue As CO_advTitaniumGP_SaveFeedbackRequest = Nothing
            Dim retVal As CO_advTitaniumGP_SaveFeedbackResponse = Nothing
            Dim result As String = Nothing
            Try
                inValue = New CO_advTitaniumGP_SaveFeedbackRequest()
                inValue.CO_Body = New daltaDex.SaveFeedbackRequestBody()
                inValue.CO_Body.CCode = CCode
                inValue.CO_Body.tEncMessage = tEncMessage
                retVal = CType(Me,daltaDex.EmailFunctionsSoap).SaveFeedback(inValue)
                result = retVal.CO_Body.SaveFeedbackResult
                Return result
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, CCode, tEncMessage, inValue, retVal, result)
                Throw
            End Try
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DebugInfo(ByVal request As CO_advTitaniumGP_DebugInfoRequest) As CO_advTitaniumGP_DebugInfoResponse Implements daltaDex.EmailFunctionsSoap.DebugInfo
            Dim response As CO_advTitaniumGP_DebugInfoResponse = Nothing
            Try
                response = MyBase.Channel.DebugInfo(request)
                Return response
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, request, response)
                Throw
            End Try
        End Function
        
        ''' <summary>
        ''' Follows the same pattern for DebugInfo; the response body field it reads is
        ''' DebugInfoResult.
        ''' </summary>
        Public Function CO_DebugInfo(ByVal CCode As String, ByVal tEncMessage As String) As String
            Dim result As String = Nothing
            Dim inValue As CO_advTitaniumGP_DebugInfoRequest = Nothing
            Dim retVal As CO_advTitaniumGP_DebugInfoResponse = Nothing
            Try
                inValue = New CO_advTitaniumGP_DebugInfoRequest()
                inValue.CO_Body = New daltaDex.DebugInfoRequestBody()
                inValue.CO_Body.CCode = CCode
                inValue.CO_Body.tEncMessage = tEncMessage
                retVal = CType(Me,daltaDex.EmailFunctionsSoap).DebugInfo(inValue)
                result = retVal.CO_Body.DebugInfoResult
                Return result
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, CCode, tEncMessage, result, inValue, retVal)
                Throw
            End Try
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SubsTest(ByVal request As CO_advTitaniumGP_SubsTestRequest) As CO_advTitaniumGP_SubsTestResponse Implements daltaDex.EmailFunctionsSoap.SubsTest
            Dim response As CO_advTitaniumGP_SubsTestResponse = Nothing
            Try
                response = MyBase.Channel.SubsTest(request)
                Return response
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, request, response)
                Throw
            End Try
        End Function
        
        ''' <summary>
        ''' Takes only tEncMessage, which is the only field set on the SubsTest request body.
        ''' </summary>
        Public Function CO_SubsTest(ByVal tEncMessage As String) As String
            Dim inValue As CO_advTitaniumGP_SubsTestRequest = Nothing
            Dim retVal As CO_advTitaniumGP_SubsTestResponse = Nothing
            Dim result As String = Nothing
            Try
                inValue = New CO_advTitaniumGP_SubsTestRequest()
                inValue.CO_Body = New daltaDex.SubsTestRequestBody()
                inValue.CO_Body.tEncMessage = tEncMessage
                retVal = CType(Me,daltaDex.EmailFunctionsSoap).SubsTest(inValue)
                result = retVal.CO_Body.SubsTestResult
                Return result
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, tEncMessage, inValue, retVal, result)
                Throw
            End Try
        End Function
    End Class
    
    ''' <summary>
    ''' Response of DownloadFile; the DownloadFileResult in its body is a byte array rather than a
    ''' string.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_DownloadFileResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="DownloadFileResponse", Order:=0)>  _
        Public CO_Body As daltaDex.DownloadFileResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal DownloadFileResponse As daltaDex.DownloadFileResponseBody)
            MyBase.New
            Me.CO_Body = DownloadFileResponse
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CurrentVersionRequest
        
        ''' <summary>
        ''' Request for CurrentVersion; its body holds the KeyMessage that CO_CurrentVersion copies
        ''' in.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="CurrentVersion", Order:=0)>  _
        Public CO_Body As daltaDex.CurrentVersionRequestBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CurrentVersion As daltaDex.CurrentVersionRequestBody)
            MyBase.New
            Me.CO_Body = CurrentVersion
        End Sub
    End Class
    
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CurrentVersionResponse
        
        ''' <summary>
        ''' CO_CurrentVersion returns CurrentVersionResult from this body.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="CurrentVersionResponse", Order:=0)>  _
        Public CO_Body As daltaDex.CurrentVersionResponseBody
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal CurrentVersionResponse As daltaDex.CurrentVersionResponseBody)
            MyBase.New
            Me.CO_Body = CurrentVersionResponse
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy for daltaDex.CheckUpdatesSoap, built the same way as the email proxy: the constructors
    ''' choose the endpoint configuration, the message-level methods forward to Channel, and the CO_
    ''' methods wrap them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class CO_advTitaniumGP_CheckUpdatesSoapClient
        Inherits System.ServiceModel.ClientBase(Of daltaDex.CheckUpdatesSoap)
        Implements daltaDex.CheckUpdatesSoap
        
        ''' <summary>
        ''' Requires exactly one endpoint for this contract in configuration, as with the email
        ''' proxy.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Points at the update service without any configuration entries.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DownloadFile(ByVal request As CO_advTitaniumGP_DownloadFileRequest) As CO_advTitaniumGP_DownloadFileResponse Implements daltaDex.CheckUpdatesSoap.DownloadFile
            Dim response As CO_advTitaniumGP_DownloadFileResponse = Nothing
            Try
                response = MyBase.Channel.DownloadFile(request)
                Return response
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, request, response)
                Throw
            End Try
        End Function
        
        ''' <summary>
        ''' Wraps KeyMessage in a DownloadFile request and returns DownloadFileResult as received.
        ''' No length or content check happens here, so callers must handle Nothing or an empty
        ''' array themselves.
        ''' </summary>
        Public Function CO_DownloadFile(ByVal KeyMessage As String) As Byte()
            Dim result As Byte() = Nothing
            Dim inValue As CO_advTitaniumGP_DownloadFileRequest = Nothing
            Dim retVal As CO_advTitaniumGP_DownloadFileResponse = Nothing
            Try
                inValue = New CO_advTitaniumGP_DownloadFileRequest()
                inValue.CO_Body = New daltaDex.DownloadFileRequestBody()
                inValue.CO_Body.KeyMessage = KeyMessage
                retVal = CType(Me,daltaDex.CheckUpdatesSoap).DownloadFile(inValue)
                result = retVal.CO_Body.DownloadFileResult
                Return result
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, KeyMessage, result, inValue, retVal)
                Throw
            End Try
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CurrentVersion(ByVal request As CO_advTitaniumGP_CurrentVersionRequest) As CO_advTitaniumGP_CurrentVersionResponse Implements daltaDex.CheckUpdatesSoap.CurrentVersion
            Dim response As CO_advTitaniumGP_CurrentVersionResponse = Nothing
            Try
                response = MyBase.Channel.CurrentVersion(request)
                Return response
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, request, response)
                Throw
            End Try
        End Function
        
        ''' <summary>
        ''' Sends KeyMessage and returns CurrentVersionResult. For example, a call with key "K"
        ''' creates a CurrentVersion body with KeyMessage "K" and returns the service's string
        ''' unchanged; this method does not parse or compare it.
        ''' </summary>
        Public Function CO_CurrentVersion(ByVal KeyMessage As String) As String
            Dim result As String = Nothing
            Dim inValue As CO_advTitaniumGP_CurrentVersionRequest = Nothing
            Dim retVal As CO_advTitaniumGP_CurrentVersionResponse = Nothing
            Try
                inValue = New CO_advTitaniumGP_CurrentVersionRequest()
                inValue.CO_Body = New daltaDex.CurrentVersionRequestBody()
                inValue.CO_Body.KeyMessage = KeyMessage
                ' The interface cast makes this call run through CurrentVersion above, so a
                ' failure is handled once there and again in the Catch below.
                retVal = CType(Me,daltaDex.CheckUpdatesSoap).CurrentVersion(inValue)
                result = retVal.CO_Body.CurrentVersionResult
                Return result
            Catch ex As Exception
                advTitaniumGPShared.CO_HandleException(ex, Me, KeyMessage, result, inValue, retVal)
                Throw
            End Try
        End Function
    End Class
End Namespace
