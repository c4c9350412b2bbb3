' Handles focus and typing in the menu form's search box. Gaining focus clears the placeholder
' text and sets the text colour to black. Each key release stores the key and time in form fields
' and enables the search timer.
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics

Namespace A
Partial Public Class CO_advTitaniumGP_frmMenuCode
    Inherits System.Windows.Forms.Form

#Region "Objects Declaration"
#Region "Card Level Window / Form Control Objects"

    'Card Level Window / Form Control Objects
    ' The placeholder the search box shows while it is empty and unfocused (CO_txtSearchCode_LostFocus).
    Private Const SearchText As String = "Type something to find the relevant window"
    Private Const Not_WaterMark As Boolean = True
#End Region
#End Region

#Region "Event Handlers"

    Private Sub CO_txtSearchCode_GotFocus(ByVal sender As Object, _
                                        ByVal e As System.EventArgs) _
                           Handles CO_txtSearchCode.GotFocus
        Me.BackgroundImage = My.Resources.SearchBK
        ' Comparisons chain left to right, so this reads (trimmed text = SearchText) = True, and
        ' Or applies last. A box holding only spaces trims to "" and is cleared too.
        If CO_txtSearchCode.Text.Trim = SearchText = Not_WaterMark Or _
           CO_txtSearchCode.Text.Trim = "" Then
            CO_txtSearchCode.Text = ""
            CO_txtSearchCode.ForeColor = Drawing.Color.Black
        End If
    End Sub
    Public Sub CO_txtSearchCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
                               Handles CO_txtSearchCode.KeyUp
        ' Each release overwrites the stored key and time, so only the latest keystroke is kept.
        CO_eChar = e
        CO_dLastCheck = Now
        CO_tmrSearch.Enabled = True
    End Sub
#End Region

End Class
End Namespace
