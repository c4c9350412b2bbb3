' Unwrapped message contract for the TestEmail reply; Body maps to the TestEmailResponse element.
' The parameterless constructor exists so the serializer can build the object and then set Body.
Imports System.Web
Imports System.ServiceModel

Namespace daltaDex
<MessageContract(IsWrapped:=False)>
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
<System.Diagnostics.DebuggerStepThrough>
Public Class TestEmailResponse

    <MessageBodyMember(Namespace:="https://dataservice.example/", Order:=0, Name:="TestEmailResponse")>
    Public Body As TestEmailResponseBody

    Public Sub New()
    End Sub

    Public Sub New(Body As TestEmailResponseBody)
        Me.Body = Body
    End Sub

End Class
End Namespace
