' Manages per-security access flags for the entries listed in TE00605. Choosing a security in the
' combo loads each entry, with its SY00501 detail for that security, into the grid. Each stored
' Security2 value is decrypted and shown in an appended checkbox column. Ticking or clearing a
' box, one at a time or through the Mark and Unmark buttons, is committed at once and triggers a
' save. The save makes sure a SY00501 row exists, then writes a freshly encrypted Security2 value.
' The CO_LoadingData flag is shared between loading and saving, so the checkbox values set during
' a load are not written back.
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLLibrary
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts True, is set True again at the start of each load, and is cleared in the Finally
    ''' block. While it is True, CellValueChanged writes nothing, so setting each row's checkbox
    ''' during a load is not saved.
    ''' </summary>
    Dim CO_LoadingData As Boolean = True

    Private Sub CO_cmbSecurity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_cmbSecurity.SelectedIndexChanged

        Dim CO_dSourceSQL As New SqlCommand
        Dim CO_dSourceReader As SqlDataReader

        Dim CO_SQL As String

        Dim CO_bsExecSecurity As New BindingSource
        Dim CO_tblExecSecurity As DataTable

        ' A negative index means nothing is selected, so there is no security to filter on.
        If CO_cmbSecurity.SelectedIndex < 0 Then Return

        CO_SQL = "" & _
                 "select CO01501 = mstr.DENAME , " & _
                 "       CO01502 = mstr.DEDESCR , " & _
                 "       dtl.sy00501_Security2  , " & _
                 "       dtl.sy00501_Mas_Years    "
        ' The system database name is spliced into the query text, while the selected security
        ' goes in as the @Security parameter.
        CO_SQL = CO_SQL & _
                 "from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.TE00605 mstr  " & _
                 "left join " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.SY00501 dtl ON (mstr.DENAME = dtl.SY0499  " & _
                 "   and "
        CO_SQL = CO_SQL & _
                 "dtl.SY0501 in (select SY0501 from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.SY00501 where SY0501 = @Security" & _
                 "))  "
        CO_SQL &= "WHERE   "
        ' The join condition limits detail rows to the selected security, so entries whose details
        ' belong only to other securities come through with nulls. The WHERE keeps matched rows
        ' and those null rows, so each entry appears once per matching detail, or once with no
        ' detail.
        CO_SQL = CO_SQL & _
                 "dtl.SY0501 in (select SY0501 from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.SY00501 where SY0501 = @Security" & _
                 ") or dtl.SY0501 is null  "
        CO_SQL &= "order by mstr.DENAME  "

        Try

            ' Clearing the columns removes the checkbox column added by the previous load, so
            ' re-selecting a security does not stack a second CO_SY column.
            CO_dgvExecSecurity.Columns.Clear()
            CO_LoadingData = True
            CO_dSourceSQL.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_dSourceSQL.CommandText = CO_SQL
            CO_dSourceSQL.CommandType = CommandType.Text
            CO_dSourceSQL.Parameters.AddWithValue("@Security", CO_cmbSecurity.SelectedItem.ToString.Trim)
            CO_dSourceReader = CO_dSourceSQL.ExecuteReader
            CO_tblExecSecurity = New DataTable
            CO_tblExecSecurity.Load(CO_dSourceReader)

            ' The grid builds its columns from the table here, so the unbound checkbox column
            ' added afterwards lands after all of them.
            CO_dgvExecSecurity.DataSource = CO_bsExecSecurity
            CO_bsExecSecurity.DataSource = CO_tblExecSecurity
            CO_dSourceReader.Close()

            CO_dgvExecSecurity.RowHeadersWidth = 25

            CO_dgvExecSecurity.Columns("sy00501_Security2").Visible = True
            CO_dgvExecSecurity.Columns("sy00501_Mas_Years").Visible = True


            'add the checkbox column at the end of the table
            Dim accessCheckColumn As New DataGridViewCheckBoxColumn
            'name the checkbox column
            accessCheckColumn.Name = "CO_SY"
            'give a column header for the check box
            accessCheckColumn.HeaderText = "CO_SY"
            ' Unchecked maps to an empty string and checked to the text "True", the same strings
            ' the Mark and Unmark buttons assign.
            accessCheckColumn.FalseValue = ""
            accessCheckColumn.TrueValue = "True"
            accessCheckColumn.Width = 70


            'actually add the column to the dgv
            Dim ii As Integer = CO_dgvExecSecurity.Columns.Add(accessCheckColumn)

            CO_dgvExecSecurity.Columns("CO_SY").Width = 70

            ' Each row is reset to unchecked, then checked when its decrypted Security2 text, with
            ' the current user ID removed, still contains "True". A null Security2 converts to an
            ' empty string and leaves the box clear.
            For Each c As DataGridViewRow In CO_dgvExecSecurity.Rows
                c.Cells("CO_SY").Value = ""
                If c.Cells("sy00501_Security2").Value.ToString.Trim <> "" = True Then
                    Dim securityEntry As String = c.Cells("sy00501_Security2").Value.ToString.Trim
                    securityEntry = CO_advTitaniumGP_tgpFunctions.CO_DecData(securityEntry)
                    securityEntry = securityEntry.Replace(CO_advTitaniumGP_TitaniumGP.CO_UserID, "")

                    If securityEntry.Contains("True") Then
                        c.Cells("CO_SY").Value = "True"
                    End If
                End If
            Next
        Catch ex As Exception
            Dim ie As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_ErrorMsg & ex.Message, "Screen: advTitaniumGP_frmSQLLibrary: Sub CO_Security2", CO_SQLMessageBox, CO_vbCriticalSqlMessageBox)
        Finally
            ' Runs even after an error, so later checkbox edits are saved.
            CO_LoadingData = False
        End Try
    End Sub

    Private Sub CO_dgvExecSecurity_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_dgvExecSecurity.CurrentCellDirtyStateChanged
        ' A checkbox edit otherwise stays pending until the cell loses focus; committing it here
        ' raises CellValueChanged on the click itself.
        If CO_dgvExecSecurity.IsCurrentCellDirty = True Then
            Dim blCombo As Boolean = CO_dgvExecSecurity.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    Private Sub CO_dgvExecSecurity_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvExecSecurity.CellValueChanged

        ' Only the checkbox column triggers a save; edits to the bound columns are not written
        ' back.
        If CO_dgvExecSecurity.Columns(e.ColumnIndex).Name = "CO_SY" Then

            Dim CO_dSourceSQL As New SqlCommand
            Dim CO_dSourceReader As SqlDataReader
            Dim CO_SQL, CO_security As String
            Try

                If CO_cmbSecurity.SelectedIndex >= 0 And CO_LoadingData = False Then

                    ' Inserts the SY00501 row for this security and entry if it is missing, then
                    ' selects it, so the UPDATE below has a row to change and Mas_Years can be
                    ' read.
                    CO_SQL = "" & _
                             "if not exists (select * From SY00501 where SY00501.SY0501 = @Security and SY00501.SY0499 = @Object)" & _
                             "	INSERT INTO SY00501" & _
                             "           (SY0501" & _
                             "           ,SY0499)" & _
                             "     VALUES" & _
                             "           (@Security" & _
                             "           ,@Object)"
                    CO_SQL = CO_SQL & _
                             " select * From SY00501 where SY00501.SY0501 = @Security and SY00501.SY0499 = @Object"

                    CO_dSourceSQL.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    CO_dSourceSQL.CommandType = CommandType.Text
                    CO_dSourceSQL.CommandText = CO_SQL
                    CO_dSourceSQL.Parameters.AddWithValue("@Security", CO_cmbSecurity.SelectedItem.ToString)
                    CO_dSourceSQL.Parameters.AddWithValue("@Object", CO_dgvExecSecurity.Rows(e.RowIndex).Cells("CO01501").Value.ToString.Trim)
                    CO_dSourceReader = CO_dSourceSQL.ExecuteReader

                    CO_security = ""


                    ' Builds the plain text from the user ID, the entry name, "True" when checked
                    ' or nothing when clear, and Mas_Years right-aligned in ten characters, then
                    ' encrypts it. For user "sa", entry "X" ticked and Mas_Years "5", this gives
                    ' "saXTrue" followed by nine spaces and "5". A Mas_Years longer than ten
                    ' characters keeps only its last ten. If no row is read, an empty string is
                    ' written.
                    If CO_dSourceReader.Read Then
                        CO_security = _
                                        CO_advTitaniumGP_tgpFunctions.CO_EncData(CO_advTitaniumGP_TitaniumGP.CO_UserID + _
                                        CO_dgvExecSecurity.Rows(e.RowIndex).Cells("CO01501").Value.ToString.Trim + _
                                        IIf(CO_dgvExecSecurity.Rows(e.RowIndex).Cells("CO_SY").Value.ToString.Trim = "True", "True", "") + _
                                        Strings.Right("          " & CO_dSourceReader.Item("sy00501_Mas_Years").ToString.Trim, 10))
                    End If
                    ' The reader is closed before the same connection runs the next command.
                    CO_dSourceReader.Close()

                    CO_SQL = "" & _
                             "UPDATE SY00501" & _
                             "   SET " & _
                             "       sy00501_Security2 = @Security2" & _
                             " WHERE SY00501.sy0501 = @Security and SY00501.sy0499 = @Object"


                    ' The same command object is reused, so @Security and @Object from the first
                    ' query are still attached and only @Security2 needs adding.
                    CO_dSourceSQL.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    CO_dSourceSQL.CommandType = CommandType.Text
                    CO_dSourceSQL.CommandText = CO_SQL
                    CO_dSourceSQL.Parameters.AddWithValue("@Security2", CO_security)
                    Dim ie As Integer = CO_dSourceSQL.ExecuteNonQuery

                End If

            Catch ex As Exception
                CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_ErrorMsg & ex.Message, "Screen: advTitaniumGP_frmSQLLibrary: Sub dgvSecurity.RowValidated", CO_SQLMessageBox, CO_vbCriticalSqlMessageBox)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Each assignment raises CellValueChanged, so every row is saved one at a time; errors are
    ''' reported to the user.
    ''' </summary>
    Private Sub CO_btnMark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnMark.Click
        Dim securityRow As DataGridViewRow
        Try
            For Each securityRow In CO_dgvExecSecurity.Rows
                ' Writing "True" matches the column's TrueValue, so each box shows checked.
                securityRow.Cells("CO_SY").Value = "True"
            Next
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_ErrorMsg & ex.Message, "Screen: advTitaniumGP_frmSQLLibrary: Sub CO_btnMark_Click", CO_SQLMessageBox, CO_vbCriticalSqlMessageBox)
        End Try
    End Sub

    Private Sub CO_btnUnmark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnUnmark.Click
        Dim securityRow As DataGridViewRow
        Try
            For Each securityRow In CO_dgvExecSecurity.Rows
                ' An empty string matches FalseValue. As with Mark, each row's change is saved
                ' through CellValueChanged.
                securityRow.Cells("CO_SY").Value = ""
            Next
        Catch ex As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(CO_ErrorMsg & ex.Message, "Screen: advTitaniumGP_frmSQLLibrary: Sub CO_btnUnmark_Click", CO_SQLMessageBox, CO_vbCriticalSqlMessageBox)
        End Try

    End Sub

End Class
End Namespace
