' Reports a connection whenever the Dynamics global intercompany ID is non-empty, and any error
' reading it propagates to the caller.
Namespace daltaDex
Public Class VelveTiaTools

    Function IsConnected() As Boolean
        Try
            IsConnected = False
            If Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value <> "" Then IsConnected = True
        Catch ex As Exception
            Throw
        End Try
    End Function

End Class
End Namespace
