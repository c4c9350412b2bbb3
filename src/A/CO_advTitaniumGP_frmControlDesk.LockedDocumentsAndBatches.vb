' Handles clicks on the block column of two grids, one for locked documents and one for locked
' batches. After a Yes/No confirmation, each handler removes or clears the lock records for the
' clicked row through the shared connection CO_advTitaniumGP_TitaniumGP.CO_sConn. The document
' handler deletes from up to four tables, each chosen by whether a matching type cell in that row
' is non-blank; the batch handler resets one flag. Both handlers stop early when the free-version
' flag is set, call CO_ProcessUnlocks only after their statements have run, and pass any exception
' to CO_advMessage.
Imports daltaDex

Namespace A
Partial Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on every cell click, so the column-and-row test below filters out clicks on other
    ''' columns and on the header row, where RowIndex is -1. The free-version check comes first,
    ''' then the PowerUser check; either one shows a message and leaves before any database work.
    ''' </summary>
    Private Sub CO_dgvLockedDocs_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvLockedDocs.CellClick
        Try
            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                advMsgBox.Show("Free Version", CO_AppName, advMsgBox.Buttons.OK, advMsgBox.MsgIcon.Info, advMsgBox.AnimateStyle.None)
                Exit Sub
            End If

            If Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value = False Then
                advMsgBox.Show("Feature is disabled for security, please see administrator.", CO_AppName, advMsgBox.Buttons.OK, advMsgBox.MsgIcon.Info, advMsgBox.AnimateStyle.None)
                Exit Sub
            End If

            If e.ColumnIndex = CO_dgvLockedDocs.Columns("Block").Index And e.RowIndex >= 0 Then
                Dim cmdUnlockDocument As New SqlClient.SqlCommand
                ' Button2 makes No the default, so pressing Enter leaves the locks in place. A
                ' cell whose Value is Nothing throws on ToString and ends in the catch, while a
                ' DBNull value turns into an empty string.
                If MessageBox.Show("Unblock Document " & Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("SOPNUMBE").Value.ToString.Trim, CO_AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                    cmdUnlockDocument.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    cmdUnlockDocument.CommandType = CommandType.Text

                    ' Each of the four blocks runs only when its type cell is non-blank after
                    ' trimming, so one click can clear zero to four tables. One command object is
                    ' reused, which is why each block clears Parameters before adding its own.
                    ' This first delete matches the SOPNUMBE column against the row's ORIGNUMB
                    ' cell; the later three take the SOPNUMBE cell.
                    If Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("CO_DocType").Value.ToString.Trim <> "" Then
                        cmdUnlockDocument.CommandText = "Delete FROM [ADVCO00100] where SOPNUMBE=@DocNumber and SOPTYPE=@DocType"
                        cmdUnlockDocument.Parameters.Clear()
                        cmdUnlockDocument.Parameters.AddWithValue("@DocNumber", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("ORIGNUMB").Value.ToString.Trim)
                        cmdUnlockDocument.Parameters.AddWithValue("@DocType", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("CO_DocType").Value.ToString.Trim)
                        Dim RowsRemoved = cmdUnlockDocument.ExecuteNonQuery()
                    End If

                    If Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("SOP_DocType").Value.ToString.Trim <> "" Then
                        ' Doubling any ] in the database name keeps it inside the bracketed
                        ' identifier, since the name is concatenated into the text while only the
                        ' number and type go in as parameters.
                        cmdUnlockDocument.CommandText = "Delete FROM [" & Replace(CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase, "]", "]]") & "]..[SY00800] where DOCID='TRX' and SERIES=4 and DOCNUMBR=@DocNumber and TYPEVALUE=@DocType"
                        cmdUnlockDocument.Parameters.Clear()
                        cmdUnlockDocument.Parameters.AddWithValue("@DocNumber", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("SOPNUMBE").Value.ToString.Trim)
                        cmdUnlockDocument.Parameters.AddWithValue("@DocType", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("SOP_DocType").Value.ToString.Trim)
                        Dim RowsRemoved = cmdUnlockDocument.ExecuteNonQuery()
                    End If

                    If Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("CO_DocType_Temp").Value.ToString.Trim <> "" Then
                        cmdUnlockDocument.CommandText = "Delete FROM [" & Replace(CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase, "]", "]]") & "]..[TEMPCO00100] where ORIGNUMB=@DocNumber and SOPTYPE=@DocType"
                        cmdUnlockDocument.Parameters.Clear()
                        cmdUnlockDocument.Parameters.AddWithValue("@DocNumber", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("SOPNUMBE").Value.ToString.Trim)
                        cmdUnlockDocument.Parameters.AddWithValue("@DocType", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("CO_DocType_Temp").Value.ToString.Trim)
                        Dim RowsRemoved = cmdUnlockDocument.ExecuteNonQuery()
                    End If

                    If Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("SOP_DocType_Temp").Value.ToString.Trim <> "" Then
                        cmdUnlockDocument.CommandText = "Delete FROM [" & Replace(CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase, "]", "]]") & "]..[TEMPSOP00100] where ORIGNUMB=@DocNumber and SOPTYPE=@DocType"
                        cmdUnlockDocument.Parameters.Clear()
                        cmdUnlockDocument.Parameters.AddWithValue("@DocNumber", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("SOPNUMBE").Value.ToString.Trim)
                        cmdUnlockDocument.Parameters.AddWithValue("@DocType", Me.CO_dgvLockedDocs.Rows(e.RowIndex).Cells("SOP_DocType_Temp").Value.ToString.Trim)
                        Dim RowsRemoved = cmdUnlockDocument.ExecuteNonQuery()
                    End If
                    ' Reached after every applicable delete. If one delete throws, the later
                    ' deletes and this call are skipped, but the earlier deletes stay done because
                    ' no transaction wraps them.
                    CO_ProcessUnlocks()

                End If
            End If

        Catch ex As Exception
            ' ErroColor is never assigned, so it passes the default Color value to CO_advMessage.
            Dim ErroColor As Color
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Error", 1, 0, "", ErroColor, "Error")
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same click filter and confirmation as the document grid, but this handler checks
    ''' only the free-version flag before acting.
    ''' </summary>
    Private Sub CO_dgvLockedBatches_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvLockedBatches.CellClick
        Try

            If CO_advTitaniumGP_TitaniumGP.CO_FreeVersion = True Then
                advMsgBox.Show("Free Version", CO_AppName, advMsgBox.Buttons.OK, advMsgBox.MsgIcon.Info, advMsgBox.AnimateStyle.None)
                Exit Sub
            End If

            If e.ColumnIndex = CO_dgvLockedBatches.Columns("CO_Block").Index And e.RowIndex >= 0 Then
                Dim cmdUnlockBatch As New SqlClient.SqlCommand
                If MessageBox.Show("Unblock Document Batch " & Me.CO_dgvLockedBatches.Rows(e.RowIndex).Cells("OII_BCHSOURC").Value.ToString, CO_AppName, MessageBoxButtons.YesNo, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    cmdUnlockBatch.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    cmdUnlockBatch.CommandType = CommandType.Text
                    ' Clears SCANFLAG instead of deleting a row. The command is new, so it has no
                    ' earlier parameters to clear. TrimEnd keeps any leading spaces in the batch
                    ' source and number, unlike the Trim used for documents.
                    cmdUnlockBatch.CommandText = "Update [TWO00400] set SCANFLAG=0 where BCHSOURC=@BatchSource and BACHNUMB=@BatchNumber"
                    cmdUnlockBatch.Parameters.AddWithValue("@BatchSource", Me.CO_dgvLockedBatches.Rows(e.RowIndex).Cells("OII_BCHSOURC").Value.ToString.TrimEnd)
                    cmdUnlockBatch.Parameters.AddWithValue("@BatchNumber", Me.CO_dgvLockedBatches.Rows(e.RowIndex).Cells("CO_BachNumb").Value.ToString.TrimEnd)
                    cmdUnlockBatch.ExecuteNonQuery()
                    CO_ProcessUnlocks()
                End If
            End If

        Catch ex As Exception
            Dim ErroColor As Color
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(ex.Message, "Error", 1, 0, "", ErroColor, "Error")
        End Try
    End Sub
End Class
End Namespace
