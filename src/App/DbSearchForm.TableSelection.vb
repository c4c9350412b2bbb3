' Reacts to a selection in a results grid and rebuilds IGridTGPResources from a query chosen by
' the selected row. Each routine reads the chosen value and the row's HoldType, HoldSource and
' SystemFlag cells into _searchText, _previousSql, _rowCount and the query type, and leaves them
' in those shared fields for other members of the form. It then fills _resultDataSet through
' _dataAdapter, loads and styles the grid, and runs a second lookup on AllDbFiles to fill the
' count labels. Any exception is caught and shown through DictionaryAddIn.ShowMessage.
Imports System.Data.SqlClient
Imports TenTec.Windows

Namespace App
Partial Friend Class DbSearchForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This captures the selection then prepares the query by TableName and QueryType
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub HandleTableGridClick(ByVal sender As Object, ByVal e As EventArgs) Handles IGridTGPResources.Click

        ' One command serves two queries: it first feeds the data adapter for the grid fill, then
        ' gets new text and parameters for the AllDbFiles lookup.
        Dim mCmd As New SqlCommand
        Dim mDr As SqlDataReader
        Dim cUseSql As String = ""
        Dim cQueryType As String = ""

        Try

            Dim grid As iGridLib.iGrid
            ' Only an iGrid sender is handled; anything else leaves without touching the form.
            If sender.GetType Is GetType(iGridLib.iGrid) Then
                grid = DirectCast(sender, iGridLib.iGrid)
            Else
                Exit Sub
            End If

#Region "Check the grid only contains values for where the user clicked the mouse"
            ' The condition below reads SelectedCells.Item(0) through And, which evaluates every
            ' operand, so this empty-selection exit must come first.
            If grid.SelectedCells.Count = 0 Then
                Exit Sub
            End If
#End Region

            ' The click counts only when the grid's Tag is "Index" or "Indexes", the selected cell
            ' is in column 5 and it sits on a real row (row index 0 or more).
            If (grid.Tag = "Index" And grid.SelectedCells.Item(0).ColIndex = 5 And grid.SelectedCells.Item(0).RowIndex >= 0) Or
                (grid.Tag = "Indexes" And grid.SelectedCells.Item(0).ColIndex = 5 And grid.SelectedCells.Item(0).RowIndex >= 0) Then

                ' A blank or whitespace-only cell ends the handler before any shared field is
                ' changed.
                If grid.SelectedCells.Item(0).Value.ToString.Trim = "" Then
                    Exit Sub
                End If

            Else

                Exit Sub

            End If

#Region "Save the Column Name Passed"
            ' The sender is IGridTGPResources itself, which is cleared further down, so the value
            ' and row cells must be captured here, before Cols.Clear and Rows.Clear.
            _searchText = grid.SelectedCells.Item(0).Value.ToString.Trim

            _previousSql = grid.CurRow.Cells("HoldType").Value

            lblGPRTable.Text = _searchText & "   Value  " & _previousSql

            lblDatabase.Text = ""

            ' HoldSource becomes _rowCount, which is passed below as @nTableID.
            _rowCount = grid.CurRow.Cells("HoldSource").Value

            cQueryType = grid.CurRow.Cells("SystemFlag").Value

            ' Only rows flagged "SQL" go on to the query; any other flag leaves the grid as it is.
            If cQueryType <> "SQL" Then
                Exit Sub
            End If
            ShowPanel("ResourceDictionary")

            mCmd.Connection = DictionaryAddIn.Connection

            'Query by Type
            mCmd.CommandType = CommandType.Text

            If cQueryType = "VT" Then

                mCmd.CommandText = "Select Top 1 * From ResourceDictionary Where VALOR = @Nombre".Replace("@DB", DictionaryAddIn.ServerName2)
                Dim searchTextParameter As SqlParameter = mCmd.Parameters.AddWithValue("@Nombre", _searchText)

            ElseIf cQueryType = "SY" Then

                mCmd.CommandText = "Select Top 1 * From ResourceDictionary Where VALOR = @Nombre".Replace("@DB", DictionaryAddIn.ServerName2)
                Dim searchTextParameter As SqlParameter = mCmd.Parameters.AddWithValue("@Nombre", _searchText)
            Else

                ' The command text and two of the parameter names come from StringTable; @nTableID
                ' and @IndexName are named here, and the last parameter is sent as an empty
                ' string.
                mCmd.CommandText = StringTable.ReadString(4322266).Replace("@DB", DictionaryAddIn.ServerName2)
                mCmd.Parameters.AddWithValue(StringTable.ReadString(4166119), _searchText)
                Dim tableIdParameter As SqlParameter = mCmd.Parameters.AddWithValue("@nTableID", _rowCount)
                Dim indexNameParameter As SqlParameter = mCmd.Parameters.AddWithValue("@IndexName", "")
                mCmd.Parameters.AddWithValue(StringTable.ReadString(4330846), "")

            End If

            'Clear The Find Result On Change Of Table Name
            txtSearchGrid.Text = ""

