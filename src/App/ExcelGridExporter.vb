' Copies an iGrid's visible contents into a new spreadsheet through late-bound COM automation,
' with every member name read from StringTable instead of a type library. ExportGrid starts the
' COM server from a ProgID, maps each grid column index to a sheet column, writes a header row,
' then writes one sheet row per visible grid row. Grouped columns come first, in group order, and
' get no data cells. COM references held in the three outer locals are released in the Finally
' block whether or not the export succeeds.
Imports TenTec.Windows.iGridLib

Namespace App
Friend Class ExcelGridExporter
    Private Const FirstRow As Integer = 1

    Friend Shared Sub ExportGrid(ByVal grid As TenTec.Windows.iGridLib.iGrid)
        Dim AcApp As Object = Nothing
        Dim workbooks As Object = Nothing
        Dim xlBook As Object = Nothing
        Try
            Dim excelType As Type
            Dim Ac As Object
            Dim progId As String = StringTable.ReadString(107801)
            excelType = Type.GetTypeFromProgID(progId)
            ' GetTypeFromProgID returns Nothing when the ProgID is not registered, so the user
            ' gets an error box and no COM object is created.
            If excelType Is Nothing Then
                Dim message As String = StringTable.ReadString(864786)
                MessageBox.Show(message, StringTable.ReadString(864909), MessageBoxButtons.OK, MessageBoxIcon.Error)
            Else
                AcApp = Activator.CreateInstance(excelType)
                ' Ac refers to the same object as AcApp, so only AcApp is released in Finally.
                Ac = AcApp
                workbooks = CallByName(Ac, StringTable.ReadString(864954), CallType.Get)
                xlBook = CallByName(workbooks, StringTable.ReadString(803014), CallType.Get)
                Dim columnPositions As Integer()
                ' ReDim takes an upper bound, so there are Cols.Count + 1 slots, indexed by grid
                ' column index; grouped columns get positions 1 to groupCount in group order.
                ReDim columnPositions(grid.Cols.Count)
                Dim groupCount As Integer = grid.GroupObject.Count
                For groupIndex = 0 To groupCount - 1
                    columnPositions(grid.GroupObject(groupIndex).ColIndex) = groupIndex + 1
                Next
                ' hiddenCount counts non-exportable columns seen so far in display order. For
                ' example, with two groups and display order A (grouped), B, C (hidden), D: B
                ' lands at 2+1+1-1 = 3 and D at 2+3+1-2 = 4, leaving no gaps.
                Dim hiddenCount, i, order As Integer
                For order = 0 To grid.Cols.Count() - 1
                    i = grid.Cols.FromOrder(order).Index
                    If Not IsExportable(grid, i) Then
                        hiddenCount = hiddenCount + 1
                    Else
                        columnPositions(i) = grid.GroupObject.Count + order + 1 - hiddenCount
                    End If
                Next

                For Each column As iGCol In grid.Cols
                    If column.Visible Then
                        ' Headers go in sheet row 1; a visible grouped column gets its header at
                        ' its group position, while hidden columns get none.
                        Dim headerCell = CallByName(Ac, StringTable.ReadString(798861), CallType.Get, 1, columnPositions(column.Index))
                        CallByName(headerCell, StringTable.ReadString(111736), CallType.Let, column.Text)
                        CallByName(CallByName(headerCell, StringTable.ReadString(864973), CallType.Get), StringTable.ReadString(864988), CallType.Let, 1)
                        CallByName(CallByName(headerCell, StringTable.ReadString(865007), CallType.Get), StringTable.ReadString(12804), CallType.Let, True)
                        CallByName(CallByName(headerCell, StringTable.ReadString(865016), CallType.Get), StringTable.ReadString(865033), CallType.Let, ToOleColor(Color.LightGray))
                    End If
                Next

                ' Data starts at row 2 because row 1 holds the headers.
                Dim sheetRow = 2
                For Each row As iGRow In grid.Rows
                    ' Invisible rows do not advance sheetRow, so they leave no blank lines.
                    If Not row.Visible Then
                    Else

                        Select Case row.Type

                            Case iGRowType.AutoGroupRow, iGRowType.ManualGroupRow
                                Dim firstCell = CallByName(Ac, StringTable.ReadString(798861), CallType.Get, sheetRow, row.Level + 1)
                                ' The range runs from column Level + 1 to the last used column;
                                ' since hiddenCount already includes grouped columns, Cols.Count -
                                ' hiddenCount + group count equals exportable columns plus group
                                ' columns.
                                Dim groupRange = CallByName(Ac, StringTable.ReadString(865044), CallType.Get, firstCell, CallByName(Ac, StringTable.ReadString(798861), CallType.Get, sheetRow, grid.Cols.Count - hiddenCount + grid.GroupObject.Count))
                                CallByName(groupRange, StringTable.ReadString(865055), CallType.Method)
                                CallByName(CallByName(groupRange, StringTable.ReadString(864973), CallType.Get), StringTable.ReadString(864988), CallType.Let, 1)
                                Dim textCell As iGCell = row.RowTextCell
                                CallByName(firstCell, StringTable.ReadString(111736), CallType.Let, textCell.Value)
                                SetColors(firstCell, textCell.EffectiveForeColor, textCell.EffectiveBackColor)
                            Case iGRowType.Normal
                                For Each cell As iGCell In row.Cells
                                    If IsExportable(grid, cell.ColIndex) Then
                                        Dim target = CallByName(Ac, StringTable.ReadString(798861), CallType.Get, sheetRow, columnPositions(cell.ColIndex))
                                        CallByName(target, StringTable.ReadString(111736), CallType.Let, cell.Value)
                                        CallByName(CallByName(target, StringTable.ReadString(864973), CallType.Get), StringTable.ReadString(864988), CallType.Let, 1)
                                        SetColors(target, cell.EffectiveForeColor, cell.EffectiveBackColor)
                                    End If
                                Next
                        End Select
                        ' Row types other than group and normal rows still advance sheetRow,
                        ' leaving an empty sheet row.
                        sheetRow = sheetRow + 1
                    End If
                Next

                Dim xlSheet = CallByName(Ac, StringTable.ReadString(865066), CallType.Get)
                CallByName(xlSheet, StringTable.ReadString(865091), CallType.Let, 1)
                CallByName(xlSheet, StringTable.ReadString(865108), CallType.Let, True)
                CallByName(Ac, StringTable.ReadString(806967), CallType.Let, True)
            End If
        Catch ex As Exception
            ' Any failure in the automation calls ends up here, so the caller never sees the
            ' exception.
            Dim result As DialogResult = MessageBox.Show(StringTable.ReadString(865131) & ex.Message, StringTable.ReadString(865184))
        Finally
            If workbooks IsNot Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(workbooks)
            If xlBook IsNot Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(xlBook)
            If AcApp IsNot Nothing Then System.Runtime.InteropServices.Marshal.ReleaseComObject(AcApp)
        End Try
    End Sub
    Private Shared Function ToOleColor(ByVal value As System.Drawing.Color) As Integer
        ' Packs red into the low byte and blue into the high byte; LightGray (211, 211, 211) gives
        ' 211 + 54016 + 13828096 = 13882323.
        Return value.R + CInt(value.G) * 256 + CInt(value.B) * 65536
    End Function
    Private Shared Sub SetColors(ByVal target As Object, ByVal foreColor As System.Drawing.Color, ByVal backColor As System.Drawing.Color)
        ' Empty colors are skipped so the cell keeps the sheet's default formatting.
        If Not foreColor.IsEmpty Then
            CallByName(CallByName(target, StringTable.ReadString(865007), CallType.Get), StringTable.ReadString(865033), CallType.Let, ToOleColor(foreColor))
        End If
        If Not backColor.IsEmpty Then
            CallByName(CallByName(target, StringTable.ReadString(865016), CallType.Get), StringTable.ReadString(865033), CallType.Let, ToOleColor(backColor))
        End If
    End Sub
    Private Shared Function IsExportable(ByVal grid As TenTec.Windows.iGridLib.iGrid, ByVal columnIndex As Integer) As Boolean
        ' A column counts as data only when it is visible and not used for grouping, since grouped
        ' values already appear in group rows.
        Return grid.Cols(columnIndex).Visible AndAlso Not grid.GroupObject.Contains(columnIndex)
    End Function

End Class
End Namespace
