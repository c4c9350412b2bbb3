' A WCF client proxy for a SOAP email-functions service, made of message contract classes that
' wrap a body object for each call, plus EmailFunctionsSoapClient. The client exposes each
' operation in two forms. One is a member of the EmailFunctionsSoap contract that forwards a fully
' built request message to the ClientBase channel unchanged. The other is a convenience overload
' that takes plain strings, builds the request and its body, calls through the contract member,
' and unwraps the result string. Synchronous and Task-returning versions share this shape, except
' that the async convenience overloads return the whole response message instead of the result
' string.
Namespace daltaDex
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=False), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Public Class SubsTestRequest

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://gpservices.example/", Name:="SubsTest", Order:=0)> _
        Public Body As SubsTestRequestBody

        '''<remarks/>
        Public Sub New()
            ' Body stays Nothing after this constructor, so a caller must assign it before
            ' sending; the convenience methods do this immediately after constructing.
            MyBase.New()
        End Sub

        '''<remarks/>
        Public Sub New(ByVal Body As SubsTestRequestBody)
            MyBase.New()
            ' IsWrapped False means Body is serialized directly as the SubsTest element in the
            ' service namespace, with no extra wrapper element around it.
            Me.Body = Body
        End Sub

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ServiceModel.MessageContractAttribute(IsWrapped:=False), _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
    Partial Public Class SubsTestResponse

        '''<remarks/>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://gpservices.example/", Name:="SubsTestResponse", Order:=0)> _
        Public Body As SubsTestResponseBody

        '''<remarks/>
        Public Sub New()
            ' Body stays Nothing until it is assigned or filled from the SubsTestResponse element
            ' when a reply is deserialized.
            MyBase.New()
        End Sub

        '''<remarks/>
        Public Sub New(ByVal Body As SubsTestResponseBody)
            MyBase.New()
            Me.Body = Body
        End Sub
    End Class


    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Partial Public Class EmailFunctionsSoapClient
        Inherits System.ServiceModel.ClientBase(Of daltaDex.EmailFunctionsSoap)
        Implements daltaDex.EmailFunctionsSoap

        '''<remarks/>
        Public Sub New()
            ' Uses the single client endpoint configured for the EmailFunctionsSoap contract in
            ' the application config; ClientBase throws if it cannot pick exactly one.
            MyBase.New()
        End Sub

        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' Selects a configured endpoint by its name, for configs that list more than one
            ' endpoint for this contract.
            MyBase.New(endpointConfigurationName)
        End Sub

        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' Takes the binding from the named config endpoint but sends to remoteAddress instead
            ' of the configured address.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        '''<remarks/>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Needs no config entry, because both the binding and the address are supplied in
            ' code.
            MyBase.New(binding, remoteAddress)
        End Sub

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Function TestEmail(ByVal request As daltaDex.TestEmailRequest) As daltaDex.TestEmailResponse Implements daltaDex.EmailFunctionsSoap.TestEmail
            ' This contract member passes the caller's message straight to the channel without
            ' checking anything itself.
            Return MyBase.Channel.TestEmail(request)
        End Function

        '''<remarks/>
        Public Function TestEmail(ByVal CCode As String, ByVal tEncMessage As String) As String
            ' Builds the message a caller would otherwise assemble by hand. For example,
            ' TestEmail("C1", "m") sends a body with CCode "C1" and tEncMessage "m" and returns
            ' that reply's TestEmailResult.
            Dim inValue As daltaDex.TestEmailRequest = New daltaDex.TestEmailRequest()
            inValue.Body = New daltaDex.TestEmailRequestBody()
            inValue.Body.CCode = CCode
            inValue.Body.tEncMessage = tEncMessage
            ' Calling through the contract interface reaches the member above, so both overloads
            ' share one send path. A reply whose Body is Nothing makes the next line throw a
            ' NullReferenceException.
            Dim retVal As daltaDex.TestEmailResponse = CType(Me, daltaDex.EmailFunctionsSoap).TestEmail(inValue)
            Return retVal.Body.TestEmailResult
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Function TestEmailAsync(ByVal request As daltaDex.TestEmailRequest) As System.Threading.Tasks.Task(Of daltaDex.TestEmailResponse) Implements daltaDex.EmailFunctionsSoap.TestEmailAsync
            ' Returns the channel's Task without awaiting it, so a failed call only surfaces when
            ' the caller awaits the Task.
            Return MyBase.Channel.TestEmailAsync(request)
        End Function

        '''<remarks/>
        Public Function TestEmailAsync(ByVal CCode As String, ByVal tEncMessage As String) As System.Threading.Tasks.Task(Of daltaDex.TestEmailResponse)
            Dim inValue As daltaDex.TestEmailRequest = New daltaDex.TestEmailRequest()
            inValue.Body = New daltaDex.TestEmailRequestBody()
            inValue.Body.CCode = CCode
            inValue.Body.tEncMessage = tEncMessage
            ' Unlike the synchronous overload, this returns the whole TestEmailResponse; the
            ' caller reads Body.TestEmailResult after awaiting.
            Return CType(Me, daltaDex.EmailFunctionsSoap).TestEmailAsync(inValue)
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Function EmailCode(ByVal request As daltaDex.EmailCodeRequest) As daltaDex.EmailCodeResponse Implements daltaDex.EmailFunctionsSoap.EmailCode
            ' Forwards the prepared EmailCode message to the channel unchanged, like the other
            ' contract members.
            Return MyBase.Channel.EmailCode(request)
        End Function

        '''<remarks/>
        Public Function EmailCode(ByVal CCode As String, ByVal tEncMessage As String) As String
            ' Follows the same build, send and unwrap sequence as TestEmail; only the message
            ' types and the result field, EmailCodeResult, differ.
            Dim inValue As daltaDex.EmailCodeRequest = New daltaDex.EmailCodeRequest()
            inValue.Body = New daltaDex.EmailCodeRequestBody()
            inValue.Body.CCode = CCode
            inValue.Body.tEncMessage = tEncMessage
            Dim retVal As daltaDex.EmailCodeResponse = CType(Me, daltaDex.EmailFunctionsSoap).EmailCode(inValue)
            Return retVal.Body.EmailCodeResult
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Function EmailCodeAsync(ByVal request As daltaDex.EmailCodeRequest) As System.Threading.Tasks.Task(Of daltaDex.EmailCodeResponse) Implements daltaDex.EmailFunctionsSoap.EmailCodeAsync
            ' The Task comes straight from the channel, and errors appear when it is awaited.
            Return MyBase.Channel.EmailCodeAsync(request)
        End Function

        '''<remarks/>
        Public Function EmailCodeAsync(ByVal CCode As String, ByVal tEncMessage As String) As System.Threading.Tasks.Task(Of daltaDex.EmailCodeResponse)
            Dim inValue As daltaDex.EmailCodeRequest = New daltaDex.EmailCodeRequest()
            inValue.Body = New daltaDex.EmailCodeRequestBody()
            inValue.Body.CCode = CCode
            inValue.Body.tEncMessage = tEncMessage
            ' The returned Task yields the full EmailCodeResponse, not the result string.
            Return CType(Me, daltaDex.EmailFunctionsSoap).EmailCodeAsync(inValue)
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Function SaveFeedback(ByVal request As daltaDex.SaveFeedbackRequest) As daltaDex.SaveFeedbackResponse Implements daltaDex.EmailFunctionsSoap.SaveFeedback
            ' Forwards the prepared SaveFeedback message unchanged.
            Return MyBase.Channel.SaveFeedback(request)
        End Function

        '''<remarks/>
        Public Function SaveFeedback(ByVal CCode As String, ByVal tEncMessage As String) As String
            ' Both arguments go into the body, and the reply's SaveFeedbackResult is returned as a
            ' plain string.
            Dim inValue As daltaDex.SaveFeedbackRequest = New daltaDex.SaveFeedbackRequest()
            inValue.Body = New daltaDex.SaveFeedbackRequestBody()
            inValue.Body.CCode = CCode
            inValue.Body.tEncMessage = tEncMessage
            Dim retVal As daltaDex.SaveFeedbackResponse = CType(Me, daltaDex.EmailFunctionsSoap).SaveFeedback(inValue)
            Return retVal.Body.SaveFeedbackResult
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Function SaveFeedbackAsync(ByVal request As daltaDex.SaveFeedbackRequest) As System.Threading.Tasks.Task(Of daltaDex.SaveFeedbackResponse) Implements daltaDex.EmailFunctionsSoap.SaveFeedbackAsync
            ' The channel's Task is returned as it is, without awaiting.
            Return MyBase.Channel.SaveFeedbackAsync(request)
        End Function

        '''<remarks/>
        Public Function SaveFeedbackAsync(ByVal CCode As String, ByVal tEncMessage As String) As System.Threading.Tasks.Task(Of daltaDex.SaveFeedbackResponse)
            Dim inValue As daltaDex.SaveFeedbackRequest = New daltaDex.SaveFeedbackRequest()
            inValue.Body = New daltaDex.SaveFeedbackRequestBody()
            inValue.Body.CCode = CCode
            inValue.Body.tEncMessage = tEncMessage
            ' The caller gets the whole SaveFeedbackResponse and must read Body.SaveFeedbackResult
            ' itself.
            Return CType(Me, daltaDex.EmailFunctionsSoap).SaveFeedbackAsync(inValue)
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Function DebugInfo(ByVal request As daltaDex.DebugInfoRequest) As daltaDex.DebugInfoResponse Implements daltaDex.EmailFunctionsSoap.DebugInfo
            ' Forwards the prepared DebugInfo message unchanged.
            Return MyBase.Channel.DebugInfo(request)
        End Function

        '''<remarks/>
        Public Function DebugInfo(ByVal CCode As String, ByVal tEncMessage As String) As String
            ' Uses the same two-string body as the other operations and returns the reply's
            ' DebugInfoResult.
            Dim inValue As daltaDex.DebugInfoRequest = New daltaDex.DebugInfoRequest()
            inValue.Body = New daltaDex.DebugInfoRequestBody()
            inValue.Body.CCode = CCode
            inValue.Body.tEncMessage = tEncMessage
            Dim retVal As daltaDex.DebugInfoResponse = CType(Me, daltaDex.EmailFunctionsSoap).DebugInfo(inValue)
            Return retVal.Body.DebugInfoResult
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Function DebugInfoAsync(ByVal request As daltaDex.DebugInfoRequest) As System.Threading.Tasks.Task(Of daltaDex.DebugInfoResponse) Implements daltaDex.EmailFunctionsSoap.DebugInfoAsync
            ' The channel's Task is returned without awaiting.
            Return MyBase.Channel.DebugInfoAsync(request)
        End Function

        '''<remarks/>
        Public Function DebugInfoAsync(ByVal CCode As String, ByVal tEncMessage As String) As System.Threading.Tasks.Task(Of daltaDex.DebugInfoResponse)
            Dim inValue As daltaDex.DebugInfoRequest = New daltaDex.DebugInfoRequest()
            inValue.Body = New daltaDex.DebugInfoRequestBody()
            inValue.Body.CCode = CCode
            inValue.Body.tEncMessage = tEncMessage
            ' The full DebugInfoResponse comes back, and the result string is in its Body.
            Return CType(Me, daltaDex.EmailFunctionsSoap).DebugInfoAsync(inValue)
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function advEmailFunctions_EmailFunctionsSoap_SubsTest(ByVal request As daltaDex.SubsTestRequest) As daltaDex.SubsTestResponse Implements daltaDex.EmailFunctionsSoap.SubsTest
            ' The contract's SubsTest member is implemented under this prefixed name, which leaves
            ' the plain name SubsTest free for the string overload below. It still forwards the
            ' request to the channel unchanged.
            Return MyBase.Channel.SubsTest(request)
        End Function

        '''<remarks/>
        Public Function SubsTest(ByVal tEncMessage As String) As String
            ' This overload takes only tEncMessage and, unlike every other convenience method
            ' here, sets no CCode on the body.
            Dim inValue As daltaDex.SubsTestRequest = New daltaDex.SubsTestRequest()
            inValue.Body = New daltaDex.SubsTestRequestBody()
            inValue.Body.tEncMessage = tEncMessage
            ' The cast is required because the class has no public SubsTest member that takes a
            ' request; the interface call dispatches to the prefixed method above.
            Dim retVal As daltaDex.SubsTestResponse = CType(Me, daltaDex.EmailFunctionsSoap).SubsTest(inValue)
            Return retVal.Body.SubsTestResult
        End Function

        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Function advEmailFunctions_EmailFunctionsSoap_SubsTestAsync(ByVal request As daltaDex.SubsTestRequest) As System.Threading.Tasks.Task(Of daltaDex.SubsTestResponse) Implements daltaDex.EmailFunctionsSoap.SubsTestAsync
            ' Like the synchronous form, this member has a prefixed name so that SubsTestAsync can
            ' take a string.
            Return MyBase.Channel.SubsTestAsync(request)
        End Function

        '''<remarks/>
        Public Function SubsTestAsync(ByVal tEncMessage As String) As System.Threading.Tasks.Task(Of daltaDex.SubsTestResponse)
            Dim inValue As daltaDex.SubsTestRequest = New daltaDex.SubsTestRequest()
            inValue.Body = New daltaDex.SubsTestRequestBody()
            inValue.Body.tEncMessage = tEncMessage
            ' The cast routes to the prefixed async member, and the caller reads
            ' Body.SubsTestResult from the awaited response.
            Return CType(Me, daltaDex.EmailFunctionsSoap).SubsTestAsync(inValue)
        End Function
    End Class
End Namespace
