' Stand-in for the ERP host's .NET API (part of stubs/Dexterity): the members A's forms use
' (Control Desk, Registration, SQL Execute/Library, Log, Grid, Next ID ...) that the rest of the
' stand-in does not hold.
Namespace Microsoft.Dexterity.Applications

    ' The answers of the host's dialogs, as its message boxes return them.
    Partial Public NotInheritable Class Dialogs
        Private Sub New()
        End Sub

        Public Const DialogResultYes As Integer = System.Windows.Forms.DialogResult.Yes
    End Class

End Namespace
