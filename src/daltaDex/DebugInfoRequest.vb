' Wraps a DebugInfoRequestBody as an unwrapped WCF message for the DebugInfo call, so the body is
' serialized directly as the DebugInfo element in the service namespace.
Option Strict On
Option Explicit On


Namespace daltaDex
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class DebugInfoRequest
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="https://service.example/", Name:="DebugInfo", Order:=0)>  _
    Public Body As DebugInfoRequestBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    ''' <summary>
    ''' Used when building a request to send, with the body already filled in.
    ''' </summary>
    Public Sub New(ByVal Body As DebugInfoRequestBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

End Namespace
