' Declares CO_advTitaniumGP_tgpValidation, a public class with no members.
Imports Dialogs = Microsoft.Dexterity.Applications.Dialogs
Imports Microsoft.Dexterity.Bridge

Namespace A
Public Class CO_advTitaniumGP_tgpValidation

End Class
End Namespace
