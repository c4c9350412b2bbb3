Namespace daltaDex

    ''' <summary>
    ''' The e-mail and feedback service's contract (SOAP 1.1, unwrapped messages): test e-mail,
    ''' e-mail a code, save feedback, send debug information, subscription test. Each Action is the
    ''' namespace followed by the operation's name.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(Namespace:="https://addon-services.example/", ConfigurationName:="EmailFunctionsSoap"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
    Public Interface EmailFunctionsSoap

        <System.ServiceModel.OperationContractAttribute(Action:="https://addon-services.example/TestEmail", ReplyAction:="*")>
        Function TestEmail(ByVal request As A.CO_advTitaniumGP_TestEmailRequest) As A.CO_advTitaniumGP_TestEmailResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://addon-services.example/EmailCode", ReplyAction:="*")>
        Function EmailCode(ByVal request As A.CO_advTitaniumGP_EmailCodeRequest) As A.CO_advTitaniumGP_EmailCodeResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://addon-services.example/SaveFeedback", ReplyAction:="*")>
        Function SaveFeedback(ByVal request As A.CO_advTitaniumGP_SaveFeedbackRequest) As A.CO_advTitaniumGP_SaveFeedbackResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://addon-services.example/DebugInfo", ReplyAction:="*")>
        Function DebugInfo(ByVal request As A.CO_advTitaniumGP_DebugInfoRequest) As A.CO_advTitaniumGP_DebugInfoResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://addon-services.example/SubsTest", ReplyAction:="*")>
        Function SubsTest(ByVal request As A.CO_advTitaniumGP_SubsTestRequest) As A.CO_advTitaniumGP_SubsTestResponse

    End Interface

    ''' <summary>
    ''' The update service's contract: the current version of the add-in, and the download of a file.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(Namespace:="https://addon-services.example/", ConfigurationName:="CheckUpdatesSoap"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
    Public Interface CheckUpdatesSoap

        <System.ServiceModel.OperationContractAttribute(Action:="https://addon-services.example/DownloadFile", ReplyAction:="*")>
        Function DownloadFile(ByVal request As A.CO_advTitaniumGP_DownloadFileRequest) As A.CO_advTitaniumGP_DownloadFileResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://addon-services.example/CurrentVersion", ReplyAction:="*")>
        Function CurrentVersion(ByVal request As A.CO_advTitaniumGP_CurrentVersionRequest) As A.CO_advTitaniumGP_CurrentVersionResponse

    End Interface

    ''' <summary>
    ''' The subscription and billing service's contract: customers, subscriptions, plans and the
    ''' hosted payment page.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(Namespace:="https://licensing.example/", ConfigurationName:="CreateSubscriptionSoap"),
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
    Public Interface CreateSubscriptionSoap

        <System.ServiceModel.OperationContractAttribute(Action:="https://licensing.example/GetCustomer", ReplyAction:="*")>
        Function GetCustomer(ByVal request As A.CO_advTitaniumGP_GetCustomerRequest) As A.CO_advTitaniumGP_GetCustomerResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://licensing.example/CreateSubscription", ReplyAction:="*")>
        Function CreateSubscription(ByVal request As A.CO_advTitaniumGP_CreateSubscriptionRequest) As A.CO_advTitaniumGP_CreateSubscriptionResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://licensing.example/GetSubscriptions", ReplyAction:="*")>
        Function GetSubscriptions(ByVal request As A.CO_advTitaniumGP_GetSubscriptionsRequest) As A.CO_advTitaniumGP_GetSubscriptionsResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://licensing.example/UpdateSubscription", ReplyAction:="*")>
        Function UpdateSubscription(ByVal request As A.CO_advTitaniumGP_UpdateSubscriptionRequest) As A.CO_advTitaniumGP_UpdateSubscriptionResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://licensing.example/CancelSubscription", ReplyAction:="*")>
        Function CancelSubscription(ByVal request As A.CO_advTitaniumGP_CancelSubscriptionRequest) As A.CO_advTitaniumGP_CancelSubscriptionResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://licensing.example/CreateHostedPage", ReplyAction:="*")>
        Function CreateHostedPage(ByVal request As A.CO_advTitaniumGP_CreateHostedPageRequest) As A.CO_advTitaniumGP_CreateHostedPageResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://licensing.example/GetPlans", ReplyAction:="*")>
        Function GetPlans(ByVal request As A.CO_advTitaniumGP_GetPlansRequest) As A.CO_advTitaniumGP_GetPlansResponse

        <System.ServiceModel.OperationContractAttribute(Action:="https://licensing.example/CreateCustomer", ReplyAction:="*")>
        Function CreateCustomer(ByVal request As A.CO_advTitaniumGP_CreateCustomerRequest) As A.CO_advTitaniumGP_CreateCustomerResponse

    End Interface

End Namespace
