' The message contracts that the service clients of Reference.EmailAndUpdates.vb and
' Reference.LicenseAndSubscriptions.vb send and receive, written after their
' siblings there.
Namespace A

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_GetCustomerRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="GetCustomer", Order:=0)>  _
        Public CO_Body As daltaDex.GetCustomerRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.GetCustomerRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_GetCustomerResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="GetCustomerResponse", Order:=0)>  _
        Public CO_Body As daltaDex.GetCustomerResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.GetCustomerResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_GetSubscriptionsResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="GetSubscriptionsResponse", Order:=0)>  _
        Public CO_Body As daltaDex.GetSubscriptionsResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.GetSubscriptionsResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_UpdateSubscriptionRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="UpdateSubscription", Order:=0)>  _
        Public CO_Body As daltaDex.UpdateSubscriptionRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.UpdateSubscriptionRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_CreateHostedPageResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="CreateHostedPageResponse", Order:=0)>  _
        Public CO_Body As daltaDex.CreateHostedPageResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.CreateHostedPageResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_GetPlansRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://licensing.example/", Name:="GetPlans", Order:=0)>  _
        Public CO_Body As daltaDex.GetPlansRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.GetPlansRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_EmailCodeResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="EmailCodeResponse", Order:=0)>  _
        Public CO_Body As daltaDex.EmailCodeResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.EmailCodeResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_SaveFeedbackResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="SaveFeedbackResponse", Order:=0)>  _
        Public CO_Body As daltaDex.SaveFeedbackResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.SaveFeedbackResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_DebugInfoRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="DebugInfo", Order:=0)>  _
        Public CO_Body As daltaDex.DebugInfoRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.DebugInfoRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_SubsTestResponse

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="SubsTestResponse", Order:=0)>  _
        Public CO_Body As daltaDex.SubsTestResponseBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.SubsTestResponseBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class

    <System.ServiceModel.MessageContractAttribute(IsWrapped:=false),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Public Class CO_advTitaniumGP_DownloadFileRequest

        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="https://addon-services.example/", Name:="DownloadFile", Order:=0)>  _
        Public CO_Body As daltaDex.DownloadFileRequestBody

        Public Sub New()
            MyBase.New
        End Sub

        Public Sub New(ByVal CO_Body As daltaDex.DownloadFileRequestBody)
            MyBase.New
            Me.CO_Body = CO_Body
        End Sub
    End Class
End Namespace
