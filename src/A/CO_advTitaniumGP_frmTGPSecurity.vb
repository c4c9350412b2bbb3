' Loads every role from the system database's CO_advTGPRolesProcs table into a grid, with a
' checkbox column whose state comes from each role's decoded EXECUTE_AUTH value, and writes a
' fresh encoded record for a role whenever its checkbox changes. Load raises CO_WaitToUpdate while
' it builds the grid, so the CellValueChanged handler ignores those setup writes, and clears it in
' Finally. CurrentCellDirtyStateChanged commits checkbox clicks at once, so CellValueChanged runs
' on each click. The Mark and Unmark buttons set the box on every row, and each row they change
' goes through the same handler. Load opens the shared connection CO_sConn, and the change handler
' reuses it without opening it.
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmTGPSecurity
    ''' <summary>
    ''' Starts True, so CellValueChanged does nothing until Load's Finally sets it False, even when
    ''' Load fails.
    ''' </summary>
    Private CO_WaitToUpdate As Boolean = CBool(1)

    Public Sub New()
        CO_InitializeComponent()
    End Sub

    ' ===========================================================================================================================
    Private Sub CO_frmTGPSecurity_Load(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles Me.Load

        ' set the datagridview properties
        CO_dgvExecSecurity.EnableHeadersVisualStyles = CBool(0)
        CO_dgvExecSecurity.Anchor = AnchorStyles.Left Or AnchorStyles.Top
        CO_dgvExecSecurity.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
        ' Copies from the grid include the column header text.
        CO_dgvExecSecurity.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText

        Dim CO_sqlCmd As New SqlCommand()
        Dim CO_bindingAdapter As New BindingSource()

        ' flag to allow working in 'CellValueChanged' event
        CO_WaitToUpdate = CBool(1)

        '--------------------------------------------------------------------------------------
        ' check which role need execute process and accounts need access to run those processes
        '--------------------------------------------------------------------------------------
        Dim CO_sqlString As String = "SELECT " & _
                                     CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPRolesProcs].[ROLEID], " & _
                                     CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPRolesProcs].[USERROLEDESC], " & _
                                     CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPUserSecurity].[EXECUTE_AUTH] " & _
                                     "FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPRolesProcs] " & _
                                     "LEFT JOIN " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPUserSecurity] " & _
                                     "ON (" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPRolesProcs].[ROLEID] = " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPUserSecurity].[ROLEID]) "
        ' Keeps joined rows whose user is anything but the literal 'COMPANY', plus every role that
        ' has no 'COMPANY' row at all. A LEFT JOIN miss or a record written by this window has a
        ' NULL WINUSER_ID, so NULL <> 'COMPANY' is not true and such rows pass only through the
        ' NOT IN branch. A role with several matching security rows appears once per match.
        CO_sqlString = CO_sqlString & "WHERE ([CO_advTGPUserSecurity].[WINUSER_ID] <> " & "'" & "COMPANY" & "'" & ") OR (" & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPRolesProcs].[ROLEID] not in "

        CO_sqlString = CO_sqlString & "(SELECT CO_advTGPUserSecurity.ROLEID " & _
                                      "FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPUserSecurity] " & _
                                      "WHERE " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPUserSecurity].[WINUSER_ID] = " & "'" & "COMPANY" & "'" & "))"

        Try
            ' Removing the old columns as well as the rows stops a second CO_EXECUTE_AUTH column
            ' being added on a later Add.
            CO_dgvExecSecurity.Columns.Clear()
            CO_dgvExecSecurity.Rows.Clear()

            'open the SQL connection
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()

            'execute the query
            CO_sqlCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            CO_sqlCmd.CommandText = CO_sqlString
            CO_sqlCmd.CommandType = CommandType.Text

            '<<<<<<<<<<  Populate data 
            Dim CO_sqlReader As SqlDataReader = CO_sqlCmd.ExecuteReader()
            Dim CO_dataTable As DataTable = New DataTable()
            ' DataTable.Load reads every row from the reader before the grid is bound.
            CO_dataTable.Load(CO_sqlReader)

            ' The source is filled before the grid takes it: Mono's grid makes no columns for a source
            ' that is empty when it is given and filled afterwards.
            CO_bindingAdapter.DataSource = CO_dataTable
            CO_dgvExecSecurity.DataSource = CO_bindingAdapter

            ' The reader is closed so the shared connection is free for the commands the change
            ' handler runs later.
            CO_sqlReader.Close()

            '-------------------------------------------------------------------------------------------------------------
            ' resize the datagridview
            '-------------------------------------------------------------------------------------------------------------
            CO_dgvExecSecurity.RowHeadersWidth = 20               '### 3 - 4 Size

            ' Only USERROLEDESC stays visible; the raw encoded value and the id are hidden but
            ' still read below by name.
            CO_dgvExecSecurity.Columns("EXECUTE_AUTH").Visible = CBool(0)
            CO_dgvExecSecurity.Columns("ROLEID").Visible = CBool(0)

            '------------------------------------------------------------------------------------------
            ' add a new 'Execute_Auth' field, used for approval
            '------------------------------------------------------------------------------------------
            Dim CO_executeAuthColumn As New DataGridViewCheckBoxColumn()
            CO_executeAuthColumn.Name = "CO_EXECUTE_AUTH"
            CO_executeAuthColumn.HeaderText = "CO_EXECUTE_AUTH"
            CO_executeAuthColumn.FalseValue = ""
            ' "Y" and "" are the same strings the loop below writes and the change handler
            ' compares against.
            CO_executeAuthColumn.TrueValue = "Y"
            ' 4.5 * 20 gives 90, converted to the Integer width 90.
            CO_executeAuthColumn.Width = (4.5 * 20)

            'This code causes a 'CellValueChanged' event
            Dim CO_addCheckBoxResult As Integer = CO_dgvExecSecurity.Columns.Add(CO_executeAuthColumn)
            CO_dgvExecSecurity.Columns("CO_EXECUTE_AUTH").Width = (4.5 * 20)

            ' populate the new "Approve_true/false" column based on user records
            For Each CO_row As DataGridViewRow In CO_dgvExecSecurity.Rows
                ' A LEFT JOIN miss gives DBNull, which is not Nothing, so it passes this check;
                ' DBNull.ToString is "", so the box stays "".
                If IsNothing(CO_row.Cells("EXECUTE_AUTH").Value) = CBool(0) Then
                    CO_row.Cells("CO_EXECUTE_AUTH").Value = ""

                    ' update the datagridview 'Execute_Auth' column value with the decrypted authority
                    If CO_row.Cells("EXECUTE_AUTH").Value.ToString.Trim <> "" Then

                        Dim CO_auth As String = CO_row.Cells("EXECUTE_AUTH").Value.ToString.Trim
                        ' The literal "<SYSTEM_PASSWORD>" is removed from the decoded text before
                        ' the markers are checked.
                        CO_auth = CO_advTitaniumGP_tgpFunctions.CO_DecData(CO_auth)
                        CO_auth = CO_auth.Replace("<SYSTEM_PASSWORD>", "")

                        ' the decrypted authority holds both markers if it is a valid field
                        If CO_auth.Contains("#%{}") And CO_auth.Contains("~|}") Then
                            ' The change handler encodes "#%{}" with the description, then "~|}"
                            ' when checked or "*|}" when unchecked, so if CO_DecData reverses
                            ' CO_EncData only a checked record carries both markers.
                            CO_row.Cells("CO_EXECUTE_AUTH").Value = "Y"
                        End If
                    End If
                End If
            Next CO_row

            'set and block sorting on all the columns
            For Each CO_col As DataGridViewColumn In CO_dgvExecSecurity.Columns
                ' Column headers no longer sort the grid when clicked.
                CO_col.SortMode = DataGridViewColumnSortMode.NotSortable
            Next CO_col

        Catch CO_err As Exception
            ' Any failure in the query or in building the grid shows this message, and the grid
            ' may be left partly built.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("There is a problem connecting to the TGP data. -  " & CO_err.Message, "Security", vbExclamation)
        Finally
            ' flag to allow working in 'CellValueChanged' event
            CO_WaitToUpdate = CBool(0)
        End Try
    End Sub

    ' ===========================================================================================================================
    Private Sub CO_dgvExecSecurity_CurrentCellDirtyStateChanged(ByVal sender As Object, _
                                                      ByVal e As System.EventArgs) Handles CO_dgvExecSecurity.CurrentCellDirtyStateChanged
        ' updates the backend record based on checkbox switch
        If CO_dgvExecSecurity.IsCurrentCellDirty Then
            ' Without this commit, a checkbox edit reaches the cell value, and so
            ' CellValueChanged, only when the cell loses focus. The result of CommitEdit is not
            ' used.
            Dim CO_CommitComplete As Boolean = CO_dgvExecSecurity.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ' ===========================================================================================================================
    Private Sub CO_dgvExecSecurity_CellValueChanged(ByVal sender As Object, _
                                      ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles CO_dgvExecSecurity.CellValueChanged
        ' checks to only allow process to run on the 'Approve' column, and skips on first setup
        If CO_dgvExecSecurity.Columns(e.ColumnIndex).Name = "CO_EXECUTE_AUTH" Then
            ' A new command for each event keeps parameters from an earlier change from piling up
            ' on it.
            Dim CO_sqlCmd As New SqlCommand()

            ' stops process from running on first check with no data
            If CO_WaitToUpdate = CBool(0) Then

                ' get ROLEID for the role
                Try
                    ' checks the role description is set on the row
                    If IsNothing(CO_dgvExecSecurity.Rows(e.RowIndex).Cells("USERROLEDESC").Value) = CBool(0) Then
                        ' The id is looked up by description rather than taken from the hidden
                        ' ROLEID column; if two roles share a description, the first row the
                        ' reader returns is used.
                        Dim CO_sqlString As String = "SELECT [ROLEID] " & _
                                                     "FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPRolesProcs] " & _
                                                     "WHERE [USERROLEDESC] = @USERROLEDESC"
                        CO_sqlCmd.Parameters.AddWithValue("@USERROLEDESC", CO_dgvExecSecurity.Rows(e.RowIndex).Cells("USERROLEDESC").Value.ToString.Trim)

                        CO_sqlCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        CO_sqlCmd.CommandType = CommandType.Text
                        CO_sqlCmd.CommandText = CO_sqlString
                        ' Here we are executing the command 
                        Dim CO_sqlReader As SqlDataReader = CO_sqlCmd.ExecuteReader()

                        Dim CO_item As String = ""

                        ' Only the first matching row is read.
                        If CO_sqlReader.Read() Then
                            ' The role id is prefixed with "SCRTYDS" and its last five characters
                            ' are kept. For id "12", "SCRTYDS12" gives "YDS12"; for id "ADMIN" it
                            ' gives "ADMIN".
                            CO_item = CO_advTitaniumGP_tgpFunctions.CO_EncData("#%{}" & CO_dgvExecSecurity.Rows(e.RowIndex).Cells("USERROLEDESC").Value.ToString.Trim + _
                                                 IIf(CO_dgvExecSecurity.Rows(e.RowIndex).Cells("CO_EXECUTE_AUTH").Value.ToString.Trim = "Y", "~|}", "*|}") + _
                                                 Microsoft.VisualBasic.Right("SCRTYDS" & CO_sqlReader.Item(0).ToString.Trim, 5))
                            ' @ROLEID is added only when the lookup finds a row; otherwise the
                            ' batch below names an undeclared @ROLEID, and the SQL error lands in
                            ' the Catch.
                            CO_sqlCmd.Parameters.AddWithValue("@ROLEID", CO_sqlReader.Item(0))
                        End If

                        ' The reader must be closed before ExecuteNonQuery can run on the same
                        ' connection.
                        CO_sqlReader.Close()

                        ' insert the records, in place of the role's records this window wrote before
                        CO_sqlString = "DELETE FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPUserSecurity] WHERE [ROLEID] = @ROLEID AND [WINUSER_ID] IS NULL; " & _
                                       "INSERT INTO " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.[CO_advTGPUserSecurity] " & _
                                       "( [EXECUTE_AUTH], [ROLEID] ) VALUES ( @ITEM, @ROLEID ) "
                        ' @ROLEID holds the role id the lookup read.
                        CO_sqlCmd.Parameters.AddWithValue("@ITEM", CO_item)

                        ' The same command object is reused, so @USERROLEDESC stays attached
                        ' alongside @ROLEID and @ITEM even though the batch does not use it.
                        CO_sqlCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                        CO_sqlCmd.CommandType = CommandType.Text
                        CO_sqlCmd.CommandText = CO_sqlString
                        ' Every change replaces the role's earlier record; records of a user
                        ' (WINUSER_ID set) stay.
                        Dim CO_count As Integer = CO_sqlCmd.ExecuteNonQuery()
                    End If
                Catch CO_err As Exception
                    ' A failed lookup, delete or insert shows a message, and the checkbox keeps
                    ' its new state on screen.
                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("There is a problem connecting to the TGP data. -  " & CO_err.Message, "Security", vbExclamation)
                End Try
            End If

        End If
    End Sub

    ' ===========================================================================================================================
    Private Sub CO_btnMark_Click(ByVal sender As System.Object, _
                                 ByVal e As System.EventArgs) Handles CO_btnMark.Click
        Try
            ' checks the box on every row
            For Each CO_row As DataGridViewRow In CO_dgvExecSecurity.Rows
                If IsNothing(CO_row.Cells("CO_EXECUTE_AUTH")) = CBool(0) Then
                    ' Each box this changes raises CellValueChanged, so marking issues one
                    ' delete-and-insert per affected row.
                    CO_row.Cells("CO_EXECUTE_AUTH").Value = "Y"
                End If
            Next CO_row
        Catch CO_err As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("There is a problem connecting to the TGP data. -  " & CO_err.Message, "Mark Security", vbExclamation)
        End Try
    End Sub

    ' ===========================================================================================================================
    Private Sub CO_btnUnmark_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles CO_btnUnmark.Click
        Try
            For Each CO_row As DataGridViewRow In CO_dgvExecSecurity.Rows
                If IsNothing(CO_row.Cells("CO_EXECUTE_AUTH")) = CBool(0) Then
                    ' Each changed box writes an unchecked ("*|}") record through
                    ' CellValueChanged; unlike Mark, errors here are discarded without a message.
                    CO_row.Cells("CO_EXECUTE_AUTH").Value = ""
                End If
            Next CO_row
        Catch CO_err As Exception

        End Try
    End Sub

    ' ===========================================================================================================================

End Class
End Namespace
