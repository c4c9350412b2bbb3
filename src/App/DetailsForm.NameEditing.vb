' Helpers for the details form that turn a PascalCase name into spaced words and set a control's
' font weight by comparing its back colour with its parent's.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Namespace App
Partial Friend Class DetailsForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Public Function SplitPascalCase(ByVal value As String) As Object
        Dim i As Integer
        Dim result As String = ""
        value = Trim(value)
        If value.Substring(0, 1) = "[" Then
            value = value.Substring(1)
        End If
        For i = 0 To Len(value) - 1
            ' Character codes 65 to 90 are A to Z, so "CustomerName" becomes " Customer Name",
            ' leading space included.
            If Asc(value.Substring(i, 1)) > 64 And Asc(value.Substring(i, 1)) < 91 Then
                result += " "    ' Add a space before capital letters
            End If
            result += value.Substring(i, 1)
        Next
        Return result
    End Function
    Private Sub UpdateFontStyle(ByVal sender As Object, ByVal e As System.EventArgs)
        Try  'Intermittent error
            ' Members are reached late-bound, so sender must expose Parent, BackColor and Font.
            If sender.Parent IsNot Nothing Then
                If sender.BackColor <> sender.Parent.BackColor Then
                    ' A back colour differing from the parent's gets bold 9-point in this form's
                    ' font family; a matching one gets regular.
                    sender.Font = New Drawing.Font(Font.FontFamily, 9, Drawing.FontStyle.Bold)
                Else
                    sender.Font = New Drawing.Font(Font.FontFamily, 9, Drawing.FontStyle.Regular)
                End If
            End If
        Catch ex As Exception   'Required to eliminate intermittent Form Designer error - Do not remove
        End Try
    End Sub

    Private Sub HandleEmptyEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEditName.Click

    End Sub
End Class
End Namespace