#End Region

#Region "Prepare Table With Long Names"

            '
            'Prepare The Adapter With The SQL use For This Screen 
            '
            _dataAdapter = New SqlDataAdapter(mCmd)

            ' The grid's Tag is replaced, so a later click passes the filter above only if this
            ' stored value is "Index" or "Indexes".
            IGridTGPResources.Tag = StringTable.ReadString(4330867)

            IGridTGPResources.Cols.Clear()
            IGridTGPResources.Rows.Clear()

            IGridTGPResources.SearchAsType.Mode = iGridLib.iGSearchAsTypeMode.Filter
            IGridTGPResources.SelectionMode = iGridLib.iGSelectionMode.MultiExtended

            '
            'Clear The Ds Tables Each Time
            '
            _resultDataSet.Clear()

            ' DataSet.Clear drops rows but keeps existing tables, so Fill reloads into Tables(0),
            ' the table the grid is filled from.
            Dim RowsAffected As Integer = _dataAdapter.Fill(_resultDataSet)

            'Populates Each Column With Data
            IGridTGPResources.FillWithData(_resultDataSet.Tables(0))

            IGridTGPResources.Cols.AutoWidth()
            IGridTGPResources.SearchAsType.Mode = iGridLib.iGSearchAsTypeMode.Filter
            IGridTGPResources.SelectionMode = iGridLib.iGSelectionMode.MultiExtended

            IGridTGPResources.AutoWidthColMode = iGridLib.iGAutoWidthColMode.HeaderAndCells

            IGridTGPResources.Header.Height = 65

            ' These styling steps look columns up by name and expect the query result to contain
            ' Grid, BrowseSort, ConsoleCounts, VariableName and ValueName.
            IGridTGPResources.Cols("Grid").CellStyle.BackColor = SystemColors.ControlLight

            IGridTGPResources.Header.Cells(0, 0).Value = ""

            IGridTGPResources.Cols("BrowseSort").Visible = False

            IGridTGPResources.Cols("ConsoleCounts").CellStyle.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

            IGridTGPResources.Cols("VariableName").CellStyle.ForeColor = SystemColors.MenuHighlight

            IGridTGPResources.Cols("ValueName").CellStyle.ForeColor = Color.Green

            ' Each column is sized to its content, then held between a minimum of 50 and a maximum
            ' of 350.
            For colIndex As Integer = 0 To IGridTGPResources.Cols.Count - 1
                IGridTGPResources.Cols(colIndex).AutoWidth()
                IGridTGPResources.Cols(colIndex).MaxWidth = 350
                IGridTGPResources.Cols(colIndex).MinWidth = 50
            Next

            ' The column chooser is pointed at the grid again because its columns were just
            ' rebuilt.
            fColumnChooser2.SetTargetGrid(IGridTGPResources)

            IGridTGPResources.Cols(0).CellStyle.TextAlign = iGridLib.iGContentAlignment.MiddleCenter

            If cQueryType = "SQL" Then
                btnShowSQL.Visible = True
                'Show The Form
                RunPreviewQuery()
            End If
