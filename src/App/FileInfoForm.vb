Namespace App
Friend Class FileInfoForm
    ''' <summary>
    ''' Must be set before the form loads: both queries select rows by this value in
    ''' AMSQLRECORDINDEX, and the save in btnOK_Click limits every UPDATE to it.
    ''' </summary>
    Friend RecordId As Integer
    ''' <summary>
    ''' Created on the first click on a date row, then kept and moved from cell to cell. It lives in
    ''' dgvCustomInfo's own Controls collection, so its position is relative to that grid.
    ''' </summary>
    Dim dpTimeCtrl1 As System.Windows.Forms.DateTimePicker
    ''' <summary>
    ''' Fills the file grid and then the custom-field grid from two queries on the auxiliary
    ''' connection, and gives both grids the same look and the same two event handlers. If any step
    ''' throws, the remaining steps are skipped and one message is shown, so the custom grid can
    ''' stay empty when the file query fails.
    ''' </summary>
    Private Sub FileInfoForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cmdGETFileInfo As New SqlClient.SqlCommand
        Dim fileInfoDataAdapter As New SqlClient.SqlDataAdapter
        Dim fileInfoDataTable As New DataTable
        Dim fileInfoBindingSource As New BindingSource


        Dim customInfoDataAdapter As New SqlClient.SqlDataAdapter
        Dim customInfoDataTable As New DataTable
        Dim customInfoBindingSource As New BindingSource

        Try
            ' Open the connection

            DictionaryAddIn.EnsureConnected(False)
            ' creating command
            ' ==================================================================================
            cmdGETFileInfo.Connection = DictionaryAddIn.AuxConnection
            cmdGETFileInfo.CommandText = "SELECT * FROM AMDATA_FILE Where AMSQLRECORDINDEX = " & Me.RecordId.ToString & ""
            cmdGETFileInfo.CommandType = CommandType.Text
            '=====================================================================
            fileInfoBindingSource.DataSource = "SELECT * FROM AMDATA_FILE Where AMSQLRECORDINDEX = " & Me.RecordId.ToString & ""
            fileInfoDataAdapter.SelectCommand = cmdGETFileInfo
            ' Fill opens the connection itself if it is closed and adds one table row per result
            ' row. An empty result still gives the grid its columns, taken from the query schema,
            ' but no rows.
            Dim countRow As Integer = fileInfoDataAdapter.Fill(fileInfoDataTable)
            fileInfoBindingSource.DataSource = fileInfoDataTable
            Me.dgvFileInfo.DataSource = fileInfoBindingSource
            Me.dgvFileInfo.AutoResizeColumns()
            Me.dgvFileInfo.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            ' Caps content-based widths at 250 pixels, so a column that sized itself to 400 pixels
            ' for a long path is shown at 250.
            For Each column As DataGridViewColumn In Me.dgvFileInfo.Columns
                If column.Width > 250 Then
                    column.Width = 250
                End If
            Next

            ' One style object serves both grids, so any later change to it shows in both.
            Dim AlternatingCellStyle As New DataGridViewCellStyle()
            AlternatingCellStyle.BackColor = Color.FromArgb(235, 248, 252)
            dgvFileInfo.Enabled = True
            dgvFileInfo.EnableHeadersVisualStyles = False
            dgvFileInfo.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            dgvFileInfo.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            dgvFileInfo.AlternatingRowsDefaultCellStyle = AlternatingCellStyle
            dgvFileInfo.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            ' RowPostPaint draws the row numbers. CellFormatting masks the column at index 7.
            AddHandler dgvFileInfo.RowPostPaint, AddressOf dgvPaint
            AddHandler dgvFileInfo.CellFormatting, AddressOf dgvFileInfo_CellFormatting


            '============================ CUSTOM INFO ===========================================
            cmdGETFileInfo.Connection = DictionaryAddIn.AuxConnection
            cmdGETFileInfo.CommandText = "SELECT * FROM AMDATA_User_Defined_Fields Where AMSQLRECORDINDEX = " & Me.RecordId.ToString & ""
            cmdGETFileInfo.CommandType = CommandType.Text
            '=====================================================================
            customInfoBindingSource.DataSource = "SELECT * FROM AMDATA_User_Defined_Fields Where AMSQLRECORDINDEX = " & Me.RecordId.ToString & ""
            customInfoDataAdapter.SelectCommand = cmdGETFileInfo
            customInfoDataAdapter.Fill(customInfoDataTable)
            customInfoBindingSource.DataSource = customInfoDataTable
            Me.dgvCustomInfo.DataSource = customInfoBindingSource
            Me.dgvCustomInfo.AutoResizeColumns()
            Me.dgvCustomInfo.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            For Each column As DataGridViewColumn In Me.dgvCustomInfo.Columns
                If column.Width > 250 Then
                    column.Width = 250
                End If
            Next
            AlternatingCellStyle.BackColor = Color.FromArgb(235, 248, 252)
            dgvCustomInfo.Enabled = True
            dgvCustomInfo.EnableHeadersVisualStyles = False
            dgvCustomInfo.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
            dgvCustomInfo.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableAlwaysIncludeHeaderText
            dgvCustomInfo.AlternatingRowsDefaultCellStyle = AlternatingCellStyle
            dgvCustomInfo.EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
            AddHandler dgvCustomInfo.RowPostPaint, AddressOf dgvPaint
            ' The custom grid shares the masking handler, so a column at index 7 in it is masked
            ' as well.
            AddHandler dgvCustomInfo.CellFormatting, AddressOf dgvFileInfo_CellFormatting

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("There is an ERROR in Loading IMAGE: " & ex.Message, "ERROR !!", 0, 0, "", Nothing, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Writes back each custom-field row and then closes the form. The first cell is read as the
    ''' field name and the second as its value.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        DictionaryAddIn.EnsureConnected(False)
        Dim cmdSaveCustomInfo As New SqlClient.SqlCommand
        cmdSaveCustomInfo.Connection = DictionaryAddIn.AuxConnection
        cmdSaveCustomInfo.CommandType = CommandType.Text
        Try
            For Each row As DataGridViewRow In dgvCustomInfo.Rows
                ' A row is saved only when both the name and the value trim to non-empty text. Any
                ' other row is left out of the save.
                If row.Cells(0).Value.ToString.Trim <> "" And row.Cells(1).Value.ToString.Trim <> "" Then
                    Dim boundRow As DataRow = DirectCast(row.DataBoundItem, DataRowView).Row
                    ' The Original version keeps the name as it was loaded, so a renamed field
                    ' still finds its stored row. A row added in the grid has only a Current
                    ' version, so its new name is the key, and the UPDATE changes nothing unless a
                    ' row with that name already exists.
                    Dim keyVersion As DataRowVersion = If(boundRow.HasVersion(DataRowVersion.Original), DataRowVersion.Original, DataRowVersion.Current)
                    cmdSaveCustomInfo.CommandText = "UPDATE dbo.AMDATA_User_Defined_Fields SET FIELDNAME = @FieldName,FIELD = @Field WHERE AMSQLRECORDINDEX = " & RecordId.ToString & " AND FIELDNAME = @OldFieldName;"
                    ' The one command serves every row. Without clearing, the second row would add
                    ' a second @FieldName and the command would fail.
                    cmdSaveCustomInfo.Parameters.Clear()
                    cmdSaveCustomInfo.Parameters.AddWithValue("@FieldName", row.Cells(0).Value.ToString.Trim)
                    cmdSaveCustomInfo.Parameters.AddWithValue("@Field", row.Cells(1).Value.ToString.Trim)
                    cmdSaveCustomInfo.Parameters.AddWithValue("@OldFieldName", boundRow("FIELDNAME", keyVersion))
                    Dim iRowsAffectedCustomInfo As Integer
                    iRowsAffectedCustomInfo = cmdSaveCustomInfo.ExecuteNonQuery()
                End If
            Next

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("There is an ERROR in Loading IMAGE: " & ex.Message, "ERROR !!", 0, 0, "", Nothing, "Error")
        End Try
        ' The form closes even after a failed save, once the message has been shown.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Draws a 1-based number in each row header, 10 pixels right of and 4 pixels below the row's
    ''' top-left corner, so RowIndex 0 shows "1". Sender is late-bound and can be either grid. Any
    ''' exception during painting is swallowed.
    ''' </summary>
    Private Sub dgvPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Try
            Dim rowNumber As String = (e.RowIndex + 1).ToString()
            Using brush As SolidBrush = New SolidBrush(sender.RowHeadersDefaultCellStyle.ForeColor)
                e.Graphics.DrawString(rowNumber, e.InheritedRowStyle.Font, brush, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
            End Using
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' For the column at index 7, each character of the value is shown as a bullet: "abc123"
    ''' becomes six bullets. Only the displayed text changes. The unmasked value is stored in the
    ''' row's Tag, overwriting whatever was there before.
    ''' </summary>
    Private Sub dgvFileInfo_CellFormatting(sender As Object, e As System.Windows.Forms.DataGridViewCellFormattingEventArgs)
        Dim maskedText As String
        Try
            If e.ColumnIndex = 7 Then
                If e.Value IsNot Nothing Then
                    DirectCast(sender, DataGridView).Rows(e.RowIndex).Tag = e.Value
                    Dim valueLength As Integer = e.Value.ToString().Length
                    maskedText = New String("●"c, valueLength)
                    e.Value = maskedText
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub tabFileInfoControl_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabFileInfoControl.SelectedIndexChanged
    End Sub

    Private Sub dgvCustomInfo_CausesValidationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCustomInfo.CausesValidationChanged

    End Sub

    Private Sub dgvCustomInfo_CausesValidationChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub dgvCustomInfo_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCustomInfo.CellContentClick

    End Sub
    ''' <summary>
    ''' Shows the date picker over the clicked cell when the grid has at least three columns and the
    ''' third cell of the clicked row contains "date" in any letter case. A header click has
    ''' RowIndex -1 and is ignored. This works for any column of that row.
    ''' </summary>
    Private Sub dgvCustomInfo_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCustomInfo.CellClick
        If dgvCustomInfo.Columns.Count > 2 AndAlso e.RowIndex >= 0 Then
            If dgvCustomInfo.Rows(e.RowIndex).Cells(2).Value().ToString.ToLower.Contains("date") Then
                ' The handlers are attached only when the picker is created, so repeated clicks do
                ' not stack them.
                If dpTimeCtrl1 Is Nothing Then
                    dpTimeCtrl1 = New DateTimePicker
                    dgvCustomInfo.Controls.Add(dpTimeCtrl1)
                    dpTimeCtrl1.Format = DateTimePickerFormat.Short
                    AddHandler dpTimeCtrl1.CloseUp, AddressOf dpTimeCtrl_CloseUp
                    AddHandler dpTimeCtrl1.TextChanged, AddressOf dpTimeCtrl1_TextChanged
                End If
                ' With cutOverflow set to True, the rectangle covers only the visible part of the
                ' cell, so a cell that is partly scrolled out of view gets a smaller picker.
                Dim cellRectangle As Rectangle = dgvCustomInfo.GetCellDisplayRectangle(e.ColumnIndex, e.RowIndex, True)
                dpTimeCtrl1.Size = New Size(cellRectangle.Width, cellRectangle.Height)
                dpTimeCtrl1.Location = New Point(cellRectangle.X, cellRectangle.Y)
                dpTimeCtrl1.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every text change copies the picker's short-format date into the grid's current cell as a
    ''' string. That cell is the one the user clicked last.
    ''' </summary>
    Private Sub dpTimeCtrl1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        dgvCustomInfo.CurrentCell.Value = dpTimeCtrl1.Text.ToString()

    End Sub
    ''' <summary>
    ''' Hides the picker after the calendar closes. The control is kept for the next date cell.
    ''' </summary>
    Private Sub dpTimeCtrl_CloseUp(ByVal sender As Object, ByVal e As System.EventArgs)
        dpTimeCtrl1.Visible = False
    End Sub

    ''' <summary>
    ''' Closes without running the save, so edits made in the custom grid are not written back.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
