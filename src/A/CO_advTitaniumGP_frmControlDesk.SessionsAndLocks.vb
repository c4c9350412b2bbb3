' Refreshes the control desk's three grids: active sessions from DEX_SESSION, locked documents,
' and locked batches. The session pass also sends a "LOCK" UDP command to every session that
' carries an address, a session ID and an INTER_ID value, and marks the row for this client's own
' session. Power users get extra button columns for cancel, disconnect and delete. Only power
' users with remote control enabled get the session-grid buttons. The three queries run in order
' on one SqlCommand and one connection, and any exception stops the rest of the refresh and is
' shown as an error message.
Imports A.CO_advTitaniumGP_TGPRemote
Imports A.CO_advTitaniumGP_TitaniumGP
Imports A.CO_advTitaniumGP_tgpFunctions
Imports System.Data.SqlClient
Imports System.text.RegularExpressions
Imports Dialogs = Microsoft.Dexterity.Applications.DynamicsDictionary.Dialogs
Imports System.Windows.Forms.DataGridViewCell
Imports System.ServiceModel
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.Dynamics
Imports Dict = Microsoft.Dexterity.Applications.Dynamics.Dictionary
Imports System.Threading
Imports Microsoft.Win32
Namespace A
Partial Public Class CO_advTitaniumGP_frmControlDesk
    Inherits System.Windows.Forms.Form

