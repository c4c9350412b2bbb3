' Declares CO_advTitaniumGP_tgpTurnOnModules, a public class with no members.
Imports Dialogs = Microsoft.Dexterity.Applications.Dialogs
Imports Microsoft.Dexterity.Bridge

Namespace A
Public Class CO_advTitaniumGP_tgpTurnOnModules

End Class
End Namespace
