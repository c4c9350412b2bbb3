Imports System
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Namespace App
Partial Class LockedItemsForm

    Private Sub dgvLockedDocs_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLockedDocs.CellClick
        Try
            If DictionaryAddIn.IsProcessing Then
                daltaDex.advMsgBox.Show(StringTable.ReadString(3848125), StringTable.ReadString(3808518), daltaDex.advMsgBox.Buttons.OK, daltaDex.advMsgBox.MsgIcon.Application, daltaDex.advMsgBox.AnimateStyle.FadeIn)
            Else
                If e.ColumnIndex = 13 AndAlso e.RowIndex >= 0 Then 'Unlock Document Button
                    Dim unlockCommand As New SqlCommand
                    If System.Windows.Forms.MessageBox.Show(StringTable.ReadString(3848381) & dgvLockedDocs.Rows(e.RowIndex).Cells(5).Value.ToString.Trim & StringTable.ReadString(3848496), StringTable.ReadString(3848038), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        unlockCommand.Connection = DictionaryAddIn.Connection
                        unlockCommand.CommandType = CommandType.Text
                        If dgvLockedDocs.Rows(e.RowIndex).Cells(5).Value.ToString.Trim = StringTable.ReadString(838780) Then
                            unlockCommand.CommandText = StringTable.ReadString(3848518) & dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3752273)).Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(3984528) & dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3848650)).Value.ToString.Trim.Replace("'", "''")
                            Dim firstRowsAffected As Integer = unlockCommand.ExecuteNonQuery
                        End If
                        If dgvLockedDocs.Rows(e.RowIndex).Cells(6).Value.ToString.Trim = StringTable.ReadString(838780) Then
                            unlockCommand.CommandText = StringTable.ReadString(3848690) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3984557) & dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(801640)).Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(3984528) & dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3848813)).Value.ToString.Trim.Replace("'", "''")
                            Dim secondRowsAffected As Integer = unlockCommand.ExecuteNonQuery
                        End If
                        If dgvLockedDocs.Rows(e.RowIndex).Cells(7).Value.ToString.Trim = StringTable.ReadString(838780) Then
                            unlockCommand.CommandText = StringTable.ReadString(3848690) & DictionaryAddIn.ServerName2 & StringTable.ReadString(3984614) & dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3752273)).Value.ToString.Trim.Replace("'", "''") & StringTable.ReadString(3984528) & dgvLockedDocs.Rows(e.RowIndex).Cells(StringTable.ReadString(3848908)).Value.ToString.Trim.Replace("'", "''")
                            Dim thirdRowsAffected As Integer = unlockCommand.ExecuteNonQuery
                        End If
                        Call LoadLockedItems()
                    End If
                End If
            End If
        Catch exc As Exception
            Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(exc.Message, StringTable.ReadString(3848094), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub


    Private Sub dgvLockedBatches_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvLockedBatches.CellClick
        Try
            If DictionaryAddIn.IsProcessing Then
                daltaDex.advMsgBox.Show(StringTable.ReadString(3848929), StringTable.ReadString(3808518), daltaDex.advMsgBox.Buttons.OK, daltaDex.advMsgBox.MsgIcon.Application, daltaDex.advMsgBox.AnimateStyle.FadeIn)
            Else
                If e.ColumnIndex = 5 AndAlso e.RowIndex >= 0 Then 'Unlock Batch Button
                    Dim unlockCommand As New SqlCommand
                    If System.Windows.Forms.MessageBox.Show(StringTable.ReadString(3849047) & dgvLockedBatches.Rows(e.RowIndex).Cells(0).Value.ToString & StringTable.ReadString(3848496), StringTable.ReadString(3848038), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        unlockCommand.Connection = DictionaryAddIn.Connection
                        unlockCommand.CommandType = CommandType.Text
                        unlockCommand.CommandText = StringTable.ReadString(3849171) & dgvLockedBatches.Rows(e.RowIndex).Cells(0).Value.ToString.TrimEnd.Replace("'", "''") & StringTable.ReadString(3848774) & dgvLockedBatches.Rows(e.RowIndex).Cells(4).Value.ToString.TrimEnd.Replace("'", "''")
                        Dim rowsAffected As Integer = unlockCommand.ExecuteNonQuery
                        Call LoadLockedItems()
                    End If
                End If
            End If
        Catch exc As Exception
            Dim messageShown As Boolean = DictionaryAddIn.ShowMessage(exc.Message, StringTable.ReadString(3849325), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    Private Sub LockedItemsForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadLockedItems()
    End Sub

    Private Sub LoadLockedItems()
        Dim query As String
        Dim command As SqlCommand
        Try
            dgvLockedBatches.Columns.Clear()
            dgvLockedDocs.Columns.Clear()

            query = StringTable.ReadString(3984679)
            command = New SqlCommand
            Dim adapterDocs As New SqlClient.SqlDataAdapter
            Dim adapterBatches As New SqlClient.SqlDataAdapter
            Dim dtBatches As New DataTable
            command.Connection = DictionaryAddIn.Connection
            command.CommandType = CommandType.StoredProcedure
            command.CommandText = query
            command.Parameters.AddWithValue(StringTable.ReadString(3984706), DictionaryAddIn.CompanyId.ToString)
            adapterDocs.SelectCommand = command
            Dim DtblDocs As New DataTable
            DtblDocs.Locale = CultureInfo.InvariantCulture
            Dim docRowCount As Integer = adapterDocs.Fill(DtblDocs)
            dgvLockedDocs.DataSource = DtblDocs

            Dim newdgvLockedDocsUnlockDocument As New DataGridViewButtonColumn
            dgvLockedDocs.Columns.Add(newdgvLockedDocsUnlockDocument)
            newdgvLockedDocsUnlockDocument.HeaderText = StringTable.ReadString(3984727)
            newdgvLockedDocsUnlockDocument.Text = StringTable.ReadString(3984740)
            newdgvLockedDocsUnlockDocument.Name = StringTable.ReadString(12559)
            newdgvLockedDocsUnlockDocument.UseColumnTextForButtonValue = True

            dgvLockedDocs.Columns.Item(StringTable.ReadString(3811895)).Width = 80
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3882775)).Width = 140
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3849156)).Width = 100
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3752273)).Width = 60
            dgvLockedDocs.Columns.Item(StringTable.ReadString(801640)).Width = 120
            dgvLockedDocs.Columns.Item(StringTable.ReadString(12142)).Width = 140
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3755775)).Width = 120
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3882810)).Width = 65
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3848675)).Width = 65
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3848834)).Width = 65
            dgvLockedDocs.Columns.Item(13).Width = 70 'unlock button

            ' We don't need these columns
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3882827)).Visible = False
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3848813)).Visible = False
            dgvLockedDocs.Columns.Item(StringTable.ReadString(3848908)).Visible = False

            For Each col As DataGridViewColumn In dgvLockedDocs.Columns
                If col.ValueType IsNot GetType(Boolean) Then col.ReadOnly = True
            Next

            query = StringTable.ReadString(3984755)
            command.CommandText = query
            command.CommandType = CommandType.Text
            dtBatches.Locale = CultureInfo.InvariantCulture
            adapterBatches.SelectCommand = command
            adapterBatches.Fill(dtBatches)
            dgvLockedBatches.DataSource = dtBatches

            Dim newdgvLockedBatchesUnlockDocument As New DataGridViewButtonColumn
            Dim newCol As Integer = dgvLockedBatches.Columns.Add(newdgvLockedBatchesUnlockDocument)
            newdgvLockedBatchesUnlockDocument.HeaderText = StringTable.ReadString(3884773)
            newdgvLockedBatchesUnlockDocument.Text = StringTable.ReadString(3984740)
            newdgvLockedBatchesUnlockDocument.Name = StringTable.ReadString(12559)
            newdgvLockedBatchesUnlockDocument.UseColumnTextForButtonValue = True

        Catch exc As Exception
            Dim result As System.Windows.Forms.DialogResult = System.Windows.Forms.MessageBox.Show(exc.Message)
        End Try
    End Sub

    Private Sub CloseSopEntry()
        If Dynamics.Forms.SopEntry.IsOpen Then
            If Dynamics.Forms.SopEntry.SopEntry.BatchNumber.Value.ToString.Trim = "" And Dynamics.Forms.SopEntry.IsChanged Then
                Dynamics.Forms.SopEntry.SopEntry.ActionButton.Value = 1
                Dynamics.Forms.SopEntry.SopEntry.ActionButton.RunValidate()
            End If
            If Dynamics.Forms.SopEntry.IsChanged Then Dynamics.Forms.SopEntry.SopEntry.SaveButton.RunValidate()
            Dynamics.Forms.SopEntry.Close()
        End If
    End Sub

    Private Sub btnRefresh_Click(sender As Object, e As EventArgs) Handles btnRefresh.Click
        Call LoadLockedItems()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
End Namespace
