' Pop-up date picker that exchanges its value with the rest of the program through the shared
' CO_ReturnDate string on CO_advTitaniumGP_TitaniumGP. On load it reads that string to preselect a
' day, and when a day is picked it writes that day back before closing. Escape, or losing focus or
' activation, closes it without writing, leaving CO_ReturnDate unchanged.
Option Explicit On

Namespace A
Public Class CO_advTitaniumGP_frmCalendar

    Private Sub CO_frmCalendar_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub CO_frmCalendar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If IsDate(CO_advTitaniumGP_TitaniumGP.CO_ReturnDate) Then
            Dim CO_initialDate As Date = CDate(CO_advTitaniumGP_TitaniumGP.CO_ReturnDate)
            ' A stored midnight with no date part counts as unset, so today is selected instead; a
            ' non-date string skips preselection altogether.
            If CDate(CO_advTitaniumGP_TitaniumGP.CO_ReturnDate) = CDate("#12:00:00 AM#") Then CO_initialDate = Now.Date
            CO_MonthCalendar1.SelectionStart = CO_initialDate
            ' Collapsing the range to its start keeps the selection to a single day.
            CO_MonthCalendar1.SelectionEnd = CO_MonthCalendar1.SelectionStart
        End If
    End Sub

    Private Sub CO_MonthCalendar1_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles CO_MonthCalendar1.DateSelected
        ' Only the start day is kept, stored as a short date string that the load handler can
        ' parse again next time.
        CO_advTitaniumGP_TitaniumGP.CO_ReturnDate = CO_MonthCalendar1.SelectionStart.ToShortDateString()
        Me.Close()
    End Sub

    Private Sub CO_MonthCalendar1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_MonthCalendar1.KeyUp
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    ''' <summary>
    ''' Losing activation or focus by any route closes the pop-up; the focus lost while it closes
    ''' (its controls are disposed) closes nothing again.
    ''' </summary>
    Private Sub CO_frmCalendar_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        If Not Me.Disposing Then Me.Close()
    End Sub

    Private Sub CO_frmCalendar_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave
        If Not Me.Disposing Then Me.Close()
    End Sub


    Private Sub CO_MonthCalendar1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_MonthCalendar1.LostFocus
        If Not Me.Disposing Then Me.Close()
    End Sub

    Private Sub CO_frmCalendar_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        If Not Me.Disposing Then Me.Close()
    End Sub
End Class
End Namespace
