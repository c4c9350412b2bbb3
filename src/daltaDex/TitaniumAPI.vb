' Defines the data contracts for two service calls. SaveFeedbackRequestBody and
' DebugInfoRequestBody each carry a CCode string and a tEncMessage string,
' SaveFeedbackResponseBody carries the returned result string, and DebugInfoResponse is the
' message wrapper for the DebugInfo reply. A call goes out as a request body inside its message
' class and comes back as a response body inside another. Members marked EmitDefaultValue false
' are left out of the XML when Nothing, and Order fixes their element sequence.
Option Strict On
Option Explicit On

Namespace daltaDex
<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SaveFeedbackRequestBody
    
    ''' <summary>
    ''' A Nothing CCode is omitted from the XML instead of being sent as an empty element.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public CCode As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public tEncMessage As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal CCode As String, ByVal tEncMessage As String)
        MyBase.New
        Me.CCode = CCode
        Me.tEncMessage = tEncMessage
    End Sub
End Class

<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class SaveFeedbackResponseBody
    
    ''' <summary>
    ''' Stays Nothing after deserialization if the reply leaves this element out.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public SaveFeedbackResult As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal SaveFeedbackResult As String)
        MyBase.New
        Me.SaveFeedbackResult = SaveFeedbackResult
    End Sub
End Class

''' <summary>
''' Has the same two fields as SaveFeedbackRequestBody but is a separate contract for the DebugInfo
''' call.
''' </summary>
<System.Runtime.Serialization.DataContractAttribute([Namespace]:="https://service.example/"),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
Public Class DebugInfoRequestBody
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=0)>  _
    Public CCode As String
    
    <System.Runtime.Serialization.DataMemberAttribute(EmitDefaultValue:=false, Order:=1)>  _
    Public tEncMessage As String
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal CCode As String, ByVal tEncMessage As String)
        MyBase.New
        Me.CCode = CCode
        Me.tEncMessage = tEncMessage
    End Sub
End Class

''' <summary>
''' Unwrapped, so Body is read straight from the DebugInfoResponse element.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced),  _
 System.ServiceModel.MessageContractAttribute(IsWrapped:=false)>  _
Public Class DebugInfoResponse
    
    <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="https://service.example/", Name:="DebugInfoResponse", Order:=0)>  _
    Public Body As DebugInfoResponseBody
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal Body As DebugInfoResponseBody)
        MyBase.New
        Me.Body = Body
    End Sub
End Class

End Namespace
