' Adds a shared method matching System.EventHandler, so events can be wired to it.
Namespace A
Partial Public Class CO_advTitaniumGP_tgpPaste
    Public Shared Sub CO_SiteBinMaintPasteWC(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
End Class
End Namespace
