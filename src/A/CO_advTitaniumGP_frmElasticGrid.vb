' Edits the rows of one SQL Server table in a DataGridView and writes the changes back. On load,
' the table's column names are read from syscolumns and sysobjects. A SqlDataAdapter then fills a
' shared DataTable, a SqlCommandBuilder supplies its write commands, and columns listed in
' m_datasource for that table become read-only. Cell edits set a dirty flag, which the save button
' clears once the adapter has written the DataTable back; closing the form while the flag is set
' asks whether to save. Copy, cut and paste move tab- and newline-separated text between the
' clipboard and a block of cells anchored at the top-left of the selection. The adapter and select
' command are created in CO_EWDataInit, which the save, append and refresh paths rely on.
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports System.Data
Imports System.Windows.Forms.Clipboard
Imports System.Windows.Forms.Keys
Namespace A
Public Class CO_advTitaniumGP_frmElasticGrid

    ''' <summary>
    ''' Holds the grid's rows. The same instance is cleared and refilled on each refresh and is the
    ''' table the adapter writes back, so the grid binding stays valid.
    ''' </summary>
    Dim CO_dtGridData As DataTable = New DataTable
    ''' <summary>
    ''' Created in CO_EWDataInit; its select, update, insert and delete commands are assigned in
    ''' CO_GetPageData.
    ''' </summary>
    Dim CO_daETable As SqlDataAdapter

    ''' <summary>
    ''' Made from the shared connection and reused as the adapter's SelectCommand.
    ''' </summary>
    Dim CO_sqlCmd As SqlCommand

    Dim CO_contextMenuStrip1 As New ContextMenuStrip
    ''' <summary>
    ''' Source table for the append button; a non-blank value makes that button visible.
    ''' </summary>
    Public CO_GPTable1 As String = ""
    Public CO_GPTable2 As String = ""
    ''' <summary>
    ''' Table name as given, possibly prefixed with the system database and ".."; CO_EWTableName
    ''' holds the bare name used for catalog lookups.
    ''' </summary>
    Public CO_EWTable As String
    Public CO_EWTableName As String

    ''' <summary>
    ''' When True, catalog and data queries are prefixed with the system database name and "..".
    ''' </summary>
    Public CO_InSystemDB As Boolean = False
    ''' <summary>
    ''' Set by every cell value change and cleared only after a successful save.
    ''' </summary>
    Public CO_IsDataGridChanged As Boolean = False
    ''' <summary>
    ''' When True, Load only binds the grid to the DataTable and skips all database setup.
    ''' </summary>
    Public CO_IsGridExtension As Boolean = False

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_frmElasticGrid_FormClosing(ByVal CO_sender As System.Object, ByVal CO_e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CO_IsDataGridChanged Then
            ' Yes saves the edits (a failed save keeps the window open), No closes without saving,
            ' Cancel keeps the window open.
            Dim CO_answer As DialogResult = MessageBox.Show("Data Grid has been changed ! Save the Change Now ?", "Warning", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Warning)
            If CO_answer = System.Windows.Forms.DialogResult.Yes Then
                CO_btnUpdateGrid_Click(CO_sender, CO_e)
                ' The save handler clears the flag only when Update succeeds, so its value after
                ' the call decides whether the close is cancelled.
                CO_e.Cancel = CO_IsDataGridChanged
            ElseIf CO_answer = System.Windows.Forms.DialogResult.Cancel Then
                CO_e.Cancel = True
            End If
        End If
    End Sub
    Private Sub CO_frmElasticGrid_Load(ByVal CO_sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If CO_IsGridExtension Then
            Me.CO_dgvEWView.DataSource = CO_dtGridData
        Else
            CO_EWDataInit()
        End If
    End Sub
    ''' <summary>
    ''' Opens the connection, derives the bare table name, loads the data and marks protected
    ''' columns. Any exception silently stops the remaining steps, leaving the grid with whatever
    ''' had been bound so far.
    ''' </summary>
    Private Sub CO_EWDataInit()
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
            CO_daETable = New SqlDataAdapter

            CO_ToolStripStatusLabel1.Text = ""
            CO_EWTableName = CO_EWTable
            If CO_InSystemDB Then
                ' Example: with system database SYS and CO_EWTable "SYS..EMP", the inner Replace
                ' gives "EMP" and the outer one removes any remaining "..".
                CO_EWTableName = Replace(Replace(CO_EWTable, CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..", ""), "..", "")
            End If
            CO_sqlCmd = CO_advTitaniumGP_TitaniumGP.CO_sConn.CreateCommand

            ' The menu is attached to the grid only later, in CellMouseClick, when more than one
            ' cell is selected.
            CO_contextMenuStrip1.Items.Add("Cut", Nothing, New System.EventHandler(AddressOf Me.CO_cutToolStripMenuItem_Click))
            CO_contextMenuStrip1.Items.Add("Copy", Nothing, New System.EventHandler(AddressOf Me.CO_copyToolStripMenuItem_Click))
            CO_contextMenuStrip1.Items.Add("Paste", Nothing, New System.EventHandler(AddressOf Me.CO_pasteToolStripMenuItem_Click))

            ' CO_GetPageData returns Nothing when no user table with that name is found, which
            ' leaves the grid unbound.
            CO_dgvEWView.DataSource = CO_GetPageData()
            If CO_GPTable1.Trim() <> "" Then
                CO_btnAddRecords.Visible = True
            End If

            CO_ToolStripStatusLabel1.Text = "Data Source: " & CO_EWTable

            CO_dgvEWView.AutoResizeColumns()
            CO_dgvEWView.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells 'Use this code to automatically resize the column width based upon the content
            CO_dgvEWView.EnableHeadersVisualStyles = False
            CO_dgvEWView.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            CO_dgvEWView.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithoutHeaderText
            AddHandler CO_dgvEWView.RowPostPaint, AddressOf CO_dvgs_RowPostPaint

            ' Rows in m_datasource whose datasource equals the bare table name give, in FIELDS,
            ' the names of columns that must not be edited.
            Dim sqlcmdSelect As New SqlCommand
            Dim CO_sSel As String = "SELECT * "
            CO_sSel = CO_sSel + " FROM " + IIf(CO_InSystemDB, CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..", "") + "m_datasource "
            CO_sSel = CO_sSel & " WHERE datasource = @datasource "

            sqlcmdSelect.CommandType = CommandType.Text
            sqlcmdSelect.CommandText = CO_sSel
            sqlcmdSelect.Parameters.AddWithValue("@datasource", If(CO_EWTableName, ""))
            sqlcmdSelect.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            Dim readerSelect As SqlDataReader
            readerSelect = sqlcmdSelect.ExecuteReader
            While readerSelect.Read()
                For Each CO_column As DataGridViewColumn In CO_dgvEWView.Columns
                    ' Every reader row is compared against every column. The 200-pixel width cap
                    ' also runs inside this loop, so columns are narrowed only when at least one
                    ' m_datasource row exists.
                    If readerSelect("FIELDS") = CO_column.Name Then
                        CO_column.ReadOnly = True
                    End If
                    If CO_column.Width > 200 Then
                        CO_column.Width = 200
                    End If
                Next


            End While
            readerSelect.Close()
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Paints the 1-based row number in each row header, 15 px right and 4 px down from the row's
    ''' top-left corner. The sender is used late-bound, so it must be the DataGridView.
    ''' </summary>
    Private Sub CO_dvgs_RowPostPaint(ByVal CO_sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs)

        Using CO_textBrush As SolidBrush = New SolidBrush(CO_sender.RowHeadersDefaultCellStyle.ForeColor)
            ' Draw the row number on the RowHeader, in the grid's font where the row style names none.
            e.Graphics.DrawString((e.RowIndex + 1).ToString, _
                                  If(e.InheritedRowStyle.Font, CO_sender.Font), _
                                  CO_textBrush, _
                                  e.RowBounds.Location.X + 15, _
                                  e.RowBounds.Location.Y + 4)
        End Using

    End Sub
    ''' <summary>
    ''' Builds an explicit column list, refills the shared DataTable and generates the write
    ''' commands. Example: for table EMP with columns ID and Name, the select becomes "SELECT
    ''' [ID],[Name] FROM [EMP]". The DataTable is returned even after a caught error.
    ''' </summary>
    Private Function CO_GetPageData() As DataTable
        Dim CO_sqlCmdSelect As New SqlCommand

        Dim CO_sSel As String = "SELECT "
        CO_sSel = CO_sSel & " * "
        CO_sSel = CO_sSel + " FROM " + IIf(CO_InSystemDB, CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..", "") + "syscolumns "
        CO_sSel = CO_sSel & " WHERE id = (SELECT id FROM " + IIf(CO_InSystemDB, CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..", "") + "sysobjects WHERE xtype = 'U' and name = @name) "
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
            CO_sqlCmdSelect.CommandText = CO_sSel
            CO_sqlCmdSelect.CommandType = CommandType.Text
            CO_sqlCmdSelect.Parameters.AddWithValue("@name", If(CO_EWTableName, ""))
            CO_sqlCmdSelect.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            Dim reader As SqlDataReader
            reader = CO_sqlCmdSelect.ExecuteReader
            Dim CO_strColumnsSel As String = ""

            While reader.Read
                ' Each name is bracketed and followed by a comma; the trailing comma is cut off
                ' below.
                CO_strColumnsSel = CO_strColumnsSel + "[" + reader("name") + "],"
            End While

            reader.Close()
            ' No rows means no user table of that name exists.
            If CO_strColumnsSel = "" Then
                Return Nothing
            End If

            CO_strColumnsSel = CO_strColumnsSel.Substring(0, CO_strColumnsSel.Length - 1)
            Dim CO_dataSource As String = ""
            If CO_InSystemDB Then
                CO_dataSource = CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase.Trim() & ".."
            End If

            CO_sqlCmd.CommandText = "SELECT " & CO_strColumnsSel & " FROM " & _
                                   CO_dataSource _
                                  & "[" & CO_EWTableName & "]"

            CO_daETable.SelectCommand = CO_sqlCmd
            ' The builder derives UPDATE, INSERT and DELETE from the select's key information.
            ' GetUpdateCommand throws InvalidOperationException when the select returns no key
            ' column, which lands in the first Catch below.
            Dim scb As SqlCommandBuilder = New SqlCommandBuilder(CO_daETable)

            ' Clearing first makes a refresh replace the rows instead of appending copies; Fill
            ' returns the row count.
            Me.CO_dtGridData.Clear()
            Dim iRows As Integer = CO_daETable.Fill(CO_dtGridData)
            CO_daETable.UpdateCommand = scb.GetUpdateCommand()
            CO_daETable.InsertCommand = scb.GetInsertCommand()
            CO_daETable.DeleteCommand = scb.GetDeleteCommand()
        Catch ex As InvalidOperationException

            ' Only when Err.Number equals this code is the save button disabled; the message goes
            ' to the status bar in either case.
            If Err.Number = -2147217865 Then
                CO_btnUpdateGrid.Enabled = False
            End If
            CO_ToolStripStatusLabel1.Text = ex.Message
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message)
        End Try
        Return Me.CO_dtGridData
    End Function

    Private Sub CO_btnUpdateGrid_Click(ByVal CO_sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnUpdateGrid.Click
        Try
            ' Update sends each added, modified or deleted row through the generated commands. The
            ' flag is cleared only if no exception occurs, which FormClosing relies on.
            Dim updateCount As Integer = CO_daETable.Update(CO_dtGridData)
            CO_dtGridData.AcceptChanges()
            CO_IsDataGridChanged = False
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Update Error:" & ex.Message, "Paste Error")
        End Try
    End Sub

    Private Sub CO_dgvEWView_CellMouseClick(ByVal CO_sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles CO_dgvEWView.CellMouseClick
        ' Once assigned, the menu stays attached for later clicks.
        If CO_dgvEWView.SelectedCells.Count > 1 Then

            CO_dgvEWView.ContextMenuStrip = CO_contextMenuStrip1

        End If
    End Sub

    ''' <summary>
    ''' Copies first, then blanks each selected cell; each change raises CellValueChanged and marks
    ''' the grid changed.
    ''' </summary>
    Private Sub CO_cutToolStripMenuItem_Click(ByVal CO_sender As System.Object, ByVal e As System.EventArgs)
        CO_CopyToClipboard()
        For Each cell As DataGridViewCell In CO_dgvEWView.SelectedCells
            cell.Value = String.Empty
        Next
    End Sub

    Private Sub CO_copyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CO_CopyToClipboard()

    End Sub

    Private Sub CO_pasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        CO_PasteClipboardValue()

    End Sub

    Private Sub CO_CopyToClipboard()
        ' Uses the ClipboardCopyMode set during init, so header text is left out; the result is
        ' Nothing when nothing is copyable.
        Dim dataO As DataObject = CO_dgvEWView.GetClipboardContent()
        If Not dataO Is Nothing Then
            System.Windows.Forms.Clipboard.SetDataObject(dataO)
        End If
    End Sub
    ''' <summary>
    ''' Writes parsed clipboard text into the grid cell by cell, starting at the top-left corner of
    ''' the selection.
    ''' </summary>
    Private Sub CO_PasteClipboardValue()


        If CO_dgvEWView.SelectedCells.Count = 0 Then
            MessageBox.Show("Please select a cell using your mouse or the directional arrow keys on your keyboard, you can then paste data by pressing CTRL+V", "Paste", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else

            Try

                ' The anchor is the smallest selected row and column, which need not be a selected
                ' cell itself.
                Dim CO_strtCell As DataGridViewCell = CO_GetStartCell(CO_dgvEWView)

                Dim CO_clipboardValue As Dictionary(Of Integer, Dictionary(Of Integer, String)) = CO_ClipboardValues(GetText)
                Dim CO_iRowIndex As Integer = CO_strtCell.RowIndex

                For Each rowKey As Integer In CO_clipboardValue.Keys
                    Dim iCellIndex As Integer = CO_strtCell.ColumnIndex
                    For Each cellkey As Integer In CO_clipboardValue(rowKey).Keys
                        ' Values that fall past the last column or row are dropped; no rows or
                        ' columns are added.
                        If Not (iCellIndex > CO_dgvEWView.Columns.Count - 1 OrElse CO_iRowIndex > CO_dgvEWView.Rows.Count - 1) Then

                            Dim CO_cell As DataGridViewCell = CO_dgvEWView(iCellIndex, CO_iRowIndex)

                            ' With the checkbox on, only selected cells inside the pasted block
                            ' change; otherwise every cell in the block does. Example: a 2x2 block
                            ' pasted at row 3, column 1 writes rows 3–4, columns 1–2.
                            If (CO_chkPasteToSelectedCells.Checked AndAlso CO_cell.Selected) OrElse CO_chkPasteToSelectedCells.Checked = False Then

                                CO_cell.Value = CO_clipboardValue(rowKey)(cellkey)


                            End If
                        End If
                        iCellIndex += 1
                    Next
                    CO_iRowIndex += 1
                Next
            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("The data you are trying to paste is the incorrect format for the current selection." & ex.Message, "Paste Error")
            End Try
        End If
    End Sub

    Private Function CO_GetStartCell(ByVal dgView As DataGridView) As DataGridViewCell
        If dgView.SelectedCells.Count = 0 Then
            Return Nothing
        End If
        ' Starts from the last row and column and takes the minimum over all selected cells.
        Dim CO_iRowIndex As Integer = dgView.Rows.Count - 1
        Dim CO_iColumnIndex As Integer = dgView.Columns.Count - 1
        For Each CO_dgvCell As DataGridViewCell In dgView.SelectedCells
            If CO_dgvCell.RowIndex < CO_iRowIndex Then
                CO_iRowIndex = CO_dgvCell.RowIndex
            End If
            If CO_dgvCell.ColumnIndex < CO_iColumnIndex Then
                CO_iColumnIndex = CO_dgvCell.ColumnIndex
            End If
        Next
        Return dgView(CO_iColumnIndex, CO_iRowIndex)

    End Function

    ''' <summary>
    ''' Splits the text on line feeds, strips a trailing carriage return from each line and splits
    ''' it on tabs. Example: "a\tb\r\nc\td\r\n" gives rows 0 and 1 holding a,b and c,d.
    ''' </summary>
    Private Function CO_ClipboardValues(ByVal CO_clipboardValue As String) As Dictionary(Of Integer, Dictionary(Of Integer, String))
        Dim CO_copyValues As New Dictionary(Of Integer, Dictionary(Of Integer, String))

        Dim CO_lines() As String = CO_clipboardValue.Split(New Char() {ControlChars.Lf})

        ' The loop stops one short of the last segment, so only lines followed by a line feed are
        ' read.
        For CO_iRow As Integer = 0 To CO_lines.Length - 2

            CO_copyValues(CO_iRow) = New Dictionary(Of Integer, String)

            Dim CO_values() As String = CO_lines(CO_iRow).TrimEnd(ControlChars.Cr).Split(New Char() {ControlChars.Tab})

            ' A single value is stored at index 0, the same result the loop would give.
            If CO_values.Length = 1 Then
                CO_copyValues(CO_iRow)(0) = CO_values(0)
            Else
                For CO_i As Integer = 0 To CO_values.Length - 1
                    CO_copyValues(CO_iRow)(CO_i) = CO_values(CO_i)
                Next
            End If

        Next

        Return CO_copyValues
    End Function


    ''' <summary>
    ''' Inserts every row of CO_GPTable1 whose CREATDDT is on or after the day of the latest
    ''' CREATDDT already in CO_EWTable, then refreshes the grid. SELECT * means the two tables'
    ''' column order must match.
    ''' </summary>
    Private Sub CO_btnAddRecords_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnAddRecords.Click
        Dim sqlcmdInsert As New SqlCommand
        Try
            Dim CO_sInsertSql As String = "INSERT INTO " & CO_EWTable

            CO_sInsertSql = CO_sInsertSql & " SELECT  *"
            CO_sInsertSql = CO_sInsertSql & " FROM " & If(CO_InSystemDB, CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & "..", "") & CO_GPTable1 & ""
            ' Converting through style 101 text and back drops the time part, so the comparison
            ' starts at midnight of that latest day.
            CO_sInsertSql = CO_sInsertSql & " WHERE CREATDDT >= (select convert(datetime,convert(varchar(10),max(CREATDDT),101))  from " & CO_EWTable & " )"

            sqlcmdInsert.CommandType = CommandType.Text
            sqlcmdInsert.CommandText = CO_sInsertSql
            ' Runs on the shared connection without opening it, relying on CO_EWDataInit having
            ' done so.
            sqlcmdInsert.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            Dim CO_irows As Integer = sqlcmdInsert.ExecuteNonQuery()

            CO_GetPageData()

        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Records Append Error: " & ex.Message, "Paste Error")
        End Try
    End Sub

    Private Sub CO_btnCopy_Click(ByVal CO_sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCopy.Click

        CO_CopyToClipboard()

    End Sub

    Private Sub CO_btnPaste_Click(ByVal CO_sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnPaste.Click

        CO_PasteClipboardValue()

    End Sub

    Private Sub CO_dgvEWView_CellContentClick(ByVal CO_sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvEWView.CellContentClick
        Dim iValue As Integer

        iValue = 0
        iValue = 1
    End Sub

    Private Sub CO_dgvEWView_KeyDown(ByVal CO_sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_dgvEWView.KeyDown
        ' Ctrl+V takes the same paste path as the menu and button.
        If e.Control And e.KeyCode = Keys.V Then
            CO_PasteClipboardValue()
        End If

    End Sub

    Private Sub CO_dgvEWView_CellValueChanged(ByVal CO_sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvEWView.CellValueChanged
        ' Programmatic changes from cut and paste raise this event too, so they also count as
        ' unsaved edits.
        CO_IsDataGridChanged = True
    End Sub

    Private Sub CO_btnDelete_Click(ByVal CO_sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnDelete.Click

    End Sub

    Private Sub CO_dgvEWView_RowsRemoved(ByVal CO_sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewRowsRemovedEventArgs) Handles CO_dgvEWView.RowsRemoved
        Dim iValue As Integer = 0
    End Sub
End Class
End Namespace
