' Data contract carrying the two string fields of an EmailCode request, serialized with CCode
' first and tEncMessage second. With EmitDefaultValue False, a field left as Nothing is dropped
' from the message entirely.
Imports System.Web
Imports System.ServiceModel
Imports System.Runtime.Serialization

Namespace daltaDex
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
<DataContract(Namespace:="https://dataservice.example/")>
<System.Diagnostics.DebuggerStepThrough>
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
Public Class EmailCodeRequestBody

    <DataMember(EmitDefaultValue:=False, Order:=0)>
    Public CCode As String

    <DataMember(EmitDefaultValue:=False, Order:=1)>
    Public tEncMessage As String

    Public Sub New()
    End Sub

    Public Sub New(CCode As String, tEncMessage As String)
        Me.CCode = CCode
        Me.tEncMessage = tEncMessage
    End Sub

End Class
End Namespace
