' Looks up an elastic window form by name and hands deletion to the overload that takes the form
' itself, passing every key argument along unchanged.
Imports Dynamics
Namespace A
Partial Public Class CO_advTitaniumGP_tgpElasticWindows

#Region "Delete Record"
    Public Shared Function CO_DeleteRecord(ByVal CO_sWindowName As String, ByVal CO_bDontRaiseErrors As Boolean, Optional ByVal CO_sModifyKeyNumber As String = "", Optional ByVal CO_sCurrentBatch As String = "", Optional ByVal CO_sAuxKey As String = "", Optional ByVal CO_sAuxKey2 As String = "", Optional ByVal CO_sAuxKey3 As String = "", Optional ByVal CO_sAuxKey4 As String = "", Optional ByVal CO_sAuxKey5 As String = "") As Object
        Dim CO_fElastic As CO_advTitaniumGP_frmElastic
        Dim bResult As Boolean
        Try
            ' Starts as True, so a name that matches no form returns True without deleting
            ' anything.
            bResult = True

            CO_fElastic = CO_GetExtForm(CO_sWindowName)
            If CO_fElastic IsNot Nothing Then
                ' CBool converts the overload's Object result to a Boolean before it is returned.
                bResult = CBool(CO_DeleteRecord(CO_fElastic, CO_bDontRaiseErrors, CO_sModifyKeyNumber, CO_sCurrentBatch, CO_sAuxKey, CO_sAuxKey2, CO_sAuxKey3, CO_sAuxKey4, CO_sAuxKey5))
            End If

            CO_DeleteRecord = bResult
        Catch ex As Exception
            ' Rethrows with the original stack trace, whatever the value of CO_bDontRaiseErrors.
            Throw
        End Try
    End Function


#End Region

End Class
End Namespace
