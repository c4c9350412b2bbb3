Namespace TGPResources
''' <summary>
''' Names of the host's tables for the add-in's console: a table is found by its type name (e.g.
''' RmCustomerMstrTable) among the host's loaded dictionary assemblies.
''' </summary>
Public Class TGPHelper

    Private Shared Function FindTableType(ByVal typeName As String) As Type
        For Each assembly As System.Reflection.Assembly In AppDomain.CurrentDomain.GetAssemblies()
            If Not assembly.GetName().Name.StartsWith("Microsoft.Dexterity", StringComparison.OrdinalIgnoreCase) AndAlso
               Not assembly.GetName().Name.Equals("Dexterity", StringComparison.OrdinalIgnoreCase) Then Continue For
            Dim types() As Type
            Try
                types = assembly.GetTypes()
            Catch ex As System.Reflection.ReflectionTypeLoadException
                types = ex.Types.Where(Function(t) t IsNot Nothing).ToArray()
            End Try
            For Each t As Type In types
                If t.Name.Equals(typeName, StringComparison.OrdinalIgnoreCase) OrElse t.FullName.Equals(typeName, StringComparison.OrdinalIgnoreCase) Then Return t
            Next
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' The table's name as a reader sees it: the type name without "Table", words split at capitals
    ''' (RmCustomerMstrTable gives "Rm Customer Mstr"). dictionaryId is not used: type names are
    ''' unique across the host's dictionaries.
    ''' </summary>
    Public Function GetTableDisplayName(ByVal tableName As String, ByVal dictionaryId As Integer) As String
        Dim name As String = If(tableName, "")
        Dim dot As Integer = name.LastIndexOf("."c)
        If dot >= 0 Then name = name.Substring(dot + 1)
        If name.EndsWith("Table") AndAlso name.Length > 5 Then name = name.Substring(0, name.Length - 5)
        Return System.Text.RegularExpressions.Regex.Replace(name, "(?<=[a-z0-9])(?=[A-Z])", " ")
    End Function

    ''' <summary>
    ''' The table's fields (its public properties), comma separated; "" for a table the host
    ''' doesn't have.
    ''' </summary>
    Public Function GetTableFieldNames(ByVal tableName As String, ByVal dictionaryId As Integer) As String
        Dim t As Type = FindTableType(tableName)
        If t Is Nothing Then Return ""
        Return String.Join(", ", t.GetProperties(System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.Instance).Select(Function(p) p.Name))
    End Function

End Class
End Namespace
