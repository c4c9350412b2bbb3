' Snapshots an iGrid's rows, cells, group expansion and layout so they can be rebuilt later.
' SaveState walks the rows, copies normal and manual group rows cell by cell, records group-row
' expansion flags in order, captures the layout text, and stores the snapshot in a shared
' dictionary keyed by the grid instance. RestoreState needs an earlier SaveState for the same
' grid; it recreates the copied rows, reapplies the layout, then replays the expansion flags over
' the resulting group rows.
Imports TenTec.Windows.iGridLib
Namespace App
    Friend Class GridStateManager

        ''' <summary>
        ''' Holds one snapshot per grid instance; a later SaveState on the same grid replaces the
        ''' earlier one.
        ''' </summary>
        Private Shared _TreeGridLastState As New Dictionary(Of iGrid, SavedGridState)

        Private Class SavedGridState
            Public Rows As New List(Of SavedRow)
            ''' <summary>
            ''' One flag per manual or auto group row in top-to-bottom order, replayed by position
            ''' in RestoreState.
            ''' </summary>
            Public ExpandedFlags As New List(Of Boolean)
            Public LayoutText As String
        End Class

        Private Class SavedRow
            Public Cells() As SavedCell
            Public Pattern As iGRowPattern
            Public Type As iGRowType
        End Class

        Private Structure SavedCell
            Public Value As Object
            Public AuxValue As Object
            Public ImageIndex As Integer
            Public Style As iGCellStyle
        End Structure

        Private Shared Function IsTreeGrid(ByVal Grid As iGrid) As Boolean
            Return Grid.TreeCol IsNot Nothing
        End Function

        Friend Shared Sub SaveState(ByVal Grid As iGrid)
            Dim _LastState As New SavedGridState

            For i As Integer = 0 To Grid.Rows.Count - 1

                Dim _GridRow As iGRow = Grid.Rows(i)
                Select Case _GridRow.Type
                    Case iGRowType.Normal, _
                         iGRowType.ManualGroupRow
                        Dim _Row As New SavedRow
                        _Row.Pattern = _GridRow.Pattern
                        _Row.Type = _GridRow.Type
                        ' Slot 0 holds column -1 and slot k+1 holds column k, so a 3-column grid
                        ' gets 4 slots, 0 to 3.
                        ReDim _Row.Cells(0 To Grid.Cols.Count)
                        For k As Integer = -1 To Grid.Cols.Count - 1
                            Dim _Cel As iGCell = _GridRow.Cells(k)
                            With _Row.Cells(k + 1)
                                .Value = _Cel.Value
                                .AuxValue = _Cel.AuxValue
                                .ImageIndex = _Cel.ImageIndex
                                .Style = _Cel.Style
                            End With
                        Next k
                        _LastState.Rows.Add(_Row)
                        If _GridRow.Type = iGRowType.ManualGroupRow Then
                            _LastState.ExpandedFlags.Add(_GridRow.Expanded)
                        End If
                    ' Auto group rows are not stored as rows. Only their expanded state is kept, in
                    ' top-to-bottom order.
                    Case iGRowType.AutoGroupRow
                        _LastState.ExpandedFlags.Add(_GridRow.Expanded)
                End Select

            Next i

            ' The flags decide what Text captures; non-tree grids get one extra bit OR'd in.
            Grid.LayoutObject.Flags = CType(98, iGLayoutFlags)
            If Not IsTreeGrid(Grid) Then
                Grid.LayoutObject.Flags = Grid.LayoutObject.Flags Or CType(1, iGLayoutFlags)
            End If
            _LastState.LayoutText = Grid.LayoutObject.Text


            _TreeGridLastState(Grid) = _LastState

        End Sub

        Friend Shared Sub RestoreState(ByVal Grid As iGrid)
            Dim _LastState As SavedGridState = Nothing
            ' Throws when SaveState was never called for this grid.
            If Not _TreeGridLastState.TryGetValue(Grid, _LastState) Then
                Throw New ArgumentException("No stored state for this grid.")
            End If

            'Build Rows
            Grid.BeginUpdate()

            Grid.Rows.Clear()
            ' Normal and manual group rows are recreated here.
            Grid.Rows.Count = _LastState.Rows.Count
            For i As Integer = 0 To Grid.Rows.Count - 1
                Dim _RowData As SavedRow = _LastState.Rows(i)
                Grid.Rows(i).Pattern = _RowData.Pattern
                Grid.Rows(i).Type = _RowData.Type
                ' Uses the same k+1 offset as SaveState, so the grid must have the column count it
                ' had when saved; extra columns run past the array.
                For k As Integer = -1 To Grid.Cols.Count - 1
                    Dim _CellData As SavedCell = _RowData.Cells(k + 1)
                    Dim Cel As iGCell = Grid.Cells(i, k)
                    Cel.Style = _CellData.Style
                    Cel.ImageIndex = _CellData.ImageIndex
                    Cel.AuxValue = _CellData.AuxValue
                    Cel.Value = _CellData.Value
                Next k
            Next i

            ' Applied after the rows exist because auto group rows are not stored; they must be
            ' present before the flags below are replayed.
            Grid.LayoutObject.Text = _LastState.LayoutText

            If _LastState.ExpandedFlags.Count > 0 Then
                Dim _RowCounter As Integer = 0
                ' Flags are matched to group rows only by position, so the rebuilt grid needs the
                ' same group rows in the same order; more group rows than flags run past the list.
                For Each Row As iGRow In Grid.Rows
                    If (Row.Type = iGRowType.ManualGroupRow) OrElse (Row.Type = iGRowType.AutoGroupRow) Then
                        Row.Expanded = _LastState.ExpandedFlags(_RowCounter)
                        _RowCounter += 1
                    End If
                Next Row
            End If

            ' Ends the update batch started above, so the grid redraws once.
            Grid.EndUpdate()
        End Sub

    End Class
End Namespace
