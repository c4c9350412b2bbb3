Namespace daltaDex
''' <summary>
''' Client of the vendor's registration web service (SOAP 1.1, document/literal): Upload sends the
''' registration details and returns the confirmation number. Callers set Url before the call.
''' </summary>
<System.Web.Services.WebServiceBindingAttribute(Name:="TGPServiceSoap", [Namespace]:="https://registration.example/"),
 System.ComponentModel.DesignerCategoryAttribute("code")>
Public Class TGPService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("https://registration.example/Upload", RequestNamespace:="https://registration.example/", ResponseNamespace:="https://registration.example/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>
    Public Function Upload(ByVal Code As String, ByVal FirstName As String, ByVal LastName As String, ByVal Email As String, ByVal SiteName As String, ByVal AccountNumber As String, ByVal Company As String, ByVal Address1 As String, ByVal Address2 As String, ByVal City As String, ByVal State As String, ByVal PostalCode As String, ByVal Country As String, ByVal Phone As String) As String
        Dim results() As Object = Me.Invoke("Upload", New Object() {Code, FirstName, LastName, Email, SiteName, AccountNumber, Company, Address1, Address2, City, State, PostalCode, Country, Phone})
        Return CType(results(0), String)
    End Function

End Class
End Namespace
