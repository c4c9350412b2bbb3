' Stand-in for the program's hidden-string table, which the first commit calls and does not hold.
' The real table's data is not in the project: this stand-in decodes nothing and holds no text.
' Each number reads back as a marker made from the number alone ("[#" & id & "]"), so distinct
' numbers stay distinct (menu captions, keys, names) and equal numbers stay equal.
Namespace App
    Friend NotInheritable Class StringTable
        Private Sub New()
        End Sub

        Public Shared Function ReadString(id As Integer) As String
            Return "[#" & id.ToString(Globalization.CultureInfo.InvariantCulture) & "]"
        End Function

        Public Shared Function GetString(id As Integer) As String
            Return ReadString(id)
        End Function

        Public Shared Function [Get](id As Integer) As String
            Return ReadString(id)
        End Function
    End Class
End Namespace
