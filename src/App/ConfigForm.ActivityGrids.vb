' Loads three grids on the configuration form from SQL queries (session activity, locked documents
' and locked batches) and holds the refresh button, tree checkbox and license form handlers.
' RefreshActivityGrids runs its queries in order over one shared SqlCommand on
' DictionaryAddIn.FourthConnection and binds each result to its grid. In debug mode it also adds
' image and button columns, and it sends a TGPCommand to each listed session whose address,
' session id and target id are filled in. OnRefreshButtonClick wraps that refresh and pauses the
' command timer while it runs. The tree handlers copy a node's check state to its descendants and
' cancel any check change unless the admin bypass is set.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications

Namespace App
Partial Friend Class ConfigForm
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Rebuilds all three grids from scratch on each call. Any exception from a query, a column
  ''' lookup or a command send jumps to the catch, which shows a message and leaves the grids as far
  ''' as they got.
  ''' </summary>
  Private Sub RefreshActivityGrids()

    Try

      ' One command object serves all three queries and only its text changes, so the connection
      ' and command type set below carry over to the later fills.
      Dim sqlComm As New SqlCommand
      Dim objAdapter As New SqlDataAdapter
      Dim objDTActivity As New DataTable
      Dim objAdapter2 As New SqlDataAdapter
      Dim objDTDocs As New DataTable
      Dim objAdapter3 As New SqlDataAdapter
      Dim objDTBatches As New DataTable

      Dim strSQL As String

      ' The local IPv4 address is read once. It is the sender address on every command and is also
      ' used later to find this client's own row.
      Dim strFromIPAddress As String = LookupHandlers.GetLocalIPv4Address("")
      ' Clearing first matters because the debug columns are added again on each call and would
      ' otherwise pile up. It also puts the image column at index 0 below.
      dgvActivity.Columns.Clear()    ' zero out the column count again 
      dgvLockedDocs.Columns.Clear()
      dgvLockedBatches.Columns.Clear()

      ' The session query is built by joining stored fragments around the server name, which
      ' appears six times in the statement.
      strSQL = StringTable.ReadString(3849350) & DictionaryAddIn.ServerName2 &
               StringTable.ReadString(3856218) & DictionaryAddIn.ServerName2 &
               StringTable.ReadString(3856273) & DictionaryAddIn.ServerName2 &
               StringTable.ReadString(3856707) & DictionaryAddIn.ServerName2 &
               StringTable.ReadString(3856945) & DictionaryAddIn.ServerName2 &
               StringTable.ReadString(3857629) & DictionaryAddIn.ServerName2 &
               StringTable.ReadString(3857742)

      sqlComm.Connection = DictionaryAddIn.FourthConnection
      sqlComm.CommandText = strSQL
      sqlComm.CommandType = CommandType.Text
      objDTActivity.Locale = Globalization.CultureInfo.InvariantCulture
      objAdapter.SelectCommand = sqlComm
      objAdapter.Fill(objDTActivity)

      'Add in a notAvail Image for the status
      If DictionaryAddIn.IsDebugMode And DictionaryAddIn.FlagsMenuEnabled Then
        ' The image column is added before the DataSource is set, so it sits at index 0; that is
        ' why Columns(0) is sized and named next. Its NotAvail image is the default shown on every
        ' row.
        Dim objImgCol As New DataGridViewImageColumn
        objImgCol.Image = ImageResources.NotAvail
        Dim intColSize As Integer = dgvActivity.Columns.Add(objImgCol)
        dgvActivity.Columns(0).Width = 20
        dgvActivity.Columns(0).Name = StringTable.ReadString(3752292)
        If DictionaryAddIn.IsDebugMode Then
          Dim objBtnKillSpid As DataGridViewButtonColumn = New DataGridViewButtonColumn()
          objBtnKillSpid.HeaderText = StringTable.ReadString(3752303)
          objBtnKillSpid.Text = StringTable.ReadString(3752303)
          objBtnKillSpid.Name = StringTable.ReadString(3751508)
          ' With this set to False, each button shows its own cell value rather than the Text set
          ' above.
          objBtnKillSpid.UseColumnTextForButtonValue = False
          objBtnKillSpid.ReadOnly = True
          objBtnKillSpid.FlatStyle = FlatStyle.Flat
          dgvActivity.Columns.Add(objBtnKillSpid)
          Dim objBtnKillSpidGP As DataGridViewButtonColumn = New DataGridViewButtonColumn()
          objBtnKillSpidGP.HeaderText = StringTable.ReadString(3752369)
          objBtnKillSpidGP.Text = StringTable.ReadString(3752369)
          objBtnKillSpidGP.Name = StringTable.ReadString(3752338)
          objBtnKillSpidGP.UseColumnTextForButtonValue = False
          objBtnKillSpidGP.ReadOnly = True
          objBtnKillSpidGP.FlatStyle = FlatStyle.Flat
          dgvActivity.Columns.Add(objBtnKillSpidGP)
        End If
      End If

      ' Binding after the manual columns places the query columns after them.
      dgvActivity.DataSource = objDTActivity
      ' Programmatic mode turns off header-click sorting for every column, bound ones included.
      For intColCount As Integer = 0 To dgvActivity.Columns.Count - 1
        dgvActivity.Columns(intColCount).SortMode = DataGridViewColumnSortMode.Programmatic
      Next intColCount


      For Each row As DataRow In objDTActivity.Rows

        ' A fresh command object is built for each row, so no field carries over between sends.
        Dim oACmd As New daltaDex.TGPCommand
        ' A command is sent only when the target address column (with a stored substring removed),
        ' the session id column and the target id column are all non-blank. Rows missing any of
        ' them are skipped.
        If row.Item(StringTable.ReadString(3751313)).ToString.Replace(StringTable.ReadString(96689), "").Trim <> "" And
             row.Item(StringTable.ReadString(3752273)).ToString.Trim <> "" And
             row.Item(StringTable.ReadString(3847756)).ToString.Trim <> "" Then

          oACmd.FromID = DictionaryAddIn.ClientName
          oACmd.ToID = row.Item(StringTable.ReadString(3847756)).ToString.Trim
          oACmd.FromIPAddress = strFromIPAddress                              'this computer IP
          oACmd.ToIPAddress = row.Item(StringTable.ReadString(3751313)).ToString.Trim 'The computer holding the record
          oACmd.FromSQLSessionID = Dynamics.Globals.SqlSessionId.Value.ToString.Trim 'Where the command is coming from.
          oACmd.ToSQLSessionID = row.Item(StringTable.ReadString(3752273)).ToString.Trim
          oACmd.CompanyID = DictionaryAddIn.CompanyId.ToString.Trim            'Validates the record and company
          oACmd.InterID = DictionaryAddIn.DatabaseName.Trim
          oACmd.Version = Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
          oACmd.Processed = False                                             'Has the record been processed?
          oACmd.Command = StringTable.ReadString(3750285)
          oACmd.Message = ""
          oACmd.RowID = 0                                                     'So we can use it in the sub.
          ' Sends happen inside the row loop. If SendCommand throws, the remaining rows and both
          ' locked grids are not loaded.
          DisplayController.SendCommand(oACmd)

        End If
      Next

      'Get my spid icon for the original load
      If dgvActivity.Columns.Contains(StringTable.ReadString(3752292)) Then

        ' Runs only when the image column exists. It marks this client's own row, matched by the
        ' same stripped address and the current SQL session id, by swapping the default image for
        ' the TGP icon.
        For Each c_row As DataGridViewRow In dgvActivity.Rows
          'This should find this record in the database and mark based on that
          If c_row.Cells.Item(StringTable.ReadString(3751313)).Value.ToString.Replace(StringTable.ReadString(96689), "").Trim = strFromIPAddress And
            (c_row.Cells.Item(StringTable.ReadString(3752273)).Value.ToString = Dynamics.Globals.SqlSessionId.Value.ToString.Trim) Then
            Dim cImg = New DataGridViewImageCell
            cImg.Value = ImageResources.TGP24x24
            cImg.ImageLayout = DataGridViewImageCellLayout.Normal
            ' The whole cell object is replaced rather than its value, so the image layout can be
            ' set for this one cell.
            c_row.Cells.Item(StringTable.ReadString(3752292)) = cImg
            Dim cBtn = New DataGridViewButtonCell
            cBtn.Value = ""

          End If
        Next
      End If
      'All activity needs to go before I update all the screens with stuff
      strSQL = StringTable.ReadString(3857900).Replace(StringTable.ReadString(3882660), StringTable.ReadString(108849) & DictionaryAddIn.ServerName2.Trim & StringTable.ReadString(96365)).Replace(StringTable.ReadString(3882679), StringTable.ReadString(18808) & DictionaryAddIn.DatabaseName.ToString.Trim & StringTable.ReadString(18808)).Replace(StringTable.ReadString(3882698), StringTable.ReadString(108849) & If(chkIncInvRecon.Checked = True, StringTable.ReadString(13381), StringTable.ReadString(13378)) & StringTable.ReadString(96365)).Replace(StringTable.ReadString(3882719), StringTable.ReadString(108849) & If(chkIncReval.Checked = True, StringTable.ReadString(13381), StringTable.ReadString(13378)) & StringTable.ReadString(96365))
      ' The document query is a stored template. Its placeholders are replaced with the server
      ' name, the database name, and one value each chosen by chkIncInvRecon and chkIncReval. The
      ' command type and connection set earlier still apply.
      sqlComm.CommandText = strSQL
      objAdapter2.SelectCommand = sqlComm
      objDTDocs.Locale = Globalization.CultureInfo.InvariantCulture
      Dim n As Integer = objAdapter2.Fill(objDTDocs) ' Fill the document sales recon table
      dgvLockedDocs.DataSource = objDTDocs
      If DictionaryAddIn.IsDebugMode Then
        Dim objBtnUnlockDoc As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        ' The unlock button column is appended after the bound columns. Its properties are set
        ' after Add, which still takes effect because it is the same column object now in the
        ' grid.
        Dim objBtnUnlockDocCol As Integer = dgvLockedDocs.Columns.Add(objBtnUnlockDoc)
        objBtnUnlockDoc.HeaderText = StringTable.ReadString(3882746)
        objBtnUnlockDoc.Text = StringTable.ReadString(3848038)
        objBtnUnlockDoc.Name = StringTable.ReadString(3848354)
        objBtnUnlockDoc.UseColumnTextForButtonValue = True
      End If


      ' set the column width to something better for locked docs and still show invoice number
      dgvLockedDocs.Columns(StringTable.ReadString(3811895)).Width = 80
      ' Widths and visibility are set by column name. A query column that is missing makes the
      ' lookup throw and skips the rest of the setup through the catch.
      dgvLockedDocs.Columns(StringTable.ReadString(3882775)).Width = 140
      dgvLockedDocs.Columns(StringTable.ReadString(3849156)).Width = 100
      dgvLockedDocs.Columns(StringTable.ReadString(3752273)).Width = 60
      dgvLockedDocs.Columns(StringTable.ReadString(801640)).Width = 80
      dgvLockedDocs.Columns(StringTable.ReadString(12142)).Width = 140
      dgvLockedDocs.Columns(StringTable.ReadString(3755775)).Width = 120
      dgvLockedDocs.Columns(StringTable.ReadString(3882810)).Width = 65
      dgvLockedDocs.Columns(StringTable.ReadString(3848675)).Width = 65
      dgvLockedDocs.Columns(StringTable.ReadString(3848834)).Width = 65
      ' This column is found by position, so its width depends on the column order the document
      ' query returns.
      dgvLockedDocs.Columns(13).Width = 70
      dgvLockedDocs.Columns(StringTable.ReadString(3882827)).Visible = False
      dgvLockedDocs.Columns(StringTable.ReadString(3848813)).Visible = False
      dgvLockedDocs.Columns(StringTable.ReadString(3848908)).Visible = False
      ' Only non-Boolean columns are made read-only, so checkbox columns stay editable.
      For Each ocol As DataGridViewColumn In dgvLockedDocs.Columns
        If ocol.ValueType IsNot GetType(Boolean) Then
          ocol.ReadOnly = True
        End If
      Next
      'Get the batches
      strSQL = StringTable.ReadString(3882852)
      ' The batch query is a fixed stored text with no substitutions.
      sqlComm.CommandText = strSQL
      sqlComm.CommandType = CommandType.Text
      objDTBatches.Locale = Globalization.CultureInfo.InvariantCulture
      objAdapter3.SelectCommand = sqlComm
      Dim i As Integer = objAdapter3.Fill(objDTBatches)
      dgvLockedBatches.DataSource = objDTBatches

      If DictionaryAddIn.IsDebugMode Then
        Dim objBtnUnlockBatch As DataGridViewButtonColumn = New DataGridViewButtonColumn()
        dgvLockedBatches.Columns.Add(objBtnUnlockBatch)
        ' These two widths are applied only in debug mode. The width after the block is applied in
        ' every mode.
        dgvLockedBatches.Columns(StringTable.ReadString(801640)).Width = 65
        dgvLockedBatches.Columns(StringTable.ReadString(3884750)).Width = 140
        objBtnUnlockBatch.HeaderText = StringTable.ReadString(3884773)
        objBtnUnlockBatch.Text = StringTable.ReadString(3884798)
        objBtnUnlockBatch.Name = StringTable.ReadString(3849022)
        objBtnUnlockBatch.UseColumnTextForButtonValue = True
      End If

      dgvLockedBatches.Columns(StringTable.ReadString(11207)).Width = 80


      ' All three grids get the same narrow row header, so the row header width is set the same
      ' way whichever queries filled them.
      dgvActivity.RowHeadersWidth = 32
      dgvLockedDocs.RowHeadersWidth = 32
      dgvLockedBatches.RowHeadersWidth = 32

    Catch ex As Exception
      ' The exception message is appended to a stored prefix and shown in red. The returned flag
      ' is not used.
      Dim bShown As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(3884811) & ex.Message, StringTable.ReadString(3884866), 0, 0, "", Color.Red, StringTable.ReadString(12546))
    End Try
  End Sub


  Private Sub OnRefreshButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles btnODRefresh.Click

    ' With Resume Next, a failure in the refresh does not stop the later statements, so the button
    ' is re-enabled after each attempt.
    On Error Resume Next
    btnODRefresh.Enabled = False
    ' The command timer stays off for the refresh and for the one-second pause after it.
    DictionaryAddIn.tmrTGPCommand.Enabled = False
    RefreshActivityGrids()
    ' The sleep blocks the UI thread while the button is still disabled.
    System.Threading.Thread.Sleep(1000)
    ' The timer restarts only when FlagsRoleAllowed is set. Otherwise it stays off after a
    ' refresh, even if it was running before.
    If DictionaryAddIn.FlagsRoleAllowed Then DictionaryAddIn.tmrTGPCommand.Enabled = True
    btnODRefresh.Enabled = True
    On Error GoTo 0

  End Sub

  '*******************************************************************
  '*** CODING FOR TREE OF CUSTOMER DOCUMENT NAMES WITH CHECKBOXES ****
  '*******************************************************************

  'Handles changes when a node is selected/unselected in the tree (checkbox)
  Private Sub OnTreeNodeAfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs)
    ' The node's new state is pushed to every descendant through SetChildNodesChecked.
    Dim cNode As TreeNode = e.Node
    Dim bCheck As Boolean = cNode.Checked

    For intCount As Integer = 0 To e.Node.Nodes.Count - 1
      SetChildNodesChecked(cNode.Nodes(intCount), bCheck)
    Next intCount
  End Sub


  'Handles before node is check/unchecked
  Private Sub OnTreeNodeBeforeCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
    ' When the bypass flag is off, every check change is cancelled, so the checkboxes cannot be
    ' changed.
    If Not DictionaryAddIn.IsAdminBypass Then ' If set to false, then ignore these changes and reset 
      e.Cancel = True
    End If
  End Sub


  ' Updates the checked value of treenodes once the checkbox has been selected.
  Private Sub SetChildNodesChecked(ByVal oTvwNode As TreeNode, ByVal bUpdateState As Boolean)
    ' Depth-first recursion: each node is set before its children, down to the leaves.
    oTvwNode.Checked = bUpdateState

    For intCount As Integer = 0 To oTvwNode.Nodes.Count - 1
      SetChildNodesChecked(oTvwNode.Nodes(intCount), bUpdateState)
    Next intCount
  End Sub

  Private Sub OnShowMonitorClick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
      Handles btnRegistration.Click

    Try
      ' A new LicenseForm is created when none exists or the last one was closed and disposed.
      ' Otherwise the existing instance is shown and brought to the front, so this handler never
      ' opens a second copy.
      If DictionaryAddIn.ViewerForm Is Nothing Then
        DictionaryAddIn.ViewerForm = New LicenseForm
      ElseIf DictionaryAddIn.ViewerForm.IsDisposed Then
        DictionaryAddIn.ViewerForm = New LicenseForm
      End If
      DictionaryAddIn.ViewerForm.Show()
      DictionaryAddIn.ViewerForm.BringToFront()
    Catch ex As Exception
      ' Presently nothing that I can think of to do here. Nothing happens.
    End Try
  End Sub


End Class
End Namespace
