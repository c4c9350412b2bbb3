Namespace A
''' <summary>
''' The exception hook of the service clients (Reference.vb) and the drawing helpers
''' (InternalSupport.vb): each calls it with the failing object and the values it held, then
''' rethrows. The failure and its inputs go to the add-in's log through ExceptionHandling.
''' </summary>
Friend NotInheritable Class advTitaniumGPShared
    Private Sub New()
    End Sub

    Public Shared Sub CO_HandleException(ByVal ex As Exception, ByVal sender As Object, ByVal ParamArray values() As Object)
        Dim CO_context As New List(Of Object)
        CO_context.Add(If(sender Is Nothing, "", sender.GetType.Name))
        If values IsNot Nothing Then CO_context.AddRange(values)
        ExceptionHandling.HandleException(ex, CO_context.ToArray())
    End Sub
End Class
End Namespace
