' Shows the details of the log entry picked in a tree view, loading them from the advLogDetailsTLE
' table through the shared connection held by CO_advTitaniumGP_TitaniumGP. CO_ShowLogEntry fills
' header labels from the row and then branches on the message text. Plain text goes to a message
' box, while the three tagged XML exception formats are parsed into a DataSet whose tables are
' bound to result grids and tabs. Selecting a node, directly or with the up and down buttons,
' raises AfterSelect, which reloads the entry. The focus handlers swap the selected node's colour,
' and a row-paint handler numbers grid rows.
Imports System
Imports Dialogs
Imports Dynamics
Imports Forms
Imports Reports
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data
Imports System.Data.SqlClient
Imports System.Xml
Namespace A
Partial Public Class CO_advTitaniumGP_frmLog
    Inherits System.Windows.Forms.Form

#Region "  Properties  "

#End Region

#Region "  Methods "
    ''' <summary>
    ''' Clears the window, reads one log row and fills the labels, grids and tabs from it. Any
    ''' failure is caught and reported through CO_advMessage instead of being raised.
    ''' </summary>
    Public Sub CO_ShowLogEntry()
        Dim iRowID As Integer
        Dim oSQLcmnd As New SqlCommand
        Dim oDataReader As SqlDataReader
        Dim sSQLCmnd As String
        Dim sMsg As String = ""




        Try

            ' Clearing first and calling DoEvents lets the emptied window and the "Loading log"
            ' status paint before the query runs.
            CO_ClearLogWindow()
            CO_ToolStripStatusLabel1.Text = "Loading log"
            Application.DoEvents()
            If CO_tvLog.SelectedNode.Name <> "" Then
                ' Val reads the leading number of the node name, so "42" gives 42, "12abc" gives
                ' 12 and "abc" gives 0.
                iRowID = Val(CO_tvLog.SelectedNode.Name)
            End If

            ' The first statement selects the summary row, which has sequence id 0, for the log
            ' row id passed as a parameter.
            sSQLCmnd = "SELECT " & _
                    "[advLogSeqRowID] " & _
                    ",[advLogTypeInt] " & _
                    ",[advLogProcessInt] " & _
                    ",[advLogEventIDint] " & _
                    ",[advLogTable] " & _
                    ",[advLogKey] " & _
                    ",[advLogSequence] " & _
                    ",CONVERT(VARCHAR(100),[advLogDecStr]) AS advLogDecStr " & _
                    ",[advLogValueToStr] " & _
                    ",[advLogValueStr] " & _
                    ",[advLogCreUserIDStr] " & _
                    ",[advLogCreDateDte] " & _
                    ",[advLogCreTimeTme] " & _
                    ",[advLogColumnNameStr] " & _
                    ",[advLogProgram] " & _
                    ",[advLogMessage]" & _
                    "FROM [dbo].[advLogDetailsTLE]" & _
                    " WHERE advLogRowID = @advLogRowID" & _
                    " AND advLogSeqRowID = 0;"

            ' A second statement is appended to the batch, selecting the row whose sequence id
            ' matches the selected node's number.
            sSQLCmnd = sSQLCmnd & "SELECT " & _
                                "[advLogSeqRowID] " & _
                                ",[advLogTypeInt] " & _
                                ",[advLogProcessInt] " & _
                                ",[advLogEventIDint] " & _
                                ",[advLogTable] " & _
                                ",[advLogKey] " & _
                                ",[advLogSequence] " & _
                                ",CONVERT(VARCHAR(100),[advLogDecStr]) AS advLogDecStr " & _
                                ",[advLogValueToStr] " & _
                                ",[advLogValueStr] " & _
                                ",[advLogCreUserIDStr] " & _
                                ",[advLogCreDateDte] " & _
                                ",[advLogCreTimeTme] " & _
                                ",[advLogColumnNameStr] " & _
                                ",[advLogProgram] " & _
                                ",[advLogMessage]" & _
                                "FROM [dbo].[advLogDetailsTLE]" & _
                                " WHERE advLogRowID = @advLogRowID" & _
                                " AND advLogSeqRowID = " & iRowID


            ' The connection is opened and owned by CO_advTitaniumGP_TitaniumGP. The log row id
            ' also comes from its shared CO_advLogRowID field.
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen()
            oSQLcmnd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            oSQLcmnd.CommandType = CommandType.Text
            oSQLcmnd.CommandText = sSQLCmnd
            oSQLcmnd.Parameters.AddWithValue("@advLogRowID", CO_advTitaniumGP_TitaniumGP.CO_advLogRowID)
            oDataReader = oSQLcmnd.ExecuteReader()
            ' Without a call to NextResult, Read advances only within the first result set, so the
            ' labels come from the sequence-0 row.
            If oDataReader.Read Then
                CO_lblTool.Text = oDataReader("advLogEventIDint")
                CO_lblProcess.Text = oDataReader("advLogProcessInt")
                ' Only the second backslash-separated segment is kept. For example, "Tools\Import"
                ' shows "Import" and "A\B\C" shows "B". A value with no backslash is shown whole.
                If oDataReader("advLogProgram").ToString().Contains("\") Then
                    CO_lblProgram.Text = oDataReader("advLogProgram").ToString().Split("\")(1)
                Else
                    CO_lblProgram.Text = oDataReader("advLogProgram")
                End If

                CO_lblUserID.Text = oDataReader("advLogCreUserIDStr")
                CO_lblDate.Text = oDataReader("advLogCreDateDte")
                CO_lblTime.Text = oDataReader("advLogCreTimeTme")
                CO_lblEventID.Text = oDataReader("advLogEventIDint")
                CO_tabC_Results.SelectedIndex = 0

                ' The five padding spaces do not affect the prefix tests below, but they stay in
                ' the text shown in the message box for non-XML messages.
                sMsg = oDataReader("advLogMessage").ToString() & Space(5)
                ' Ordinal prefix checks pick the XML path only for these three exact upper-case
                ' root tags.
                If sMsg.StartsWith("<ADVEXCEPTIONERROR>", StringComparison.Ordinal) OrElse sMsg.StartsWith("<ADVUNHANDLEDEXCEPTION>", StringComparison.Ordinal) OrElse sMsg.StartsWith("<ADVEXCEPTIONSQL>", StringComparison.Ordinal) Then
                    ' The raw column value is parsed here, not the padded sMsg copy.
                    Dim rdrSR As New System.IO.StringReader(oDataReader("advLogMessage"))
                    Dim ds As New DataSet
                    ' The settings make the reader reject DTDs and give it no resolver, so it
                    ' loads no external resources while building the DataSet.
                    Dim oXmlSettings As New XmlReaderSettings With {.DtdProcessing = DtdProcessing.Prohibit, .XmlResolver = Nothing}
                    ds.ReadXml(XmlReader.Create(rdrSR, oXmlSettings))
                    ' With a single table, the description goes to the message box and that table
                    ' is bound to the input grid.
                    If ds.Tables.Count < 2 Then
                        CO_rtbMessage.Text = oDataReader("advLogDecStr")
                        CO_dgvInputLog.DataSource = ds.Tables(0)

                        CO_cLabel_I.Font = New Font(FontFamily.GenericSansSerif, 10)
                        ' Reports the bound table's size. For example, 3 rows and 5 columns read
                        ' "InputLog rows:3 | cols:5".
                        CO_cLabel_I.Text = "InputLog rows:" & ds.Tables(0).Rows.Count.ToString & " | cols:" & ds.Tables(0).Columns.Count.ToString

                        CO_cLabel_I.Height = 16
                        CO_cLabel_I.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                        ' The first tab takes the parsed table's name as its caption.
                        CO_tabC_Results.TabPages(0).Text = ds.Tables(0).TableName.ToString


                        If ds.Tables.Count > 1 AndAlso ds.Tables(0).TableName.ToString.Trim = "advEventLog" Then
                            CO_dgvUndoLog.DataSource = ds.Tables(1)

                            CO_cLabel_U.Font = New Font(FontFamily.GenericSansSerif, 10)
                            CO_cLabel_U.Text = "InputLog rows:" & ds.Tables(1).Rows.Count.ToString & " | cols:" & ds.Tables(1).Columns.Count.ToString

                            CO_cLabel_U.Height = 16
                            CO_cLabel_U.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

                            CO_tabC_Results.SelectedIndex = 2

                            CO_tabC_Results.TabPages(2).Text = ds.Tables(1).TableName.ToString
                        End If
                    Else
                        ' With two or more tables, each grid is bound by table name. Either grid
                        ' is filled only when its named table exists.
                        If ds.Tables.Contains("advEventLog") Then


                            CO_dgvInputLog.DataSource = ds.Tables("advEventLog")

                            CO_cLabel_I.Font = New Font(FontFamily.GenericSansSerif, 12)
                            CO_cLabel_I.Text = "InputLog rows:" & ds.Tables(0).Rows.Count.ToString & " | cols:" & ds.Tables(0).Columns.Count.ToString

                            CO_cLabel_I.Height = 16
                            CO_cLabel_I.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

                            CO_tabC_Results.SelectedIndex = 0

                        End If


                        If ds.Tables.Contains("advEventLogUndo") Then

                            CO_dgvUndoLog.DataSource = ds.Tables("advEventLogUndo")

                            CO_cLabel_U.Font = New Font(FontFamily.GenericSansSerif, 12)
                            CO_cLabel_U.Text = "InputLog rows:" & ds.Tables("advEventLogUndo").Rows.Count.ToString & " | cols:" & ds.Tables("advEventLogUndo").Columns.Count.ToString

                            CO_cLabel_U.Height = 16
                            CO_cLabel_U.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

                            ' This runs after the input-grid block, so when both tables exist the
                            ' second tab ends up selected.
                            CO_tabC_Results.SelectedIndex = 1

                        End If


                    End If
                Else
                    ' For a plain-text message, the description becomes the summary line and the
                    ' message fills the text box. The undo grid is unbound so no earlier entry's
                    ' rows remain.
                    CO_lblAdditionalInfo.Text = "Summary: " & oDataReader("advLogDecStr")
                    CO_rtbMessage.Text = sMsg

                    CO_dgvUndoLog.DataSource = Nothing
                End If


            End If

            ' Returning focus to the tree lets the arrow keys keep moving through entries.
            ' Focusing it also triggers the GotFocus recolouring.
            CO_tvLog.Focus()
            CO_ToolStripStatusLabel1.Text = ""
            Application.DoEvents()
        Catch ex As Exception
            Dim bResult As Boolean

            bResult = CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error loading log: " & ex.Message, "ERROR", 2, 1, "", Color.Red)
        End Try


    End Sub
    Private Sub CO_tvLog_AfterSelect(ByVal sender As Object,
                                  ByVal e As System.Windows.Forms.TreeViewEventArgs) _
                                  Handles CO_tvLog.AfterSelect
        ' Every selection change, by mouse, keyboard or the up and down buttons, reloads the
        ' entry.
        CO_ShowLogEntry()
    End Sub
    ''' <summary>
    ''' Resets the current node's colour, then moves to the previous sibling. Assigning SelectedNode
    ''' raises AfterSelect, which loads that entry. At the first sibling, PrevNode is Nothing, so
    ''' the selection is cleared and no highlight is applied. Errors are swallowed.
    ''' </summary>
    Private Sub CO_btnUp_Click(ByVal sender As System.Object,
                                 ByVal e As System.EventArgs) _
            Handles CO_btnUp.Click
        Try
            If CO_tvLog.SelectedNode Is Nothing = False Then
                CO_tvLog.SelectedNode.BackColor = SystemColors.GradientInactiveCaption
                CO_tvLog.SelectedNode = CO_tvLog.SelectedNode.PrevNode
                If CO_tvLog.SelectedNode Is Nothing = False Then CO_tvLog.SelectedNode.BackColor = SystemColors.Highlight
            End If
        Catch ex As Exception
            Dim i As Integer = 1
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors the up button, using NextNode, so at the last sibling the selection is cleared.
    ''' </summary>
    Private Sub CO_btnDown_Click(ByVal sender As System.Object,
                                ByVal e As System.EventArgs) _
           Handles CO_btnDown.Click
        Try
            If CO_tvLog.SelectedNode Is Nothing = False Then
                CO_tvLog.SelectedNode.BackColor = SystemColors.GradientInactiveCaption
                CO_tvLog.SelectedNode = CO_tvLog.SelectedNode.NextNode
                If CO_tvLog.SelectedNode Is Nothing = False Then CO_tvLog.SelectedNode.BackColor = SystemColors.Highlight
            End If
        Catch ex As Exception
            Dim i As Integer = 1
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' While the tree has focus, the selected node gets the pale inactive colour.
    ''' </summary>
    Private Sub CO_tvLog_GotFocus(ByVal sender As Object,
                             ByVal e As System.EventArgs) _
            Handles CO_tvLog.GotFocus
        Try
            'attached to handler
            If CO_tvLog.SelectedNode Is Nothing Then
            Else
                CO_tvLog.SelectedNode.BackColor = SystemColors.GradientInactiveCaption
            End If
        Catch ex As Exception
            Dim i As Integer = 1
        End Try
    End Sub
    ''' <summary>
    ''' When focus leaves the tree, the selected node is painted with the strong highlight so the
    ''' current entry stays visible.
    ''' </summary>
    Private Sub CO_tvLog_LostFocus(ByVal sender As Object,
                        ByVal e As System.EventArgs) _
        Handles CO_tvLog.LostFocus
        Try
            'attached to handler
            If CO_tvLog.SelectedNode Is Nothing Then
            Else
                CO_tvLog.SelectedNode.BackColor = SystemColors.Highlight
            End If
        Catch ex As Exception
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' It has no Handles clause, so it runs only on grids it is attached to elsewhere. It writes a
    ''' 1-based row number into the row header, so row index 0 shows "1". The number is drawn 20
    ''' pixels right and 4 pixels down from the row's corner. The sender is used late-bound to read
    ''' the header text colour. Drawing errors are ignored.
    ''' </summary>
    Private Sub CO_dvgs_RowPostPaint(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowPostPaintEventArgs)
        Try
            Using brush As SolidBrush = New SolidBrush(sender.RowHeadersDefaultCellStyle.ForeColor)
                e.Graphics.DrawString((e.RowIndex + 1).ToString(), e.InheritedRowStyle.Font, brush, e.RowBounds.Location.X + 20, e.RowBounds.Location.Y + 4)
            End Using
        Catch ex As Exception

        End Try
    End Sub


End Class
End Namespace