#Region " PART 5 "
    ''' <summary>
    ''' Rebuilds every grid from scratch, so repeated calls do not pile up button columns. Each
    ''' grid's columns come from its query's aliases, plus unbound button or image columns for power
    ''' users.
    ''' </summary>
    Private Sub CO_ProcessUnlocks()
        Try
            Dim cmd As New SqlCommand
            Dim da As New SqlDataAdapter
            Dim daLockedDocs As New SqlDataAdapter
            Dim daLockedBatches As New SqlDataAdapter
            Dim dtEOM As New DataTable
            Dim dtLockedDocs As New DataTable
            Dim dtLockedBatches As New DataTable
            Dim iDef As Integer
            ' Serves two roles: it is the sender address in each outgoing command, and it is the
            ' value used to find this client's own row further down.
            Dim myIP As String = CO_GetIPv4Address("")
            Dim dgc As DataGridViewImageColumn
            Dim dgcCancel As DataGridViewButtonColumn
            Dim dgcRemove As DataGridViewButtonColumn
            Dim dr As DataRow
            Dim dgvRow As DataGridViewRow
            Dim CO_btn As DataGridViewButtonCell
            Dim CO_img As DataGridViewImageCell
            Dim dgcRemoveItemsBatch As DataGridViewButtonColumn
            Dim iCol As Integer
            Dim CO_sSQL As String
            Dim TGPCOMMAND As daltaDex.TGPCommand
            Dim iacolumn As DataGridViewColumn
            Dim dgcDeleteBatch As DataGridViewButtonColumn


            CO_dgvActivity.Columns.Clear()
            CO_dgvLockedDocs.Columns.Clear()
            CO_dgvLockedBatches.Columns.Clear()

            ' The grid reads columns by these aliases, not by the source names. For example,
            ' "LOCAL_IP_ADDRESS" holds localjetcodenumber and "INTER_ID" holds CO_Remote_Command.
            ' USERNAME is selected twice under two aliases.
            CO_sSQL = "SELECT [JET_CODE] as [DEX_SQL_SESSION_ID], [localjetcodenumber] as [LOCAL_IP_ADDRESS], " & _
                    "[currentprocess] as [COMMAND], [remotejetcodenumber] as [SERVER_IP_ADDRESS], " & _
                    "[TIME_OF_LOGIN], [USERNAME], [NAME] as [COMPUTER_NAME], [DATABASENAME] as [DATABASE], " & _
                    "[processdescription] as [SITE], [Platform] as [PRODUCT], [PRODUCTLINE] as [USER_ID], " & _
                    "[CO_Remote_IP] as [CLIENT_IP_ADDRESS], [USERNAME] as [COMMAND_ID], " & _
                    "[CO_Remote_Command] as [INTER_ID], [CO_Remote_IP_Address] as [VERSION], " & _
                    "[CO_Remote_SQL_Session_ID] as [PROCESSED], [CO_Remote_Login_Time] as [USER_PROFILE] " & _
                    "FROM  dbo.DEX_SESSION with (NOLOCK)"

            cmd.Connection = CO_sConn
            cmd.CommandText = CO_sSQL
            cmd.CommandType = CommandType.Text
            ' An invariant locale keeps the table's string comparisons and sorting independent of
            ' the user's regional settings.
            dtEOM.Locale = System.Globalization.CultureInfo.InvariantCulture
            da.SelectCommand = cmd

            iDef = da.Fill(dtEOM)

            ' The unbound columns are added before DataSource is set, so they come first and the
            ' bound columns follow. That order is what lets the next lines address "Remote" as
            ' index 0.
            If Globals.PowerUser.Value = True And CO_TGPRemoteControlEnabled = True Then
                dgc = New DataGridViewImageColumn()
                dgc.Image = My.Resources.NotAvail
                iDef = Me.CO_dgvActivity.Columns.Add(dgc)
                Me.CO_dgvActivity.Columns(0).Width = 24
                Me.CO_dgvActivity.Columns(0).Name = "Remote"
                ' Inside the outer test this check is always true. The Cancel and Disconnect
                ' buttons therefore appear only when remote control is enabled too.
                If Globals.PowerUser.Value = True Then
                    dgcCancel = New System.Windows.Forms.DataGridViewButtonColumn
                    dgcCancel.HeaderText = "Cancel"
                    dgcCancel.Text = "Cancel"
                    dgcCancel.Name = "CancelUser"
                    dgcCancel.UseColumnTextForButtonValue = True
                    dgcCancel.ReadOnly = False
                    dgcCancel.FlatStyle = FlatStyle.Flat
                    Me.CO_dgvActivity.Columns.Add(dgcCancel)

                    dgcRemove = New System.Windows.Forms.DataGridViewButtonColumn
                    dgcRemove.HeaderText = "Disconnect"
                    dgcRemove.Text = "Disconnect"
                    dgcRemove.Name = "RemoveClient"
                    dgcRemove.UseColumnTextForButtonValue = True
                    dgcRemove.ReadOnly = False
                    dgcRemove.FlatStyle = FlatStyle.Flat
                    iDef = Me.CO_dgvActivity.Columns.Add(dgcRemove)
                End If
            End If
            Me.CO_dgvActivity.DataSource = dtEOM

            ' Sorting is switched off on every column, the button columns included, so rows keep
            ' the order the query returned.
            For iCol = 0 To Me.CO_dgvActivity.Columns.Count - 1
                Me.CO_dgvActivity.Columns(iCol).SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
            Next

            ' Loops over the DataTable rather than the grid rows. A new command object is built
            ' for each eligible session.
            For Each dr In dtEOM.Rows
                TGPCOMMAND = New daltaDex.TGPCommand
                ' DBNull.ToString gives an empty string, so a row with any of the three fields
                ' null or blank is skipped. A slash-only address also counts as blank. Because And
                ' does not short-circuit, all three fields are read on every row.
                If dr("LOCAL_IP_ADDRESS").ToString.Replace("/", "").Trim <> "" And dr("DEX_SQL_SESSION_ID").ToString.Trim <> "" And dr("INTER_ID").ToString.Trim <> "" Then
                    TGPCOMMAND.FromID = Globals.UserId.Value.Trim
                    TGPCOMMAND.ToID = dr("INTER_ID").ToString.Trim
                    TGPCOMMAND.FromIPAddress = myIP
                    TGPCOMMAND.ToIPAddress = dr("LOCAL_IP_ADDRESS").ToString.Trim
                    TGPCOMMAND.FromSQLSessionID = Globals.SqlSessionId.Value().ToString.Trim
                    TGPCOMMAND.ToSQLSessionID = dr("DEX_SQL_SESSION_ID").ToString.Trim
                    TGPCOMMAND.CompanyID = Globals.CompanyId.Value().ToString.Trim
                    TGPCOMMAND.InterID = Globals.IntercompanyId.Value.Trim
                    TGPCOMMAND.Version = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString
                    TGPCOMMAND.Processed = False
                    ' Message is empty and RowID is zero here. Processed starts False.
                    TGPCOMMAND.Command = "LOCK"
                    TGPCOMMAND.Message = ""
                    TGPCOMMAND.RowID = 0
                    CO_TGPRemote_SendUDP(TGPCOMMAND)
                End If
            Next

            ' "Remote" exists only in the power-user, remote-enabled layout, so other users skip
            ' the own-row marking.
            If Me.CO_dgvActivity.Columns.Contains("Remote") = True Then
                For Each dgvRow In Me.CO_dgvActivity.Rows
                    ' A row counts as this client's own session only when its address, with
                    ' slashes removed, equals myIP and its session ID equals the current SQL
                    ' session ID.
                    If dgvRow.Cells("LOCAL_IP_ADDRESS").Value.ToString.Replace("/", "").Trim = myIP And dgvRow.Cells("DEX_SQL_SESSION_ID").Value.ToString = Globals.SqlSessionId.Value.ToString.Trim Then
                        CO_img = New DataGridViewImageCell()
                        CO_img.Value = My.Resources.TGP24x24
                        CO_img.ImageLayout = DataGridViewImageCellLayout.Zoom
                        ' Swaps the cell in the image column for one that shows the TGP icon
                        ' zoomed to fit the 24-pixel column. Every other row keeps the column's
                        ' default NotAvail image.
                        dgvRow.Cells("Remote") = CO_img
                        CO_btn = New DataGridViewButtonCell()
                        CO_btn.Value = ""
                    End If
                Next
            End If
            ' Fills the placeholders in the lock query template. The database name goes in square
            ' brackets and the intercompany ID in single quotes. Each checkbox becomes [1] or [0];
            ' for example, a checked CO_chkIncInvRecon turns [CO_IncMICR] into [1].
            CO_sSQL = CO_sLocks.Replace("[CO_TGPDB]", "[" & CO_TGPSystemDatabase.Trim & "]").Replace("[CO_ITY]", "'" & Globals.IntercompanyId.Value.ToString.Trim & "'").Replace("[CO_IncMICR]", "[" & If(CO_chkIncInvRecon.Checked = True, "1", "0") & "]").Replace("[CO_IncApprovers]", "[" & If(CO_chkIncReval.Checked = True, "1", "0") & "]")

            ' Reuses the same command and connection. The session fill has already finished, so
            ' swapping CommandText is safe for the next adapter.
            cmd.CommandText = CO_sSQL
            daLockedDocs.SelectCommand = cmd
            dtLockedDocs.Locale = System.Globalization.CultureInfo.InvariantCulture
            iDef = daLockedDocs.Fill(dtLockedDocs)
            Me.CO_dgvLockedDocs.DataSource = dtLockedDocs

            ' Added after binding, so the unlock button column sits after every bound column. Its
            ' name is set after the add, yet it is still reachable by "DELETE_BATCH".
            If Globals.PowerUser.Value = True Then
                dgcRemoveItemsBatch = New DataGridViewButtonColumn
                iCol = Me.CO_dgvLockedDocs.Columns.Add(dgcRemoveItemsBatch)
                dgcRemoveItemsBatch.HeaderText = "UNLOCK"
                dgcRemoveItemsBatch.Text = "DELETE"
                dgcRemoveItemsBatch.Name = "DELETE_BATCH"
                dgcRemoveItemsBatch.UseColumnTextForButtonValue = True
            End If
            ' These lookups by name assume the lock query returns these columns. A missing name
            ' throws and drops to the error message, leaving the locked-batches grid unrefreshed.
            Me.CO_dgvLockedDocs.Columns("Mods").Width = 32
            Me.CO_dgvLockedDocs.Columns("USER_ID").Width = 55
            Me.CO_dgvLockedDocs.Columns("WINDOWS_ID").Width = 75
            Me.CO_dgvLockedDocs.Columns("DEX_SQL_SESSION_ID").Width = 70
            Me.CO_dgvLockedDocs.Columns("COMPUTERNAME").Width = 90
            Me.CO_dgvLockedDocs.Columns("DB_SCHEMA").Width = 75
            Me.CO_dgvLockedDocs.Columns("DATABASE").Width = 75
            Me.CO_dgvLockedDocs.Columns("DATABASE_LIST").Width = 120
            Me.CO_dgvLockedDocs.Columns("LOGIN_TIME").Width = 105
            Me.CO_dgvLockedDocs.Columns("SERVER_TYPE").Width = 100
            ' Index 4 counts bound columns, because the power-user button column is appended at
            ' the end.
            Me.CO_dgvLockedDocs.Columns(4).Width = 60
            Me.CO_dgvLockedDocs.Columns("DISABLE").Visible = False
            Me.CO_dgvLockedDocs.Columns("PRIVATESERVER").Visible = False
            Me.CO_dgvLockedDocs.Columns("DEX_ROW_TS").Visible = False


            ' Boolean columns show as checkboxes. Making them read-only stops the grid from
            ' toggling lock flags.
            For Each iacolumn In Me.CO_dgvLockedDocs.Columns
                If iacolumn.ValueType Is GetType(Boolean) Then
                    iacolumn.ReadOnly = True
                End If
            Next

            ' The batch query runs exactly as stored, with no placeholder substitution.
            CO_sSQL = CO_sSQL_DLB
            cmd.CommandText = CO_sSQL
            cmd.CommandType = CommandType.Text
            dtLockedBatches.Locale = System.Globalization.CultureInfo.InvariantCulture
            daLockedBatches.SelectCommand = cmd
            iDef = daLockedBatches.Fill(dtLockedBatches)
            Me.CO_dgvLockedBatches.DataSource = dtLockedBatches


            ' Both the column widths and the delete button are applied only for power users. Other
            ' users see default widths in this grid.
            If Globals.PowerUser.Value = True Then

                dgcDeleteBatch = New DataGridViewButtonColumn
                Me.CO_dgvLockedBatches.Columns.Add(dgcDeleteBatch)
                Me.CO_dgvLockedBatches.Columns("COMPUTERNAME").Width = 90
                Me.CO_dgvLockedBatches.Columns("BatchID").Width = 150
                dgcDeleteBatch.HeaderText = "Delete Batch"
                dgcDeleteBatch.Text = "DELETE"
                dgcDeleteBatch.Name = "DELETE_LOCKED_BATCH"
                dgcDeleteBatch.UseColumnTextForButtonValue = True
            End If
        Catch ex As Exception
            ' The message names a different subroutine. Grids that were rebound before the failure
            ' keep their new data.
            CO_advMessage("Error unlocking a Items - " & ex.Message, "UNLOCK ERROR CALLING SUBROUTINE CO_LOAD_REPORTS_FROM_SQL_RESULTS ", CO_MESSAGE_TYPE_ERROR_INFO, 0, "", Color.Red, "")
        End Try
    End Sub
#End Region

End Class
End Namespace
