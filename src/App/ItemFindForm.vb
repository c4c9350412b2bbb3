' A lookup dialog that loads codes into a grid, lets the user search them, and hands back the
' chosen code. The caller sets _lookupTableName, and optionally _selectedCode, before showing the
' form. Load reads rows from that table and from FA40000 through a binding source. FindNext
' searches forward from the current row and wraps to the top, matching on either the clicked
' column or every column. Select or double-click writes the code back into _selectedCode and sets
' DialogResult OK.
Imports Microsoft.Dexterity.Bridge
Imports System.Data.SqlClient

Namespace App
Partial Class ItemFindForm
    ''' <summary>
    ''' Serves as both input and output: Load copies it into the find box, and a selection
    ''' overwrites it.
    ''' </summary>
    Public _selectedCode As String
    Public _selectedDescription As String
    ''' <summary>
    ''' Used as both the column name and the table name in the Load query, so the table must hold a
    ''' column of the same name.
    ''' </summary>
    Public _lookupTableName As String
    Dim _bindingSource As New BindingSource
    Dim _adapter As New System.Data.SqlClient.SqlDataAdapter
    Dim _table As New DataTable
    Dim _dataSet As New DataSet
    Dim _commandBuilder As New System.Data.SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' Defaults to the first grid column, which is the Code alias; a column header click changes
    ''' both fields together.
    ''' </summary>
    Dim _searchColumnName As String = "Code"
    Dim _searchColumnIndex As Integer = 0

    Private Sub ItemFindForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Dim sql As String = ""
        txtFind.Text = _selectedCode
        lblCompanyDate.Text = DictionaryAddIn.ClientName & " / " & Microsoft.Dexterity.Applications.Dynamics.Globals.CompanyName.Value.ToString.Trim & " / " & Microsoft.Dexterity.Applications.Dynamics.Globals.UserDate.Value.ToString.Trim
        DataGridView1.DataSource = _bindingSource
        rbStartsWith.Checked = True
        DictionaryAddIn.EnsureConnected(False)

        ' UNION drops rows that are duplicated across the two sources. DEX_ROW_ID is part of each
        ' row, so two rows with the same Code but different row ids both stay.
        sql = "SELECT  " & _lookupTableName & " as Code, DEX_ROW_ID FROM "
        sql = sql & " " & _lookupTableName & " Union SELECT ASSETACCTGRPCODE as Code, DEX_ROW_ID FROM FA40000"
        _adapter = New System.Data.SqlClient.SqlDataAdapter(sql, DictionaryAddIn.Connection)
        ' Fill appends to _table, which Load fills only once.
        _adapter.Fill(_table)
        _bindingSource.DataSource = _table
        DataGridView1.RowHeadersVisible = False
        DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView1.AutoResizeColumns()

    End Sub

    Private Sub btnSelect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSelect.Click
        If DataGridView1.RowCount > 0 Then
            ' Reads the first column of the first selected row; FullRowSelect from Load makes a
            ' clicked cell select its whole row.
            _selectedCode = DataGridView1.SelectedRows(0).Cells(0).Value.ToString
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub btnFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFind.Click
        FindNext()

    End Sub

    Private Sub FindNext()
        Dim rowIndex As Integer
        Dim colIndex As Integer
        Dim firstCol As Integer
        Dim lastCol As Integer
        Dim startRow As Integer
        Dim found As Boolean = False


        ' With no rows there is no current cell to start from.
        If DataGridView1.RowCount = 0 Then Exit Sub

        If chkSearchAllGrid.Checked = True Then
            firstCol = 0
            lastCol = DataGridView1.ColumnCount - 1
        Else
            firstCol = _searchColumnIndex
            lastCol = _searchColumnIndex
        End If

        ' Saved before the current cell may be reset below, so both passes work from the row the
        ' user was on.
        startRow = DataGridView1.CurrentCell.RowIndex

        ' When the current row is within two rows of the end, the current cell moves to the first
        ' row. The forward scan starts at the row after the starting row, or at row 0 after the
        ' last row. With 10 rows (0 to 9) and row 9 current, the scan covers rows 0 to 9.
        If DataGridView1.CurrentCell.RowIndex + 2 > DataGridView1.Rows.Count - 1 Then DataGridView1.CurrentCell = DataGridView1.Rows(0).Cells(0)
        ' With 10 rows and row 3 current, (3+1) Mod 10 = 4, so this pass scans rows 4 to 9.
        For rowIndex = (startRow + 1) Mod DataGridView1.Rows.Count To DataGridView1.Rows.Count - 1
            For colIndex = firstCol To lastCol
                ' Case-insensitive: both sides are uppercased, and only the search text is
                ' trimmed. An empty search text matches the first cell scanned in either mode.
                If (DataGridView1.Rows(rowIndex).Cells(colIndex).Value.ToString.ToUpper.StartsWith(txtFind.Text.ToUpper.Trim) And rbStartsWith.Checked = True) _
                    Or (DataGridView1.Rows(rowIndex).Cells(colIndex).Value.ToString.ToUpper.Contains(txtFind.Text.ToUpper.Trim) And rbContains.Checked = True) Then
                    found = True
                    DataGridView1.ClearSelection()
                    DataGridView1.Rows(rowIndex).Selected = True
                    DataGridView1.CurrentCell = DataGridView1.Rows(rowIndex).Cells(colIndex)
                    ' Scrolls only when the match is off screen, so a visible match keeps its
                    ' position.
                    If DataGridView1.Rows(rowIndex).Displayed = False Then
                        DataGridView1.FirstDisplayedScrollingRowIndex = rowIndex
                    End If
                    Exit Sub
                End If
            Next
        Next

        If found = False Then
            ' Second pass covers rows 0 through startRow, including the start row, so a lone match
            ' on the current row is found again.
            For rowIndex = 0 To startRow
                For colIndex = firstCol To lastCol
                    If (DataGridView1.Rows(rowIndex).Cells(colIndex).Value.ToString.ToUpper.StartsWith(txtFind.Text.ToUpper.Trim) And rbStartsWith.Checked = True) _
                        Or (DataGridView1.Rows(rowIndex).Cells(colIndex).Value.ToString.ToUpper.Contains(txtFind.Text.ToUpper.Trim) And rbContains.Checked = True) Then
                        found = True
                        DataGridView1.ClearSelection()
                        DataGridView1.Rows(rowIndex).Selected = True
                        DataGridView1.CurrentCell = DataGridView1.Rows(rowIndex).Cells(colIndex)
                        If DataGridView1.Rows(rowIndex).Displayed = False Then
                            DataGridView1.FirstDisplayedScrollingRowIndex = rowIndex
                        End If
                        Exit Sub
                    End If
                Next
            Next
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub txtFind_KeyUp(ByVal sender As Object, ByVal e As Windows.Forms.KeyEventArgs) Handles txtFind.KeyUp
        ' Escape cancels the dialog in the same way as the Cancel button.
        If e.KeyCode = Keys.Escape Then Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.F3 Then 'Return button on keyboard
            If e.KeyCode = Keys.Enter Then
                ' Marking Enter handled keeps it in the find box, so it runs a search instead of
                ' reaching other handlers.
                e.SuppressKeyPress = False
                e.Handled = True
            End If
            FindNext()
        End If

    End Sub

    Private Sub DataGridView1_CellContentDoubleClick(ByVal sender As Object, ByVal e As Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentDoubleClick
        'this code is executed, when click on the line item
        If DataGridView1.RowCount > 0 Then
            _selectedCode = DataGridView1.SelectedRows(0).Cells(0).Value.ToString
            Me.DialogResult = Windows.Forms.DialogResult.OK
        End If

    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As Object, ByVal e As Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub DataGridView1_ColumnHeaderMouseClick(ByVal sender As Object, ByVal e As Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.ColumnHeaderMouseClick
        ' Clicking a column header makes that column the target of later searches while "search
        ' all" is unchecked.
        lblFindBy.Text = "Search by " & DataGridView1.Columns(e.ColumnIndex).HeaderText
        _searchColumnName = DataGridView1.Columns(e.ColumnIndex).HeaderText
        _searchColumnIndex = e.ColumnIndex

    End Sub

End Class
End Namespace
