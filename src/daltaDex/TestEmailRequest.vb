' Message contract for the TestEmail request. Being unwrapped, it places the TestEmailRequestBody
' from Body directly as the TestEmail element of the service namespace.
Imports System.Web
Imports System.ServiceModel

Namespace daltaDex
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
<MessageContract(IsWrapped:=False)>
<System.Diagnostics.DebuggerStepThrough>
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
Public Class TestEmailRequest

    <MessageBodyMember(Namespace:="https://dataservice.example/", Order:=0, Name:="TestEmail")>
    Public Body As TestEmailRequestBody

    Public Sub New()
    End Sub

    Public Sub New(Body As TestEmailRequestBody)
        Me.Body = Body
    End Sub

End Class
End Namespace
