' Loads dictionary search results into the single grid IGridTGPResources, either as a table list
' or as a column list depending on which radio button is checked. ApplySearchFilter is the entry
' point: it decides whether LoadTables must query again, then applies a LIKE RowFilter to the
' cached DataSet and restyles the grid. LoadTables builds a SELECT from the checkboxes, or hands
' off to SearchColumns in column mode. The flags _isFilling and _columnsLoaded record which
' dataset is current, and each load sets one flag and clears the other. FormatGrid runs after
' every fill to size, sort and group the grid.
Imports System.Data.SqlClient
Imports TenTec.Windows.iGridLib

Namespace App
Partial Friend Class DbSearchForm
    Inherits System.Windows.Forms.Form

#Region "IGRID"
    Private Sub ApplySearchFilter()
        Try
            ' A blank or whitespace-only search returns at once and leaves the grid as it is.
            If txtSearchGrid.Text.Trim = "" Then Exit Sub

            ' In column mode, if _currentDatabase differs from the trimmed search text,
            ' _columnsLoaded is cleared so that LoadTables runs the columns query again with the
            ' current @SearchText.
            If radSearchColumns.Checked And _currentDatabase <> txtSearchGrid.Text.Trim Then _columnsLoaded = False
            ' A query is skipped only when the chosen mode's dataset is already loaded. For
            ' example, a second table search after LoadTables has set _isFilling only re-filters
            ' the cached rows.
            If (Not ((radSearchColumns.Checked And _columnsLoaded) Or (radSearchTables.Checked And _isFilling))) Then
                LoadTables()
            End If

            ' Every path resumes the layout, the success path below and the catch block, so the
            ' grid is never left suspended.
            IGridTGPResources.SuspendLayout()
            ShowPanel("")
            If radSearchTables.Checked Then
                ' The search text goes into a DataView filter expression. Quotes or wildcard
                ' characters in it change how the expression is parsed, and any resulting error is
                ' reported by the handler below.
                _resultsDataSet.Tables(0).DefaultView.RowFilter = "DynUserTables LIKE '%" + txtSearchGrid.Text.Trim + "%'"
                IGridTGPResources.FillWithData(_resultsDataSet.Tables(0).DefaultView)
                IGridTGPResources.Tag = "TABLES"
                lblGPRTable.Text = ""
            Else
                ' The columns result is filtered on DynUserTables as well, so the columns query
                ' must return a column with that name.
                _columnsDataSet.Tables(0).DefaultView.RowFilter = "DynUserTables LIKE '%" + txtSearchGrid.Text.Trim + "%'"
                IGridTGPResources.FillWithData(_columnsDataSet.Tables(0).DefaultView)
                IGridTGPResources.Tag = "COLUMNS"
                lblGPRTable.Text = ""
            End If
            FormatGrid(IGridTGPResources)
            ' The link-style font and colour are set after FormatGrid on the column the view just
            ' filled.
            IGridTGPResources.Cols("DynUserTables").CellStyle.ForeColor = Color.Blue
            IGridTGPResources.Cols("DynUserTables").CellStyle.Font = New Font("Segoe UI", 8.5, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
            IGridTGPResources.ResumeLayout()
        Catch ex As Exception
            IGridTGPResources.ResumeLayout()
            DictionaryAddIn.ShowMessage("Error filtering search results: " + ex.Message, "", 0, 0, "", Nothing, "")
        End Try
    End Sub
    ''' <summary>
    ''' Clears the text, the grid and both datasets but leaves _isFilling and _columnsLoaded
    ''' unchanged, so the next filter may work on the emptied cached tables instead of querying.
    ''' </summary>
    Private Sub ClearSearchResults()
        txtSearchGrid.Text = ""
        IGridTGPResources.Cols.Clear()
        IGridTGPResources.Rows.Clear()
        _resultsDataSet.Clear()
        _columnsDataSet.Clear()
    End Sub

    ''' <summary>
    ''' Column mode delegates to SearchColumns entirely. Table mode queries only when no table
    ''' result is cached yet.
    ''' </summary>
    Private Sub LoadTables()
        Try
            btnShowSQL.Visible = False
            If radSearchColumns.Checked Then
                SearchColumns()
                Exit Sub
            Else
                If _isFilling Then Exit Sub
            End If
            ProgressBar1.Visible = True
            IGridTGPResources.Tag = "TABLES"
            ' DynUserTables is always the first select column, and each checked option appends
            ' "expr, ". With only chkTables checked the list ends in "TABLES.UserTables, " before
            ' trimming.
            Dim sSql As String = "SELECT "
            sSql = sSql & String.Concat(DictionaryAddIn.ServerName2, ".DynUserTables, ")
            sSql = sSql & If(chkTables.Checked, "TABLES.UserTables, ", "")
            sSql = sSql & If(chkTableFields.Checked, "TABLE.USRDEFMOD, ", "")
            sSql = sSql & If(chkForms.Checked, "BROWSE_WINDOWS.USERWNDW as Form, ", "")
            sSql = sSql & If(chkFormFields.Checked, "BROWSE_LOOKUP.USERLKUP as FormLookup, ", "")
            sSql = sSql & If(chkValues.Checked, String.Concat(DictionaryAddIn.ServerName2, ".USRDFS01 as Value"), "")

            ' TrimEnd strips the trailing ", " left by whichever option came last, so
            ' "…UserTables, " becomes "…UserTables ".
            sSql = sSql.TrimEnd(","c, " "c) + " "
            ' ORDER BY 1 sorts on the first column, DynUserTables, unless chkAll is checked.
            sSql = sSql + If(chkAll.Checked, "", " ORDER by 1")
            Dim sqlCommand1 As New SqlCommand
            sqlCommand1.CommandType = CommandType.Text
            sqlCommand1.Connection = DictionaryAddIn.Connection
            sqlCommand1.CommandText = sSql

            ' The previous adapter and dataset are disposed before being replaced, so both fields
            ' must already hold objects on the first call.
            _resultsAdapter.Dispose()

            _resultsDataSet.Dispose()

            _resultsAdapter = New SqlDataAdapter
            _resultsDataSet = New DataSet
            _resultsAdapter.SelectCommand = sqlCommand1

            ' This empties the grid and the column results, and it runs on the freshly
            ' created dataset.
            IGridTGPResources.Cols.Clear()
            IGridTGPResources.Rows.Clear()
            _resultsDataSet.Clear()
            _columnsDataSet.Clear()

            ' After Fill, Tables(0) holds the first result set, and the status label shows its row
            ' count.
            Dim countt As Integer = _resultsAdapter.Fill(_resultsDataSet)
            ToolStripStatusLabel1.Text = "Rows: " + _resultsDataSet.Tables(0).Rows.Count.ToString
            IGridTGPResources.FillWithData(_resultsDataSet.Tables(0))
            ' Marks the table result as cached and forces the next column-mode search to query
            ' again.
            _isFilling = True
            _columnsLoaded = False
            ToolStripStatusLabel2.Text = "Tables"
            FormatGrid(IGridTGPResources)
            IGridTGPResources.Header.BackColor = Color.FromArgb(100, 100, 150)
            IGridTGPResources.Cols("DynUserTables").CellStyle.ForeColor = Color.Blue
            IGridTGPResources.Cols("DynUserTables").CellStyle.Font = New Font("Segoe UI", 8.5, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
            IGridTGPResources.GroupBox.BackColor = Color.FromArgb(192, 192, 255)
        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error building Tables Data for GP Table Fields List: " + ex.Message, "", 0, 0, "", Nothing, "")
        Finally
            ' Hides the progress bar on both success and failure.
            ProgressBar1.Visible = False
        End Try
    End Sub
    Private Sub SearchColumns()
        Try
            If _columnsLoaded Then
                Exit Sub
            Else
                ProgressBar1.Visible = True
                ' DoEvents lets the progress bar paint before the blocking Fill.
                Application.DoEvents()
                IGridTGPResources.Tag = "COLUMNS"
                Dim sSql As String = My.Resources.sSpHelpTgpTables.Replace("SERIESPER", DictionaryAddIn.ServerName2)

                Dim sqlCommand1 As New SqlCommand
                sqlCommand1.CommandType = CommandType.Text
                sqlCommand1.Connection = DictionaryAddIn.Connection
                sqlCommand1.CommandText = sSql
                Dim p1 = sqlCommand1.Parameters.AddWithValue("@SearchText", txtSearchGrid.Text.Trim)

                _columnsAdapter.Dispose()

                _columnsDataSet.Dispose()

                _columnsAdapter = New SqlDataAdapter
                _columnsDataSet = New DataSet
                _columnsAdapter.SelectCommand = sqlCommand1

                IGridTGPResources.Cols.Clear()
                IGridTGPResources.Rows.Clear()
                _columnsDataSet.Clear()

                Dim countt As Integer = _columnsAdapter.Fill(_columnsDataSet)
                IGridTGPResources.FillWithData(_columnsDataSet.Tables(0))
                ' Sets the flags the opposite way to LoadTables, so only one result set counts as
                ' current at a time.
                _isFilling = False
                _columnsLoaded = True
                ToolStripStatusLabel2.Text = "Columns"
                FormatGrid(IGridTGPResources)
            End If

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error displaying ColumnHeaders in GP Field Columns Lists: " + ex.Message, "", 0, 0, "", Nothing, "")
        Finally
            Application.DoEvents()
            ProgressBar1.Visible = False
        End Try
    End Sub

    ''' <summary>
    ''' The parameter dt is the grid itself. Formatting looks up the columns tableExists, I,
    ''' TagFilter, UserTables, Value and DynUserTables by name. Any exception jumps to the catch and
    ''' skips the steps after it.
    ''' </summary>
    Private Sub FormatGrid(ByVal dt As iGrid)
        Try
            With dt
                .SearchAsType.Mode = iGSearchAsTypeMode.Filter
                .SelectionMode = iGSelectionMode.MultiExtended

                ' Column 0 and then each remaining column is auto-sized within a 50–350 width
                ' range.
                .Cols(0).AutoWidth()
                .Cols(0).MaxWidth = 350
                .Cols(0).MinWidth = 50

                For i As Integer = 1 To .Cols.Count - 1
                    .Cols(i).AutoWidth()
                    .Cols(i).MaxWidth = 350
                    .Cols(i).MinWidth = 50
                Next

                .Cols("tableExists").Visible = False
                For row As Integer = 0 To .Rows.Count - 1
                    ' This reads the header text of column 4, not a cell of this row, so every row
                    ' gets the same result. The grid needs at least five columns or the exception
                    ' below ends the formatting.
                    If .Cols(4).Text = "DynUserTables" And radSearchTables.Checked Then
                        With .Cells(row, 4)
                            .ForeColor = Color.Blue
                            .Font = New Font("Segoe UI", 8.5, FontStyle.Underline, GraphicsUnit.Point, CType(0, Byte))
                        End With
                    End If

                Next row

                fColumnChooser1.SetTargetGrid(dt)
                .SelectionMode = iGSelectionMode.MultiExtended
                .Cols("I").CellStyle.BackColor = SystemColors.ControlLight
                ' Callers set the Tag to "TABLES" or "COLUMNS" before calling, and only table mode
                ' hides column I.
                If .Tag = "TABLES" Then
                    .Cols("I").Visible = False
                End If
                ' Sorts by tableExists, UserTables, Value and then DynUserTables, then groups by
                ' DynUserTables, UserTables and Value in that nesting order.
                .SortObject.Clear()
                Dim so As iGSortItem = .SortObject.Add("tableExists")
                so = .SortObject.Add("UserTables")
                so = .SortObject.Add("Value")
                so = .SortObject.Add("DynUserTables")
                .Sort()
                .Cols("TagFilter").Visible = False
                .Cols("tableExists").Visible = False
                .GroupObject.Add("DynUserTables")
                so = .GroupObject.Add("UserTables")
                so = .GroupObject.Add("Value")
                .Group()

            End With
        Catch ex As Exception
            ' Formatting errors are only shown to the user. They are not rethrown, so callers
            ' carry on with a partly formatted grid.
            DictionaryAddIn.ShowMessage("Error formatting 'IGridTGPResources': " + ex.Message, "", 0, 0, "", Nothing, "")
        End Try

    End Sub

#End Region

End Class
End Namespace