#End Region

            ' The labels are blanked first, so a table with no AllDbFiles row shows empty labels
            ' instead of the previous table's counts.
            lblT_Records.Text = ""
            lblT_Fields.Text = ""
            lblT_Triggers.Text = ""
            lblT_TGPRemember.Text = ""
            lblT_Indexes.Text = ""
            lblT_DexRowID.Text = ""

            cUseSql = "Select TableName, T_Records, T_Fields, T_Triggers, T_TGPRemember, T_Indexes, DEX_ROW_ID From AllDbFiles Where TableName = @TableName"
            ' The parameters from the first query are dropped so the reused command carries only
            ' @TableName.
            mCmd.Parameters.Clear()
            mCmd.Parameters.AddWithValue("@TableName", _searchText)

            mCmd.CommandType = CommandType.Text
            mCmd.CommandText = cUseSql

            mDr = mCmd.ExecuteReader
            Try

            ' Only the first matching row is read; no match leaves the labels blank.
            If mDr.Read Then
                ' Each value is converted implicitly to text, so a NULL column raises an error
                ' that ends in the Catch below.
                lblT_Records.Text = mDr.Item("T_Records")
                lblT_Fields.Text = mDr.Item("T_Fields")
                lblT_Triggers.Text = mDr.Item("T_Triggers")
                lblT_TGPRemember.Text = mDr.Item("T_TGPRemember")
                lblT_Indexes.Text = mDr.Item("T_Indexes")
                lblT_DexRowID.Text = mDr.Item("DEX_ROW_ID")

            End If

            Finally
            ' Closing the reader in Finally frees the connection even when a label assignment
            ' throws.
            mDr.Close()
            End Try

        Catch ex As Exception

            ' Any failure in either query or in the grid setup is reported with the exception
            ' message and titles read from StringTable.
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(4332639), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub

    ''' <summary>
    ''' Does the same work as the click handler but reads the selection from IGridResults;
    ''' searchValue and itemValue are not read.
    ''' </summary>
    Private Sub LoadSelectedResults(ByVal searchValue As String, ByVal itemValue As String)
        Dim mCmd As New SqlCommand
        Dim mDr As SqlDataReader
        Dim cQueryType As String = ""

        Try
            With IGridResults

                ' The same column-5 and Index/Indexes test is applied to IGridResults' first
                ' selected cell.
                If (.Tag = "Index" And .SelectedCells.Item(0).ColIndex = 5 And .SelectedCells.Item(0).RowIndex >= 0) Or
                    (.Tag = "Indexes" And .SelectedCells.Item(0).ColIndex = 5 And .SelectedCells.Item(0).RowIndex >= 0) Then
                    If .SelectedCells.Item(0).Value.ToString.Trim = "" Then
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

#Region "Save the Column Name Passed"
                ' IGridResults is not cleared by this routine, but the values still go into the
                ' shared fields that other members read.
                _searchText = .SelectedCells.Item(0).Value.ToString.Trim

                _previousSql = .CurRow.Cells("HoldType").Value

                lblGPRTable.Text = _searchText & "   Value  " & _previousSql

                lblDatabase.Text = ""

                _rowCount = .CurRow.Cells("HoldSource").Value
                ' There is no "SQL"-only exit here, so every flag reaches the query choice below.
                cQueryType = .CurRow.Cells("SystemFlag").Value

                ShowPanel("ResourceDictionary")

                mCmd.Connection = DictionaryAddIn.Connection

                'Query by Type
                mCmd.CommandType = CommandType.Text

                ' "VT" and "SY" run the same single-row lookup on ResourceDictionary by VALOR; any
                ' other flag uses the StringTable query with four parameters.
                If cQueryType = "VT" Then

                    mCmd.CommandText = "Select Top 1 * From ResourceDictionary Where VALOR = @Nombre".Replace("@DB", DictionaryAddIn.ServerName2)

                    mCmd.Parameters.AddWithValue("@Nombre", _searchText)

                ElseIf cQueryType = "SY" Then

                    mCmd.CommandText = "Select Top 1 * From ResourceDictionary Where VALOR = @Nombre".Replace("@DB", DictionaryAddIn.ServerName2)
                    Dim searchTextParameter As SqlParameter = mCmd.Parameters.AddWithValue("@Nombre", _searchText)

                Else

                    mCmd.CommandText = StringTable.ReadString(4322266).Replace("@DB", DictionaryAddIn.ServerName2)

                    Dim searchTextParameter As SqlParameter = mCmd.Parameters.AddWithValue(StringTable.ReadString(4166119), _searchText)
                    Dim tableIdParameter As SqlParameter = mCmd.Parameters.AddWithValue("@nTableID", _rowCount)
                    Dim indexNameParameter As SqlParameter = mCmd.Parameters.AddWithValue("@IndexName", "")
                    ' The fourth parameter name is read from a different StringTable entry than
                    ' the one the click handler uses.
                    Dim extraParameter As SqlParameter = mCmd.Parameters.AddWithValue(StringTable.ReadString(4332694), "")
                End If

                'Clear The Find Result On Change Of Table Name
                txtSearchGrid.Text = ""

#End Region

