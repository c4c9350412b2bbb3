' Three helpers pull parts out of a tree-node string made of a "Page" prefix, a name, a line feed,
' a tab name and an optional suffix after "|". Each returns an empty string, boxed as Object, when
' the input does not match or parsing throws.
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits Form

    Private Function CO_GetWindowfromTree(ByVal sNodeText As String) As Object

        Dim FuncReturnValue As Object
        Dim Str1 As String = ""

        Try
            FuncReturnValue = ""
            ' Everything from the first "|" on is dropped, so "Page A|x" becomes "Page A", and
            ' then "A" once every "Page " is removed.
            If (sNodeText.IndexOf("|") = -1) = False Then
                sNodeText = sNodeText.Substring(0, sNodeText.IndexOf("|"))
            End If
            FuncReturnValue = sNodeText.Replace("Page ", "")
        Catch ex As Exception
            FuncReturnValue = ""
        End Try
        Return FuncReturnValue
    End Function

    Private Function CO_GetElasticNamefromElasticObj(ByVal sElasticObj As String) As Object

        Dim FuncReturnValue As Object
        Dim sElasticName As String = ""

        Try
            FuncReturnValue = ""
            If (sElasticObj.IndexOf("|") = -1) = False Then
                sElasticObj = sElasticObj.Substring(0, sElasticObj.IndexOf("|"))
            End If
            ' Or evaluates every test without short-circuiting, so a null input throws here and
            ' the catch returns "".
            If sElasticObj.ToString.ToLower.StartsWith("page") = False Or sElasticObj.Length < 5 Or sElasticObj.IndexOf(vbLf, 0) < 0 Then
                FuncReturnValue = ""
                Return FuncReturnValue
            End If
            ' The name runs from index 5 up to the first line feed: "Page Main", line feed, "Tab1"
            ' gives "Main". A line feed before index 5 throws, which yields "".
            sElasticName = sElasticObj.Substring(5, sElasticObj.IndexOf(vbLf, 0) - 5)
            FuncReturnValue = sElasticName
        Catch ex As Exception
            FuncReturnValue = ""
        End Try
        Return FuncReturnValue

    End Function

    Private Function CO_GetElasticTabNamefromElasticObj(ByVal sElasticObj As String) As Object

        Dim FuncReturnValue As Object
        Dim sTabName As String = ""

        Try
            sTabName = ""
            If sElasticObj.ToString.ToLower.StartsWith("page") = False Or sElasticObj.Length < 5 Or sElasticObj.IndexOf(vbLf, 0) < 0 Then
                FuncReturnValue = ""
                Return FuncReturnValue
            End If
            ' Unlike the name helper, this one does not cut at "|", so "Page Main", line feed,
            ' "Tab1|x" gives "Tab1|x".
            sTabName = sElasticObj.Substring(sElasticObj.IndexOf(vbLf, 0) + 1)
            FuncReturnValue = sTabName
        Catch ex As Exception
            FuncReturnValue = ""
        End Try
        Return FuncReturnValue

    End Function


End Class
End Namespace
