Imports System.ServiceModel

' App names the vendor's service clients differently from A: these are A's clients under App's
' names and operation names.
Namespace App

    ''' <summary>
    ''' The e-mail service: PasswordResetEmail is the test e-mail, SendPasswordEmail e-mails a code,
    ''' SendMessage sends debug information.
    ''' </summary>
    Friend Class EmailServiceClient
        Inherits A.CO_advTitaniumGP_EmailFunctionsSoapClient

        Public Sub New(ByVal binding As Channels.Binding, ByVal remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function PasswordResetEmail(ByVal code As String, ByVal message As String) As String
            Return CO_TestEmail(code, message)
        End Function

        Public Function SendPasswordEmail(ByVal code As String, ByVal message As String) As String
            Return CO_EmailCode(code, message)
        End Function

        Public Function SendMessage(ByVal code As String, ByVal message As String) As String
            Return CO_DebugInfo(code, message)
        End Function
    End Class

    ''' <summary>
    ''' The update service: the version calls give the current version of what the request names,
    ''' the file calls the file's bytes.
    ''' </summary>
    Friend Class UpdateServiceClient
        Inherits A.CO_advTitaniumGP_CheckUpdatesSoapClient

        Public Sub New(ByVal binding As Channels.Binding, ByVal remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function Functions_HelloWorldOperator(ByVal request As String) As String
            Return CO_CurrentVersion(request)
        End Function

        Public Function GetClientVersion(ByVal request As String) As String
            Return CO_CurrentVersion(request)
        End Function

        Public Function GetTiTaniumGPVersionNumber(ByVal request As String) As String
            Return CO_CurrentVersion(request)
        End Function

        Public Function RequestFileData(ByVal request As String) As Byte()
            Return CO_DownloadFile(request)
        End Function

        Public Function GetTiTaniumGPVersion(ByVal request As String) As Byte()
            Return CO_DownloadFile(request)
        End Function
    End Class

    ''' <summary>
    ''' The subscription and billing service: umPurchase_Central registers the billing customer,
    ''' RequestCatalogLicense gets the catalogue of plans, SubmitOrderRequest the address of the
    ''' payment page for an order.
    ''' </summary>
    Friend Class ProductServiceClient
        Inherits A.CO_advTitaniumGP_CreateSubscriptionSoapClient

        Public Sub New(ByVal binding As Channels.Binding, ByVal remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub

        Public Function umPurchase_Central(ByVal code As String, ByVal document As String, ByVal keyCode As String) As String
            Return CO_CreateCustomer(code, document, keyCode)
        End Function

        Public Function RequestCatalogLicense(ByVal code As String, ByVal document As String, ByVal keyCode As String) As String
            Return CO_GetPlans(code, document, keyCode)
        End Function

        Public Function SubmitOrderRequest(ByVal code As String, ByVal document As String, ByVal keyCode As String) As String
            Return CO_CreateHostedPage(code, document, keyCode)
        End Function
    End Class

    ''' <summary>
    ''' The licence service (GetLatestLicense, Coupon ...): A's licence-check client under App's name.
    ''' </summary>
    Friend Class LicenseClient
        Inherits A.CO_advTitaniumGP_TGPLicenseCheckSoapClient

        Public Sub New(ByVal binding As Channels.Binding, ByVal remoteAddress As EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
    End Class

End Namespace
