' Declares the empty class CO_advTitaniumGP_tgpNotes, which has no members or behaviour.
Imports Microsoft.VisualBasic
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.FixedAssetsDictionary
Namespace A
Public Class CO_advTitaniumGP_tgpNotes
End Class
End Namespace
