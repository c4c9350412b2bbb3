Namespace App

    ''' <summary>
    ''' The menu handlers App adds to the two time-and-attendance windows (InitializeHumanResourcesHandlers):
    ''' they hand the click on to the paste routines that A holds for these windows, which App does
    ''' not hold itself. PasteAttendanceTransactions serves the attendance transaction entry window, PasteEmployeeAttendance the
    ''' employee pay type maintenance window.
    ''' </summary>
    Friend NotInheritable Class EventRelay
        Friend Shared ReadOnly Instance As New EventRelay()

        Private Sub New()
        End Sub

        Friend Sub PasteAttendanceTransactions(ByVal sender As Object, ByVal e As EventArgs)
            A.CO_advTitaniumGP_tgpPaste.CO_AttendanceTransactionEntryPaste()
        End Sub

        Friend Sub PasteEmployeeAttendance(ByVal sender As Object, ByVal e As EventArgs)
            A.CO_advTitaniumGP_tgpPaste.CO_EmployeeAttendanceMaintPaste()
        End Sub
    End Class

End Namespace
