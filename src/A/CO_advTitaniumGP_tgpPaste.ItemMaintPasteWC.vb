' Declares a shared handler with the standard sender and EventArgs signature; its body is empty,
' so calling it has no effect.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge
Imports Dicker = Microsoft.Dexterity.Bridge.DickerData
Imports System.Web
Imports DynamicsForms = Microsoft.Dexterity.Bridge.Forms
Imports DynamicDotNetTWAIN
Imports System.Drawing.Imaging

Namespace A
   Partial Public Class CO_advTitaniumGP_tgpPaste
      ''' <summary>
      ''' Being Shared, it needs no class instance, and it ignores both arguments.
      ''' </summary>
      Public Shared Sub CO_ItemMaintPasteWC(ByVal sender As System.Object, ByVal e As System.EventArgs)
      End Sub
   End Class
End Namespace
