' Turns the result sets of an executed command into stacked, read-only grids inside Panel2, and
' copies the command's parameter values back into the input controls on the same panel.
' BuildResultGrids reads the shared _reader and _command and builds a text summary in
' _procedureNotes. It uses _executionCount as the vertical offset for the next grid and
' _selectedIndex as a running count of result sets. OnInfoMessage streams server messages into the
' results tab while a command runs. ConfirmReset clears the panels and counters that
' BuildResultGrids fills, and LoadProcedureInfo fills the version and description labels for a
' named procedure.
Imports System.Data.SqlClient
Imports daltaDex

Namespace App
Partial Friend Class DetailsForm
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    ''' <summary>
    ''' Asks the command held in _command to stop; being public, it can be called from outside the
    ''' form while the reader is still being consumed.
    ''' </summary>
    Public Sub CancelExecution()
        _command.Cancel()
    End Sub

    Private Sub HandleFormLoad(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSQLExec.Tick

    End Sub

    ''' <summary>
    ''' Builds one grid plus a side label for each result set in _reader, then fills the tagged
    ''' input controls from _command's parameters; does nothing when no reader has been set.
    ''' </summary>
    Private Sub BuildResultGrids()

        If (_reader Is Nothing) Then Exit Sub

        ' HasRows covers the current result set, and NextResult skips a set that has no rows.
        ' DataTable.Load already advances the reader past the set it loaded, so the loop does not
        ' call NextResult after a successful load.
        While _reader.HasRows OrElse _reader.NextResult()

            Dim resultLabel As New Label
            Dim resultGrid As New DataGridView
            Dim gridBinding As New BindingSource

            ' Counts result sets starting at 1 for the first grid; the count is only reset to 0 by
            ' ConfirmReset.
            _selectedIndex += 1 '1based

            _resultTable = New System.Data.DataTable()
            _resultTable.Load(_reader)

            Dim keepChecking As Boolean = True
            Dim columnRemoved As Boolean = False
            Dim passCount As Integer = 0
            ' Removes, one at a time, every column whose late-bound property (named by the string
            ' table) matches either of two string-table values. Each removal exits the For Each
            ' and starts a fresh pass, since removing from Columns while enumerating it would
            ' break the enumerator; a pass with no removal ends the loop.
            While keepChecking = True Or passCount > 1000
                columnRemoved = False
                passCount += 1
                For Each column As Object In _resultTable.Columns
                    If CallByName(column, StringTable.ReadString(4138659), CallType.Get).ToString.Trim = StringTable.ReadString(4138676) Or
                       CallByName(column, StringTable.ReadString(4138659), CallType.Get).ToString.Trim = StringTable.ReadString(4138703) Then
                        ' The position to remove is read late-bound from the column through
                        ' another string-table property name and converted with CInt.
                        _resultTable.Columns.RemoveAt(CInt(CallByName(column, StringTable.ReadString(4138728), CallType.Get)))
                        columnRemoved = True
                        Exit For
                    End If
                Next
                If columnRemoved = False Then keepChecking = False
            End While

            resultGrid.DataSource = gridBinding
            gridBinding.DataSource = _resultTable

            resultGrid.EnableHeadersVisualStyles = False 'allows backround color and fore color to be set
            resultGrid.AllowUserToAddRows = False
            resultGrid.AllowUserToDeleteRows = False
            resultGrid.AllowUserToOrderColumns = True
            resultGrid.AllowUserToResizeColumns = True
            resultGrid.AllowUserToResizeRows = True
            resultGrid.ReadOnly = True

            ' Stacks grids vertically: each grid takes the current offset, and the offset then
            ' grows by 130 (120 height plus 10 padding). Starting from 0, grids sit at 0, 130 and
            ' 260.
            resultGrid.Top = _executionCount
            resultGrid.Width = Panel2.Width - 40
            resultGrid.Height = 120 'set default height, gets set later
            resultGrid.Anchor = AnchorStyles.Left Or AnchorStyles.Top Or AnchorStyles.Right

            resultGrid.ColumnHeadersDefaultCellStyle.BackColor = Drawing.Color.LightBlue
            resultGrid.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText
            AddHandler resultGrid.DataError, AddressOf OnGridDataError

            ' Adds one summary entry per result set with its 1-based number, the reader's
            ' RecordsAffected, and the row and column counts of the loaded table.
            _procedureNotes &= StringTable.ReadString(4138743) & _selectedIndex.ToString.Trim & _
                " Rows Affected: " & _reader.RecordsAffected.ToString & _
                " Rows Returned: " & _resultTable.Rows.Count.ToString & _
                " Columns Returned: " & _resultTable.Columns.Count.ToString & StringTable.ReadString(4138802)

            _executionCount += 130 'equal to grid height plus padding

            AddHandler resultGrid.RowPostPaint, AddressOf DrawRowNumber

            'add the grid
            Panel2.Controls.Add(resultGrid)

            ' Columns are first sized to their content, then any column wider than 250 pixels is
            ' capped at 250.
            resultGrid.AutoResizeColumns(System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells)
            For Each gridColumn As DataGridViewColumn In resultGrid.Columns
                'set max width
                If gridColumn.Width > 250 Then gridColumn.Width = 250
            Next

            'now add a label next to the grid
            resultLabel.Font = New Font(FontFamily.GenericSansSerif, 6.5)
            resultLabel.Text = "Rows: " + _resultTable.Rows.Count.ToString + ", Columns: " + _resultTable.Columns.Count.ToString
            ' The label sits 5 pixels right of the grid and is anchored right, so it moves with
            ' the panel's right edge while the grid stretches.
            resultLabel.Left = resultGrid.Width + 5
            resultLabel.Height = 30
            resultLabel.Top = resultGrid.Top
            resultLabel.Anchor = AnchorStyles.Right Or AnchorStyles.Top
            Panel2.Controls.Add(resultLabel)

            ' Only the local references are cleared; the grid and label stay alive as children of
            ' Panel2.
            resultGrid = Nothing
            resultLabel = Nothing
            _resultTable = Nothing

            ' Load closes the reader after the last result set, and this check ends the loop there
            ' instead of calling NextResult on a closed reader.
            If _reader.IsClosed Then Exit While

        End While

        'ok we have the reader done, we have the datatable,
        'now look for labels and text boxes and checkboxes and set its value
        For Each ctrl As Object In Panel2.Controls
            ' Labels and grids are output controls. Every other control in Panel2 is treated as an
            ' input and must carry a Tag, because its Tag is read below.
            If ctrl.GetType Is GetType(Windows.Forms.Label) Or ctrl.GetType Is GetType(Windows.Forms.DataGridView) Then
                ' With exactly one result set, the grid found is stretched to 10 pixels above the
                ' panel bottom and anchored on all sides.
                If _selectedIndex = 1 Then
                    If ctrl.GetType Is GetType(Windows.Forms.DataGridView) Then
                        _parametersGrid = CType(ctrl, DataGridView)
                        _parametersGrid.Height = Panel2.Height - _parametersGrid.Top - 10
                        _parametersGrid.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
                    End If
                End If
            Else
                'now set the column value if the name matches up

                Dim tagValue As String = ctrl.Tag.ToString.Trim

                ' The Tag decides how the control is cast: text boxes, one check box group, or
                ' date pickers. Each reads the parameter named by its FieldName from _command
                ' after execution and adds a name line and a value line to the notes.
                Select Case tagValue
                    Case StringTable.ReadString(791259),
                        StringTable.ReadString(791268),
                        StringTable.ReadString(791283),
                        StringTable.ReadString(791294),
                        StringTable.ReadString(793020),
                        StringTable.ReadString(793029),
                        StringTable.ReadString(792944),
                        StringTable.ReadString(792905),
                        StringTable.ReadString(792922),
                        StringTable.ReadString(792929),
                        StringTable.ReadString(792983),
                        StringTable.ReadString(792968),
                        StringTable.ReadString(4137327),
                        StringTable.ReadString(792957),
                        StringTable.ReadString(792998),
                        StringTable.ReadString(4137348)

                        _valueTextBox = CType(ctrl, advTextBox)
                        _valueTextBox.Text = _command.Parameters(_valueTextBox.FieldName).Value.ToString
                        _procedureNotes &= StringTable.ReadString(4138823) & _valueTextBox.FieldName & StringTable.ReadString(96368)
                        _procedureNotes &= StringTable.ReadString(4137908) & _valueTextBox.Text.Trim & StringTable.ReadString(96368)

                    Case StringTable.ReadString(792650)
                        _includeFlagBox = CType(ctrl, advCheckBox)
                        ' A DBNull parameter value shows as unchecked; any other value goes
                        ' through CBool.
                        _includeFlagBox.Checked = Not IsDBNull(_command.Parameters(_includeFlagBox.FieldName).Value) AndAlso CBool(_command.Parameters(_includeFlagBox.FieldName).Value)
                        _procedureNotes &= StringTable.ReadString(4138823) & _includeFlagBox.FieldName & StringTable.ReadString(96368)
                        _procedureNotes = _procedureNotes + StringTable.ReadString(4137908) + IIf(_includeFlagBox.Checked = True, StringTable.ReadString(39355), StringTable.ReadString(89498)) + StringTable.ReadString(96368)

                    Case StringTable.ReadString(113241),
                        StringTable.ReadString(4137394),
                        StringTable.ReadString(4137423),
                        StringTable.ReadString(792614),
                        StringTable.ReadString(113250),
                        StringTable.ReadString(4137442)
                        _dateFilterPicker = CType(ctrl, advDatePicker)
                        ' A DBNull value leaves the picker unchanged, but the note below still
                        ' records the picker's current date.
                        If Not IsDBNull(_command.Parameters(_dateFilterPicker.FieldName).Value) Then _dateFilterPicker.Value = _command.Parameters(_dateFilterPicker.FieldName).Value
                        _procedureNotes &= StringTable.ReadString(4138823) & _dateFilterPicker.FieldName & StringTable.ReadString(96368)
                        _procedureNotes &= StringTable.ReadString(4137908) & _dateFilterPicker.Value.ToShortDateString.Trim & StringTable.ReadString(96368)

                End Select
            End If
        Next

        ' Export becomes available once grids exist; ConfirmReset turns it off again.
        btnExcel.Enabled = True
    End Sub

    ''' <summary>
    ''' Paints a 1-based row number into each row's header area, 10 pixels right of and 4 pixels
    ''' below the row's corner; RowIndex 0 is drawn as "1". The header colour is read late-bound
    ''' from the sender grid.
    ''' </summary>
    Private Sub DrawRowNumber(ByVal sender As Object, ByVal e As DataGridViewRowPostPaintEventArgs)
        'Add line number at beginning of each grid Row
        Dim headerColor As Color = CType(sender.RowHeadersDefaultCellStyle.ForeColor, Color)
        Using headerBrush As New SolidBrush(headerColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString, _
            e.InheritedRowStyle.Font, _
            headerBrush, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Appends each server message with a blank line after it, rewrites the whole results text, and
    ''' switches to the tab named by the string table. DoEvents lets the form repaint while the
    ''' command is still executing.
    ''' </summary>
    Public Sub OnInfoMessage(ByVal sender As Object, ByVal e As SqlInfoMessageEventArgs)
        _currentSql &= e.Message & vbCrLf & vbCrLf
        rtResults.Text = _currentSql

        If tcExecute.SelectedTab.Name <> StringTable.ReadString(4132381) Then
            tcExecute.SelectedTab = tcExecute.TabPages(StringTable.ReadString(4132381))
        End If

        Application.DoEvents()
    End Sub

    Private Sub HandleEmptyEvent()


    End Sub

    Public Sub PrepareForExecution()

    End Sub

    Private Sub MarkModified(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Records that the form holds work, so ConfirmReset asks before clearing.
        _isInitialized = True
    End Sub

    Private Sub ConfirmReset(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' OrElse skips the question when nothing was marked. Otherwise only Yes resets, with No as
        ' the default button; No and Cancel leave the form unchanged.
        If _isInitialized = False OrElse MessageBox.Show(StringTable.ReadString(4138850), StringTable.ReadString(4138931), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            btnExecute.Enabled = False
            chkRollback.Enabled = True
            txtSPName.Text = ""
            txtSPName.BackColor = Color.White
            Panel4.BackColor = Color.White
            Panel1.Controls.Clear()
            ' Clearing Panel2 removes the generated grids and labels, and _selectedIndex is reset
            ' below so the next result set is numbered 1 again.
            Panel2.Controls.Clear()
            Panel1.Enabled = True
            Panel2.Enabled = True
            _isInitialized = False
            lblSPDescription.Text = ""
            tcExecute.SelectedTab = tcExecute.TabPages(StringTable.ReadString(4132130))
            ToolStripStatusLabel1.Text = ""
            txtSPName.Enabled = True
            dgvHistory.DataSource = Nothing
            ToolStripStatusLabel1.Text = StringTable.ReadString(4138960)
            lblSP.Text = ""
            _currentSql = ""
            btnExcel.Enabled = False
            ServiceProviderTree.Visible = False
            ListView1.Visible = False
            ServiceProviderTree.SelectedNode = Nothing
            _selectedIndex = 0
            rtResults.Text = ""
            _isRollbackEnabled = False
            _executionSummary = ""
            txtSPName.Select()
        End If
    End Sub

    ''' <summary>
    ''' Runs two text queries on the shared DictionaryAddIn.Connection with one reused command. Each
    ''' query reads the same string-table column from its first row into the version label or the
    ''' description label, and shows fallback text when no row comes back.
    ''' </summary>
    Private Sub LoadProcedureInfo(ByVal procedureName As String)
        Dim sqlText As String
        Dim infoCommand As New SqlCommand
        ' Single quotes are doubled because the name is concatenated between two string-table
        ' fragments of SQL text.
        Dim safeName As String = Replace(procedureName, "'", "''")
        Try
            'make call to SQL server to get version
            sqlText = StringTable.ReadString(4139037) & safeName & StringTable.ReadString(4139261)

            infoCommand.Connection = DictionaryAddIn.Connection
            infoCommand.CommandText = sqlText
            infoCommand.CommandType = CommandType.Text

            Dim infoReader As SqlDataReader = infoCommand.ExecuteReader

            If infoReader.Read Then
                lblVersion.Text = StringTable.ReadString(4139300) + infoReader(StringTable.ReadString(111830))
            Else
                lblVersion.Text = StringTable.ReadString(4139319)
            End If
            ' The reader is closed before the command runs again, since the connection is reused
            ' for the second query.
            infoReader.Close()

            sqlText = StringTable.ReadString(4139352) & safeName & StringTable.ReadString(4139261)
            infoCommand.Connection = DictionaryAddIn.Connection
            infoCommand.CommandText = sqlText
            infoCommand.CommandType = CommandType.Text

            infoReader = infoCommand.ExecuteReader

            If infoReader.Read Then
                lblSPDescription.Text = StringTable.ReadString(4139584) + infoReader(StringTable.ReadString(111830))
            Else
                lblSPDescription.Text = StringTable.ReadString(4139319)
            End If
            infoReader.Close()

        Catch ex As Exception
            ' Any failure in either query is reported through ShowMessage, and the labels keep
            ' whatever text had already been set.
            Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(97512) & ex.Message, StringTable.ReadString(4139611), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub

End Class
End Namespace
