' A form whose OK button closes it and whose send button passes the CO_txtDebugResults text to
' CO_SendDebugToTitaniumGP.
Namespace A
Public Class CO_advTitaniumGP_frmDebug

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_btnOk_Click(ByVal CO_sender As System.Object, ByVal CO_e As System.EventArgs) Handles CO_btnOk.Click
        Me.Close()
    End Sub


    Private Sub CO_btnSendToTitaniumGP_Click(ByVal CO_sender As System.Object, ByVal CO_e As System.EventArgs) Handles CO_btnSendToTitaniumGP.Click
        ' Any exception from sending is caught and dropped, so the user sees no error and the form
        ' stays open.
        Try
            CO_advTitaniumGP_tgpFunctions.CO_SendDebugToTitaniumGP(CO_txtDebugResults.Text)

        Catch ex As Exception
        End Try
    End Sub
End Class
End Namespace
