' Adds a shared method with the standard event-handler signature to a partial class.
Namespace A
    Partial Public Class CO_advTitaniumGP_tgpPaste
        Public Shared Sub CO_FixedAssetBookPasteWC(ByVal sender As Object, ByVal e As EventArgs)

        End Sub

    End Class
End Namespace
