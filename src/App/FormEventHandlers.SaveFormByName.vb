' Resolves a form by name and saves it via SaveForm, passing the flag and seven optional strings
' through unchanged.
Namespace App
Partial Friend Class FormEventHandlers
    Public Shared Function SaveFormByName(ByVal formName As String, ByVal flag As Boolean, Optional ByVal value1 As String = "", Optional ByVal value2 As String = "", Optional ByVal value3 As String = "", Optional ByVal value4 As String = "", Optional ByVal value5 As String = "", Optional ByVal value6 As String = "", Optional ByVal value7 As String = "") As Object
        ' Stays False when ResolveForm returns Nothing, so the save is skipped.
        Dim result As Boolean = False
        Dim form As daltaDex.frmElastic = ResolveForm(formName)
        If Not form Is Nothing Then
            result = CBool(SaveForm(form, flag, value1, value2, value3, value4, value5, value6, value7))
        End If
        ' The function is declared As Object, so callers receive a boxed Boolean.
        Return result
    End Function
End Class
End Namespace
