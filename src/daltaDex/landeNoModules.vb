' Gives a module tile hover highlighting and click forwarding: hovering the control or AdvPanel1
' turns the background GradientInactiveCaption and leaving turns it white. Clicks on AdvPanel1 are
' re-raised as ModuleClick.
Namespace daltaDex
Public Class landeNoModules
    Public Event ModuleClick As EventHandler

    Private Sub OnRectClick(sender As Object, e As EventArgs) Handles AdvPanel1.Click
        ' The sender passed on is AdvPanel1, not this control, so ModuleClick handlers must not
        ' cast it to landeNoModules.
        RaiseEvent ModuleClick(sender, e)
    End Sub

    Private Sub OnRectClick1(sender As Object, e As EventArgs) Handles Me.Click
    End Sub

    ''' <summary>
    ''' Only the control's own color changes here, so ModuleName keeps whatever color it last had.
    ''' </summary>
    Private Sub landeNoModules_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption

    End Sub

    Private Sub landeNoModules_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        Me.BackColor = System.Drawing.Color.White

    End Sub

    ''' <summary>
    ''' ModuleName is recolored too so the label matches the highlighted background.
    ''' </summary>
    Private Sub AdvPanel1_MouseHover(sender As Object, e As EventArgs) Handles AdvPanel1.MouseHover

        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        ModuleName.BackColor = System.Drawing.SystemColors.GradientInactiveCaption

    End Sub

    ''' <summary>
    ''' Resets both colors together, mirroring the hover handler above.
    ''' </summary>
    Private Sub AdvPanel1_MouseLeave(sender As Object, e As EventArgs) Handles AdvPanel1.MouseLeave
        Me.BackColor = System.Drawing.Color.White
        ModuleName.BackColor = System.Drawing.Color.White
    End Sub

End Class
End Namespace
