Namespace App
Partial Friend Class DetailsForm
    ' The text that opens each parameter entry RunSqlScript adds to _procedureName (before the
    ' field name); the export strips it to list the filters.
    Private ReadOnly ParameterKey As String = StringTable.ReadString(4137868)
End Class
End Namespace
