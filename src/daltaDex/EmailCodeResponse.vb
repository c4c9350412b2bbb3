' Unwrapped message contract for the reply to EmailCode, whose Body is read from the
' EmailCodeResponse element. The empty constructor lets the serializer create the object before it
' fills Body.
Imports System.Web
Imports System.ServiceModel

Namespace daltaDex
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
<MessageContract(IsWrapped:=False)>
<System.Diagnostics.DebuggerStepThrough>
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
Public Class EmailCodeResponse

    <MessageBodyMember(Namespace:="https://dataservice.example/", Order:=0, Name:="EmailCodeResponse")>
    Public Body As EmailCodeResponseBody

    Public Sub New()
    End Sub

    Public Sub New(Body As EmailCodeResponseBody)
        Me.Body = Body
    End Sub

End Class
End Namespace
