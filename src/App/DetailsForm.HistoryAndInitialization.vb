' Drives a details form that lets the user pick a stored procedure, generate input fields for it,
' and view its history. The Load handler fills txtSPName's suggestions and ServiceProviderTree
' with procedures grouped by schema, then fills ListAll with column names and data types.
' ExecuteClick then takes the chosen name from txtSPName, builds its parameter controls in Panel1
' and locks the name box. LoadHistory reads history rows for that same name. Every query runs on
' DictionaryAddIn.Connection, and InitializeForm calls EnsureConnected before any of them.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Shell
Imports System.Data.SqlClient
Imports GPConnNet
Imports TenTec.Windows.iGridLib
Imports System.Threading
Imports Microsoft.Dexterity.Bridge
Imports System.Drawing.Printing
Imports System.IO
Imports System.Data.Common
Imports DynamicDotNetTWAIN
Imports System.Xml.Serialization
Imports System.Drawing.Imaging
Imports System.Xml.XPath
Imports System.Data.SqlTypes
Imports System.Security.AccessControl
Imports System.Security.Permissions
Imports System.Net.Http.Headers
Imports System.ServiceModel.Channels
Imports System.Web.Services


Namespace App
    Partial Friend Class DetailsForm
        Inherits Microsoft.Dexterity.Shell.DexUIForm


        Private Sub ExecuteClick()
            Try
                ' When the trimmed name equals this string table entry, _executionSummary is
                ' emptied first, and processing still goes on to the checks below.
                If txtSPName.Text.Trim = StringTable.ReadString(4139668) Then
                    _executionSummary = ""
                End If


                ' A name made only of spaces trims to empty, so it is rejected here before any
                ' controls are built.
                If txtSPName.Text.Trim = "" Then
                    Dim result As DialogResult = MessageBox.Show("Fill SP Name Field", "No Input", MessageBoxButtons.OK, MessageBoxIcon.Stop)
                    Exit Sub
                End If
                ' The label shows the text as typed, but BuildFieldControls gets the trimmed name.
                lblSP.Text = txtSPName.Text
                'Execute the SP Name
                BuildFieldControls(txtSPName.Text.Trim, Me.Panel1, "SQLExec")

                ' Locking and greying the name box after the fields are built keeps the generated
                ' controls in Panel1 tied to the name shown in lblSP.
                btnExecute.Enabled = True
                txtSPName.Enabled = False
                txtSPName.BackColor = SystemColors.Control
                Panel4.BackColor = SystemColors.Control
                ServiceProviderTree.Visible = False
                ListView1.Visible = False
                ToolStripStatusLabel1.Text = "SP Selected"
            Catch ex As Exception
                ' Errors are only shown, so any control changes made before the failure stay in
                ' place.
                Dim X = DictionaryAddIn.ShowMessage("Error." & ex.Message, "Problem")
            End Try
        End Sub

        Private Sub LoadHistory(sender As Object, e As EventArgs) Handles btnRefreshHistory.Click
            Dim strSQL As String
            Dim sqlHisCmd As New SqlCommand
            Dim dgvHisReader As SqlDataReader
            Dim bdHis As New BindingSource
            ' The trimmed name sits between two string table fragments, and its single quotes are
            ' doubled so that a name such as a'b becomes a''b inside the quoted text.
            strSQL = StringTable.ReadString(4139846) & txtSPName.Text.Trim.Replace("'", "''") & StringTable.ReadString(4140378)
            Try
                sqlHisCmd.Connection = DictionaryAddIn.Connection
                sqlHisCmd.CommandText = strSQL
                sqlHisCmd.CommandType = CommandType.Text
                dgvHisReader = sqlHisCmd.ExecuteReader

                Dim historyTable As New DataTable
                ' Load copies every row into the DataTable, so the grid does not depend on the
                ' reader once it is closed below.
                historyTable.Load(dgvHisReader)
                ' The grid is bound to the BindingSource first, then the source is given the
                ' table, and this is where the columns appear.
                dgvHistory.DataSource = bdHis
                bdHis.DataSource = historyTable
                dgvHisReader.Close()

            Catch ex As Exception
                Dim X = DictionaryAddIn.ShowMessage("Error: " & ex.Message, StringTable.ReadString(4140590))
            End Try
        End Sub

        ''' <summary>
        ''' Clicking the form background hides the procedure tree and the search list, just as
        ''' choosing a procedure in ExecuteClick does.
        ''' </summary>
        Private Sub HideSearchResults(sender As Object, e As EventArgs) Handles Me.Click
            ServiceProviderTree.Visible = False
            ListView1.Visible = False
        End Sub

        ''Make a Suggest List 


        Private Sub InitializeForm(sender As Object, e As System.EventArgs) Handles MyBase.Load
            Dim print As New ScriptExportSettings
            Dim cnLog As New SqlConnection
            Dim sqlSQLls1 As SqlCommand = New SqlCommand
            Dim sqlSQLls2 As SqlCommand = New SqlCommand
            Dim sqlRd1 As SqlDataReader
            Dim sqlString As String

            Dim index As Integer = 0
            Dim MatchBox As New AutoCompleteStringCollection
            ' Each toolbar button gets its image above its text and a size of 58 wide by 74 high.
            btnExecute.ImageAlign = ContentAlignment.TopCenter
            btnExecute.TextAlign = ContentAlignment.BottomCenter
            btnExecute.Size = New Point(58, 74)
            btnClear.ImageAlign = ContentAlignment.TopCenter
            btnClear.TextAlign = ContentAlignment.BottomCenter
            btnClear.Size = New Point(58, 74)
            btnCancel.ImageAlign = ContentAlignment.TopCenter
            btnCancel.TextAlign = ContentAlignment.BottomCenter
            btnCancel.Size = New Point(58, 74)
            btnExcel.ImageAlign = ContentAlignment.TopCenter
            btnExcel.TextAlign = ContentAlignment.BottomCenter
            btnExcel.Size = New Point(58, 74)
            btnConfig.ImageAlign = ContentAlignment.TopCenter
            btnConfig.TextAlign = ContentAlignment.BottomCenter
            btnConfig.Size = New Point(58, 74)
            tmrSQLExec.Enabled = False
            ' The timer is left off here, with a 150 ms interval ready for when it is started.
            tmrSQLExec.Interval = 150
            DictionaryAddIn.EnsureConnected(False)
            ' cnLog refers to the shared add-in connection and is used for the column query
            ' further down.
            cnLog = DictionaryAddIn.Connection

            btnExcel.Enabled = False
            ToolStripStatusLabel1.Text = "SQL 2 Dynamics Tool is Loading Successfully "
            Try

                ' These keys ("folder", "file", "sp") are the image names used by the tree nodes
                ' added below.
                ImageList1.Images.Add("folder", ImageResources.tab_folder)
                ImageList1.Images.Add("file", ImageResources.tab_list_packages)
                ImageList1.Images.Add("sp", ImageResources.tab_page_dynamic)


                sqlString = "SELECT  distinct(routines.ROUTINE_NAME) FROM INFORMATION_SCHEMA.ROUTINES routines  WHERE routines.ROUTINE_TYPE = 'PROCEDURE' ORDER BY routines.ROUTINE_NAME"
                sqlString = "select distinct(specific_name) ,routine_schema  from information_schema.routines where routine_type = 'PROCEDURE'"
                sqlString = sqlString + ""
                sqlString = sqlString + ""
                sqlString = sqlString + ""
                ' The company label comes from the last two characters of the procedure name, so a
                ' name ending in "10" is labelled ADMIN and one ending in "22" is labelled TWO.
                sqlString = sqlString + " select distinct(specific_name),routine_schema ,case when right(specific_name,2)in('12','11','10') then 'ADMIN' when right(specific_name,2)in ('22','20')then 'TWO' when right(specific_name,2)in('01')then 'Contoso'  else 'DYNAMICS' end as company "
                ' s_Name_count counts the rows in cd_data_columns whose s_name equals the
                ' procedure name.
                sqlString = sqlString + " ,(select count(s_name) from cd_data_columns col where col.s_name =SPECIFIC_NAME) s_Name_count,routine_definition  "
                sqlString = sqlString + " from information_schema.routines where routine_type = 'PROCEDURE' "
                sqlString = sqlString + " "
                With sqlSQLls1
                    .CommandType = System.Data.CommandType.Text
                    .CommandText = sqlString
                    .Connection = DictionaryAddIn.Connection
                    sqlRd1 = sqlSQLls1.ExecuteReader()
                End With

                While sqlRd1.Read
                    ' Or evaluates every operand, so IsLicensed runs for each row even when debug
                    ' mode, the sa user or the admin bypass already admits it.
                    If DictionaryAddIn.IsDebugMode Or Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSaUser.Value Or DictionaryAddIn.IsAdminBypass Or DictionaryAddIn.IsLicensed(CStr(sqlRd1("SPECIFIC_NAME"))) Then

                        txtSPName.AutoCompleteCustomSource.Add(CStr(sqlRd1("SPECIFIC_NAME")))

                        ' Rows are keyed by schema, so only the first procedure seen in a schema
                        ' creates its bold folder node, and later ones reuse it.
                        If Not ServiceProviderTree.Nodes.ContainsKey(CStr(sqlRd1.Item("ROUTINE_SCHEMA"))) Then
                            With ServiceProviderTree.Nodes.Add(CStr(sqlRd1.Item("ROUTINE_SCHEMA")), CStr(sqlRd1.Item("ROUTINE_SCHEMA") + StringTable.ReadString(862344)), "folder")
                                .NodeFont = New Font(ServiceProviderTree.Font, System.Drawing.FontStyle.Bold)
                                .ForeColor = System.Drawing.Color.CornflowerBlue
                            End With
                        End If
                        ' The child node is keyed and labelled by the procedure name, and its Tag
                        ' holds the full routine definition. Its image is "file" or "sp",
                        ' depending on a property of the definition compared with a string table
                        ' value.
                        CType(ServiceProviderTree.Nodes(sqlRd1.Item("ROUTINE_SCHEMA")).Nodes.Add(sqlRd1("SPECIFIC_NAME"), sqlRd1("SPECIFIC_NAME"), IIf(CallByName(sqlRd1("routine_definition"), StringTable.ReadString(113801), CallType.Get) = StringTable.ReadString(842010), "file", "sp")), TreeNode).Tag = sqlRd1("routine_definition")
                    End If
                End While
                sqlRd1.Close()


                txtSPName.AutoCompleteSource = AutoCompleteSource.CustomSource
                txtSPName.AutoCompleteMode = AutoCompleteMode.SuggestAppend

                ' Grouping by name and type gives one row per distinct pair across all tables, so
                ' a column name used with two types is listed twice.
                sqlString = "select COLUMN_NAME , DATA_TYPE from INFORMATION_SCHEMA.COLUMNS group by COLUMN_NAME, DATA_TYPE"
                sqlString = sqlString + "   "
                sqlString = sqlString + "   "
                Try
                    With sqlSQLls1
                        .Connection = cnLog
                        .CommandText = sqlString
                        .CommandType = System.Data.CommandType.Text
                        sqlRd1 = sqlSQLls1.ExecuteReader()
                    End With
                    txtSPName.AutoCompleteCustomSource.Clear()
                    MatchBox.Clear()
                    ListAll.Clear()
                    ListAll.View = View.Details
                    Dim column1 As ColumnHeader = ListAll.Columns.Add("COLUMN_NAME")
                    Dim column = ListAll.Columns.Add("DATA_TYPE")
                    ' Column 0 (name) is 200 wide and column 1 (type) is 400 wide.
                    ListAll.Columns.Item(0).Width = 200
                    ListAll.Columns.Item(1).Width = 400


                    While sqlRd1.Read
                        index = index + 1

                        Dim columnItem As ListViewItem = ListAll.Items.Add(New ListViewItem(New String() {sqlRd1.Item("COLUMN_NAME").ToString.Trim, sqlRd1.Item("DATA_TYPE").ToString.Trim}))
                    End While
                    sqlRd1.Close()
                Catch ex As Exception
                    ' A failure here is reported, but the outer block then goes on to set the
                    ' database label and build the tree view.
                    Dim X As DialogResult = MessageBox.Show("Error: " & ex.Message, StringTable.ReadString(4142122))
                End Try


                lblExecuteOn.Text = "SQL on:  " + DictionaryAddIn.DatabaseName.ToString.Trim

                ' ExpandAll opens every schema folder so all permitted procedures are visible at
                ' once.
                ServiceProviderTree.ExpandAll()
                ' Each context menu entry is wired to its handler at creation, so nothing else
                ' needs to subscribe them.
                Dim tstrip As ToolStripItem = _gridContextMenu.Items.Add("Copy Column Name", ImageResources.tab_copy, AddressOf CopyTextToClipboard)
                _gridContextMenu.Items.Add("Copy Changes Folders", ImageResources.tab_action_paste, AddressOf PasteCleanedText)

            Catch ex As Exception
                Dim x = DictionaryAddIn.ShowMessage(StringTable.ReadString(4115963) & ex.Message, StringTable.ReadString(4142252))
            Finally
                ' Focus returns to the name box whether loading succeeded or failed, so the user
                ' can start typing right away.
                txtSPName.Select()
            End Try


        End Sub

        Private Sub HandleUnusedEvent(sender As Object, e As EventArgs)

        End Sub

    End Class
End Namespace
