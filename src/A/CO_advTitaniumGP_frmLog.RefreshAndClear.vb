' Rebuilds the log tree view from a SQL query and then loads storage figures for the log into a
' property grid, and can also reset the log window's detail controls. The refresh handler opens
' the shared connection, then picks one of two layouts from the group radio button. The grouped
' layout builds three levels (group, child, entry) and the other builds two (date, entry). Both
' filter by the selected date range and an optional text filter. A second query on the same
' command fills the property object. Any failure goes to the shared message routine.
Option Strict Off
Imports System.Data.SqlClient
Imports System.Drawing

Namespace A
Partial Public Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

#Region " Declarations "
#End Region

#Region " Event Handlers "
    ''' <summary>
    ''' One command is reused for both queries, so each reader is closed before the next
    ''' ExecuteReader runs on the shared connection.
    ''' </summary>
    Private Sub CO_btnRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CO_btnRefresh.Click
        Dim cmd As SqlCommand
        Dim sText As String
        Dim rdr As SqlDataReader = Nothing
        Dim sSQL As String
        Dim nodeParent As TreeNode, nodeChild As TreeNode

        cmd = New SqlCommand()
        Try
            ' Clearing first means the ContainsKey lookups below only find nodes made during this
            ' refresh, so repeated refreshes do not stack duplicates.
            CO_tvLog.Nodes.Clear()
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            cmd.CommandType = CommandType.Text

            If CO_rbGroup.Checked Then
                sSQL = ""
                sSQL &= ""
                sSQL &= ""
                sSQL &= ""
                sSQL &= ""
                sSQL = sSQL & "" & CO_advTitaniumGP_TitaniumGP.CO_advLogRowID & ""
                sSQL &= ""
                ' Adding one day and taking away one millisecond stretches the end bound to the
                ' last instant of the chosen day when its time is midnight, so entries logged
                ' later that day are still included.
                sSQL = sSQL & "" & CO_dStart.Value.ToString("") & "" & CO_dEnd.Value.AddDays(1).AddMilliseconds(-1).ToString("") & ""
                If CO_txtTextFilter.Text.Trim() <> "" Then
                    ' Doubling single quotes keeps the filter text inside its SQL string literal,
                    ' for example it's becomes it''s.
                    sSQL = sSQL & "" & CO_txtTextFilter.Text.Trim().Replace("'", "''") & "" & CO_txtTextFilter.Text.Trim().Replace("'", "''") & "" & CO_txtTextFilter.Text.Trim().Replace("'", "''") & ""
                End If
                sSQL &= ""
                cmd.CommandText = sSQL
                rdr = cmd.ExecuteReader()
                While rdr.Read()
                    ' Rows with the same key share one parent node instead of each making a new
                    ' top-level node.
                    If CO_tvLog.Nodes.ContainsKey(CStr(rdr(""))) Then
                        nodeParent = CO_tvLog.Nodes(rdr(""))
                    Else
                        nodeParent = CO_tvLog.Nodes.Add(CStr(rdr("")), CStr(rdr("")))
                        nodeParent.ImageKey = ""
                    End If
                    ' The child key joins a late-bound property of one column with other row
                    ' values, which Option Strict Off permits, so later rows with the same key
                    ' find the existing child.
                    If nodeParent.Nodes.ContainsKey(CStr(CallByName(rdr(""), "", CallType.Get) + "" + rdr(""))) Then
                        nodeChild = nodeParent.Nodes(CallByName(rdr(""), "", CallType.Get) + "" + rdr(""))
                    Else
                        nodeChild = nodeParent.Nodes.Add(CStr(CallByName(rdr(""), "", CallType.Get) + "" + rdr("")), CStr(rdr("")))
                        nodeParent.ImageKey = ""
                    End If
                    ' When the message contains the marker, only the text before the first '|' is
                    ' shown, so "a|b" displays as "a".
                    If rdr("").ToString().Contains("") Then
                        sText = rdr("").ToString().Split("|"c)(0)
                    Else
                        sText = CStr(rdr(""))
                    End If
                    nodeChild.Nodes.Add(CStr(rdr("")), sText)
                    nodeChild.ImageKey = ""
                End While
                rdr.Close()
            Else
                sSQL = ""
                sSQL &= ""
                sSQL &= ""
                sSQL &= ""
                sSQL &= ""
                sSQL = sSQL & "" & CO_advTitaniumGP_TitaniumGP.CO_advLogRowID & ""
                sSQL &= ""
                sSQL = sSQL & "" & CO_dStart.Value.ToString("") & "" & CO_dEnd.Value.AddDays(1).AddMilliseconds(-1).ToString("") & ""
                If CO_txtTextFilter.Text.Trim() <> "" Then
                    sSQL = sSQL & "" & CO_txtTextFilter.Text.Trim().Replace("'", "''") & "" & CO_txtTextFilter.Text.Trim().Replace("'", "''") & "" & CO_txtTextFilter.Text.Trim().Replace("'", "''") & ""
                End If
                sSQL &= ""
                cmd.CommandText = sSQL
                rdr = cmd.ExecuteReader()
                While rdr.Read()
                    If CO_tvLog.Nodes.ContainsKey(CStr(rdr(""))) Then
                        nodeParent = CO_tvLog.Nodes(rdr(""))
                    Else
                        ' In this layout the parent caption is the row's date as a long date
                        ' string, and entries hang directly beneath it.
                        nodeParent = CO_tvLog.Nodes.Add(CStr(rdr("")), CDate(rdr("")).ToLongDateString())
                    End If
                    If rdr("").ToString().Contains("") Then
                        sText = rdr("").ToString().Split("|"c)(0)
                    Else
                        sText = CStr(rdr(""))
                    End If
                    nodeParent.Nodes.Add(CStr(rdr("")), sText)
                End While
                rdr.Close()
            End If

            ' Results are read by position from columns 1 to 5, and column 0 is not used.
            cmd.CommandText = ""
            rdr = cmd.ExecuteReader()
            If rdr.Read() Then
                CO_oEventLog.CO_Rows = rdr(1).ToString().Trim()
                CO_oEventLog.CO_ReservedSpace = rdr(2).ToString().Trim()
                CO_oEventLog.CO_DataSpace = rdr(3).ToString().Trim()
                CO_oEventLog.CO_IndexSize = rdr(4).ToString().Trim()
                CO_oEventLog.CO_Unused = rdr(5).ToString().Trim()
            Else
                CO_oEventLog.CO_Rows = ""
                CO_oEventLog.CO_ReservedSpace = ""
                CO_oEventLog.CO_DataSpace = ""
                CO_oEventLog.CO_IndexSize = ""
                CO_oEventLog.CO_Unused = ""
            End If
            rdr.Close()
            cmd.Dispose()
            ' Assigning SelectedObject makes the property grid show the values just loaded.
            CO_propertyLog.SelectedObject = CO_oEventLog
        Catch ex As Exception
            ' An error at any step ends the refresh, and the tree may then hold only the rows read
            ' before it.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("" & ex.Message, "", 0, 0, "", Color.Red, "")
        Finally
            ' If an exception left a reader open, this closes it, so the connection can run a
            ' later refresh.
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
            cmd.Dispose()
        End Try
    End Sub
#End Region

#Region " Public Methods "
    ''' <summary>
    ''' Resets the entry detail labels, message box, status labels and both grids. The tab caption
    ''' goes back to its default text, and the grids are unbound by clearing their DataSource.
    ''' </summary>
    Public Sub CO_ClearLogWindow()
        CO_lblTool.Text = ""
        CO_lblProcess.Text = ""
        CO_lblProgram.Text = ""
        CO_lblUserID.Text = ""
        CO_lblDate.Text = ""
        CO_lblTime.Text = ""
        CO_lblEventID.Text = ""

        CO_rtbMessage.Text = ""
        CO_ToolStripStatusLabel1.Text = ""
        CO_cLabel_I.Text = ""
        CO_cLabel_U.Text = ""

        CO_tabAdditionalInfo.Text = "Additional Info"
        CO_lblAdditionalInfo.Text = ""
        CO_dgvInputLog.DataSource = Nothing
        CO_dgvUndoLog.DataSource = Nothing
    End Sub
#End Region

End Class
End Namespace
