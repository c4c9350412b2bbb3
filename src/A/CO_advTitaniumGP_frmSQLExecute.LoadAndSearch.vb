' Runs when the form loads: it opens the shared connection in CO_advTitaniumGP_TitaniumGP, sets up
' the buttons and the timer, and fills two controls from two queries on that connection. Rows from
' the first query become a tree: group nodes keyed by one column, with child nodes under them. The
' same rows become autocomplete entries for the name box, but only where the user's rights allow.
' Rows from the second query fill a two-column list view. The command and reader are reused in
' sequence, so the first reader must be closed before the second query runs.
Imports System.Data.SqlClient

Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_frmSPExecute_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim settings As CO_advTitaniumGP_tgpAppSettings
        Dim count As Integer
        Dim node As TreeNode
        Dim cmd As SqlCommand
        Dim cmd2 As SqlCommand
        Dim conn As SqlConnection
        Dim reader As SqlDataReader = Nothing
        Dim sql As String
        Dim autoList As AutoCompleteStringCollection
        Dim msgColor As Color

        settings = New CO_advTitaniumGP_tgpAppSettings()
        conn = New SqlConnection()
        cmd = New SqlCommand()
        cmd2 = New SqlCommand()
        count = ConstantTable.Get(345380)
        autoList = New AutoCompleteStringCollection()
        ' Each of the five buttons gets an image alignment, a text alignment and a size. The size
        ' comes from a Point of two table values, which converts X to width and Y to height.
        CO_btnExecute.ImageAlign = CType(ConstantTable.Get(345384), ContentAlignment)
        CO_btnExecute.TextAlign = CType(ConstantTable.Get(345388), ContentAlignment)
        CO_btnExecute.Size = CType(New Point(ConstantTable.Get(345392), ConstantTable.Get(345396)), Size)
        CO_btnClear.ImageAlign = CType(ConstantTable.Get(345400), ContentAlignment)
        CO_btnClear.TextAlign = CType(ConstantTable.Get(345404), ContentAlignment)
        CO_btnClear.Size = CType(New Point(ConstantTable.Get(345408), ConstantTable.Get(345412)), Size)
        CO_btnCancel.ImageAlign = CType(ConstantTable.Get(345416), ContentAlignment)
        CO_btnCancel.TextAlign = CType(ConstantTable.Get(345420), ContentAlignment)
        CO_btnCancel.Size = CType(New Point(ConstantTable.Get(345424), ConstantTable.Get(345428)), Size)
        CO_btnExcel.ImageAlign = CType(ConstantTable.Get(345432), ContentAlignment)
        CO_btnExcel.TextAlign = CType(ConstantTable.Get(345436), ContentAlignment)
        CO_btnExcel.Size = CType(New Point(ConstantTable.Get(345440), ConstantTable.Get(345444)), Size)
        CO_btnConfig.ImageAlign = CType(ConstantTable.Get(345448), ContentAlignment)
        CO_btnConfig.TextAlign = CType(ConstantTable.Get(345452), ContentAlignment)
        CO_btnConfig.Size = CType(New Point(ConstantTable.Get(345456), ConstantTable.Get(345460)), Size)
        CO_tmrSQLExec.Enabled = ConstantTable.Get(345464) <> 0
        CO_tmrSQLExec.Interval = ConstantTable.Get(345468)
        ' The connection must be opened here, before the next line reads CO_sConn, because both
        ' queries run on that shared connection.
        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(ConstantTable.Get(345472) <> 0)
        conn = CO_advTitaniumGP_TitaniumGP.CO_sConn
        CO_btnExcel.Enabled = ConstantTable.Get(345476) <> 0
        CO_ToolStripStatusLabel1.Text = StringTable.Get(3628134)
        ' Any failure in the first query, the tree building or the menu setup is reported through
        ' CO_advMessage. The Finally block still closes the reader and focuses the name box.
        Try
            ' These image keys are the same StringTable entries passed as image keys when the
            ' group and child nodes are created below.
            CO_ImageList1.Images.Add(StringTable.Get(4759), My.Resources.tab_folder)
            CO_ImageList1.Images.Add(StringTable.Get(6189), My.Resources.tab_list_packages)
            CO_ImageList1.Images.Add(StringTable.Get(6696), My.Resources.tab_page_dynamic)
            sql = StringTable.Get(3629268)
            sql = StringTable.Get(3629424)
            sql += StringTable.Get(3629562)
            sql += StringTable.Get(3629631)
            sql += StringTable.Get(3629714)
            sql += StringTable.Get(3629892)
            sql += StringTable.Get(3629951)
            sql += StringTable.Get(3630000)
            sql += StringTable.Get(3513497)
            cmd.CommandType = CType(ConstantTable.Get(345480), CommandType)
            cmd.CommandText = sql
            cmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            ' The autocomplete list is cleared first, so running Load again does not duplicate
            ' names.
            CO_txtSPName.AutoCompleteCustomSource.Clear()
            reader = cmd.ExecuteReader()
            While reader.Read()
                ' Because VB `Or` does not short-circuit, CO_CheckSPSecurity runs for every row,
                ' even for power users or sa. A row that fails every check is left out of both the
                ' tree and the autocomplete list.
                If Microsoft.Dexterity.Applications.Dynamics.Globals.PowerUser.Value Or Microsoft.Dexterity.Applications.Dynamics.Globals.SqlSaUser.Value Or CO_advTitaniumGP_TitaniumGP.CO_IsSysAdmin Or CO_advTitaniumGP_TitaniumGP.CO_CheckSPSecurity(CStr(reader(StringTable.Get(158492)))) Then
                    CO_txtSPName.AutoCompleteCustomSource.Add(CStr(reader(StringTable.Get(158492))))
                    ' A group node is added only when the ContainsKey result, mapped to 1 or 0,
                    ' equals the table value. Its key is the group column value, and its text is
                    ' that value plus a suffix.
                    If If(CO_tvSPs.Nodes.ContainsKey(CStr(reader(StringTable.Get(8731)))), 1, 0) = ConstantTable.Get(345484) Then
                        node = CO_tvSPs.Nodes.Add(CStr(reader(StringTable.Get(8731))), CStr(reader(StringTable.Get(8731)) + StringTable.Get(140286)), StringTable.Get(4759))
                        node.NodeFont = New Font(CO_tvSPs.Font, CType(ConstantTable.Get(345488), FontStyle))
                        node.ForeColor = Color.CornflowerBlue
                    End If
                    Dim groupArgs As Object() = New Object(ConstantTable.Get(345492) - 1) {}
                    groupArgs(ConstantTable.Get(345496)) = reader(StringTable.Get(8731))
                    ' The group node is resolved by its key through late-bound property calls on
                    ' the Nodes collection, and then its child collection is fetched from that
                    ' node.
                    Dim childNodes As Object = CallByName(CallByName(CO_tvSPs.Nodes, StringTable.Get(100141), CallType.Get, groupArgs), StringTable.Get(3379471), CallType.Get, New Object(ConstantTable.Get(345500) - 1) {})
                    Dim addArgs As Object() = New Object(ConstantTable.Get(345504) - 1) {}
                    addArgs(ConstantTable.Get(345508)) = reader(StringTable.Get(158492))
                    addArgs(ConstantTable.Get(345512)) = reader(StringTable.Get(158492))
                    ' The child node's image key depends on a late-bound property of the third
                    ' column's value. If it equals the compared string, the second image key is
                    ' used; otherwise the third.
                    addArgs(ConstantTable.Get(345516)) = IIf(Microsoft.VisualBasic.CompilerServices.Operators.ConditionalCompareObjectEqual(CallByName(reader(StringTable.Get(3630138)), StringTable.Get(3537942), CallType.Get, New Object(ConstantTable.Get(345520) - 1) {}), StringTable.Get(119811), ConstantTable.Get(345524) <> 0), StringTable.Get(6189), StringTable.Get(6696))
                    ' The child is added with the name column as both key and text. Its Tag keeps
                    ' the same column value that decided its image.
                    node = CType(CallByName(childNodes, StringTable.Get(1855315), CallType.Get, addArgs), TreeNode)
                    node.Tag = reader(StringTable.Get(3630138))
                End If
            End While
            ' SqlCommand is reused below on the same connection. The open reader must be closed
            ' first, because a connection allows only one open reader unless multiple active
            ' result sets are enabled.
            reader.Close()
            CO_txtSPName.AutoCompleteSource = CType(ConstantTable.Get(345528), AutoCompleteSource)
            CO_txtSPName.AutoCompleteMode = CType(ConstantTable.Get(345532), AutoCompleteMode)
            sql = StringTable.Get(3630147)
            sql += StringTable.Get(3630279)
            sql += StringTable.Get(3630529)
            ' A failure in the second query only shows a message box. Loading then continues with
            ' the label, tree expansion and menu.
            Try
                cmd.Connection = conn
                cmd.CommandText = sql
                cmd.CommandType = CType(ConstantTable.Get(345536), CommandType)
                reader = cmd.ExecuteReader()
                autoList.Clear()
                ' ListView.Clear removes columns as well as items, so the columns are added again
                ' on every load.
                CO_ListAll.Clear()
                CO_ListAll.View = CType(ConstantTable.Get(345540), View)
                CO_ListAll.Columns.Add(StringTable.Get(3538545))
                CO_ListAll.Columns.Add(StringTable.Get(87566))
                CO_ListAll.Columns(ConstantTable.Get(345544)).Width = ConstantTable.Get(345548)
                CO_ListAll.Columns(ConstantTable.Get(345552)).Width = ConstantTable.Get(345556)
                While reader.Read()
                    count += ConstantTable.Get(345560)
                    Dim row As String() = New String(ConstantTable.Get(345564) - 1) {}
                    ' ToString on a DBNull column returns an empty string, so null values appear
                    ' as blank cells.
                    row(ConstantTable.Get(345568)) = reader(StringTable.Get(3538545)).ToString().Trim()
                    row(ConstantTable.Get(345572)) = reader(StringTable.Get(87566)).ToString().Trim()
                    CO_ListAll.Items.Add(New ListViewItem(row))
                End While
                reader.Close()
            Catch ex As Exception
                MessageBox.Show(StringTable.Get(150829) & ex.Message, StringTable.Get(3630755))
            End Try
            CO_lblExecuteOn.Text = StringTable.Get(3630808) & Microsoft.Dexterity.Applications.Dynamics.Globals.IntercompanyId.Value.ToString().Trim()
            ' The tree is expanded only after every group and child node exists.
            CO_tvSPs.ExpandAll()
            ' The copy and paste entries are appended to the context menu each time Load runs.
            CO_cmMenu.Items.Add(StringTable.Get(10404), My.Resources.tab_copy, AddressOf CO_txt_OnCopy)
            CO_cmMenu.Items.Add(StringTable.Get(10430), My.Resources.tab_action_paste, AddressOf CO_txt_OnPaste)
        Catch ex2 As Exception
            CO_advTitaniumGP_TitaniumGP.CO_advMessage(StringTable.Get(3605228) & ex2.Message, StringTable.Get(3630885), ConstantTable.Get(345576), ConstantTable.Get(345580), "", msgColor, StringTable.Get(16354))
        Finally
            ' The reader is still Nothing if the first ExecuteReader failed. It can still be open
            ' if an exception occurred mid-read.
            If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()
            CO_txtSPName.Select()
        End Try
    End Sub

    Private Sub CO_btnSearch_Click(sender As Object, e As EventArgs)
    End Sub
End Class
End Namespace
