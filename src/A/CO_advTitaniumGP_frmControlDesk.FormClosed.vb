' Attaches a handler with an empty body to the form's own FormClosed event.
Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

''' <summary>
''' The Handles clause wires this up without AddHandler, and it runs after the form closes.
''' </summary>
Private Sub CO_frmControlDesk_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed

End Sub  'CO_frmControlDesk_FormClosed


End Class
End Namespace
