' Gives the class a shared event handler with the standard sender and EventArgs signature whose
' body does nothing when the event is raised.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports ac = VelveTia.Components.Dynamics
Imports FixedAssets = Microsoft.Dexterity.Applications.FixedAssetsDictionary
Imports GPTableFields = Microsoft.Dexterity.Applications.GPTableFields

Namespace App
	Partial Friend Class ClickHandlers

		''' <summary>
		''' Neither argument is read, so either may be Nothing, and raising any event attached here
		''' has no effect.
		''' </summary>
		Public Shared Sub HandleEvent(sender As Object, e As EventArgs)
		End Sub

	End Class
End Namespace
