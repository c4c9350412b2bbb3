' Carries the reply to the SaveFeedback call as an unwrapped WCF message whose one body part, the
' SaveFeedbackResponse element, deserializes into a SaveFeedbackResponseBody holding the result
' string.
Option Strict On
Option Explicit On

Imports TGPResources.TitaniumResources.BusObj.Forms
Imports TGPResources.TitaniumResources
Imports System.Security.Cryptography

Namespace daltaDex
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class SaveFeedbackResponse
    
    ''' <summary>
    ''' Name and Namespace fix which XML element on the wire maps to this member.
    ''' </summary>
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="https://service.example/", Name:="SaveFeedbackResponse", Order:=0)>  _
    Public Body As SaveFeedbackResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As SaveFeedbackResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

End Namespace
