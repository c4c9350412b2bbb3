Imports System.Data.SqlClient

Namespace App
Partial Friend Class SqlObjectForm
    ''' <summary>
    ''' Connection used by tvScripts_AfterSelect and ExecutePermissionsProc. It starts as a bare
    ''' SqlConnection with no connection string, and LoadScripts replaces it with
    ''' DictionaryAddIn.Connection. Those two handlers therefore depend on LoadScripts having run,
    ''' which frmSQLObject_Load does on startup.
    ''' </summary>
    Dim dbConnection As New SqlConnection
    ''' <summary>
    ''' True only while cmbSecurity_SelectedIndexChanged rebuilds the grid.
    ''' dgvExecSecurity_CellValueChanged checks it so that setting the Include cells from code does
    ''' not write each row back to the database.
    ''' </summary>
    Dim isLoadingGrid As Boolean = False
    ''' <summary>
    ''' Object shown in PropertyGrid1. It carries the loaded script's name, object type and stored
    ''' properties, plus the IsDirty flag that blocks tree navigation and decides whether
    ''' btnSave_Click clears the form.
    ''' </summary>
    Private scriptSettings As New ScriptExportSettings()

    Public Sub New()
        Me.InitializeComponent()

    End Sub

    ''' <summary>
    ''' Placeholder handling: the trimmed text must match the literal used in txtSQLTitle_Leave
    ''' exactly, or the placeholder is never cleared. Clearing it raises txtSQLTitle_TextChanged,
    ''' which copies the empty text into FriendlyName.
    ''' </summary>
    Private Sub txtSQLTitle_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSQLTitle.Enter

        If txtSQLTitle.Text.Trim = "Defualt Security Name" Then
            txtSQLTitle.Text = ""
            txtSQLTitle.ForeColor = System.Drawing.Color.Black
        End If

    End Sub

    ''' <summary>
    ''' Restoring the placeholder also raises txtSQLTitle_TextChanged, so FriendlyName then holds
    ''' the placeholder text. The Refresh makes PropertyGrid1 show whatever FriendlyName now
    ''' contains.
    ''' </summary>
    Private Sub txtSQLTitle_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSQLTitle.Leave

        If txtSQLTitle.Text.Trim = "" Then
            txtSQLTitle.Text = "Defualt Security Name"
            txtSQLTitle.ForeColor = System.Drawing.Color.DarkGray
        End If
        PropertyGrid1.Refresh()
    End Sub

    ''' <summary>
    ''' Clearing the placeholder raises txtTGPEDescription_TextChanged, which sets Purpose and marks
    ''' IsDirty. Focusing the box while it shows "Description" therefore blocks the next tree
    ''' selection until the user saves or cancels.
    ''' </summary>
    Private Sub txtTGPEDescription_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTGPEDescription.Enter

        If txtTGPEDescription.Text.Trim = "Description" Then
            txtTGPEDescription.Text = ""
            txtTGPEDescription.ForeColor = System.Drawing.Color.Black
        End If
    End Sub

    ''' <summary>
    ''' Putting the placeholder back also goes through txtTGPEDescription_TextChanged, so Purpose
    ''' becomes "Description" and IsDirty is set. The grid is refreshed to show that value.
    ''' </summary>
    Private Sub txtTGPEDescription_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTGPEDescription.Leave

        If txtTGPEDescription.Text.Trim = "" Then
            txtTGPEDescription.Text = "Description"
            txtTGPEDescription.ForeColor = System.Drawing.Color.DarkGray
        End If
        PropertyGrid1.Refresh()
    End Sub

    ''' <summary>
    ''' The script box is not tied to scriptSettings. Its text only reaches the database through
    ''' ExecutePermissionsProc. Blue marks real script text; dark gray marks the placeholder.
    ''' </summary>
    Private Sub txtTGPEScript_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTGPEScript.Enter

        If txtTGPEScript.Text.Trim = "Enter SQL Script Here ONLY SELECTs PLEASE!!" Then
            txtTGPEScript.Text = ""
            txtTGPEScript.ForeColor = System.Drawing.Color.Blue
        End If
    End Sub

    ''' <summary>
    ''' Only a blank or whitespace-only box gets the placeholder back. Any other text is kept as
    ''' typed.
    ''' </summary>
    Private Sub txtTGPEScript_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTGPEScript.Leave

        If txtTGPEScript.Text.Trim = "" Then
            txtTGPEScript.Text = "Enter SQL Script Here ONLY SELECTs PLEASE!!"
            txtTGPEScript.ForeColor = System.Drawing.Color.DarkGray
        End If
    End Sub

    ''' <summary>
    ''' Startup order: style the security grid, wire the row-number painter, bind scriptSettings to
    ''' PropertyGrid1, then LoadScripts. LoadScripts both fills the tree and lists and assigns
    ''' dbConnection for the other handlers.
    ''' </summary>
    Private Sub frmSQLObject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ToolStripStatusLabel2.Text = "User: " & DictionaryAddIn.ServerName2 & " Instance: " & DictionaryAddIn.DatabaseName.ToString().Trim()

        dgvExecSecurity.EnableHeadersVisualStyles = False
        dgvExecSecurity.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
        dgvExecSecurity.ColumnHeadersDefaultCellStyle.BackColor = Color.LightBlue
        dgvExecSecurity.ClipboardCopyMode = DataGridViewClipboardCopyMode.EnableWithAutoHeaderText

        ' dgvExecSecurity_RowPostPaint has no Handles clause, so this is its only wiring. Adding
        ' the handler a second time would draw every row number twice.
        AddHandler dgvExecSecurity.RowPostPaint, AddressOf Me.dgvExecSecurity_RowPostPaint

        PropertyGrid1.SelectedObject = scriptSettings
        LoadScripts()

    End Sub

    ''' <summary>
    ''' Loads a leaf script node into the editor. The script text comes from the rows of tgp_sql,
    ''' the properties come from LoadScriptProperties, and the title and description boxes are then
    ''' filled from the loaded properties. Unsaved edits stop the load before any query runs.
    ''' </summary>
    Private Sub tvScripts_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvScripts.AfterSelect

        Dim qryStr As String
        Dim cmd As New SqlCommand
        Try

            ' IsDirty is set by description edits and failed saves. Leaving here keeps the edited
            ' values on screen, although the tree selection has already moved.
            If scriptSettings.IsDirty Then
                MessageBox.Show("Wizard Detected that the TGPE script has not been saved, You need to save after you make changes before you query the database to show the script that you are viewing => If Did save please ignore these messages.")
                Exit Sub
            End If
            ' Category nodes built in LoadScripts have child nodes. Only leaf nodes, whose text is
            ' the script name, are looked up.
            If tvScripts.SelectedNode.Nodes.Count > 0 Then
                Exit Sub
            End If
            Dim reader As SqlDataReader
            Dim scriptName As String = tvScripts.SelectedNode.Text
            qryStr = "select  * From tgp_sql where tgpe_scriptname = @ScriptName"
            cmd.Parameters.AddWithValue("@ScriptName", scriptName)
            ' This relies on dbConnection having been assigned by LoadScripts.
            cmd.Connection = dbConnection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = qryStr
            reader = cmd.ExecuteReader()
            ' The boxes are emptied only when rows exist. A name with no rows leaves the previous
            ' script text in place, and the loop below appends nothing.
            If reader.HasRows = True Then

                txtTGPEScript.Text = ""
                txtSQLTitle.Text = ""

            End If
            While reader.Read()
                ' Rows are joined in read order, taking the first column of each. Leading
                ' whitespace of the accumulated text is trimmed before each append. For example,
                ' rows "SELECT a" and " FROM t" give "SELECT a FROM t".
                txtTGPEScript.Text = CStr(txtTGPEScript.Text.TrimStart + reader.Item(0))
            End While
            If txtTGPEScript.Text <> "" Then
                txtTGPEScript.ForeColor = System.Drawing.Color.Blue
            End If
            ' The reader is closed before LoadScriptProperties runs its own commands. dbConnection
            ' is the shared DictionaryAddIn.Connection, and a second command cannot run on it
            ' while this reader is open unless multiple active result sets are enabled.
            reader.Close()
            ' LoadScriptProperties returns immediately when SqlObjectName is Nothing, so the name
            ' must be set first.
            scriptSettings.SqlObjectName = scriptName
            Me.LoadScriptProperties()
            ' This overwrites the ObjectType that LoadScriptProperties got from GetLinkName with
            ' the node Tag. LoadScripts set that Tag from the same TGPE_LinkName column.
            scriptSettings.ObjectType = CStr(tvScripts.SelectedNode.Tag)
            ' FriendlyName was read from the TGPE_ScriptName column. When that value is blank, the
            ' node text is shown instead.
            txtSQLTitle.Text = CStr(IIf(scriptSettings.FriendlyName.Trim <> "", scriptSettings.FriendlyName, scriptName))
            txtSQLTitle.ForeColor = System.Drawing.Color.Black
            If scriptSettings.Purpose.Trim <> "" Then
                txtTGPEDescription.Text = scriptSettings.Purpose.Trim
                txtTGPEDescription.ForeColor = System.Drawing.Color.Black
            Else
                txtTGPEDescription.Text = "Description"
                txtTGPEDescription.ForeColor = System.Drawing.Color.DarkGray
            End If
            ' Reset last because the description assignments just above raise
            ' txtTGPEDescription_TextChanged, which sets IsDirty. Without this line every load
            ' would leave the form marked dirty.
            scriptSettings.IsDirty = False
        Catch ex As Exception

            Dim messageShown As Boolean
            messageShown = DictionaryAddIn.ShowMessage(ex.Message, "SQL Object Error", 0, 0, "", Nothing, StringTable.ReadString(12546))

        End Try
    End Sub

    ''' <summary>
    ''' Title edits flow into FriendlyName but do not set IsDirty. Only description edits do that
    ''' within this form.
    ''' </summary>
    Private Sub txtSQLTitle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSQLTitle.TextChanged
        scriptSettings.FriendlyName = txtSQLTitle.Text
    End Sub


    ''' <summary>
    ''' Handles btnShowScript. It runs TG_CreatePermissionsProc on dbConnection, passing the whole
    ''' script box text as one parameter. SQL Server errors are listed one per line; other errors
    ''' get a single message. The status label is updated in every case.
    ''' </summary>
    Private Sub ExecutePermissionsProc(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowScript.Click

        Dim qryStr As String
        Dim cmd As New SqlCommand
        Dim errMessage As String
        Try


            cmd.Connection = dbConnection
            cmd.CommandType = CommandType.Text
            qryStr = "Exec TG_CreatePermissionsProc @Script"
            ' The box text is sent as is, so if the placeholder is showing, the placeholder
            ' sentence itself is passed.
            cmd.Parameters.AddWithValue("@Script", txtTGPEScript.Text)
            cmd.CommandText = qryStr
            cmd.ExecuteNonQuery()

        Catch sqlEx As SqlException
            ' handle the SQL Exceptions:
            errMessage = "Microsoft SQL Server Error" & sqlEx.Errors.Count.ToString & StringTable.ReadString(794957)
            ' Each SqlError adds a line of the form "number-message", for example "208-Invalid
            ' object name".
            For Each sqle As SqlError In sqlEx.Errors
                errMessage += sqle.Number.ToString & "-" & sqle.Message & vbNewLine
            Next


            MessageBox.Show("An Error Occured :" & errMessage, "Wizard Sherlock")


        Catch ex As Exception
            ' handle other Exceptions: 
            Dim dlgres As DialogResult
            dlgres = MessageBox.Show(StringTable.ReadString(95348) & ex.Message, "Wizard Sherlock")
        Finally
            ' Runs after success and after either kind of error.
            ToolStripStatusLabel1.Text = StringTable.ReadString(4042865)
        End Try

    End Sub

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, for example after Items.Clear. The guard keeps
    ''' SelectedItem from being read as Nothing.
    ''' </summary>
    Private Sub lbStoredProcs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbStoredProcs.SelectedIndexChanged

        If Me.lbStoredProcs.SelectedIndex >= 0 Then
            Me.ShowDescription(lbStoredProcs.SelectedItem.ToString())
        End If

    End Sub

    ''' <summary>
    ''' Same guard as for lbStoredProcs. Both lists show the description stored for the selected
    ''' name.
    ''' </summary>
    Private Sub lbActiveSPs_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbActiveSPs.SelectedIndexChanged
        If Me.lbActiveSPs.SelectedIndex >= 0 Then
            Me.ShowDescription(lbActiveSPs.SelectedItem.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Moves the selected procedure from lbStoredProcs to lbActiveSPs and cmbSecurity, but only
    ''' after the statement built from StringTable text and the item name has executed. An exception
    ''' skips the list changes, so the lists stay in step with the database.
    ''' </summary>
    Private Sub btnActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        Dim cmd As New SqlCommand
        Try
            If Me.lbStoredProcs.SelectedIndex >= 0 Then

                Dim selIndex As Integer = lbStoredProcs.SelectedIndex
                Dim MyItem As String = lbStoredProcs.SelectedItem.ToString
                Dim qryStr As String
                ' The item name is placed straight into the statement text, three times in all
                ' across these two lines.
                qryStr = StringTable.ReadString(3918095) & lbStoredProcs.SelectedItem.ToString & StringTable.ReadString(4143877) & lbStoredProcs.SelectedItem.ToString & StringTable.ReadString(3918403)
                qryStr = qryStr & StringTable.ReadString(4144069) & lbStoredProcs.SelectedItem.ToString & StringTable.ReadString(4144176)
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = qryStr
                Dim iRowsAffected As Integer = cmd.ExecuteNonQuery()

                ' selIndex was taken before this Add. Adding to a different list does not shift
                ' it, so RemoveAt below removes the selected entry.
                Dim index As Integer = lbActiveSPs.Items.Add(MyItem)
                lbStoredProcs.Items.RemoveAt(selIndex)
                ' The entry is added to the security combo whatever the user's rights. LoadScripts
                ' only fills the combo for debug, sa or admin-bypass sessions.
                cmbSecurity.Items.Add(MyItem)

            End If

        Catch ex As Exception
            Dim messageShown As Boolean
            messageShown = DictionaryAddIn.ShowMessage("Error => " & ex.Message, StringTable.ReadString(4144274), 0, 0, "", Nothing, StringTable.ReadString(12546))

        End Try

    End Sub

    ''' <summary>
    ''' Mirror of btnActivate_Click. It runs the statement built around the active entry's name,
    ''' then moves the name back to lbStoredProcs and drops it from cmbSecurity. The lists are left
    ''' unchanged if the statement throws.
    ''' </summary>
    Private Sub btnDeactivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeactivate.Click


        Dim cmd As New SqlCommand
        Try
            If Me.lbActiveSPs.SelectedIndex >= 0 Then

                Dim selIndex As Integer = lbActiveSPs.SelectedIndex
                Dim MyItem As String = lbActiveSPs.SelectedItem.ToString
                Dim qryStr As String
                qryStr = StringTable.ReadString(3918095) & MyItem & StringTable.ReadString(4144371) & MyItem & StringTable.ReadString(3918403)
                qryStr = qryStr & StringTable.ReadString(4144597) & MyItem & StringTable.ReadString(4144708)
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandType = CommandType.Text
                cmd.CommandText = qryStr
                Dim iRowsAffected As Integer = cmd.ExecuteNonQuery()

                Dim index As Integer = lbStoredProcs.Items.Add(MyItem)
                lbActiveSPs.Items.RemoveAt(selIndex)
                cmbSecurity.Items.Remove(MyItem)


            End If

        Catch ex As Exception
            Dim messageShown As Boolean
            messageShown = DictionaryAddIn.ShowMessage("Error => " & ex.Message, StringTable.ReadString(4144763), 0, 0, "", Nothing, StringTable.ReadString(12546))

        End Try

    End Sub


    ''' <summary>
    ''' Fills the security grid for the chosen entry. It runs a query built from StringTable text,
    ''' ServerName2 and the trimmed combo item, binds the result, hides two key columns, and adds an
    ''' unbound Include checkbox column. Each checkbox is then preset from the row's chain value.
    ''' </summary>
    Private Sub cmbSecurity_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSecurity.SelectedIndexChanged

        Dim cmd As New SqlCommand
        Dim bindSource As New BindingSource
        If Me.cmbSecurity.SelectedIndex >= 0 Then

            Dim qryStr As String

            qryStr = StringTable.ReadString(123093)
            qryStr = qryStr & StringTable.ReadString(4144862) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4144919) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4145004)
            qryStr = qryStr & StringTable.ReadString(123168) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4145071) & Me.cmbSecurity.SelectedItem.ToString.Trim & StringTable.ReadString(4145221)
            qryStr += StringTable.ReadString(4145304)
            qryStr = qryStr & StringTable.ReadString(123168) & DictionaryAddIn.ServerName2 & StringTable.ReadString(4145071) & Me.cmbSecurity.SelectedItem.ToString.Trim & StringTable.ReadString(4145315)
            qryStr += StringTable.ReadString(123772)

            Try
                ' Clearing the columns drops the previous Include column. Without this,
                ' Columns.Add below would fail or duplicate the column on the next selection.
                dgvExecSecurity.Columns.Clear()
                Me.isLoadingGrid = True
                cmd.Connection = DictionaryAddIn.Connection
                cmd.CommandText = qryStr
                cmd.CommandType = CommandType.Text
                Dim reader As SqlDataReader = cmd.ExecuteReader()
                Dim table As DataTable = New DataTable
                table.Load(reader)
                ' The grid generates its columns from the table once the BindingSource gets its
                ' DataSource. Only after that do the hidden-column lookups by name work.
                Me.dgvExecSecurity.DataSource = bindSource
                bindSource.DataSource = table
                reader.Close()
                dgvExecSecurity.RowHeadersWidth = 20
                Me.dgvExecSecurity.Columns(StringTable.ReadString(111736)).Visible = False
                Me.dgvExecSecurity.Columns("TGPE_ChainKey").Visible = False
                ' Include holds the strings "True" and "False", not Booleans. TrueValue and
                ' FalseValue map the checkbox state to those strings, and
                ' dgvExecSecurity_CellValueChanged compares against "True".
                Dim includeColumn As New DataGridViewCheckBoxColumn
                includeColumn.Name = "Include"
                includeColumn.HeaderText = "Include"
                includeColumn.FalseValue = "False"
                includeColumn.TrueValue = "True"
                includeColumn.Width = 60
                dgvExecSecurity.Columns.Add(includeColumn)
                dgvExecSecurity.Columns("Include").Width = 60
                Dim row As DataGridViewRow
                ' Each row starts unchecked. It is checked when the chain value for its hidden
                ' key, with single quotes removed, contains a StringTable fragment. A blank key
                ' leaves the row unchecked.
                For Each row In dgvExecSecurity.Rows
                    row.Cells("Include").Value = "False"
                    If row.Cells(StringTable.ReadString(111736)).Value.ToString.Trim <> "" Then
                        If LookupHandlers.GetChainValue(row.Cells(StringTable.ReadString(111736)).Value.ToString.Trim).Replace("'", "").Contains(StringTable.ReadString(92183)) Then
                            row.Cells("Include").Value = "True"
                        End If
                    End If
                Next

            Catch ex As Exception
                Dim messageShown As Boolean
                messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(95348) & ex.Message, StringTable.ReadString(4145390), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Finally
                ' Cleared even after an error, so later user clicks on Include are written to the
                ' database again.
                Me.isLoadingGrid = False
            End Try
        End If
    End Sub


    ''' <summary>
    ''' A checkbox edit is normally committed only when the cell loses focus. Committing on the
    ''' dirty notification makes dgvExecSecurity_CellValueChanged fire as soon as the box is
    ''' clicked.
    ''' </summary>
    Private Sub dgvExecSecurity_CurrentCellDirtyStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvExecSecurity.CurrentCellDirtyStateChanged
        If dgvExecSecurity.IsCurrentCellDirty Then
            Dim committed As Boolean
            committed = dgvExecSecurity.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End If
    End Sub

    ''' <summary>
    ''' Writes one row's Include state back to the database. It reads the stored row for the
    ''' selected security entry and the row's TGPE_LinkKey, builds a new value with
    ''' LookupHandlers.BuildSecurityValue, then runs an update with it. Changes made while
    ''' isLoadingGrid is set, or with no combo selection, are ignored.
    ''' </summary>
    Private Sub dgvExecSecurity_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvExecSecurity.CellValueChanged
        If dgvExecSecurity.Columns(e.ColumnIndex).Name = "Include" Then

            Dim cmd As New SqlCommand

            Try
                If Me.cmbSecurity.SelectedIndex >= 0 And Not Me.isLoadingGrid Then
                    Dim reader As SqlDataReader
                    Dim qryStr As String
                    qryStr = StringTable.ReadString(3918095) & Me.cmbSecurity.SelectedItem.ToString() & StringTable.ReadString(4145479) & dgvExecSecurity.Rows(e.RowIndex).Cells("TGPE_LinkKey").Value.ToString.Trim & StringTable.ReadString(4145560) & Me.cmbSecurity.SelectedItem.ToString() & StringTable.ReadString(835741) & dgvExecSecurity.Rows(e.RowIndex).Cells("TGPE_LinkKey").Value.ToString.Trim & StringTable.ReadString(39364)
                    qryStr = qryStr & StringTable.ReadString(4145704) & Me.cmbSecurity.SelectedItem.ToString() & StringTable.ReadString(4145479) & dgvExecSecurity.Rows(e.RowIndex).Cells("TGPE_LinkKey").Value.ToString.Trim & StringTable.ReadString(121241)

                    cmd.Connection = DictionaryAddIn.Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = qryStr
                    reader = cmd.ExecuteReader()
                    Dim sTableSecLinkValue As String = ""

                    ' When no row is read, sTableSecLinkValue stays empty and the update below
                    ' still runs with an empty value.
                    If reader.Read() Then
                        ' The value is a StringTable prefix, the link key, a flag fragment picked
                        ' by the Include text, and seven characters from the chain key.
                        ' Strings.Right keeps the last seven characters of the StringTable text
                        ' followed by the trimmed chain key. A chain key of "12345678" becomes
                        ' "2345678"; a shorter key is filled from the end of that text.
                        sTableSecLinkValue = LookupHandlers.BuildSecurityValue(CStr(StringTable.ReadString(4145799) + dgvExecSecurity.Rows(e.RowIndex).Cells("TGPE_LinkKey").Value.ToString.Trim + _
                            IIf(dgvExecSecurity.Rows(e.RowIndex).Cells("Include").Value.ToString.Trim = "True", StringTable.ReadString(92183), StringTable.ReadString(4145822)) + _
                            Strings.Right(StringTable.ReadString(123825) + reader("TGPE_ChainKey").ToString.Trim, 7)))
                    End If
                    ' The reader must be closed before the same command runs the update on the
                    ' shared connection.
                    reader.Close()

                    qryStr = StringTable.ReadString(4044653) & sTableSecLinkValue & StringTable.ReadString(3918481) & Me.cmbSecurity.SelectedItem.ToString() & StringTable.ReadString(4145479) & dgvExecSecurity.Rows(e.RowIndex).Cells("TGPE_LinkKey").Value.ToString.Trim & StringTable.ReadString(121241)

                    cmd.Connection = DictionaryAddIn.Connection
                    cmd.CommandType = CommandType.Text
                    cmd.CommandText = qryStr
                    Dim iRowsAffected As Integer = cmd.ExecuteNonQuery()

                End If

            Catch ex As Exception
                Dim messageShown As Boolean
                messageShown = DictionaryAddIn.ShowMessage(StringTable.ReadString(95348) & ex.Message, StringTable.ReadString(4145837), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Each assignment raises dgvExecSecurity_CellValueChanged. With a security entry selected,
    ''' this runs one read and one update per row. Exceptions raised in this loop are discarded.
    ''' </summary>
    Private Sub btnMark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnMark.Click
        Try
            Dim row As DataGridViewRow
            For Each row In dgvExecSecurity.Rows
                row.Cells("Include").Value = "True"
            Next

        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' Same as btnMark_Click with "False": one database write per row through
    ''' dgvExecSecurity_CellValueChanged, and errors from the loop are discarded.
    ''' </summary>
    Private Sub btnUnmark_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUnmark.Click

        Try
            Dim row As DataGridViewRow
            For Each row In dgvExecSecurity.Rows
                row.Cells("Include").Value = "False"
            Next

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Shows the stored description for a procedure name. The label is cleared first, so it stays
    ''' empty when no row matches or the query fails. The name is passed as a parameter. The value
    ''' is read from the column named by StringTable text, the same name GetScriptValue reads.
    ''' </summary>
    Private Sub ShowDescription(ByVal scriptName As String)
        Dim cmd As New SqlCommand

        lblDesccription.Text = ""
        Try
            Dim qryStr As String
            Dim reader As SqlDataReader

            qryStr = "Select TGPE_Description From tgp_sql Where TGPE_ScriptName = @ScriptName"
            cmd.Parameters.AddWithValue("@ScriptName", scriptName)
            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandText = qryStr
            cmd.CommandType = CommandType.Text
            reader = cmd.ExecuteReader()
            If reader.Read() Then
                lblDesccription.Text = CStr("Description: " + reader(StringTable.ReadString(111830)))
            End If
            reader.Close()

        Catch ex As Exception
            Dim messageShown As Boolean
            messageShown = DictionaryAddIn.ShowMessage("Error => " & ex.Message, StringTable.ReadString(4145920), 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try


    End Sub


    ''' <summary>
    ''' Fills scriptSettings for SqlObjectName. ObjectType comes from GetLinkName, and each property
    ''' is a separate GetScriptValue query keyed by a column name. Flags are true only for "TRUE" in
    ''' any case; numbers go through Val, so "12abc" gives 12 and "abc" gives 0. The
    ''' column-to-property pairs must match SaveScriptProperties.
    ''' </summary>
    Private Sub LoadScriptProperties()
        Try
            If scriptSettings.SqlObjectName Is Nothing Then Exit Sub
            scriptSettings.ObjectType = GetLinkName(scriptSettings.SqlObjectName)
            ' GetLinkName returns an empty string both for an unknown script and on any error. In
            ' either case the properties keep their previous values.
            If scriptSettings.ObjectType.Trim = "" Then Exit Sub
            ' Every property uses the same call shape. The column name filters on the upper-cased
            ' object type, and the empty anchor argument makes GetScriptValue add the ActiveList =
            ' 1 condition.
            scriptSettings.SeparateThread = CBool(IIf(GetScriptValue(scriptSettings.SqlObjectName, "TGPE_IsHierarcicalKey", scriptSettings.ObjectType.ToUpper(), "").ToUpper.Trim() = "TRUE", True, False))
            scriptSettings.CheckRollbackCheckbox = CBool(IIf(GetScriptValue(scriptSettings.SqlObjectName, "TGPE_IsLink", scriptSettings.ObjectType.ToUpper(), "").ToUpper.Trim() = "TRUE", True, False))
            scriptSettings.ExecutionTimeout = CInt(Val(GetScriptValue(scriptSettings.SqlObjectName, "TGPE_NumbOfLineItems", scriptSettings.ObjectType.ToUpper(), "")))
            scriptSettings.MinimumWaitTime = CInt(Val(GetScriptValue(scriptSettings.SqlObjectName, "TGPE_ExecuteOrder", scriptSettings.ObjectType.ToUpper(), "")))
            scriptSettings.NotifyOnExecute = GetScriptValue(scriptSettings.SqlObjectName, "TGPE_Instance", scriptSettings.ObjectType.ToUpper(), "")
            scriptSettings.SqlObjectEnabled = CBool(IIf(GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(818681), scriptSettings.ObjectType.ToUpper(), "").ToUpper.Trim() = "TRUE", True, False))
            scriptSettings.Author = GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(3760688), scriptSettings.ObjectType.ToUpper(), "")
            scriptSettings.FriendlyName = GetScriptValue(scriptSettings.SqlObjectName, "TGPE_ScriptName", scriptSettings.ObjectType.ToUpper(), "")
            scriptSettings.TreeCategory = GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(11060), scriptSettings.ObjectType.ToUpper(), "")
            scriptSettings.Purpose = GetScriptValue(scriptSettings.SqlObjectName, "TGPE_Description", scriptSettings.ObjectType.ToUpper(), "")
            scriptSettings.Keywords = GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(4042796), scriptSettings.ObjectType.ToUpper(), "")
            scriptSettings.AutoSave = CBool(IIf(GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(4146150), scriptSettings.ObjectType.ToUpper(), "").ToUpper.Trim() = "TRUE", True, False))
            scriptSettings.IncludeSqlScript = CBool(IIf(GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(4146167), scriptSettings.ObjectType.ToUpper(), "").ToUpper.Trim() = "TRUE", True, False))
            scriptSettings.MultiValueParam = CBool(IIf(GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(4146200), scriptSettings.ObjectType.ToUpper(), "").ToUpper.Trim() = "TRUE", True, False))
            scriptSettings.ExcelFilePath = GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(4146231), scriptSettings.ObjectType.ToUpper(), "")
            scriptSettings.ScriptVersion = GetScriptValue(scriptSettings.SqlObjectName, StringTable.ReadString(1092815), scriptSettings.ObjectType.ToUpper(), "")

            PropertyGrid1.Refresh()


        Catch ex As Exception
            ' The name is cleared before rethrowing so SaveScriptProperties does nothing for a
            ' half-loaded script. The error itself surfaces in tvScripts_AfterSelect's handler.
            scriptSettings.SqlObjectName = Nothing
            scriptSettings.IsDirty = False
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes every property back with LookupHandlers.BuildAndExecuteUpdate, using the same column
    ''' names as LoadScriptProperties. Flags are written as "True"/"False" and numbers via ToString.
    ''' The calls run in this order, so an error part way leaves the earlier columns written and
    ''' sets IsDirty. With no script loaded, nothing is written and IsDirty is unchanged.
    ''' </summary>
    Private Sub SaveScriptProperties()
        Try
            If scriptSettings.SqlObjectName Is Nothing Then Exit Sub
            PropertyGrid1.Refresh()
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, "TGPE_IsHierarcicalKey", CStr(IIf(scriptSettings.SeparateThread, "True", "False")), scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, "TGPE_IsLink", CStr(IIf(scriptSettings.CheckRollbackCheckbox, "True", "False")), scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, "TGPE_NumbOfLineItems", scriptSettings.ExecutionTimeout.ToString(), scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, "TGPE_ExecuteOrder", scriptSettings.MinimumWaitTime.ToString(), scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, "TGPE_Instance", scriptSettings.NotifyOnExecute, scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(818681), CStr(IIf(scriptSettings.SqlObjectEnabled, "True", "False")), scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(3760688), scriptSettings.Author, scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, "TGPE_ScriptName", scriptSettings.FriendlyName, scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(11060), scriptSettings.TreeCategory, scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(4042796), scriptSettings.Keywords, scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, "TGPE_Description", scriptSettings.Purpose, scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(4146150), CStr(IIf(scriptSettings.AutoSave, "True", "False")), scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(4146167), CStr(IIf(scriptSettings.IncludeSqlScript, "True", "False")), scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(4146200), CStr(IIf(scriptSettings.MultiValueParam, "True", "False")), scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(4146231), scriptSettings.ExcelFilePath, scriptSettings.ObjectType.ToUpper, "", True)
            LookupHandlers.BuildAndExecuteUpdate(scriptSettings.SqlObjectName, StringTable.ReadString(1092815), scriptSettings.ScriptVersion, scriptSettings.ObjectType.ToUpper, "", True)

            scriptSettings.IsDirty = False

        Catch ex As Exception
            scriptSettings.IsDirty = True
            Dim messageShown As Boolean
            messageShown = DictionaryAddIn.ShowMessage("Error => " & ex.Message, "Error", 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try


    End Sub
    ''' <summary>
    ''' Returns the trimmed value of the first matching row, or an empty string when none matches;
    ''' errors go to the caller. keyValue and scriptName are escaped with EscapeLiteral. columnName,
    ''' and in the anchor branch keyValue and anchorValue, go into the statement verbatim, so
    ''' callers pass fixed column names.
    ''' </summary>
    Private Function GetScriptValue(ByVal scriptName As String, ByVal columnName As String, ByVal keyValue As String, Optional ByVal anchorValue As String = "") As String
        Dim cmd As New SqlCommand
        Dim sqlText As String
        Dim result As String = ""
        Try
            DictionaryAddIn.EnsureConnected(False)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            sqlText = "select * from TGP_SQL where " & columnName & " = '" & EscapeLiteral(keyValue) & StringTable.ReadString(835741) & EscapeLiteral(scriptName) & "'"
            ' The anchor condition is used only when an anchor value is given and the column is
            ' TGPE_ANCHORPOINT in any case. Every other lookup is limited to rows with ActiveList
            ' = 1.
            If anchorValue.Trim <> "" And columnName.ToUpper.Trim = "TGPE_ANCHORPOINT" Then
                sqlText += " AND " & keyValue & StringTable.ReadString(835741) & anchorValue & StringTable.ReadString(39364)
            Else
                sqlText += " And ActiveList = 1"
            End If

            cmd.CommandText = sqlText
            Dim reader As SqlDataReader
            reader = cmd.ExecuteReader()
            If reader.Read() Then
                result = reader.Item(StringTable.ReadString(111830)).ToString.Trim
            End If

            reader.Close()
            cmd.Dispose()
        Catch ex As Exception
            Throw
        End Try
        Return result

    End Function

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal; for example
    ''' O'Neil becomes O''Neil. Nothing becomes an empty string.
    ''' </summary>
    Private Shared Function EscapeLiteral(ByVal value As String) As String
        If value Is Nothing Then Return ""
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Looks up the TGPE_LinkName for a trimmed script name through a parameter. Any exception is
    ''' absorbed, so callers see an empty string both for "not found" and for "failed".
    ''' </summary>
    Private Function GetLinkName(ByVal scriptName As String) As String
        Dim cmd As New SqlCommand
        Dim sqlText As String
        Dim result As String = ""
        Try
            DictionaryAddIn.EnsureConnected(False)

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            sqlText = "select TGPE_LinkName from TGP_SQL where TGPE_ScriptName = @ScriptName"
            cmd.Parameters.AddWithValue("@ScriptName", scriptName.Trim)

            cmd.CommandText = sqlText
            Dim reader As SqlDataReader
            reader = cmd.ExecuteReader()
            If reader.Read() Then
                result = reader.Item("TGPE_LinkName").ToString.Trim
            End If

            reader.Close()
            cmd.Dispose()
        Catch ex As Exception

        End Try
        Return result

    End Function

    ''' <summary>
    ''' Saves, then clears and reloads the form unless the save failed for a loaded script. A failed
    ''' save keeps IsDirty set and the edits on screen. With no script loaded, nothing is saved and
    ''' the form is cleared.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SaveScriptProperties()
        If scriptSettings.IsDirty AndAlso scriptSettings.SqlObjectName IsNot Nothing Then Exit Sub
        btnClear_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Within this form, this handler and a failed save are the only places that set IsDirty. This
    ''' includes the placeholder swaps done by the Enter and Leave handlers.
    ''' </summary>
    Private Sub txtTGPEDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTGPEDescription.TextChanged
        scriptSettings.Purpose = txtTGPEDescription.Text
        scriptSettings.IsDirty = True
    End Sub
    ''' <summary>
    ''' Only clears the flag. The edited values stay on screen and in scriptSettings until the next
    ''' tree selection loads over them.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        scriptSettings.IsDirty = False
    End Sub

    Private Sub btnReload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReload.Click
        Me.LoadScripts()
    End Sub
    ''' <summary>
    ''' Rebuilds the script tree and the two lists. It also points dbConnection at
    ''' DictionaryAddIn.Connection, which tvScripts_AfterSelect and ExecutePermissionsProc rely on.
    ''' Rows appear only for debug, sa, admin-bypass or licensed sessions; the security combo is
    ''' filled only for the first three. IsDirty is reset at the end.
    ''' </summary>
    Private Sub LoadScripts()
        Dim qryStr As String
        Dim cmd As New SqlCommand
        Try

            DictionaryAddIn.EnsureConnected(False)

            dbConnection = DictionaryAddIn.Connection
            qryStr = StringTable.ReadString(4146666)
            qryStr = qryStr + StringTable.ReadString(4140929)
            qryStr = qryStr + StringTable.ReadString(4140998)
            qryStr = qryStr + StringTable.ReadString(4141081)
            qryStr = qryStr + StringTable.ReadString(4141259)
            qryStr = qryStr + StringTable.ReadString(4141318)
            qryStr = qryStr + StringTable.ReadString(4146912)
            qryStr = qryStr + StringTable.ReadString(3997772)

            cmd.Connection = dbConnection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = qryStr

            Dim reader As SqlDataReader = cmd.ExecuteReader
            tvScripts.Nodes.Clear()
            lbActiveSPs.Items.Clear()
            lbStoredProcs.Items.Clear()
            Do While reader.Read()
                ' VB Or does not short-circuit, so IsLicensed is called for every row even when
                ' one of the earlier flags is already true.
                If DictionaryAddIn.IsDebugMode Or Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSaUser.Value = True Or DictionaryAddIn.IsAdminBypass Or _
                    DictionaryAddIn.IsLicensed(CStr(reader(StringTable.ReadString(110514)))) = True Then
                    If Not tvScripts.Nodes.ContainsKey(CStr(reader(StringTable.ReadString(11060)))) Then
                        ' Category nodes are keyed by the plain category text but displayed with
                        ' ten trailing spaces and a bold font. ContainsKey checks the key, so each
                        ' category is created once.
                        tvScripts.Nodes.Add(CStr(reader(StringTable.ReadString(11060))), CStr(reader(StringTable.ReadString(11060)) + Space(10))).NodeFont = New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
                    End If
                    ' Leaf nodes use the script name as both key and text, and
                    ' tvScripts_AfterSelect reads the text as the script name. The Tag stores
                    ' TGPE_LinkName, which becomes ObjectType on selection.
                    CType(tvScripts.Nodes(reader(StringTable.ReadString(11060))).Nodes.Add(reader(StringTable.ReadString(110514)), reader(StringTable.ReadString(110514))), TreeNode).Tag = reader("TGPE_LinkName")

                End If
            Loop
            tvScripts.ExpandAll()
            reader.Close()
            qryStr = "select * From sy04000 where TypeName = 'SP ActiveList' order by Value3"
            cmd.CommandType = CommandType.Text
            cmd.CommandText = qryStr
            cmd.Connection = DictionaryAddIn.Connection
            reader = cmd.ExecuteReader
            ' The security combo is emptied here, right before it is refilled from the active-list
            ' rows.
            lbStoredProcs.Items.Clear()
            cmbSecurity.Items.Clear()

            While reader.Read()
                ' Every active-list name goes into lbActiveSPs. Only debug, sa or admin-bypass
                ' sessions also get it in cmbSecurity.
                lbActiveSPs.Items.Add(reader(StringTable.ReadString(110514)))
                If DictionaryAddIn.IsDebugMode Or Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSaUser.Value = True Or DictionaryAddIn.IsAdminBypass Then

                    cmbSecurity.Items.Add(reader(StringTable.ReadString(110514)))

                End If

            End While
            reader.Close()

            txtTGPEScript.BackColor = Color.White
            scriptSettings.IsDirty = False
        Catch ex As Exception
            Dim message As Boolean
            message = DictionaryAddIn.ShowMessage("Error => " & ex.Message, "Error", 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try
    End Sub

    ''' <summary>
    ''' Emptying the title and description raises their TextChanged handlers, which blank
    ''' FriendlyName and Purpose and set IsDirty. LoadScripts resets IsDirty when it succeeds.
    ''' ResetText resets the PropertyGrid control's own Text, not scriptSettings.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click

        txtSearch.Text = ""
        txtSPSearch.Text = ""
        txtSQLTitle.Text = ""

        txtTGPEDescription.Text = ""
        txtTGPEScript.Text = ""
        PropertyGrid1.ResetText()
        Me.LoadScripts()

    End Sub

    ''' <summary>
    ''' Searches base procedure names containing the typed text and replaces lbStoredProcs with the
    ''' results. The text is upper-cased, trimmed and wrapped in wildcards, so "cust" becomes
    ''' "%CUST%". A blank box shows a prompt and runs no query.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim cmd As New SqlCommand
        Dim qryStr As String
        If txtSearch.Text.Trim = "" Then

            Dim dlgres As DialogResult
            dlgres = MessageBox.Show("Please enter a stored procedure name", "Wizard Sherlock")

            Exit Sub
        End If
        Try
            Dim reader As SqlDataReader
            qryStr = "select distinct Name From SY04000 where TypeName = 'SP BASE' and Name like @SearchText order by Name"
            cmd.Parameters.AddWithValue("@SearchText", "%" & txtSearch.Text.ToUpper.Trim & "%")
            cmd.CommandType = CommandType.Text
            cmd.CommandText = qryStr
            cmd.Connection = DictionaryAddIn.Connection
            reader = cmd.ExecuteReader
            lbStoredProcs.Items.Clear()
            While reader.Read()
                Dim index As Integer = lbStoredProcs.Items.Add(reader(StringTable.ReadString(91373)))
            End While
            reader.Close()

        Catch ex As Exception
            DictionaryAddIn.ShowMessage("Error => " & ex.Message, "Error Occured When Searching List of Displayed SQL Items", 0, 0, "", Nothing, StringTable.ReadString(12546))
        End Try

    End Sub

    ''' <summary>
    ''' Keeps Panel2 as wide as the left pane of SplitContainer1 whenever Panel1 resizes.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        Panel2.Width = SplitContainer1.Panel1.Width
    End Sub

    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
    End Sub

    ''' <summary>
    ''' Enter runs the same search as the button. KeyEventArgs is passed where the handler takes
    ''' plain EventArgs.
    ''' </summary>
    Private Sub txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSearch.KeyUp

        If e.KeyCode = Keys.Enter Then
            btnSearch_Click(sender, e)
        End If
    End Sub

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
    End Sub


    ''' <summary>
    ''' Draws a 1-based row number in each row header, so row index 0 shows "1". The text is placed
    ''' 10 pixels right and 4 pixels down from the row's top-left corner, in the header fore color.
    ''' sender is used late-bound, so it must be a DataGridView.
    ''' </summary>
    Private Sub dgvExecSecurity_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)

        Dim headerColor As Color = sender.RowHeadersDefaultCellStyle.ForeColor
        ' A new brush is created and disposed for every painted row.
        Using b As SolidBrush = New SolidBrush(headerColor)
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, b, e.RowBounds.Location.X + 10, e.RowBounds.Location.Y + 4)
        End Using
    End Sub


End Class
End Namespace
