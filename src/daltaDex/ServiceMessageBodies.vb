Namespace daltaDex

' The message bodies of the service contracts that no file holds: each is a data contract whose
' fields are written, in Order, as child elements of the message's body element. A field left
' Nothing is left out of the XML.

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://dataservice.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class EmailCodeResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public EmailCodeResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal EmailCodeResult As String)
        MyBase.New
        Me.EmailCodeResult = EmailCodeResult
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class DebugInfoResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public DebugInfoResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal DebugInfoResult As String)
        MyBase.New
        Me.DebugInfoResult = DebugInfoResult
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class SubsTestRequestBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public tEncMessage As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal tEncMessage As String)
        MyBase.New
        Me.tEncMessage = tEncMessage
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class SubsTestResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public SubsTestResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal SubsTestResult As String)
        MyBase.New
        Me.SubsTestResult = SubsTestResult
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class DownloadFileRequestBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public KeyMessage As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal KeyMessage As String)
        MyBase.New
        Me.KeyMessage = KeyMessage
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class DownloadFileResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public DownloadFileResult As Byte()

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal DownloadFileResult As Byte())
        MyBase.New
        Me.DownloadFileResult = DownloadFileResult
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class CurrentVersionRequestBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public KeyMessage As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal KeyMessage As String)
        MyBase.New
        Me.KeyMessage = KeyMessage
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class CurrentVersionResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public CurrentVersionResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal CurrentVersionResult As String)
        MyBase.New
        Me.CurrentVersionResult = CurrentVersionResult
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://billing.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetCustomerRequestBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public Code As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public Document As String

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=2)>  _
    Public KeyCode As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal Code As String, ByVal Document As String, ByVal KeyCode As String)
        MyBase.New
        Me.Code = Code
        Me.Document = Document
        Me.KeyCode = KeyCode
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://billing.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetCustomerResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public GetCustomerResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal GetCustomerResult As String)
        MyBase.New
        Me.GetCustomerResult = GetCustomerResult
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://billing.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class CreateSubscriptionResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public CreateSubscriptionResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal CreateSubscriptionResult As String)
        MyBase.New
        Me.CreateSubscriptionResult = CreateSubscriptionResult
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://billing.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class CreateHostedPageResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public CreateHostedPageResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal CreateHostedPageResult As String)
        MyBase.New
        Me.CreateHostedPageResult = CreateHostedPageResult
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://billing.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class CreateCustomerResponseBody

    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public CreateCustomerResult As String

    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal CreateCustomerResult As String)
        MyBase.New
        Me.CreateCustomerResult = CreateCustomerResult
    End Sub
End Class

End Namespace
