' Paints row numbers, shows server messages, clears the form, and looks up a stored procedure's
' header details and saved script history. Server messages build up in CO_cInfoMessage and are
' copied into CO_rtResults. The clear button empties that buffer along with the rest of the form
' state. Header and history lookups run parameterized queries on the shared connection
' CO_advTitaniumGP_TitaniumGP.CO_sConn. CO_ParameterChanged sets a flag that the clear button
' checks before discarding anything, and the clear button resets it.
Option Strict Off
Option Explicit On

Imports System
Imports Dialogs = Microsoft.Dexterity.Applications.Dialogs
Imports Forms = System.Windows.Forms
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports System.Data.SqlClient


Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_dvgTGPExecute_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        ' Option Strict Off lets sender, typed Object, be read late-bound as the grid, so the
        ' number is painted in the row-header fore colour.
        Using Brush As New System.Drawing.SolidBrush(sender.RowHeadersDefaultCellStyle.ForeColor)
            ' Rows are numbered from 1, so RowIndex 0 shows "1", drawn 2 px right and 4 px down
            ' from the row's top-left corner. Mono can hand a row style without a font; the grid's own font stands in.
            e.Graphics.DrawString((e.RowIndex + 1).ToString(), If(e.InheritedRowStyle.Font, CType(sender, DataGridView).Font), Brush, e.RowBounds.Location.X + 2, e.RowBounds.Location.Y + 4)
        End Using
    End Sub

    ''' <summary>
    ''' Handles SqlInfoMessage events, such as PRINT output. The text builds up across calls, so the
    ''' box shows every message since the last clear.
    ''' </summary>
    Public Sub CO_cn_InfoMessage(ByVal sender As Object, ByVal e As System.Data.SqlClient.SqlInfoMessageEventArgs)
        CO_cInfoMessage = CO_cInfoMessage + e.Message + vbCrLf

        ' The whole buffer replaces the box text rather than being appended, which keeps the box
        ' equal to CO_cInfoMessage.
        CO_rtResults.Text = CO_cInfoMessage

        ' This reads as (Name = "CO_tpResults") = False, so the tab switches only when another tab
        ' is showing.
        If CO_tcExecute.SelectedTab.Name = "CO_tpResults" = False Then
            CO_tcExecute.SelectedTab = CO_tcExecute.TabPages("CO_tpResults")
        Else
        End If

        ' Pumps pending window messages so the new text and tab are painted before control returns
        ' to the code that raised the message.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub CO_ProgressBarOn()
    End Sub

    Public Sub CO_ProgressBarOff()
    End Sub

    Private Sub CO_ParameterChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' This flag is what makes the clear button ask before wiping the form.
        CO_IsParameterChanged = True
    End Sub

    Private Sub CO_btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnClear.Click
        ' If parameters were edited, Yes leaves the form untouched and No falls through to the
        ' full reset.
        If CO_IsParameterChanged = True Then
            Select Case MessageBox.Show("Click ""Yes"" : shows the current SP name and selected parameters." _
                                & vbCrLf & "Click ""No"" : clears all fields." _
                                , "Some parameters have been changed, save them?", MessageBoxButtons.YesNo,
                                  MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case Windows.Forms.DialogResult.Yes
                    Exit Sub
            End Select
        End If

        CO_btnExecute.Enabled = True
        CO_chkRollback.Enabled = True

        CO_txtSPName.Text = ""
        CO_txtSPName.BackColor = System.Drawing.Color.White

        CO_Panel4.BackColor = System.Drawing.Color.White

        ' Removing the generated parameter controls leaves both panels empty until a procedure is
        ' selected again.
        CO_Panel1.Controls.Clear()
        CO_Panel2.Controls.Clear()
        CO_Panel1.Enabled = True
        CO_Panel2.Enabled = True
        CO_IsParameterChanged = False
        CO_lblSPDescription.Text = ""

        CO_tcExecute.SelectedTab = CO_tcExecute.TabPages("CO_tpHistory")
        CO_ToolStripStatusLabel1.Text = ""
        CO_txtSPName.Enabled = True

        CO_dgvHistory.DataSource = Nothing
        CO_ToolStripStatusLabel1.Text = "Ready"
        CO_lblSP.Text = ""
        ' With the buffer emptied, the next server message starts a fresh results text instead of
        ' adding to old output.
        CO_cInfoMessage = ""
        CO_btnExcel.Enabled = True
        CO_tvSPs.Visible = True
        CO_ListView1.Visible = True
        CO_tvSPs.SelectedNode = Nothing
        CO_iResultSets = 0
        CO_rtResults.Text = ""

        CO_iErrors = False

        CO_sOwnScript = ""

        CO_txtSPName.Select()
    End Sub
    ''' <summary>
    ''' Fills the version label from the procedure's modify_date and the description label from the
    ''' temp table #VSASV, both found by the same name.
    ''' </summary>
    Private Sub CO_ShowSPHeaderInfo(ByVal procedureName As String)
        Dim m_cmdSelect As SqlCommand
        Dim m_rsSelect As SqlDataReader
        Dim MyExecuteSQLStr As String

        m_cmdSelect = New SqlCommand

        Try

            ' OBJECT_ID finds the procedure by its name with or without its schema (MyProc or
            ' dbo.MyProc); the parameters query takes the name without it.
            MyExecuteSQLStr = "select modify_date as [Modified Date],schema_name(schema_id) +'.'+name as Name" _
                              & " from [sys].[procedures]" _
                            & " where object_id = OBJECT_ID(@SPName)"

            m_cmdSelect.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn

            m_cmdSelect.CommandText = MyExecuteSQLStr
            m_cmdSelect.CommandType = Data.CommandType.Text
            ' A Nothing name is sent as an empty string; OBJECT_ID then gives NULL, no row
            ' matches, and the label reads No Information Found.
            m_cmdSelect.Parameters.AddWithValue("@SPName", If(procedureName, ""))
            m_rsSelect = m_cmdSelect.ExecuteReader()

            If m_rsSelect.Read Then
                CO_lblVersion.Text = "Version: " + m_rsSelect.Item("Modified Date")

            Else
                CO_lblVersion.Text = "No Information Found"
            End If

            ' The reader is closed before the next ExecuteReader, since a connection without
            ' multiple active result sets allows only one open reader.
            m_rsSelect.Close()


            'Info VB
            MyExecuteSQLStr = "select [VB] from dbo.[#VSASV]" _
                        & " where [NomeApplicazione] = @SPName"

            ' The command is reused, so the @SPName added above stays bound for this query too.
            ' #VSASV is a session temp table, so it must already exist on this same connection.
            m_cmdSelect.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            m_cmdSelect.CommandText = MyExecuteSQLStr
            m_cmdSelect.CommandType = Data.CommandType.Text
            m_rsSelect = m_cmdSelect.ExecuteReader()

            If m_rsSelect.Read Then
                CO_lblSPDescription.Text = "Description: " + m_rsSelect.Item("VB")

            Else
                CO_lblSPDescription.Text = "No Information Found"
            End If

            m_rsSelect.Close()

        Catch Exception As Exception
            ' A failure in either query ends here, and any label set by the first query keeps its
            ' new value.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " + Exception.Message, "Error Execute Select", MessageBoxButtons.OK,
                                   MessageBoxIcon.Exclamation, "")
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Checks the typed name, builds the parameter inputs into CO_Panel1, then returns the form to
    ''' its idle look.
    ''' </summary>
    Private Sub CO_SPName_Selected()

        Try
            ' The name SPAVANZATE throws away any stored own script before the selection
            ' continues.
            If CO_txtSPName.Text.Trim = "SPAVANZATE" Then
                CO_sOwnScript = ""
            End If

            If CO_txtSPName.Text.Trim = "" Then
                MessageBox.Show("No Name of Stored Procedure", "Execute SQL", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If

            ' The label gets the untrimmed text, while the parameter lookup uses the trimmed name.
            CO_lblSP.Text = CO_txtSPName.Text

            CO_ShowParameters(CO_txtSPName.Text.Trim, CO_Panel1, "DYNAMICS")

            ' These lines run only if CO_ShowParameters returns without throwing. Otherwise the
            ' catch shows the error and these controls keep their previous state.
            CO_btnExecute.Enabled = True
            CO_txtSPName.Enabled = True
            CO_txtSPName.BackColor = System.Drawing.SystemColors.Control
            CO_Panel4.BackColor = System.Drawing.SystemColors.Control
            CO_tvSPs.Visible = True
            CO_ListView1.Visible = True
            CO_ToolStripStatusLabel1.Text = "Ready"

        Catch Exception As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " + Exception.Message, "Error Execute Select", MessageBoxButtons.OK,
                                   MessageBoxIcon.Exclamation, "")
            Exit Sub
        End Try

    End Sub


    ''' <summary>
    ''' Lists saved script rows for the trimmed procedure name. An empty name matches only rows
    ''' whose OBJECT_NAME is empty.
    ''' </summary>
    Private Sub CO_btnRefreshHistory_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_btnRefreshHistory.Click
        Dim m_dsList As BindingSource
        Dim m_cmdExecute As SqlCommand
        Dim m_rsSelect As SqlDataReader
        Dim MyExecuteSQLStr As String
        Dim m_dtList As DataTable

        m_cmdExecute = New SqlCommand
        m_dsList = New BindingSource

        MyExecuteSQLStr = "SELECT  [CreationDate]" _
                        & ",[TSQLStatement]" _
                        & ",[OBJECT_NAME]" _
                      & " FROM [xx_uaframGP].[DBO].[CO_ADCORESQLSCRIPT] " _
                      & " WHERE [OBJECT_NAME] = @ObjectName"

        Try


            m_cmdExecute.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            m_cmdExecute.CommandText = MyExecuteSQLStr
            m_cmdExecute.CommandType = Data.CommandType.Text
            m_cmdExecute.Parameters.AddWithValue("@ObjectName", CO_txtSPName.Text.Trim)
            m_rsSelect = m_cmdExecute.ExecuteReader()

            m_dtList = New DataTable()
            ' Load reads the reader to its end, so the Close below only releases it.
            m_dtList.Load(m_rsSelect)

            ' The grid is bound to the BindingSource first, and setting the source's DataSource
            ' next fills the grid with the loaded rows.
            CO_dgvHistory.DataSource = m_dsList

            m_dsList.DataSource = m_dtList
            m_rsSelect.Close()


        Catch Exception As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error: " + Exception.Message, "Error Execute Select", MessageBoxButtons.OK,
                                   MessageBoxIcon.Exclamation, "")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the form background brings the procedure tree and list back into view.
    ''' </summary>
    Private Sub CO_frmSQLExecute_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click
        CO_tvSPs.Visible = True
        CO_ListView1.Visible = True
    End Sub

End Class
End Namespace
