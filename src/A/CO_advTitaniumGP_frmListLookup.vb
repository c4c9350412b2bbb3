' Shows the rows of the table named by CO_lmTable in a grid so a user can pick one, and hands back
' the first column's value of the picked row in CO_SelectedValue1. Load fills one DataTable from
' the batch query and binds it to the grid. The Find button and the F4 and Enter keys in the find
' box call CO_FindNext, which moves the selection to the next matching row. Select, double-click
' and Enter copy column 0 of the first selected row and set DialogResult to OK. Cancel sets
' DialogResult to Cancel.
Imports Microsoft.Dexterity.Shell
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Imports DynamicDotNetTWAIN
Imports Microsoft.Dexterity.Bridge
Imports System.Web
Imports System.Windows.Forms
Imports System.Data.Services.Client
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Public Class CO_advTitaniumGP_frmListLookup
    ''' <summary>
    ''' Used both ways: on load it fills the find box, and on Select, double-click or Enter it
    ''' receives column 0 of the first selected row.
    ''' </summary>
    Public CO_SelectedValue1 As String
    Public CO_SelectedValue2 As String
    ''' <summary>
    ''' Table name pasted as-is into both SELECTs on load, so it must be set before the form loads.
    ''' </summary>
    Public CO_lmTable As String
    Dim CO_sBinding As New BindingSource
    Dim CO_sAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter
    Dim CO_sTable As DataTable = New DataTable
    Dim CO_sDataSet As New DataSet
    Dim CO_commandBuilder As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder
    Dim CO_cFindBy As String = "Customer ID"
    ''' <summary>
    ''' Column index searched when "search all" is unchecked. It defaults to 0, the Code column, and
    ''' a header click changes it.
    ''' </summary>
    Dim CO_cFindByID As Integer = 0

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_frmLookup_Load(ByVal CO_sender As System.Object, ByVal CO_e As System.EventArgs) Handles MyBase.Load
        Dim CO_sLookupQuery As String = ""

        Me.CO_txtFind.Text = CO_SelectedValue1

        ' The label joins the Dexterity user id, company name and user date, each trimmed, with
        ' three spaces between them.
        Me.CO_lblCompanyDate.Text = Dynamics.Globals.UserId.Value.ToString.Trim & "   " & Dynamics.Globals.CompanyName.Value.ToString.Trim & "   " & Dynamics.Globals.UserDate.Value.ToString.Trim
        Me.CO_rbStartsWith.Checked = True

        ' CO_sConnOpen(True) is called before the adapter below is built on CO_sConn.
        CO_sConnOpen(True)
        ' Both SELECTs go to the server as one batch. Filling a single DataTable keeps only the
        ' first result set, so column 0 holds the list's Code (the column list maintenance
        ' writes). For example, CO_lmTable = "Cust" gives "Select Code from Cust Order by Code
        ' Select * from Cust Order by Code".
        CO_sLookupQuery = "Select" & " " & "Code" & " " & "from" & " " & CO_lmTable & " " & "Order by" & " " & "Code"
        CO_sLookupQuery = CO_sLookupQuery + " " + "Select * from" & " " & CO_lmTable & " " & "Order by" & " " & "Code"
        CO_sAdapter = New SqlClient.SqlDataAdapter(CO_sLookupQuery, CO_sConn)
        CO_sAdapter.Fill(CO_sTable)
        CO_sBinding.DataSource = CO_sTable
        ' The grid is bound once the binding holds the rows: a grid bound before does not show
        ' rows its binding is given later.
        Me.CO_DataGridView1.DataSource = CO_sBinding
        ' Full-row selection keeps SelectedRows(0) filled whenever a cell is current, which the
        ' Select, Enter and double-click handlers read.
        Me.CO_DataGridView1.RowHeadersVisible = False
        Me.CO_DataGridView1.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        Me.CO_DataGridView1.AutoResizeColumns()


    End Sub

    Private Sub CO_btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSelect.Click

        If Me.CO_DataGridView1.RowCount > 0 Then
            ' Column 0 is the Code column of the first result set.
            Me.CO_SelectedValue1 = Me.CO_DataGridView1.SelectedRows(0).Cells(0).Value.ToString()
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub CO_btnFind_Click(ByVal CO_sender As System.Object, ByVal CO_e As System.EventArgs) Handles CO_btnFind.Click
        CO_FindNext()
    End Sub

    ''' <summary>
    ''' Searches row by row and, inside each row, column by column, from the row after the current
    ''' cell, wrapping to row 0. It stops at the first match, selects that row, makes the matching
    ''' cell current and scrolls only if the row is hidden. Matching ignores case, and only the
    ''' search text is trimmed. An empty or blank search text matches every cell, so each call just
    ''' moves one row on.
    ''' </summary>
    Private Sub CO_FindNext()
        Dim CO_i As Integer
        Dim CO_iFindBy As Integer
        Dim CO_iFindTo As Integer
        Dim CO_k As Integer
        Dim CO_bFoundRow As Boolean = False
        Dim CO_iStartRow As Integer

        If Me.CO_DataGridView1.RowCount = 0 Then
            Exit Sub
        End If

        If Me.CO_chkSearchAllGrid.Checked = True Then
            ' Searching all columns starts at column 0.
            CO_iFindBy = 0
            CO_iFindTo = Me.CO_DataGridView1.ColumnCount - 1
        Else
            CO_iFindBy = CO_cFindByID
            CO_iFindTo = CO_cFindByID
        End If

        ' The start row is read before any move to row 0, so the passes below still use the
        ' original row.
        CO_iStartRow = Me.CO_DataGridView1.CurrentCell.RowIndex

        ' When the current row is the last row, the current cell moves to row 0 first. With 5 rows
        ' and row 4 current, the first pass checks rows 0 to 4 and the second pass checks rows 0
        ' to 4.
        If Me.CO_DataGridView1.CurrentCell.RowIndex + 1 > Me.CO_DataGridView1.Rows.Count - 1 Then
            Me.CO_DataGridView1.CurrentCell = Me.CO_DataGridView1.Rows(0).Cells(0)
        End If

        ' The Mod wraps the start to row 0 when the current row is the last one. For example, with
        ' 5 rows and row 2 current, this pass checks rows 3 and 4.
        For CO_i = (CO_iStartRow + 1) Mod Me.CO_DataGridView1.Rows.Count To Me.CO_DataGridView1.Rows.Count - 1

            For CO_k = CO_iFindBy To CO_iFindTo

                ' In VB, And binds tighter than Or, so this reads (StartsWith And starts-with
                ' option) Or (Contains And contains option). And does not short-circuit, so both
                ' string tests always run.
                If Me.CO_DataGridView1.Rows(CO_i).Cells(CO_k).Value.ToString().ToUpper().StartsWith(Me.CO_txtFind.Text.ToUpper().Trim()) And Me.CO_rbStartsWith.Checked = True Or _
                    Me.CO_DataGridView1.Rows(CO_i).Cells(CO_k).Value.ToString().ToUpper().Contains(Me.CO_txtFind.Text.ToUpper().Trim()) And Me.CO_rbContains.Checked = True Then
                    CO_bFoundRow = True
                    Me.CO_DataGridView1.ClearSelection()
                    Me.CO_DataGridView1.Rows(CO_i).Selected = True

                    Me.CO_DataGridView1.CurrentCell = Me.CO_DataGridView1.Rows(CO_i).Cells(CO_k)

                    If Me.CO_DataGridView1.Rows(CO_i).Displayed = True Then
                    Else
                        Me.CO_DataGridView1.FirstDisplayedScrollingRowIndex = CO_i
                    End If
                    Exit Sub
                End If

            Next

        Next

        ' Search from 0 to CO_iStartRow
        If CO_bFoundRow = False Then
            ' The second pass runs through the start row itself, so the current row is matched
            ' again only when no other row matches.
            For CO_i = 0 To CO_iStartRow

                For CO_k = CO_iFindBy To CO_iFindTo

                    If Me.CO_DataGridView1.Rows(CO_i).Cells(CO_k).Value.ToString().ToUpper().StartsWith(Me.CO_txtFind.Text.ToUpper().Trim()) And Me.CO_rbStartsWith.Checked = True Or _
                        Me.CO_DataGridView1.Rows(CO_i).Cells(CO_k).Value.ToString().ToUpper().Contains(Me.CO_txtFind.Text.ToUpper().Trim()) And Me.CO_rbContains.Checked = True Then
                        CO_bFoundRow = True
                        Me.CO_DataGridView1.ClearSelection()
                        Me.CO_DataGridView1.Rows(CO_i).Selected = True

                        Me.CO_DataGridView1.CurrentCell = Me.CO_DataGridView1.Rows(CO_i).Cells(CO_k)

                        If Me.CO_DataGridView1.Rows(CO_i).Displayed = True Then
                        Else
                            Me.CO_DataGridView1.FirstDisplayedScrollingRowIndex = CO_i
                        End If
                        Exit Sub
                    End If

                Next

            Next
        End If
    End Sub


    Private Sub CO_btnCancel_Click(ByVal CO_sender As System.Object, ByVal CO_e As System.EventArgs) Handles CO_btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Enter copies column 0 of the first selected row when the grid has rows. It sets DialogResult
    ''' to OK even when the grid is empty, and then still falls into the find below. F4 only finds,
    ''' and its key press is suppressed so it is not passed on.
    ''' </summary>
    Private Sub CO_txtFind_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_txtFind.KeyUp
        If e.KeyCode = Keys.Enter Then
            If Me.CO_DataGridView1.RowCount > 0 Then
                Me.CO_SelectedValue1 = Me.CO_DataGridView1.SelectedRows(0).Cells(0).Value.ToString()
            End If
            Me.DialogResult = DialogResult.OK
        End If
        If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.F4 Then
            If e.KeyCode = Keys.F4 Then
                e.SuppressKeyPress = True
                e.Handled = True
            End If
            Call CO_FindNext()
        End If
    End Sub

    ''' <summary>
    ''' A double-click only counts when it lands on cell content, and it takes the first selected
    ''' row, not the clicked cell's row.
    ''' </summary>
    Private Sub CO_DataGridView1_CellContentDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_DataGridView1.CellContentDoubleClick

        If Me.CO_DataGridView1.RowCount > 0 Then
            Me.CO_SelectedValue1 = Me.CO_DataGridView1.SelectedRows(0).Cells(0).Value.ToString()
            Me.DialogResult = DialogResult.OK
        End If

    End Sub

    Private Sub CO_DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_DataGridView1.CellContentClick

    End Sub


    ''' <summary>
    ''' A header click makes that column the single search column and shows its header text in the
    ''' label. The "search all" checkbox still overrides it.
    ''' </summary>
    Private Sub CO_DataGridView1_ColumnHeaderMouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles CO_DataGridView1.ColumnHeaderMouseClick
        Me.CO_lblFindBy.Text = "Find By      " & Me.CO_DataGridView1.Columns(e.ColumnIndex).HeaderText
        Me.CO_cFindBy = Me.CO_DataGridView1.Columns(e.ColumnIndex).HeaderText
        Me.CO_cFindByID = e.ColumnIndex
    End Sub


End Class
End Namespace
