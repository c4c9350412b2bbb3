Imports TenTec.Windows.iGridLib

Namespace App

    ''' <summary>
    ''' Copies the cells selected in one grid to the clipboard as text, on the grids' Ctrl+C. Each
    ''' selected row becomes a line and its selected cells are
    ''' separated by tabs, in column order, so the text pastes into a spreadsheet as it appeared.
    ''' </summary>
    Friend Class ClipboardHelper
        Private ReadOnly _grid As iGrid

        Friend Sub New(ByVal grid As iGrid)
            _grid = grid
        End Sub

        Friend Sub CopySelectedCellsToClipboard()
            Dim text As String = SelectionText()
            If text <> "" Then Clipboard.SetText(text)
        End Sub

        ''' <summary>The selected cells as tab-separated lines; empty when nothing is selected.</summary>
        Friend Function SelectionText() As String
            Dim rows As New SortedDictionary(Of Integer, SortedDictionary(Of Integer, String))
            For Each cell As iGCell In _grid.SelectedCells
                If Not rows.ContainsKey(cell.RowIndex) Then rows(cell.RowIndex) = New SortedDictionary(Of Integer, String)
                rows(cell.RowIndex)(cell.ColIndex) = If(cell.Value Is Nothing, "", cell.Value.ToString())
            Next
            Dim lines As New List(Of String)
            For Each row As SortedDictionary(Of Integer, String) In rows.Values
                lines.Add(String.Join(vbTab, row.Values))
            Next
            Return String.Join(vbCrLf, lines)
        End Function
    End Class

End Namespace
