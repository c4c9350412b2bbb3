' Reformats label strings and gives a form's text boxes a visual cue when their text differs from
' the value stored in their Tag. Failures are passed to ErrorReporter with the local state, then
' rethrown.
Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

#Region "Form Code"

    Public Function CO_FixLabel(ByVal ln As String) As Object
        Dim i As Integer
        Dim dottedLabel As String = ""
        Try
            dottedLabel = ""
            ln = Trim(ln)
            ' The prefix is removed only after trimming, so leading spaces before it do not stop
            ' the match.
            If Len(ln) >= 4 AndAlso ln.Substring(0, 4) = "NT -" Then ln = ln.Substring(4)
            ' Starting at index 1 drops the first character, so "NT -Abc" becomes "Abc" and then
            ' ".b.c".
            For i = 1 To Len(ln) - 1
                ' Codes 97 to 122 are ASCII a to z, so a dot goes before each lowercase letter.
                If Asc(ln.Substring(i, 1)) > 96 And Asc(ln.Substring(i, 1)) < 123 Then dottedLabel &= "."
                dottedLabel &= ln.Substring(i, 1)
            Next i
            Return dottedLabel
        Catch ex As System.Exception
            ErrorReporter.ReportException(ex, Me, ln, CO_FixLabel, i, dottedLabel)
            Throw
        End Try
    End Function

    Private Sub CO_aTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ex2 As System.Exception = Nothing
        Try
            Try
                ' A box with no Tag keeps its font. Otherwise its text is shown underlined when it
                ' differs from the Tag and regular when it matches.
                If sender.tag IsNot Nothing Then
                    If Not sender.Text = sender.tag Then
                        sender.font = New Font(Me.Font.FontFamily, 10, FontStyle.Underline)
                    Else
                        sender.font = New Font(Me.Font.FontFamily, 10, FontStyle.Regular)
                    End If
                End If
            Catch ex2
            End Try
        Catch ex As System.Exception
            ErrorReporter.ReportException(ex, Me, sender, e, ex2)
            Throw
        End Try
    End Sub

#End Region

    Private Sub CO_btnEditName_Click(ByVal sender As System.Object, _
                           ByVal e As System.EventArgs) _
                     Handles CO_btnEditName.Click
        Try
        Catch ex As System.Exception
            ErrorReporter.ReportException(ex, Me, sender, e)
            Throw
        End Try
    End Sub

End Class

End Namespace
