Imports Dynamics
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Delete Record"
    Public Shared Function CO_DeleteRecord(ByVal e As String, ByVal g As Boolean, Optional ByVal m As String = "", Optional ByVal o As String = "", Optional ByVal x As String = "", Optional ByVal y As String = "", Optional ByVal [as] As String = "", Optional ByVal by As String = "", Optional ByVal [do] As String = "") As Object
        Dim f As CO_advTitaniumGP_frmElastic
        Dim bResult As Boolean
        Try
            ' Starts True, so a window name CO_GetExtForm cannot resolve is reported as success
            ' without deleting anything.
            bResult = True

            f = CO_GetExtForm(e)
            If f IsNot Nothing Then
                ' Only this overload call, given the window object, can report failure.
                bResult = CBool(CO_DeleteRecord(f, g, m, o, x, y, [as], by, [do]))
            End If

            CO_DeleteRecord = bResult
        Catch ex As Exception
            Throw
        End Try
    End Function


#End Region

End Class
End Namespace
