' Builds a tree inside an iGrid by adding flat rows and setting each row's Level and tree button,
' so the hierarchy is held only by row order and indentation level. Top-level rows and AddChildRow
' children are appended at the end of the grid, while InsertChildRow places a child directly after
' the parent's existing descendants. Overloads taking a parent index or key look the row up
' through grid.Rows and delegate to the iGRow overload. HasChildren and CountChildRows read the
' hierarchy back by scanning the rows that follow a row until the level falls back to its own or
' lower.
Imports TenTec.Windows.iGridLib

Namespace App
    Friend Module GridTreeHelper

        Friend Function AddRow(ByVal grid As iGrid, ByVal text As String) As iGRow
            Return AddRow(grid, text, Nothing)
        End Function

        Friend Function AddRow(ByVal grid As iGrid, ByVal text As String, ByVal key As String) As iGRow
            Dim row As iGRow

            row = grid.Rows.Add
            row.Key = key
            ' The tree button is shown on every new row, even before it has any children.
            row.TreeButton = iGTreeButtonState.Visible

            row.Cells(GetTreeColumnIndex(grid)).Value = text

            Return row
        End Function

        Friend Function AddChildRow(ByVal grid As iGrid, ByVal parentIndex As Integer, ByVal text As String) As iGRow
            Return AddChildRow(grid, parentIndex, text, Nothing)
        End Function

        Friend Function AddChildRow(ByVal grid As iGrid, ByVal parentKey As String, ByVal text As String) As iGRow
            Return AddChildRow(grid, parentKey, text, Nothing)
        End Function

        Friend Function AddChildRow(ByVal grid As iGrid, ByVal parentRow As iGRow, ByVal text As String) As iGRow
            Return AddChildRow(grid, parentRow, text, Nothing)
        End Function

        Friend Function AddChildRow(ByVal grid As iGrid, ByVal parentIndex As Integer, ByVal text As String, ByVal key As String) As iGRow
            ' The index is resolved through grid.Rows before delegating, so an index outside the
            ' collection fails here rather than in the worker overload.
            Return AddChildRow(grid, grid.Rows(parentIndex), text, key)
        End Function

        Friend Function AddChildRow(ByVal grid As iGrid, ByVal parentKey As String, ByVal text As String, ByVal key As String) As iGRow
            Return AddChildRow(grid, grid.Rows(parentKey), text, key)
        End Function

        Friend Function AddChildRow(ByVal grid As iGrid, ByVal parentRow As iGRow, ByVal text As String, ByVal key As String) As iGRow
            Dim row As iGRow

            ' Adding a child switches the parent's button to the expanded state.
            parentRow.TreeButton = iGTreeButtonState.Visible Or iGTreeButtonState.Expanded

            ' The child is appended at the very end of the grid wherever the parent sits, so it
            ' lands under its parent only when the parent's subtree is the last block of rows.
            row = grid.Rows.Add
            row.Key = key
            row.TreeButton = iGTreeButtonState.Visible
            row.Level = parentRow.Level + 1
            ' The child counts as visible only when its parent is itself visible and expanded.
            row.VisibleParentExpanded = parentRow.VisibleParentExpanded AndAlso parentRow.Expanded

            row.Cells(GetTreeColumnIndex(grid)).Value = text

            Return row
        End Function

        Friend Function InsertChildRow(ByVal grid As iGrid, ByVal parentIndex As Integer, ByVal text As String) As iGRow
            Return InsertChildRow(grid, parentIndex, text, Nothing)
        End Function

        Friend Function InsertChildRow(ByVal grid As iGrid, ByVal parentKey As String, ByVal text As String) As iGRow
            Return InsertChildRow(grid, parentKey, text, Nothing)
        End Function

        Friend Function InsertChildRow(ByVal grid As iGrid, ByVal parentRow As iGRow, ByVal text As String) As iGRow
            Return InsertChildRow(grid, parentRow, text, Nothing)
        End Function

        Friend Function InsertChildRow(ByVal grid As iGrid, ByVal parentIndex As Integer, ByVal text As String, ByVal key As String) As iGRow
            Return InsertChildRow(grid, grid.Rows(parentIndex), text, key)
        End Function

        Friend Function InsertChildRow(ByVal grid As iGrid, ByVal parentKey As String, ByVal text As String, ByVal key As String) As iGRow
            Return InsertChildRow(grid, grid.Rows(parentKey), text, key)
        End Function

        Friend Function InsertChildRow(ByVal grid As iGrid, ByVal parentRow As iGRow, ByVal text As String, ByVal key As String) As iGRow
            Dim row As iGRow

            parentRow.TreeButton = iGTreeButtonState.Visible Or iGTreeButtonState.Expanded

            Dim rowIndex As Integer = parentRow.Index
            Dim newRow As iGRow = Nothing

            ' Walks past the parent's descendants; for a parent at index 2, level 0, followed by
            ' levels 1, 2, 0, the loop stops at index 5 and inserts there, making the new row the
            ' last child; reaching the end of the grid appends instead.
            Do
                rowIndex += 1

                If rowIndex >= grid.Rows.Count Then
                    newRow = grid.Rows.Add
                    Exit Do
                End If

                Dim nextRow As iGRow = grid.Rows(rowIndex)

                If nextRow.Level <= parentRow.Level Then
                    newRow = grid.Rows.Insert(rowIndex)
                    Exit Do
                End If
            Loop While True

            row = newRow
            row.Key = key
            row.TreeButton = iGTreeButtonState.Visible
            row.Level = parentRow.Level + 1
            row.VisibleParentExpanded = parentRow.VisibleParentExpanded AndAlso parentRow.Expanded

            row.Cells(GetTreeColumnIndex(grid)).Value = text

            Return row
        End Function

        Friend Function HasChildren(ByVal row As iGRow) As Boolean
            ' The last row cannot have children, and this check keeps the next-row lookup inside
            ' the collection.
            If row.Index = row.Grid.Rows.Count - 1 Then
                Return False
            End If

            ' Only the immediately following row is examined, and it must be exactly one level
            ' deeper.
            Return row.Level = row.Grid.Rows(row.Index + 1).Level - 1
        End Function

        Friend Function CountChildRows(ByVal row As iGRow, ByVal includeAllLevels As Boolean) As Integer
            Dim parentLevel As Integer = row.Level
            Dim count As Integer = 0
            Dim rows As iGRowCollection = row.Grid.Rows

            ' For a parent at level 1 followed by levels 2, 3, 2, 1, the scan stops at the level-1
            ' row and counts 3 when including all levels, or 2 direct children otherwise.
            For index As Integer = row.Index + 1 To rows.Count - 1
                Dim levelDiff As Integer = rows(index).Level - parentLevel
                If levelDiff <= 0 Then Exit For
                If includeAllLevels Then
                    count += 1
                ElseIf levelDiff = 1 Then
                    count += 1
                End If
            Next

            Return count
        End Function

        Private Function GetTreeColumnIndex(ByVal grid As iGrid) As Integer
            ' Cell text goes to column 0 when no tree column is set.
            If IsNothing(grid.TreeCol) Then Return 0
            Return grid.TreeCol.Index
        End Function

    End Module
End Namespace
