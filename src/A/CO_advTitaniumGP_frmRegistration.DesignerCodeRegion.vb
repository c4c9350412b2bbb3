Namespace A
Partial Public Class CO_advTitaniumGP_frmRegistration
    Inherits Microsoft.Dexterity.Shell.DexUIForm
#Region " Windows Form Designer generated code "

#End Region

End Class
End Namespace
