' Reads SQL Server catalog metadata over the shared connection from CO_advTitaniumGP_TitaniumGP to
' fill the script tree and procedure lists, to look up an object's type or extended property, and
' to search stored procedures by name. CO_ReloadSPs is the central refresh: Clear calls it, and
' Save runs CO_SaveSettings and then Clear, so each save ends with reset fields and reloaded
' lists. Description edits are copied into CO_SQLLibAppSet and flagged as changed, while reload
' and Cancel reset that flag. The two lookup helpers swallow every error and return an empty
' string, while reload and search report failures through CO_advMessage.
Imports Microsoft.Dexterity.Applications

Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLLibrary
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the property value for a dbo object, or "" when no row comes back or anything
    ''' throws. A Nothing objectType or childName throws inside the Try, so it also yields "".
    ''' </summary>
    Private Function CO_GetExtendedProperty(ByVal propertyName As String, ByVal objectType As String, ByVal objectName As String, Optional ByVal childName As String = "") As String
        Dim result As String
        Dim cmd As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader
        Dim sql As String
        result = ""
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandType = CommandType.Text

            ' CONVERT to varchar(3839) truncates longer values, and ISNULL turns a NULL value into
            ' an empty string.
            sql = "SELECT CONVERT(varchar(3839), ISNULL(value, '')) AS value " & vbCrLf & "FROM fn_listextendedproperty(@propertyName, 'SCHEMA', 'dbo', @objectType, @objectName, default, default)"

            ' The parameter-level query is added only when objectType trims and uppercases to
            ' PROCEDURE. For other types childName is ignored. Only the first row is read, so when
            ' both the procedure and its parameter carry the property, just one of the two values
            ' is returned.
            If childName.Trim <> "" And objectType.ToUpper.Trim = "PROCEDURE" Then
                sql = sql & vbCrLf & "UNION ALL SELECT CONVERT(varchar(3839), ISNULL(value, '')) " & vbCrLf & "FROM fn_listextendedproperty(@propertyName, 'SCHEMA', 'dbo', 'PROCEDURE', @objectName, 'PARAMETER', @childName)"
            Else
                sql = sql & vbCrLf
            End If
            cmd.CommandText = sql
            ' Nothing for propertyName or objectName is replaced with "" so the parameter has a
            ' value.
            cmd.Parameters.AddWithValue("@propertyName", If(propertyName, ""))
            cmd.Parameters.AddWithValue("@objectType", objectType)
            cmd.Parameters.AddWithValue("@objectName", If(objectName, ""))
            cmd.Parameters.AddWithValue("@childName", childName)
            reader = cmd.ExecuteReader
            If reader.Read = True Then result = reader("value").ToString.Trim
            reader.Close()
            cmd.Dispose()
        Catch ex As Exception
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Returns sys.objects.type_desc for the name, for example SQL_STORED_PROCEDURE. An unknown
    ''' name makes OBJECT_ID return NULL, so no row matches and the result is "".
    ''' </summary>
    Private Function CO_GetObjectType(ByVal objectName As String) As String
        Dim result As String : Dim cmd As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader : Dim sql As String
        result = ""
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandType = CommandType.Text
            sql = "SELECT type_desc FROM sys.objects where object_id = OBJECT_ID(@objectName)"
            cmd.CommandText = sql
            cmd.Parameters.AddWithValue("@objectName", objectName.Trim)
            reader = cmd.ExecuteReader
            If reader.Read = True Then result = reader("type_desc").ToString.Trim
            reader.Close() : cmd.Dispose()
        Catch ex As Exception
        End Try
        Return result
    End Function

    Private Sub CO_btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CO_btnSave.Click
        ' The order matters: settings are saved before Clear wipes the text boxes and reloads the
        ' lists.
        CO_SaveSettings() : CO_btnClear_Click(sender, e)
    End Sub

    Private Sub CO_txtTGPEDescription_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_txtTGPEDescription.TextChanged
        ' Every keystroke copies the text into the settings object and marks it changed.
        CO_SQLLibAppSet.CO_Description = CO_txtTGPEDescription.Text
        CO_SQLLibAppSet.CO_SettingsChanged = True
    End Sub

    Private Sub CO_btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnCancel.Click
        ' Only the flag is cleared; CO_Description keeps whatever was last typed.
        CO_SQLLibAppSet.CO_SettingsChanged = False
    End Sub

    Private Sub CO_btnReload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnReload.Click
        CO_ReloadSPs()
    End Sub

    ''' <summary>
    ''' Builds the schema-grouped view tree from the first query and the procedure lists from the
    ''' second, then marks settings unchanged.
    ''' </summary>
    Private Sub CO_ReloadSPs()
        Dim cmd, cmd2 As New SqlClient.SqlCommand : Dim reader As IDataReader
        Dim sql As String : Dim schemaNode, scriptNode As TreeNode
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            CO_sConn = CO_advTitaniumGP_TitaniumGP.CO_sConn
            sql = "select v.name, CONVERT(varchar(3839), ISNULL(ex.Value, '')) as tgp_comment," & vbCrLf
            sql = sql + "v.schema_id, SCHEMA_NAME(v.schema_id) as schema_name, v.type_desc, " & vbCrLf
            sql = sql + "object_definition(v.object_id) as define, v.Create_Date " & vbCrLf
            sql = sql + "from sys.views v " & vbCrLf
            ' The left join keeps views that have no matching property row, and their tgp_comment
            ' becomes "" through ISNULL.
            sql = sql + "left join fn_listextendedproperty ('tgp_MS_Description',NULL,NULL,NULL,NULL,NULL,NULL) ex " & vbCrLf
            sql = sql + " on ex.name = v.name and ex.objname = v.name " & vbCrLf
            sql = sql + "where is_ms_shipped = 0 " & vbCrLf
            sql = sql + "order by SCHEMA_NAME(v.schema_id), v.name"
            cmd.Connection = CO_sConn
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            reader = cmd.ExecuteReader
            ' The rows are read first and the reader closed: CO_CheckSPSecurity below runs its own reader on the same connection.
            Dim views As New DataTable : views.Load(reader) : reader.Close() : reader = views.CreateDataReader()
            CO_tvScripts.Nodes.Clear()
            CO_lbActiveSPs.Items.Clear()
            CO_lbStoredProcs.Items.Clear()

            While reader.Read = True
                ' A view is listed for power users, sa users, sysadmins, or when
                ' CO_CheckSPSecurity accepts its name. Because Or evaluates every operand, the
                ' security check runs for each view even for privileged users.
                If Dynamics.Globals.PowerUser.Value = True Or _
                  Dynamics.Globals.SqlSaUser.Value = True Or _
                  CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin = True Or _
                  CO_advTitaniumGP_TitaniumGP.CO_CheckSPSecurity(reader("name")) = True Then
                    ' One bold top-level node per schema, keyed by the schema name, with its text
                    ' padded by four spaces. Rows arrive sorted by schema, so each schema's views
                    ' are added under it in name order.
                    If CO_tvScripts.Nodes.ContainsKey(reader("schema_name")) = False Then
                        schemaNode = CO_tvScripts.Nodes.Add(reader("schema_name"), reader("schema_name") + Space(4))
                        schemaNode.NodeFont = New Font(FontFamily.GenericSansSerif, 9, FontStyle.Bold)
                    End If
                    scriptNode = CO_tvScripts.Nodes(reader("schema_name")).Nodes.Add(reader("name"), reader("name"))
                    ' The Tag carries type_desc so later code can tell what kind of object the
                    ' node holds.
                    scriptNode.Tag = reader("type_desc")
                End If
            End While
            CO_tvScripts.ExpandAll()
            reader.Close()
            ' Procedures with no cached plan still appear, with a NULL plan_handle. A procedure
            ' with several cached plans comes once per plan and is listed once.
            sql = "SELECT plan_handle, name " + vbCrLf + _
                "FROM sys.procedures p " + vbCrLf + _
                "LEFT JOIN sys.dm_exec_cached_plans c " + vbCrLf + _
                "ON p.object_id = c.objid " + vbCrLf + _
                "ORDER BY name ASC"
            cmd.CommandType = CommandType.Text
            cmd.CommandText = sql
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            reader = cmd.ExecuteReader
            CO_lbStoredProcs.Items.Clear()
            CO_cmbSecurity.Items.Clear()
            While reader.Read = True
                ' Contains keeps each procedure name once, however many plan rows it has.
                If Not CO_lbActiveSPs.Items.Contains(reader("name")) Then CO_lbActiveSPs.Items.Add(reader("name"))
                If Dynamics.Globals.PowerUser.Value = True Or _
                  Dynamics.Globals.SqlSaUser.Value = True Or _
                  CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin = True Then
                    ' Only privileged users get names in the security combo; for others it stays
                    ' empty after the Clear above.
                    If Not CO_cmbSecurity.Items.Contains(reader("name")) Then CO_cmbSecurity.Items.Add(reader("name"))
                End If
            End While
            reader.Close()
            CO_txtTGPEScript.BackColor = Color.White
            CO_SQLLibAppSet.CO_SettingsChanged = False
        Catch ex As Exception
            ' The message reports the failure; the lists keep whatever was filled before the
            ' exception.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Unable to load SP Views." + vbCrLf + ex.Message, "[ .NET Error - CO_advTitaniumGP_frmSQLLibrary - CO_ReloadSPs() ]", 3, 0)
        End Try
    End Sub

    Private Sub CO_btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnClear.Click
        CO_txtSearch.Text = ""
        CO_txtSPSearch.Text = ""
        CO_txtSQLTitle.Text = ""
        CO_txtTGPEDescription.Text = ""
        CO_txtTGPEScript.Text = ""
        CO_PropertyGrid1.ResetText()
        ' Clearing always ends with a full reload of the tree and lists.
        CO_ReloadSPs()
    End Sub

    Private Sub CO_btnSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnSearch.Click
        Dim cmd As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader
        Dim sql As String
        ' An empty or whitespace-only search shows a message and runs no query.
        If CO_txtSearch.Text.Trim = "" Then
            Dim answer As DialogResult = MessageBox.Show("Search ""Value"" cannot be empty...", "Stored Procedure Library")
        Else
            Try
                ' The term is wrapped in % wildcards, so any % or _ the user types also acts as a
                ' LIKE wildcard. In 'tgp_%' the underscore matches any single character. The join
                ' to sql_modules and the GROUP BY return each matching procedure name once.
                sql = "SELECT Sys.procedures.name FROM Sys.procedures INNER JOIN sys.sql_modules ON Sys.procedures.object_id = sys.sql_modules.object_id" + vbCrLf _
                + "WHERE (Sys.procedures.name Like '%' + @search + '%') and Sys.procedures.name not like 'tgp_%'" + vbCrLf _
                + "GROUP BY Sys.procedures.Name" + vbCrLf _
                + "ORDER BY Sys.procedures.Name "
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sql
                cmd.Parameters.AddWithValue("@search", CO_txtSearch.Text.ToUpper.Trim)
                ' The connection is not opened here, so this relies on CO_sConn already being
                ' open, as CO_ReloadSPs leaves it.
                cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                reader = cmd.ExecuteReader()
                CO_lbStoredProcs.Items.Clear()

                While reader.Read = True
                    CO_lbStoredProcs.Items.Add(reader("Name"))
                End While
                reader.Close()
            Catch ex As Exception
                Dim shown As Boolean = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Unable to execute search..." + vbCrLf + ex.Message, "[ .NET Error - CO_advTitaniumGP_frmSQLLibrary - CO_btnSearch_Click(ByVal e As Object, ByVal g As System.EventArgs) Handles CO_btnSearch.Click ]", 3, 0)
            End Try 'try to add the procedures that match the search criteria to the list
        End If
    End Sub

    Private Sub CO_Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_Panel1.Resize
        ' Keeps Panel2 as wide as the split container's left panel whenever Panel1 resizes.
        CO_Panel2.Width = CO_SplitContainer1.Panel1.Width
    End Sub

    Private Sub CO_txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CO_txtSearch.KeyPress
    End Sub

    Private Sub CO_txtSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles CO_txtSearch.KeyUp
        ' Enter runs the same search as the button, passing the KeyEventArgs through as the
        ' EventArgs.
        If e.KeyCode = Keys.Enter Then CO_btnSearch_Click(sender, e)
    End Sub

    Private Sub CO_txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_txtSearch.TextChanged
    End Sub

    ''' <summary>
    ''' Draws a 1-based row number in the row header, so row index 0 shows "1", at 5 pixels right
    ''' and 3 down from the row's top-left corner.
    ''' </summary>
    Private Sub CO_dgvExecSecurity_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Dim rowBrush As SolidBrush
        ' sender is late-bound here, so this line needs a grid that has
        ' RowHeadersDefaultCellStyle.
        rowBrush = New SolidBrush(sender.RowHeadersDefaultCellStyle.ForeColor)
        Try
            e.Graphics.DrawString((e.RowIndex + 1).ToString, e.InheritedRowStyle.Font, rowBrush, e.RowBounds.Location.X + 5, e.RowBounds.Location.Y + 3)
        Finally
            ' The brush is disposed in Finally, so a failed DrawString still releases it.
            If rowBrush IsNot Nothing Then rowBrush.Dispose()
        End Try
    End Sub
End Class
End Namespace
