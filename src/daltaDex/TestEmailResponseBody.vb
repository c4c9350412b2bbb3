' Data contract holding the single string TestEmailResult returned by the TestEmail call. With
' EmitDefaultValue False, a Nothing result is omitted from the XML and reads back as Nothing.
Imports System.Web
Imports System.ServiceModel
Imports System.Runtime.Serialization

Namespace daltaDex
<System.CodeDom.Compiler.GeneratedCode("System.ServiceModel", "4.0.0.0")>
<System.Diagnostics.DebuggerStepThrough>
<DataContract(Namespace:="https://dataservice.example/")>
<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
Public Class TestEmailResponseBody

    <DataMember(EmitDefaultValue:=False, Order:=0)>
    Public TestEmailResult As String

    Public Sub New()
    End Sub

    Public Sub New(TestEmailResult As String)
        Me.TestEmailResult = TestEmailResult
    End Sub

End Class
End Namespace
