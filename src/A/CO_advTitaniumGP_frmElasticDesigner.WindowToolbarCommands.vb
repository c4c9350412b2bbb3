' Handlers for the elastic designer's toolbar and tree. Show SQL, Create and Apply each build a
' statement with CO_CreateSQL. Show SQL only displays it. Create and Apply ask for confirmation
' through CO_advInput, log the statement, and then run it on the shared connection
' CO_advTitaniumGP_TitaniumGP.CO_sConn. The field CO_sTableType is shared by these handlers and
' decides the flag passed to CO_CreateSQL; New sets it to "Parent". The tree handlers add count
' suffixes to node text, collapse or expand the panes, show a context menu, and switch the form
' into edit or create mode.
Imports System
Imports System.IO
Imports System.Data
Imports System.Drawing
Imports System.Drawing.Design
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Only the exact value "bChildList" makes the SQL handlers pass True to CO_CreateSQL; any
    ''' other value, including Nothing, passes False.
    ''' </summary>
    Dim CO_sTableType As String

#Region " TitaniumGP Elastic Designer GUI Events "

    ''' <summary>
    ''' Builds the statement only to display it; nothing is executed here.
    ''' </summary>
    Private Sub CO_tsShowSQL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsShowSQL.Click
        Dim sMessage As String

        If CO_sTableType <> "bChildList" Then
            sMessage = CO_CreateSQL(False)
        Else
            sMessage = CO_CreateSQL(True)
        End If


        CO_advTitaniumGP_TitaniumGP.CO_advMessage(UCase("CO_CreateSQL") & Chr(10) & Chr(13) & Chr(13) & sMessage, "Create SQL Function", vbOKOnly, vbInformation, , System.Drawing.Color.DarkOrange)

    End Sub
    Private Sub CO_tsCreateElasticWindow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsCreateElasticWindow.Click
        Dim oCommand As New SqlCommand
        Dim sSQL As String = ""
        ' Declared up front so that "Catch ex" assigns the caught exception to this local instead
        ' of declaring a new one.
        Dim ex As Exception
        Try

            If CO_sTableType <> "bChildList" Then
                sSQL = CO_CreateSQL(False)
            Else
                sSQL = CO_CreateSQL(True)
            End If

            If CO_advTitaniumGP_TitaniumGP.CO_advInput(UCase("Elastic Window Name") & Chr(10) & Chr(13) & Chr(13) & UCase("Create SQL Results") & Chr(10) & Chr(13) & sSQL, UCase("Create Elastic Window?"), "", 0, 0, , Color.Gold) = MsgBoxResult.Ok Then

                ' The log entry is written before execution, so the statement is recorded even
                ' when ExecuteNonQuery throws; the Catch block then logs it again with the error
                ' text.
                CO_advTitaniumGP_TitaniumGP.CO_advLogging("CO_tsCreateElasticWindow_Click", IO.Path.GetFileNameWithoutExtension(Me.Name), sSQL)

                oCommand.CommandText = sSQL
                oCommand.CommandType = CommandType.Text
                ' SqlCommand.ExecuteNonQuery requires an open connection, so the shared connection
                ' must already be open or an InvalidOperationException is raised and reported by
                ' the Catch block.
                oCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                Dim iResults As Integer = oCommand.ExecuteNonQuery()

                CO_advTitaniumGP_TitaniumGP.CO_advMessage(UCase("Elastic Window Created"), UCase("Elastic Window Created"), 0,
                 vbInformation, , Color.LimeGreen, 0)
            End If
        Catch ex
            ' Failures from building the SQL, the prompt or execution all end here; if
            ' CO_CreateSQL threw, sSQL is still "" in both the message and the log.
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(UCase("Problem creating Elastic Window.  Review Logs." & Chr(10) & Chr(13) & Chr(10) & Chr(13)) & ex.Message, "Problem creating Elastic Window", 0, vbInformation, , Color.Red, 0)
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("Problem creating Elastic Window", IO.Path.GetFileNameWithoutExtension(Me.Name), sSQL, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same flow as Create, but it refuses to prompt when the builder returns no SQL.
    ''' </summary>
    Private Sub CO_tsApplyProperties_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsApplyProperties.Click
        Dim oCommand As New SqlCommand
        Dim sSQL As String = ""
        Dim ex As Exception
        Try

            ' Builds with True only when CO_sTableType is "bChildList", as Show SQL and Create do.
            sSQL = CO_CreateSQL(CO_sTableType = "bChildList")

            ' A whitespace-only result counts as empty, so it reports "No Changes Made" and
            ' nothing runs.
            If sSQL.Trim <> "" Then

                If CO_advTitaniumGP_TitaniumGP.CO_advInput(UCase("Update Elastic Window") & Chr(10) & Chr(13) & Chr(13) & UCase("Create SQL Results") & Chr(10) & Chr(13) & sSQL, UCase("Change Elastic Window?"), "", 0, 0, , Color.Gold) = MsgBoxResult.Ok Then

                    CO_advTitaniumGP_TitaniumGP.CO_advLogging("CO_tsApplyProperties_Click", IO.Path.GetFileNameWithoutExtension(Me.Name), sSQL)

                    oCommand.CommandText = sSQL
                    oCommand.CommandType = CommandType.Text
                    oCommand.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                    Dim iResults As Integer = oCommand.ExecuteNonQuery()

                    CO_advTitaniumGP_TitaniumGP.CO_advMessage("Elastic Window Updated", UCase("Elastic Window Updated"), 0,
                             vbInformation, , Color.LimeGreen, 0)
                End If
            Else
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("No Changes Made", "Change Elastic Window", 0, vbExclamation, , Color.Gold, 0)
                Exit Sub
            End If

        Catch ex
            CO_advTitaniumGP_TitaniumGP.CO_advMessage("Problem updating Elastic Window. Review logs." & Chr(10) & Chr(13) & Chr(10) & Chr(13) & ex.Message, UCase("Change Elastic Window"), 0, vbExclamation, , Color.Red, 0)
            CO_advTitaniumGP_TitaniumGP.CO_advLogging("CO_tsApplyProperties_Click", IO.Path.GetFileNameWithoutExtension(Me.Name), sSQL, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Every selection change reloads the active tab for the new node.
    ''' </summary>
    Private Sub CO_tvElasticWindows_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles CO_tvElasticWindows.AfterSelect

        CO_LoadCurrentTab()
    End Sub
    ''' <summary>
    ''' Folder nodes tagged "root" or "eroot" are resolved from their display text, and all other
    ''' nodes from their Tag. A selected node is required, because SelectedNode is dereferenced
    ''' without a check.
    ''' </summary>
    Private Function CO_GPWindowInProcess() As String
        If CO_tvElasticWindows.SelectedNode.Tag <> "root" And CO_tvElasticWindows.SelectedNode.Tag <> "eroot" Then
            CO_GPWindowInProcess = CO_GetGPWindowfromElasticObj(CO_tvElasticWindows.SelectedNode.Tag)
        Else
            CO_GPWindowInProcess = CO_GetWindowfromTree(CO_tvElasticWindows.SelectedNode.Text)
        End If

    End Function
    ''' <summary>
    ''' Works on two levels only: each top node shows the total number of grandchildren, and each
    ''' child shows its own child count. Old suffixes are removed first, so repeated calls do not
    ''' stack counts.
    ''' </summary>
    Private Sub CO_ShowTreeCount()
        Try
            For Each node2 As TreeNode In CO_tvElasticWindows.Nodes
                Dim iCount As Integer = 0
                node2.ForeColor = Color.Black
                For Each node3 As TreeNode In node2.Nodes
                    node3.ForeColor = Color.Black
                    Dim iLocation As Integer = 0
                    ' Only a trailing " (n)" count suffix is cut; other "(" in a name is kept.
                    iLocation = If(Regex.IsMatch(node2.Text, " \(\d+\)$"), node2.Text.LastIndexOf(" ("), -1)
                    ' For example, "Orders (2)" gives LastIndexOf(" (") = 6, so the text is cut
                    ' back to "Orders".
                    If iLocation <> -1 Then
                        node2.Text = node2.Text.Substring(0, iLocation).Trim
                    End If
                    iLocation = If(Regex.IsMatch(node3.Text, " \(\d+\)$"), node3.Text.LastIndexOf(" ("), -1)
                    If iLocation <> -1 Then
                        node3.Text = node3.Text.Substring(0, iLocation).Trim
                    End If
                    ' Adds up the nodes one level below each child, so a top node whose children A
                    ' and B have 3 and 0 nodes becomes "Name (3)". A shows "A (3)" and B stays
                    ' plain.
                    iCount = iCount + node3.Nodes.Count
                    If node3.Nodes.Count > 0 Then
                        node3.Text = node3.Text.Trim + " (" + node3.Nodes.Count.ToString + ")"
                        node3.NodeFont = New Font(CO_tvElasticWindows.Font, FontStyle.Bold)
                        node3.ForeColor = Color.CornflowerBlue
                    End If
                Next
                ' Top nodes with no grandchildren keep their current text and are only reset to
                ' black.
                If iCount > 0 Then
                    node2.Text = node2.Text.Trim + " (" + iCount.ToString + ")"
                    node2.NodeFont = New Font(CO_tvElasticWindows.Font, FontStyle.Bold)
                    node2.ForeColor = Color.CornflowerBlue
                End If
            Next
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Both splitter positions are fixed pixel distances, so the panes return to a compact layout.
    ''' </summary>
    Private Sub CO_tsbCollapse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsbCollapse.Click

        Try
            CO_tvElasticWindows.CollapseAll()
            CO_SplitContainer1.SplitterDistance = 30
            CO_SplitContainer2.SplitterDistance = 20


        Catch ex As Exception

        End Try
    End Sub
    Private Sub CO_tsbExpand_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsbExpand.Click

        Try
            CO_tvElasticWindows.ExpandAll()
            ' Scrolls back to the first root. An empty tree throws here, and the empty Catch hides
            ' it, so the splitter lines are skipped.
            CO_tvElasticWindows.Nodes.Item(0).EnsureVisible()
            CO_SplitContainer1.SplitterDistance = 1
            CO_SplitContainer2.SplitterDistance = 300


        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' A new menu is built on every right-click instead of being reused.
    ''' </summary>
    Private Sub CO_tvElasticWindows_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles CO_tvElasticWindows.MouseUp

        Try

            If e.Button = System.Windows.Forms.MouseButtons.Right Then
                Dim strip As New System.Windows.Forms.ContextMenuStrip
                ' Disposal is queued with BeginInvoke so the strip is freed after its Closed event
                ' has finished, not while the event is still running.
                AddHandler strip.Closed, Sub(s, a) Me.BeginInvoke(New System.Windows.Forms.MethodInvoker(AddressOf strip.Dispose))

                Dim menuItem1 As System.Windows.Forms.ToolStripItem
                menuItem1 = strip.Items.Add("Delete")
                menuItem1.Tag = 1

                AddHandler menuItem1.Click, AddressOf DeleteControl

                Dim menuItem2 As System.Windows.Forms.ToolStripItem
                menuItem2 = strip.Items.Add("Add Another Table")
                menuItem2.Tag = 2

                ' e.Location is in the tree's client coordinates, which is the frame the Show
                ' overload that takes a control expects.
                strip.Show(sender, e.Location)
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Enables the designer, the control toolbar, Cancel and the property grid. The tree is
    ''' highlighted and the drawing panel is recoloured as a visual cue for edit mode.
    ''' </summary>
    Private Sub CO_tsbEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsbEdit.Click

        Try

            Me.CO_tsStatusBar.Text = "Edit Mode"
            Me.CO_panelDesigner.Enabled = True
            Me.CO_panelDesigner.Update()
            Me.CO_panelDesigner.Refresh()

            Me.CO_tsElasticControls.Enabled = True

            ' With no node selected only the highlight is skipped; the remaining lines still run.
            If Me.CO_tvElasticWindows.SelectedNode IsNot Nothing Then Me.CO_tvElasticWindows.SelectedNode.BackColor = Color.Tomato
            Me.CO_tvElasticWindows.Enabled = True
            Me.CO_tsbCancel.Enabled = True
            Me.CO_propGrid.Enabled = True
            Me.CO_pnlDrawing.BackColor = Color.AliceBlue
            Me.CO_tvElasticWindows.BackColor = SystemColors.ButtonFace

        Catch ex As Exception

        End Try
    End Sub

    Private Sub CO_tsbNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CO_tsbNew.Click

        Try
            ' OrElse checks for a missing selection before Tag is read. Only a node tagged "eroot"
            ' may start a new window.
            If CO_tvElasticWindows.SelectedNode Is Nothing OrElse CO_tvElasticWindows.SelectedNode.Tag <> "eroot" Then
                CO_advTitaniumGP_TitaniumGP.CO_advMessage("Must select under the 'Elastic Windows' folder", UCase("Create Elastic Window"), 0, vbInformation, , Color.Gold, 0)
                Exit Sub
            End If
            CO_tsStatusBar.Text = "Edit Mode"
            CO_tvElasticWindows.SelectedNode.BackColor = Color.Tomato
            ' The designer is cleared before any setting is applied, so nothing from the previous
            ' window carries into the new one.
            ClearElasticWindow()
            CO_panelDesigner.Enabled = True
            CO_tvElasticWindows.Enabled = True
            CO_tsElasticControls.Enabled = True
            ' "Parent" is not "bChildList", so later Show SQL, Create and Apply calls pass False
            ' to CO_CreateSQL until something else changes this field.
            CO_sTableType = "Parent"
            Dim bFocused As Boolean
            bFocused = CO_panelDesigner.Focus()
            CO_EWKeyFields(True)
            CO_tsbCancel.Enabled = True
            CO_propGrid.Enabled = True
            ' Switches to the first page of the tab control so the properties view is in front
            ' when creation starts.
            ShowPropertiesTab(CO_tabControlDemo.TabPages.Item(0))
            CO_pnlDrawing.BackColor = Color.AliceBlue
            CO_tvElasticWindows.BackColor = SystemColors.ButtonFace
            ' The final status text replaces the "Edit Mode" set earlier and tells the user the
            ' next step.
            CO_tsStatusBar.Text = "Create Elastic Window - Choose Parent Table and Reference Field(s)"

        Catch ex As Exception

        End Try

    End Sub
    
#End Region

End Class
End Namespace
