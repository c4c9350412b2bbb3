' Turns a panel click into a public WindowClick event and gives the control a hover highlight that
' switches to white when the mouse leaves.
Namespace daltaDex
Public Class advElasticWindowTitle
    Public Event WindowClick As EventHandler
    ''' <summary>
    ''' Only clicks on AdvPanel1 raise WindowClick, and the sender passed on is the panel, not this
    ''' control.
    ''' </summary>
    Private Sub Me_MouseClick(sender As Object, e As EventArgs) Handles AdvPanel1.Click
        RaiseEvent WindowClick(sender, e)
    End Sub

    Private Sub Me_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        Me.BackColor = SystemColors.GradientInactiveCaption
    End Sub

    Private Sub Me_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        Me.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' Hovering over the panel also recolors the four child fields, whereas Me_MouseHover changes
    ''' only the control's own background.
    ''' </summary>
    Private Sub AdvPanel1_MouseHover(sender As Object, e As EventArgs) Handles AdvPanel1.MouseHover
        Me.BackColor = SystemColors.GradientInactiveCaption
        Me.WindowName.BackColor = SystemColors.GradientInactiveCaption
        Me.CreatedDate.BackColor = SystemColors.GradientInactiveCaption
        Me.Description.BackColor = SystemColors.GradientInactiveCaption
        Me.Records.BackColor = SystemColors.GradientInactiveCaption
    End Sub

    ''' <summary>
    ''' Resets the same five colors to white, matching Me_MouseLeave.
    ''' </summary>
    Private Sub AdvPanel1_MouseLeave(sender As Object, e As EventArgs) Handles AdvPanel1.MouseLeave
        Me.BackColor = Color.White
        Me.WindowName.BackColor = Color.White
        Me.CreatedDate.BackColor = Color.White
        Me.Description.BackColor = Color.White
        Me.Records.BackColor = Color.White
    End Sub

    Public GPWindowTitle As String
End Class
End Namespace
