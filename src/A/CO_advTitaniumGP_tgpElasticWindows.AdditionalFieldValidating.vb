' Validating handler that passes an ancestor control's name, with "CO_" removed, to
' CO_ChangeWindowStatus.
Namespace A
Partial Class CO_advTitaniumGP_tgpElasticWindows

#Region ".Validating()"

    Public Shared Sub CO_AdditionalField_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs)
        Dim AdditionalFields As String
        Dim ErrNum As Exception
        Try

            ' Reads the name four Parent levels above the sender, so "CO_Orders" becomes "Orders";
            ' Replace removes every "CO_", not only a leading one.
            AdditionalFields = Replace(CStr(sender.Parent.Parent.Parent.Parent.Name), "CO_", "")

            CO_advTitaniumGP_TitaniumGP.CO_ChangeWindowStatus(AdditionalFields)

        Catch ErrNum
        End Try
    End Sub

#End Region


End Class
End Namespace
