' Declares the WCF SOAP contract for a remote licensing service, with five operations that each
' send the same three strings and receive one string reply.
Namespace daltaDex
    
    ''' <summary>
    ''' WCF looks up the client endpoint configuration by ConfigurationName, so renaming it means
    ''' changing the matching config entry; the Namespace sets the XML namespace of every message.
    ''' </summary>
    <System.ServiceModel.ServiceContractAttribute(Namespace:="https://license-service.example/", ConfigurationName:="TGPLicenseService.TGPLicenseCheckSoap"),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Friend Interface TGPLicenseCheckSoap
        
        ''' <summary>
        ''' The Action must equal the SOAPAction the service expects, while ReplyAction "*" accepts
        ''' any reply action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://license-service.example/GetLatestLicense", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function GetLatestLicense(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
        
        ''' <summary>
        ''' SupportFaults lets SOAP faults from the service surface as fault exceptions rather than
        ''' being read as ordinary replies.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://license-service.example/UpdateRegistration", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function UpdateRegistration(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
        
        ''' <summary>
        ''' All operations share one string-in, string-out shape.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://license-service.example/LicenseTick", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function LicenseTick(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
        
        <System.ServiceModel.OperationContractAttribute(Action:="https://license-service.example/Coupon", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Coupon(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
        
        ''' <summary>
        ''' Parameter names become XML element names under the XmlSerializer format, so renaming
        ''' them changes the request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="https://license-service.example/Subscription", ReplyAction:="*"),  _
         System.ServiceModel.XmlSerializerFormatAttribute(SupportFaults:=true)>  _
        Function Subscription(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String) As String
    End Interface
    
End Namespace
