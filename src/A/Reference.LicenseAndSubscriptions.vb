' Wraps two SOAP web services for license and subscription calls behind WCF client proxies, and
' defines the message classes those proxies send and receive. The license client passes three
' strings (Code, Document, KeyCode) straight through its channel and gets one string back. The
' subscription client offers each operation twice: as a raw message-contract method, and as a CO_
' method that wraps the three strings into a request body, calls the raw method through the
' service interface, and unwraps the result string. Every forwarding method rethrows channel
' exceptions unchanged, so callers must handle communication faults themselves. The event-args
' class exposes the first result of a completed asynchronous call.
Namespace A

    ''' <summary>
    ''' Client proxy for the license-check contract: ClientBase supplies the channel and its
    ''' lifetime, and each of the five operations forwards its three strings to that channel and
    ''' returns the service's string reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Friend Class CO_advTitaniumGP_TGPLicenseCheckSoapClient
        Inherits System.ServiceModel.ClientBase(Of daltaDex.TGPLicenseCheckSoap)
        Implements daltaDex.TGPLicenseCheckSoap

        ''' <summary>
        ''' Uses the client endpoint configured for this contract in the application config;
        ''' ClientBase throws if it cannot settle on a single such endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Picks the named endpoint element from configuration, which is needed when several
        ''' endpoints share this contract.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Keeps the configured binding but replaces the configured address with this URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Same as the string overload, but the address may also carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Builds the client entirely in code, so no config file entry is needed for this endpoint.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function GetLatestLicense(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String Implements daltaDex.TGPLicenseCheckSoap.GetLatestLicense
            ' The bare Throw rethrows the original exception with its stack trace, so timeouts,
            ' faults and communication errors reach the caller exactly as the channel raised them.
            Try
                ' Synchronous call: it blocks until the reply arrives or the binding's send
                ' timeout expires; ClientBase creates and opens the channel on first use if
                ' needed.
                Return MyBase.Channel.GetLatestLicense(Code, Document, KeyCode)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Same three-string argument order as GetLatestLicense; the service defines what the
        ''' returned string contains.
        ''' </summary>
        Public Function UpdateRegistration(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String Implements daltaDex.TGPLicenseCheckSoap.UpdateRegistration
            Try
                Return MyBase.Channel.UpdateRegistration(Code, Document, KeyCode)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Forwards unchanged to the channel; any retry or scheduling of repeated ticks is up to
        ''' the caller.
        ''' </summary>
        Public Function LicenseTick(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String Implements daltaDex.TGPLicenseCheckSoap.LicenseTick
            Try
                Return MyBase.Channel.LicenseTick(Code, Document, KeyCode)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Pass-through to the channel with the same argument order; nothing is validated locally,
        ''' so Nothing values are sent as given.
        ''' </summary>
        Public Function Coupon(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String Implements daltaDex.TGPLicenseCheckSoap.Coupon
            Try
                Return MyBase.Channel.Coupon(Code, Document, KeyCode)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Last pass-through on this contract; like the others it adds no behaviour beyond
        ''' rethrowing channel errors.
        ''' </summary>
        Public Function Subscription(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String Implements daltaDex.TGPLicenseCheckSoap.Subscription
            Try
                Return MyBase.Channel.Subscription(Code, Document, KeyCode)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function
    End Class

    ''' <summary>
    ''' Result carrier for an asynchronous call: it keeps the raw result array beside the error,
    ''' cancel flag and user state that the base class holds.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("wsdl", "4.0.30319.17929")>  _
    Public Class CO_advTitaniumGP_UploadCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs

        ''' <summary>
        ''' Raw results of the completed call; only index 0 is ever read.
        ''' </summary>
        Private CO_results() As Object

        ''' <summary>
        ''' Friend, so only code in this assembly can create it, normally when an asynchronous
        ''' operation completes.
        ''' </summary>
        Friend Sub New(ByVal CO_results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.CO_results = CO_results
        End Sub

        Public ReadOnly Property CO_Result() As String
            Get
                Try
                    ' Throws InvalidOperationException if the call was cancelled, or
                    ' TargetInvocationException wrapping Error if it failed, so a result is only
                    ' returned after success.
                    MyBase.RaiseExceptionIfNecessary
                    ' Reads element 0; an empty array throws IndexOutOfRangeException and a
                    ' Nothing array throws NullReferenceException.
                    Return CType(Me.CO_results(0),String)
                Catch unmatched As System.Exception
                    Throw
                End Try
            End Get
        End Property
    End Class

    ''' <summary>
    ''' IsWrapped false means no extra wrapper element: the single body member is written directly
    ''' into the SOAP body under the element name given on CO_Body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CreateSubscriptionRequest

        ''' <summary>
        ''' The Name and Namespace set the XML element on the wire, so renaming this field changes
        ''' nothing, but changing either attribute value breaks matching with the service.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="CreateSubscription", Order:=0)>  _
        Public CO_Body As daltaDex.CreateSubscriptionRequestBody

        ''' <summary>
        ''' Leaves CO_Body as Nothing; the CO_ helpers always set it before sending.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Lets a caller build the request in one step from a prepared body.
        ''' </summary>
        Public Sub New(ByVal CO_Body As daltaDex.CreateSubscriptionRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Reply message for CreateSubscription; WCF fills CO_Body from the CreateSubscriptionResponse
    ''' element of the SOAP body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CreateSubscriptionResponse

        ''' <summary>
        ''' Must match the service's response element name and namespace exactly, or the body stays
        ''' Nothing after deserialization.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="CreateSubscriptionResponse", Order:=0)>  _
        Public CO_Body As daltaDex.CreateSubscriptionResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.CreateSubscriptionResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Request message for GetSubscriptions, built the same unwrapped way as the other request
    ''' classes here.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_GetSubscriptionsRequest

        ''' <summary>
        ''' The element is named GetSubscriptions, the operation name itself, as with the other
        ''' request bodies.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="GetSubscriptions", Order:=0)>  _
        Public CO_Body As daltaDex.GetSubscriptionsRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.GetSubscriptionsRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Reply message for UpdateSubscription; the CO_ helper reads UpdateSubscriptionResult from its
    ''' body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_UpdateSubscriptionResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="UpdateSubscriptionResponse", Order:=0)>  _
        Public CO_Body As daltaDex.UpdateSubscriptionResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.UpdateSubscriptionResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Request message for CancelSubscription, filled by CO_CancelSubscription.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CancelSubscriptionRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="CancelSubscription", Order:=0)>  _
        Public CO_Body As daltaDex.CancelSubscriptionRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.CancelSubscriptionRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Reply message for CancelSubscription; its body yields the CancelSubscriptionResult string.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CancelSubscriptionResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="CancelSubscriptionResponse", Order:=0)>  _
        Public CO_Body As daltaDex.CancelSubscriptionResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.CancelSubscriptionResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Request message for CreateHostedPage; note that its body member is set through the field
    ''' spelled document.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CreateHostedPageRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="CreateHostedPage", Order:=0)>  _
        Public CO_Body As daltaDex.CreateHostedPageRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.CreateHostedPageRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Reply message for GetPlans; CO_GetPlans returns GetPlansResult from its body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_GetPlansResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="GetPlansResponse", Order:=0)>  _
        Public CO_Body As daltaDex.GetPlansResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.GetPlansResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Request message for CreateCustomer, holding the Code, Document and KeyCode body.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CreateCustomerRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="CreateCustomer", Order:=0)>  _
        Public CO_Body As daltaDex.CreateCustomerRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.CreateCustomerRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Reply message for CreateCustomer; a missing CreateCustomerResponse element leaves CO_Body
    ''' Nothing.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CreateCustomerResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="CreateCustomerResponse", Order:=0)>  _
        Public CO_Body As daltaDex.CreateCustomerResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.CreateCustomerResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    ''' <summary>
    ''' Client proxy for the subscription contract: each operation has an Advanced message-contract
    ''' method that forwards to the channel, and a CO_ string method that builds the request and
    ''' unwraps the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Friend Class CO_advTitaniumGP_CreateSubscriptionSoapClient
        Inherits System.ServiceModel.ClientBase(Of daltaDex.CreateSubscriptionSoap)
        Implements daltaDex.CreateSubscriptionSoap

        ''' <summary>
        ''' Default endpoint from configuration, as with the license client.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub

        ''' <summary>
        ''' Named endpoint from configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub

        ''' <summary>
        ''' Configured binding with an overriding address string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Configured binding with an overriding EndpointAddress.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub

        ''' <summary>
        ''' Binding and address supplied in code, with no configuration lookup.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        ''' <summary>
        ''' Message-level operation hidden from IntelliSense by default; most callers use
        ''' CO_GetCustomer instead.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetCustomer(ByVal request As A.CO_advTitaniumGP_GetCustomerRequest) As A.CO_advTitaniumGP_GetCustomerResponse Implements daltaDex.CreateSubscriptionSoap.GetCustomer
            Try
                Return MyBase.Channel.GetCustomer(request)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' For example, CO_GetCustomer("c","d","k") builds a request whose body has Code "c",
        ''' Document "d" and KeyCode "k", sends it through GetCustomer and returns GetCustomerResult
        ''' from the reply body.
        ''' </summary>
        Public Function CO_GetCustomer(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
            Dim inValue As A.CO_advTitaniumGP_GetCustomerRequest = New A.CO_advTitaniumGP_GetCustomerRequest()
            inValue.CO_Body = New daltaDex.GetCustomerRequestBody()
            inValue.CO_Body.Code = Code
            inValue.CO_Body.Document = Document
            inValue.CO_Body.KeyCode = KeyCode
            ' Calling through the interface cast reaches the GetCustomer implementation above, so
            ' the channel call and its rethrow apply here too.
            Dim retVal As A.CO_advTitaniumGP_GetCustomerResponse = CType(Me,daltaDex.CreateSubscriptionSoap).GetCustomer(inValue)
            ' If the reply has no body, this line throws NullReferenceException rather than
            ' returning Nothing.
            Return retVal.CO_Body.GetCustomerResult
        End Function

        ''' <summary>
        ''' Raw forwarding of the CreateSubscription message; exceptions propagate unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CreateSubscription(ByVal request As A.CO_advTitaniumGP_CreateSubscriptionRequest) As A.CO_advTitaniumGP_CreateSubscriptionResponse Implements daltaDex.CreateSubscriptionSoap.CreateSubscription
            Try
                Return MyBase.Channel.CreateSubscription(request)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Same build, send and unwrap sequence as CO_GetCustomer, using the CreateSubscription
        ''' message classes.
        ''' </summary>
        Public Function CO_CreateSubscription(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
            Dim inValue As A.CO_advTitaniumGP_CreateSubscriptionRequest = New A.CO_advTitaniumGP_CreateSubscriptionRequest()
            inValue.CO_Body = New daltaDex.CreateSubscriptionRequestBody()
            inValue.CO_Body.Code = Code
            inValue.CO_Body.Document = Document
            inValue.CO_Body.KeyCode = KeyCode
            ' The reply is typed by the interface; a missing body again shows up as
            ' NullReferenceException on the next line.
            Dim retVal As A.CO_advTitaniumGP_CreateSubscriptionResponse = CType(Me,daltaDex.CreateSubscriptionSoap).CreateSubscription(inValue)
            Return retVal.CO_Body.CreateSubscriptionResult
        End Function

        ''' <summary>
        ''' Raw forwarding of the GetSubscriptions message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetSubscriptions(ByVal request As A.CO_advTitaniumGP_GetSubscriptionsRequest) As A.CO_advTitaniumGP_GetSubscriptionsResponse Implements daltaDex.CreateSubscriptionSoap.GetSubscriptions
            Try
                Return MyBase.Channel.GetSubscriptions(request)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Wraps the three strings into a GetSubscriptions request and returns the service's
        ''' GetSubscriptionsResult string unchanged.
        ''' </summary>
        Public Function CO_GetSubscriptions(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
            Dim inValue As A.CO_advTitaniumGP_GetSubscriptionsRequest = New A.CO_advTitaniumGP_GetSubscriptionsRequest()
            inValue.CO_Body = New daltaDex.GetSubscriptionsRequestBody()
            inValue.CO_Body.Code = Code
            inValue.CO_Body.Document = Document
            inValue.CO_Body.KeyCode = KeyCode
            Dim retVal As A.CO_advTitaniumGP_GetSubscriptionsResponse = CType(Me,daltaDex.CreateSubscriptionSoap).GetSubscriptions(inValue)
            Return retVal.CO_Body.GetSubscriptionsResult
        End Function

        ''' <summary>
        ''' Raw forwarding of the UpdateSubscription message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UpdateSubscription(ByVal request As A.CO_advTitaniumGP_UpdateSubscriptionRequest) As A.CO_advTitaniumGP_UpdateSubscriptionResponse Implements daltaDex.CreateSubscriptionSoap.UpdateSubscription
            Try
                Return MyBase.Channel.UpdateSubscription(request)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Builds an UpdateSubscription request body from the same three strings and returns
        ''' UpdateSubscriptionResult.
        ''' </summary>
        Public Function CO_UpdateSubscription(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
            Dim inValue As A.CO_advTitaniumGP_UpdateSubscriptionRequest = New A.CO_advTitaniumGP_UpdateSubscriptionRequest()
            inValue.CO_Body = New daltaDex.UpdateSubscriptionRequestBody()
            inValue.CO_Body.Code = Code
            inValue.CO_Body.Document = Document
            inValue.CO_Body.KeyCode = KeyCode
            Dim retVal As A.CO_advTitaniumGP_UpdateSubscriptionResponse = CType(Me,daltaDex.CreateSubscriptionSoap).UpdateSubscription(inValue)
            Return retVal.CO_Body.UpdateSubscriptionResult
        End Function

        ''' <summary>
        ''' Raw forwarding of the CancelSubscription message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CancelSubscription(ByVal request As A.CO_advTitaniumGP_CancelSubscriptionRequest) As A.CO_advTitaniumGP_CancelSubscriptionResponse Implements daltaDex.CreateSubscriptionSoap.CancelSubscription
            Try
                Return MyBase.Channel.CancelSubscription(request)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Builds a CancelSubscription request and returns CancelSubscriptionResult; nothing is
        ''' checked locally before sending.
        ''' </summary>
        Public Function CO_CancelSubscription(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
            Dim inValue As A.CO_advTitaniumGP_CancelSubscriptionRequest = New A.CO_advTitaniumGP_CancelSubscriptionRequest()
            inValue.CO_Body = New daltaDex.CancelSubscriptionRequestBody()
            inValue.CO_Body.Code = Code
            inValue.CO_Body.Document = Document
            inValue.CO_Body.KeyCode = KeyCode
            Dim retVal As A.CO_advTitaniumGP_CancelSubscriptionResponse = CType(Me,daltaDex.CreateSubscriptionSoap).CancelSubscription(inValue)
            Return retVal.CO_Body.CancelSubscriptionResult
        End Function

        ''' <summary>
        ''' Raw forwarding of the CreateHostedPage message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CreateHostedPage(ByVal request As A.CO_advTitaniumGP_CreateHostedPageRequest) As A.CO_advTitaniumGP_CreateHostedPageResponse Implements daltaDex.CreateSubscriptionSoap.CreateHostedPage
            Try
                Return MyBase.Channel.CreateHostedPage(request)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' The lower-case document parameter and body member are the same names as Document
        ''' elsewhere, because Visual Basic identifiers are case-insensitive; the value lands in the
        ''' same body member.
        ''' </summary>
        Public Function CO_CreateHostedPage(ByVal Code As String, ByVal document As String, ByVal KeyCode As String) As String
            Dim inValue As A.CO_advTitaniumGP_CreateHostedPageRequest = New A.CO_advTitaniumGP_CreateHostedPageRequest()
            inValue.CO_Body = New daltaDex.CreateHostedPageRequestBody()
            inValue.CO_Body.Code = Code
            inValue.CO_Body.document = document
            inValue.CO_Body.KeyCode = KeyCode
            Dim retVal As A.CO_advTitaniumGP_CreateHostedPageResponse = CType(Me,daltaDex.CreateSubscriptionSoap).CreateHostedPage(inValue)
            Return retVal.CO_Body.CreateHostedPageResult
        End Function

        ''' <summary>
        ''' Raw forwarding of the GetPlans message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetPlans(ByVal request As A.CO_advTitaniumGP_GetPlansRequest) As A.CO_advTitaniumGP_GetPlansResponse Implements daltaDex.CreateSubscriptionSoap.GetPlans
            Try
                Return MyBase.Channel.GetPlans(request)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Sends the three strings as a GetPlans request and returns GetPlansResult.
        ''' </summary>
        Public Function CO_GetPlans(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
            Dim inValue As A.CO_advTitaniumGP_GetPlansRequest = New A.CO_advTitaniumGP_GetPlansRequest()
            inValue.CO_Body = New daltaDex.GetPlansRequestBody()
            inValue.CO_Body.Code = Code
            inValue.CO_Body.Document = Document
            inValue.CO_Body.KeyCode = KeyCode
            Dim retVal As A.CO_advTitaniumGP_GetPlansResponse = CType(Me,daltaDex.CreateSubscriptionSoap).GetPlans(inValue)
            Return retVal.CO_Body.GetPlansResult
        End Function

        ''' <summary>
        ''' Raw forwarding of the CreateCustomer message.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CreateCustomer(ByVal request As A.CO_advTitaniumGP_CreateCustomerRequest) As A.CO_advTitaniumGP_CreateCustomerResponse Implements daltaDex.CreateSubscriptionSoap.CreateCustomer
            Try
                Return MyBase.Channel.CreateCustomer(request)
            Catch unmatched As System.Exception
                Throw
            End Try
        End Function

        ''' <summary>
        ''' Final helper: it fills a CreateCustomer body, sends it through the interface
        ''' implementation, and returns CreateCustomerResult.
        ''' </summary>
        Public Function CO_CreateCustomer(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
            Dim inValue As A.CO_advTitaniumGP_CreateCustomerRequest = New A.CO_advTitaniumGP_CreateCustomerRequest()
            inValue.CO_Body = New daltaDex.CreateCustomerRequestBody()
            inValue.CO_Body.Code = Code
            inValue.CO_Body.Document = Document
            inValue.CO_Body.KeyCode = KeyCode
            Dim retVal As A.CO_advTitaniumGP_CreateCustomerResponse = CType(Me,daltaDex.CreateSubscriptionSoap).CreateCustomer(inValue)
            Return retVal.CO_Body.CreateCustomerResult
        End Function
    End Class

End Namespace
