Namespace App
Partial Friend Class DbSearchForm
    ''' <summary>
    ''' The preview query RunPreviewQuery sends (with [PDE] swapped for the company database): it
    ''' returns, in one row, the script of a view over the columns whose name holds @SearchString,
    ''' limited to @RowsToSelect rows. The script is shown highlighted and can then be created.
    ''' </summary>
    Private Const TxtSQL As String =
        "SELECT 'CREATE VIEW dbo.TGP_SearchView AS SELECT TOP (' + CAST(@RowsToSelect AS varchar(10)) + ') TABLE_NAME, COLUMN_NAME, DATA_TYPE " &
        "FROM [PDE].INFORMATION_SCHEMA.COLUMNS WHERE COLUMN_NAME LIKE ''%' + REPLACE(@SearchString, '''', '''''') + '%'''"
End Class
End Namespace
