' Shows a month calendar for picking one date, reading and writing the choice through the shared
' DictionaryAddIn.SelectedDate value. Load seeds the calendar from that value. Choosing a date
' stores it and closes the form, while Escape or any loss of focus or activation closes it without
' storing anything.
Imports System.Windows.Forms
Namespace App
Partial Class DatePickerForm
    Private Sub DatePickerForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub DatePickerForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only a value that parses as a date seeds the calendar; otherwise the calendar keeps its
        ' own default selection.
        If IsDate(DictionaryAddIn.SelectedDate) Then
            Dim startDate As Date = DictionaryAddIn.SelectedDate
            ' A value equal to midnight with no other part counts as unset and is replaced by
            ' today's date.
            If CDate(DictionaryAddIn.SelectedDate) = CDate("#12:00:00 AM#") Then
                startDate = Now.Date
            End If
            Me.MonthCalendar1.SelectionStart = startDate
            ' Setting the end equal to the start keeps the selection to a single day.
            Me.MonthCalendar1.SelectionEnd = Me.MonthCalendar1.SelectionStart
        End If
    End Sub

    Private Sub DatePickerForm_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Leave
        Me.Close()
    End Sub

    Private Sub DatePickerForm_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Me.Close()
    End Sub

    Private Sub DatePickerForm_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

    Private Sub MonthCalendar1_DateSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MonthCalendar1.DateSelected
        ' Stored as text in the current culture's short date format, so code reading SelectedDate
        ' gets a string to parse rather than a Date.
        DictionaryAddIn.SelectedDate = MonthCalendar1.SelectionStart.ToShortDateString
        Me.Close()
    End Sub

    Private Sub MonthCalendar1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MonthCalendar1.KeyUp
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub

    Private Sub MonthCalendar1_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonthCalendar1.LostFocus
        Me.Close()
    End Sub
End Class
End Namespace
