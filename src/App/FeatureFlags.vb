Namespace App
    ''' <summary>
    ''' Feature switches that ConfigForm reads by name before it ticks a module in its list. A name
    ''' that was never set reads as off.
    ''' </summary>
    Friend NotInheritable Class FeatureFlags
        Private Sub New()
        End Sub

        Private Shared ReadOnly _flags As New Dictionary(Of String, Boolean)(StringComparer.OrdinalIgnoreCase)

        Friend Shared Sub SetBool(name As String, value As Boolean)
            _flags(name) = value
        End Sub

        Friend Shared Function CheckBool(name As String) As Boolean
            Dim value As Boolean
            Return name IsNot Nothing AndAlso _flags.TryGetValue(name, value) AndAlso value
        End Function
    End Class
End Namespace