#Region "Prepare Table With Long Names"

                '
                'Prepare The Adapter With The SQL use For This Screen 
                '
                _dataAdapter = New SqlDataAdapter(mCmd)

                ' As in the click handler, this Tag decides whether later clicks on
                ' IGridTGPResources pass the column-5 filter.
                IGridTGPResources.Tag = StringTable.ReadString(4330867)

                IGridTGPResources.Cols.Clear()
                IGridTGPResources.Rows.Clear()

                IGridTGPResources.SearchAsType.Mode = iGridLib.iGSearchAsTypeMode.Filter
                IGridTGPResources.SelectionMode = iGridLib.iGSelectionMode.MultiExtended

                '
                'Clear The Ds Tables Each Time
                '
                _resultDataSet.Clear()

                Dim RowsAffected As Integer = _dataAdapter.Fill(_resultDataSet)

                'Populates Each Column With Data
                IGridTGPResources.FillWithData(_resultDataSet.Tables(0))

                IGridTGPResources.Cols.AutoWidth()
                IGridTGPResources.SearchAsType.Mode = iGridLib.iGSearchAsTypeMode.Filter
                IGridTGPResources.SelectionMode = iGridLib.iGSelectionMode.MultiExtended

                IGridTGPResources.AutoWidthColMode = iGridLib.iGAutoWidthColMode.HeaderAndCells

                IGridTGPResources.Header.Height = 65

                IGridTGPResources.Cols("Grid").CellStyle.BackColor = SystemColors.ControlLight

                IGridTGPResources.Header.Cells(0, 0).Value = ""

                IGridTGPResources.Cols("BrowseSort").Visible = False

                IGridTGPResources.Cols("ConsoleCounts").CellStyle.Font = New System.Drawing.Font("Tahoma", 8.5!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

                IGridTGPResources.Cols("VariableName").CellStyle.ForeColor = SystemColors.MenuHighlight

                IGridTGPResources.Cols("ValueName").CellStyle.ForeColor = Color.Green

                For colIndex As Integer = 0 To IGridTGPResources.Cols.Count - 1
                    IGridTGPResources.Cols(colIndex).AutoWidth()
                    IGridTGPResources.Cols(colIndex).MaxWidth = 350
                    IGridTGPResources.Cols(colIndex).MinWidth = 50
                Next

                fColumnChooser2.SetTargetGrid(IGridTGPResources)

                IGridTGPResources.Cols(0).CellStyle.TextAlign = iGridLib.iGContentAlignment.MiddleCenter

                ' The Show SQL button and the preview run only for rows flagged "SQL".
                If cQueryType = "SQL" Then
                    btnShowSQL.Visible = True

                    'Show The Form
                    RunPreviewQuery()

                End If
#End Region

                lblT_Records.Text = ""
                lblT_Fields.Text = ""
                lblT_Triggers.Text = ""
                lblT_TGPRemember.Text = ""
                lblT_Indexes.Text = ""
                lblT_DexRowID.Text = ""


                mCmd.CommandType = CommandType.Text
                mCmd.CommandText = "Select TableName, T_Records, T_Fields, T_Triggers, T_TGPRemember, T_Indexes, DEX_ROW_ID From AllDbFiles " &
                    "Where TableName = @TableName"
                ' The ResourceDictionary or StringTable parameters are cleared so only @TableName
                ' is bound for the counts query.
                mCmd.Parameters.Clear()
                mCmd.Parameters.AddWithValue("@TableName", _searchText)

                mDr = mCmd.ExecuteReader
                Try

                ' At most one AllDbFiles row fills the labels; with none they stay blank from the
                ' reset above.
                If mDr.Read Then
                    lblT_Records.Text = mDr.Item("T_Records")
                    lblT_Fields.Text = mDr.Item("T_Fields")
                    lblT_Triggers.Text = mDr.Item("T_Triggers")
                    lblT_TGPRemember.Text = mDr.Item("T_TGPRemember")
                    lblT_Indexes.Text = mDr.Item("T_Indexes")
                    lblT_DexRowID.Text = mDr.Item("DEX_ROW_ID")
                End If

                Finally
                ' The reader is closed whatever happens while reading, before the error handler
                ' runs.
                mDr.Close()
                End Try

            End With
        Catch ex As Exception
            DictionaryAddIn.ShowMessage(ex.Message, StringTable.ReadString(4332639), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub

    ''' <summary>
    ''' Returns at once, so a click routed here changes nothing.
    ''' </summary>
    Private Sub OnBlankClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Return 'Leave Alone
    End Sub

End Class
End Namespace
