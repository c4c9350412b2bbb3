' Prints each table row to the debug output as one line, with each column's text followed by a
' separator read from the string table.
Namespace App
Partial Friend Class ClickHandlers
    Private Shared Sub FormatRows(tb As DataTable)

        Dim sLine As String
        For Each r As DataRow In tb.Rows
            Dim sWr As New IO.StringWriter
            For Each col As DataColumn In tb.Columns
                sWr.Write(r(col).ToString & StringTable.ReadString(798982))
            Next
            sLine = sWr.ToString

            ' Cuts the last two characters from the line; a line of two characters or fewer is
            ' printed unchanged.
            If sLine.Length > 2 Then
                sLine = sLine.Substring(0, sLine.Length - 2)
            End If
            Debug.Print(sLine)
        Next


    End Sub
End Class
End Namespace
