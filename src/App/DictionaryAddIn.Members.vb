Namespace App
Partial Friend Class DictionaryAddIn

    ''' <summary>
    ''' Fills BinNames, which ShowListAsText lists, with the file names of the binaries (.dll) that
    ''' stand in the add-in's own folder, in name order.
    ''' </summary>
    Friend Shared Sub GetBinVariants()
        BinNames.Clear()
        Dim folder As String = IO.Path.GetDirectoryName(GetType(DictionaryAddIn).Assembly.Location)
        Dim files As New List(Of String)(IO.Directory.GetFiles(folder, "*.dll"))
        files.Sort(StringComparer.OrdinalIgnoreCase)
        For Each file As String In files
            BinNames.Add(IO.Path.GetFileName(file))
        Next
    End Sub

End Class
End Namespace
