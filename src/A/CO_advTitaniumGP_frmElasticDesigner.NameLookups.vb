Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits Form

    Private Function CO_GetWindowfromTree(ByVal e_value As String) As Object

        Dim FuncReturnValue As Object
        Dim Str1 As String = ""

        Try
            FuncReturnValue = ""
            If (e_value.IndexOf("|") = -1) = False Then
                e_value = e_value.Substring(0, e_value.IndexOf("|"))
            End If
            ' Removes every case-sensitive "Page ", not only a leading one.
            FuncReturnValue = e_value.Replace("Page ", "")
        Catch ex As Exception
            FuncReturnValue = ""
        End Try
        Return FuncReturnValue
    End Function

    Private Function CO_GetElasticNamefromElasticObj(ByVal e_value As String) As Object

        Dim FuncReturnValue As Object
        Dim Str1 As String = ""

        Try
            FuncReturnValue = ""
            If (e_value.IndexOf("|") = -1) = False Then
                e_value = e_value.Substring(0, e_value.IndexOf("|"))
            End If
            If e_value.ToString.ToLower.StartsWith("page") = False Or e_value.Length < 5 Or e_value.IndexOf(vbLf, 0) < 0 Then
                FuncReturnValue = ""
                Return FuncReturnValue
            End If
            ' Skips the five characters of "Page " and keeps the text up to the first line feed,
            ' so "Page Customer\nGeneral" gives "Customer". If the line feed comes before index 5,
            ' the length is negative and the Catch returns "".
            Str1 = e_value.Substring(5, e_value.IndexOf(vbLf, 0) - 5)
            FuncReturnValue = Str1
        Catch ex As Exception
            FuncReturnValue = ""
        End Try
        Return FuncReturnValue

    End Function

    Private Function CO_GetElasticTabNamefromElasticObj(ByVal e_value As String) As Object

        Dim FuncReturnValue As Object
        Dim Str1 As String = ""

        Try
            Str1 = ""
            If e_value.ToString.ToLower.StartsWith("page") = False Or e_value.Length < 5 Or e_value.IndexOf(vbLf, 0) < 0 Then
                FuncReturnValue = ""
                Return FuncReturnValue
            End If
            ' Everything after the first line feed is kept, including any "|" suffix.
            Str1 = e_value.Substring(e_value.IndexOf(vbLf, 0) + 1)
            FuncReturnValue = Str1
        Catch ex As Exception
            FuncReturnValue = ""
        End Try
        Return FuncReturnValue

    End Function


End Class
End Namespace
