' Shows two grids of stale locks, one for sales documents and one for batch activity rows, and
' lets the user delete a chosen lock. All SQL runs on the shared connection
' CO_advTitaniumGP_TitaniumGP.CO_sConn. CO_ProcessUnlocks rebuilds both grids and is called on
' load, on refresh and after each confirmed delete, so the grids show the state after the change.
' Both click handlers find their delete button through the column name "btnCol1", which
' CO_ProcessUnlocks gives to the button column it appends to each grid. The free version blocks
' every delete before any prompt is shown.
Imports Microsoft.Dexterity.Applications

Namespace A
Class CO_advTitaniumGP_frmGPUnlock

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    Private Sub CO_btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnRefresh.Click
        ' CO_ProcessUnlocks catches and shows its own errors, so this rethrow only sees errors
        ' raised outside it.
        Try
            CO_ProcessUnlocks()

        Catch ex As Exception
            Throw
        End Try

    End Sub

    Private Sub CO_dgvLockedDocs_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvLockedDocs.CellClick
        Dim CO_cmd As SqlClient.SqlCommand
        Dim returnvalue As DialogResult
        Dim CO_sMsg As String
        Dim iReturn As Integer
        Dim CO_color As Drawing.Color

        Try
            ' The free-version check runs on every cell click, not only clicks on the delete
            ' button.
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                returnvalue = daltaDex.advMsgBox.Show("This feature is not available in the Free version.", "Error", daltaDex.advMsgBox.Buttons.OK, daltaDex.advMsgBox.MsgIcon.Error, Nothing)
                Exit Sub
            End If

            ' CellClick also fires for header cells, which have RowIndex -1, so the row check
            ' keeps header clicks from deleting anything.
            If e.ColumnIndex = Me.CO_dgvLockedDocs.Columns("btnCol1").Index AndAlso e.RowIndex >= 0 Then

                CO_cmd = New SqlClient.SqlCommand

                returnvalue = MessageBox.Show("Do you want to delete the LOCK for '" + Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells(0).Value.ToString.Trim + "'", "Verification", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If returnvalue = DialogResult.Yes Then
                    ' ExecuteNonQuery does not open the connection, so the shared connection must
                    ' already be open.
                    CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    CO_cmd.CommandType = CommandType.Text
                    ' Cells are read by position in the order the search query returns its
                    ' columns: 0 SOPNUMBE, 1 CMPNTSEQ, 2 SOPTYPE, 3 BACHNUMB, 4 serial, 5
                    ' serial_assoc.
                    If Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells(3).Value.ToString.Trim = "SOP" Then
                        CO_cmd.CommandText = "update sop10100 set BACHNUMB = '' where SOPNUMBE = @SOPNUMBE and SOPTYPE  = @SOPTYPE"
                        ' The parameters are cleared before they are added again, because reusing
                        ' a parameter name on the same command would give duplicate names.
                        CO_cmd.Parameters.Clear()
                        CO_cmd.Parameters.AddWithValue("@SOPNUMBE", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells(1).Value.ToString.Trim)
                        CO_cmd.Parameters.AddWithValue("@SOPTYPE", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells(2).Value.ToString.Trim)
                        CO_cmd.ExecuteNonQuery()
                    End If

                    If Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells(4).Value.ToString.Trim = "SOP" Then
                        ' Runs the command again with whatever text and parameters it currently
                        ' holds, and stores the affected row count in iReturn.
                        iReturn = CO_cmd.ExecuteNonQuery()
                    End If

                    If Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells(5).Value.ToString.Trim = "SOP" Then
                        ' The log table is qualified with the system database name from
                        ' CO_TGPSystemDatabase, so the delete reaches that database through the
                        ' company connection.
                        CO_cmd.CommandText = "delete " + CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase + ".dbo.advSopHeaderLog where SOPNUMBE = @SOPNUMBE and SOPTYPE  = @SOPTYPE"
                        CO_cmd.Parameters.Clear()
                        CO_cmd.Parameters.AddWithValue("@SOPNUMBE", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells(1).Value.ToString.Trim)
                        CO_cmd.Parameters.AddWithValue("@SOPTYPE", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells(2).Value.ToString.Trim)
                        iReturn = CO_cmd.ExecuteNonQuery()
                    End If

                    CO_ProcessUnlocks()
                End If
            End If

        Catch cobjEx As Exception
            CO_sMsg = cobjEx.Message
            ' Errors are shown to the user and not rethrown, so a failed delete leaves the grid as
            ' it was.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sMsg, "Error", 1, 0, "", CO_color)

        End Try
    End Sub

    Private Sub CO_dgvLockedBatches_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvLockedBatches.CellClick
        Dim CO_cmd As SqlClient.SqlCommand
        Dim returnvalue As DialogResult
        Dim CO_sMsg As String
        Dim CO_color As Drawing.Color

        Try
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                returnvalue = daltaDex.advMsgBox.Show("This feature is not available in the Free version.", "Error", daltaDex.advMsgBox.Buttons.OK, daltaDex.advMsgBox.MsgIcon.Error, Nothing)
                Exit Sub
            End If

            If e.ColumnIndex = Me.CO_dgvLockedBatches.Columns("btnCol1").Index AndAlso e.RowIndex >= 0 Then

                CO_cmd = New SqlClient.SqlCommand

                ' Unlike the documents grid, the prompt shows the untrimmed value.
                returnvalue = MessageBox.Show("Do you want to delete the LOCK for '" + Me.CO_dgvLockedBatches.Rows(e.RowIndex).Cells(0).Value.ToString + "'", "Verification", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

                If returnvalue = DialogResult.Yes Then
                    CO_cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    CO_cmd.CommandType = CommandType.Text

                    ' The DYNAMICS database name is fixed in the SQL, so this works from any
                    ' company connection on the same server.
                    CO_cmd.CommandText = "DELETE from DYNAMICS.dbo.SY00800 where TSAUDIT = @TSAUDIT and  SOURCEDOC = @SOURCEDOC"
                    ' TrimEnd removes trailing padding so the values match the stored keys
                    ' exactly, taken from cell 0 (TSAUDIT) and cell 1 (SOURCEDOC).
                    CO_cmd.Parameters.AddWithValue("@TSAUDIT", Me.CO_dgvLockedBatches.Rows(e.RowIndex).Cells(0).Value.ToString.TrimEnd)
                    CO_cmd.Parameters.AddWithValue("@SOURCEDOC", Me.CO_dgvLockedBatches.Rows(e.RowIndex).Cells(1).Value.ToString.TrimEnd)

                    CO_cmd.ExecuteNonQuery()

                    CO_ProcessUnlocks()
                End If
            End If
        Catch cobjEx As Exception
            CO_sMsg = cobjEx.Message
            Dim advReturn As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_sMsg, "Error", 1, 0, "", CO_color)
        End Try
    End Sub

    Private Sub CO_frmGPUnlock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' A failure while filling the grids is shown inside CO_ProcessUnlocks, so the form
            ' still opens.
            CO_ProcessUnlocks()


        Catch ex As Exception
            Throw
        End Try


    End Sub

    Private Sub CO_ProcessUnlocks()
        Try
            ' Clearing the columns first stops the appended Delete button columns from piling up
            ' on each refresh.
            Me.CO_dgvLockedBatches.Columns.Clear()
            Me.CO_dgvLockedDocs.Columns.Clear()

            Dim CO_sSQL As String = ""
            Dim cobjSearchCmd As New SqlClient.SqlCommand
            Dim dadLockedDocs As New SqlClient.SqlDataAdapter
            Dim dadLockedBatches As New SqlClient.SqlDataAdapter
            Dim dtLockedDocs As DataTable
            Dim dtLockedBatches As New DataTable
            Dim nRowsAffected As Integer
            Dim cobjBtnCol As DataGridViewButtonColumn
            Dim cobjBtnCol2 As DataGridViewButtonColumn

            cobjSearchCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cobjSearchCmd.CommandType = Data.CommandType.Text

            ' Selects documents of SOPTYPE 2 or 4 that have a batch number, were last changed at
            ' least one day ago, and have either a sop30200 match or a serial_assoc in the log.
            ' The inner join to sop10101 returns one row per line with LNITMSEQ above 0, so a
            ' document with three such lines is listed three times.
            CO_sSQL = "select sop10100.SOPNUMBE,  sop10101.CMPNTSEQ,sop10100.SOPTYPE,sop10100.BACHNUMB, " & _
              " dec_advSopHeaderLog.serial, dec_advSopHeaderLog.serial_assoc from sop10100 " &
              " inner join sop10101 on SOP10101.SOPNUMBE = SOP10100.SOPNUMBE and SOP10101.SOPTYPE =  SOP10100.SOPTYPE" &
              " left outer join dec_advSopHeaderLog on " &
              " dec_advSopHeaderLog.SOPNUMBE = sop10100.SOPNUMBE and dec_advSopHeaderLog.SOPTYPE = sop10100.SOPTYPE left outer join sop30200 on " &
              " sop30200.SOPNUMBE = SOP10100.SOPNUMBE and sop30200.SOPTYPE03tr =  SOP10100.SOPTYPE " &
              " where sop10100.DEX_ROW_TS <= GETDATE() - 1 " &
              " and (sop30200.SOPNUMBE is not null or dec_advSopHeaderLog.serial_assoc is not null) and sop10100.BACHNUMB <> '' " &
              " and sop10101.LNITMSEQ > 0 and sop10100.SOPTYPE in (2,4)"
            cobjSearchCmd.CommandText = CO_sSQL

            Dim cobjParam As SqlClient.SqlParameter = cobjSearchCmd.Parameters.AddWithValue("@CO_CMPID", Dynamics.Globals.CompanyId.Value.ToString)

            ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards, but it
            ' leaves an already open connection open.
            dadLockedDocs.SelectCommand = cobjSearchCmd
            dtLockedDocs = New DataTable
            dtLockedDocs.Locale = Globalization.CultureInfo.InvariantCulture
            nRowsAffected = dadLockedDocs.Fill(dtLockedDocs)
            Me.CO_dgvLockedDocs.DataSource = dtLockedDocs

            'Add the buttons
            cobjBtnCol = New DataGridViewButtonColumn()
            ' The button column is added after data binding, so it comes after every data column
            ' and the data cell positions used by the click handler stay as they are.
            Me.CO_dgvLockedDocs.Columns.Add(cobjBtnCol)
            cobjBtnCol.HeaderText = ""
            cobjBtnCol.Text = "Delete"
            cobjBtnCol.Name = "btnCol1"
            cobjBtnCol.UseColumnTextForButtonValue = True
            ' Contains guards columns the query may not return. The unguarded lookups throw if
            ' their column is missing, and the catch then skips the rest of this method, leaving
            ' the batches grid empty.
            If Me.CO_dgvLockedDocs.Columns.Contains("Empty") Then Me.CO_dgvLockedDocs.Columns.Item("Empty").Width = 30
            Me.CO_dgvLockedDocs.Columns.Item("SOPType").Width = 50
            Me.CO_dgvLockedDocs.Columns.Item("SOPNUMBE").Width = 110
            Me.CO_dgvLockedDocs.Columns.Item("BACHNUMB").Width = 180
            Me.CO_dgvLockedDocs.Columns.Item("SERIAL").Width = 200
            Me.CO_dgvLockedDocs.Columns.Item("serial_assoc").Width = 40
            If Me.CO_dgvLockedDocs.Columns.Contains("AdvFlow_Nbr") Then Me.CO_dgvLockedDocs.Columns.Item("AdvFlow_Nbr").Width = 40
            If Me.CO_dgvLockedDocs.Columns.Contains("ComponentDetail") Then Me.CO_dgvLockedDocs.Columns.Item("ComponentDetail").Width = 240
            If Me.CO_dgvLockedDocs.Columns.Contains("CompanyId") Then Me.CO_dgvLockedDocs.Columns.Item("CompanyId").Visible = False
            ' SERIAL and serial_assoc are hidden but stay in the row, so the click handler can
            ' still read cells 4 and 5.
            Me.CO_dgvLockedDocs.Columns.Item("SERIAL").Visible = False
            Me.CO_dgvLockedDocs.Columns.Item("serial_assoc").Visible = False

            ' Boolean columns are made editable so their check boxes can be toggled in the grid.
            For Each CO_dgvCol As DataGridViewColumn In Me.CO_dgvLockedDocs.Columns
                If CO_dgvCol.ValueType Is GetType(Boolean) Then
                    CO_dgvCol.ReadOnly = False
                End If
            Next

            ' The same command object is reused for the second query; only its text changes.
            CO_sSQL = "SELECT TSAUDIT,SOURCEDOC FROM SY00800 WHERE CONNECTDBID ='DYNAMICS' OR SERIES=2"
            cobjSearchCmd.CommandText = CO_sSQL
            cobjSearchCmd.CommandType = Data.CommandType.Text

            dtLockedBatches.Locale = Globalization.CultureInfo.InvariantCulture
            dadLockedBatches.SelectCommand = cobjSearchCmd
            nRowsAffected = dadLockedBatches.Fill(dtLockedBatches)
            Me.CO_dgvLockedBatches.DataSource = dtLockedBatches


            'Add the buttons
            cobjBtnCol2 = New DataGridViewButtonColumn()
            Me.CO_dgvLockedBatches.Columns.Add(cobjBtnCol2)
            cobjBtnCol2.HeaderText = ""
            cobjBtnCol2.Text = "Delete"
            cobjBtnCol2.Name = "btnCol1"
            cobjBtnCol2.UseColumnTextForButtonValue = True

        Catch ex As Exception
            ' Any failure only shows its message, and whatever was loaded before the error stays
            ' in the grids.
            Dim returnvalue As DialogResult = MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CO_SaveAndCloseSOPWindows()
        Try

            ' Acts only when SOP Entry is open, so calling this when it is closed does nothing.
            If Dynamics.Forms.SopEntry.IsOpen() = True Then
                ' Pushes action button value 1 only for a changed entry that has a batch number.
                If Dynamics.Forms.SopEntry.SopEntry.BatchNumber.Value.ToString.Trim <> "" And Dynamics.Forms.SopEntry.IsChanged = True Then
                    Dynamics.Forms.SopEntry.SopEntry.ActionButton.Value = 1
                    Dynamics.Forms.SopEntry.SopEntry.ActionButton.RunValidate()
                End If
                ' IsChanged is checked again after the action button step, and the save runs only
                ' if changes still remain.
                If Dynamics.Forms.SopEntry.IsChanged = True Then
                    Dynamics.Forms.SopEntry.SopEntry.SaveButton.RunValidate()
                End If
                ' The window is closed whether or not anything was saved.
                Dynamics.Forms.SopEntry.Close()
            End If

        Catch ex As Exception
            Throw
        End Try
    End Sub

    Private Sub CO_btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnCancel.Click
        Try
            ' Closing the form does not undo deletes already run, since each delete runs as soon
            ' as it is confirmed.
            Me.Close()

        Catch ex As Exception
            Throw
        End Try

    End Sub
End Class
End Namespace
