' Handles the toolbar and button events of the elastic window designer form. Cancel, after a
' confirmation, disables the designer panel, makes the window tree and control toolbar usable
' again, clears the fields and resets node highlights. The two position-script buttons delete a
' CONFIG or RIBBON configuration for the window in process. Remove tab counts matching rows in
' CO00101 and deletes them only when exactly one row matches. A nested drag tracker turns mouse
' movement into a new control location.
Imports Dynamics = Microsoft.Dexterity.Applications.Dynamics
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace A
Partial Public Class CO_advTitaniumGP_frmElasticDesigner
  Inherits System.Windows.Forms.Form


  ''' <summary>
  ''' No is the default button, so pressing Enter keeps the changes. Any exception is swallowed
  ''' without a message.
  ''' </summary>
  Private Sub CO_tsbCancel_Click(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_tsbCancel.Click
    Try
      If MessageBox.Show(CO_sCancelChangesMsg, CO_sTitaniumServicesTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
        'USER CLICKED YES. LETS CANCEL THE CHANGES USER MADE TO THE CURRENT SELECTED CONTROL
        CO_panelDesigner.Enabled = False
        CO_pnlDrawing.BackColor = SystemColors.ButtonFace
        CO_tvElasticWindows.BackColor = SystemColors.Window
        CO_tsElasticControls.Enabled = True
        CO_tsElasticControls.Enabled = True
        CO_tvElasticWindows.Enabled = True
        'CLEAR OUT FIELDS AND BE SURE TO RESET THE SELECTED CONTROL COLORS
        Call ClearElasticWindow()
        Dim CO_tnWindowNode As TreeNode
        Dim CO_tnType As TreeNode
        Dim CO_tnObj As TreeNode
        ' Walks three levels: window nodes, the type nodes under them and the object nodes under
        ' those. Setting Transparent removes the selection highlight at each of these levels, but
        ' deeper nodes keep their colour.
        For Each CO_tnWindowNode In CO_tvElasticWindows.Nodes
          For Each CO_tnType In CO_tnWindowNode.Nodes
            CO_tnType.BackColor = Color.Transparent
            For Each CO_tnObj In CO_tnType.Nodes
              CO_tnObj.BackColor = Color.Transparent
            Next
          Next
        Next
        ' Cancel stays disabled until other code enables it again.
        CO_tsbCancel.Enabled = False
      End If
    Catch ex As Exception

    End Try
  End Sub

  Private Sub CO_pnlDrawing_Paint(ByVal CO_sender As Object, ByVal CO_e As System.Windows.Forms.PaintEventArgs) Handles CO_pnlDrawing.Paint
  End Sub

  Private Sub CO_aElasticDesigner_Resize(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles Me.Resize
    ' Centres the demo tab control across the drawing panel. For example, a panel 800 wide and a
    ' tab control 500 wide give Left = 150.
    CO_tabControlDemo.Left = (CO_pnlDrawing.Width - CO_tabControlDemo.Width) / 2
  End Sub

  Private Sub CO_ToolStripButton1_Click(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_ToolStripButton1.Click
    CO_panelDesigner.Refresh()
  End Sub

  Private Sub CO_btnAttach_Click(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_btnAttach.Click
  End Sub

  Private Sub CO_btnPosScriptNoRibbon_Click(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_btnPosScriptNoRibbon.Click
    Dim CO_sGPWindow As String
    ' An empty result means no window is in process, and Exit Try then skips the delete.
    CO_sGPWindow = CO_GPWindowInProcess()

    Try
      If CO_sGPWindow = "" Then Exit Try

      ' Deletes the CONFIG entry for the window name from CO_GetSWName; any failure is shown in a
      ' message box.
      Call CO_advTitaniumGP_tgpFunctions.CO_tgpDeleteConfig("CONFIG", CO_GetSWName(CO_sGPWindow), "", "", True)
    Catch ex As Exception
      MessageBox.Show(ex.Message, CO_sTitaniumServicesTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Try
  End Sub

  Private Sub CO_btnPosScriptRibbon_Click(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_btnPosScriptRibbon.Click
    Dim CO_sGPWindow As String
    CO_sGPWindow = CO_GPWindowInProcess()

    Try
      If CO_sGPWindow = "" Then Exit Try

      ' Same delete with RIBBON as the type, but errors here are silently ignored.
      Call CO_advTitaniumGP_tgpFunctions.CO_tgpDeleteConfig("RIBBON", CO_GetSWName(CO_sGPWindow), "", "", True)
    Catch ex As Exception

    End Try
  End Sub

  Private Sub CO_tsbRemoveElasticWindow_Click(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_tsbRemoveElasticWindow.Click
    Dim CO_sGPWindow As String
    Dim CO_lCurrentTabCount As Integer
    Dim CO_sCmdObj As System.Data.SqlClient.SqlCommand
    Dim CO_dtrReader As System.Data.SqlClient.SqlDataReader
    Dim CO_sWhereQuery As String

    CO_sGPWindow = "" 'INIT VAR
    CO_sWhereQuery = "" 'INIT VAR
    CO_sCmdObj = New System.Data.SqlClient.SqlCommand

    Try
      ' Object nodes carry their configuration name in Tag, so rows are matched on CO_snamecfg.
      ' Window and CONFIG nodes are matched on the GP window plus the text of the first demo tab.
      ' With no selected node, the exception falls through to the Catch below.
      If CO_tvElasticWindows.SelectedNode.Tag <> "Window" And CO_tvElasticWindows.SelectedNode.Tag <> "CONFIG" Then
        CO_sGPWindow = CO_GetGPWindowfromElasticObj(CO_tvElasticWindows.SelectedNode.Tag).ToString.Replace("type=None", "")
        ' Doubling single quotes keeps a name containing an apostrophe inside the SQL literal.
        CO_sWhereQuery = "WHERE CO_snamecfg='" & Replace(CStr(CO_tvElasticWindows.SelectedNode.Tag), "'", "''") & "'"
      Else
        'FIRST, LETS GET THE GP WINDOW FROM THE TREE NODE TEXT VALUE
        CO_sGPWindow = CO_GetWindowfromTree(CO_tvElasticWindows.SelectedNode.Text)
        CO_sWhereQuery = "WHERE CO_sgpwindowcfg='" & Replace(CO_sGPWindow, "'", "''") & "' AND CO_stabcfg='" & Replace(CO_tabControlDemo.TabPages.Item(0).Text.Trim, "'", "''") & "'"
      End If

      CO_sCmdObj.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
      CO_sCmdObj.CommandType = CommandType.Text
      CO_sCmdObj.CommandText = "SELECT COUNT(*) FROM CO00101 " & CO_sWhereQuery
      CO_dtrReader = CO_sCmdObj.ExecuteReader
      ' If no row is read, 999 keeps the count from equalling 1, so nothing is deleted.
      CO_lCurrentTabCount = 999
      If CO_dtrReader.Read Then CO_lCurrentTabCount = CO_dtrReader.Item(0)
      CO_dtrReader.Close()

      If MessageBox.Show("CRITICAL!: YOU ARE ABOUT TO REMOVE ONLY ONE TAB FROM THE RIBBON BAR OR THIS ELASTIC WINDOW. ARE YOU SURE YOU WANT TO PROCEED WITH THIS?", CO_sTitaniumServicesTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) <> DialogResult.Yes Then Exit Try

      ' The second prompt shows the WHERE clause being used and defaults to No.
      If MessageBox.Show("ARE YOU SURE YOU WANT TO REMOVE THE CURRENT PAGE/TAB " & CO_sWhereQuery & "?", CO_sTitaniumServicesTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) <> MsgBoxResult.Yes Then
        Exit Try
      End If

      ' Rows are deleted only when exactly one row matches. With a count of 0 or 2, both prompts
      ' can be answered Yes and nothing is removed, with no message.
      If CO_lCurrentTabCount = 1 Then
        CO_sCmdObj.CommandText = "DELETE FROM CO00101 " & CO_sWhereQuery
        Dim lRows As Integer = CO_sCmdObj.ExecuteNonQuery
      End If

      CO_sCmdObj = Nothing
    Catch ex As Exception
      ' Failures are reported through CO_advMessage, with the WHERE clause and the exception text.
      If CO_advTitaniumGP_TitaniumGP.CO_advMessage("Error on saving configuration to SQL for window " & CO_sWhereQuery & ". Please contact your administrator." & vbCrLf & ex.Message, CO_sTitaniumServicesTitle, 1, 1, "", Color.Red, CO_sSQLErrors) = True Then Exit Try
    End Try
  End Sub


  Private Sub CO_SplitContainer2_Resize(ByVal CO_sender As Object, ByVal CO_e As System.EventArgs) Handles CO_SplitContainer2.Resize
    ' Writes the form's and split container's Left, Width and Height to the status bar.
    CO_tsStatusBar.Text = _
      "CO_SplitContainer2_Resize " & Left.ToString & ", " & _
      CO_SplitContainer2.Left.ToString & ", " & _
      Width.ToString & ", " & _
      CO_SplitContainer2.Width.ToString & ", " & _
      Height.ToString & ", " & _
      CO_SplitContainer2.Height.ToString
  End Sub

  Public Class CO_DragTracker

    Public Sub New(ByVal CO_MouseCoords As Point, ByVal CO_InitialLocation As Point)
      Me.CO_InitialMouseCoords = CO_MouseCoords
      Me.CO_InitialLocation = CO_InitialLocation
    End Sub
    Public Property CO_InitialMouseCoords As Point
    Public Property CO_InitialLocation As Point

    Public Function CO_NewLocation(ByVal CO_mouseCoords As Point) As Point
      ' The control moves by the same distance as the mouse. For example, mouse (100,50) and
      ' control (10,20) at the start, with the mouse now at (130,45), give (40,15).
      Dim CO_Output As New Point( _
        Me.CO_InitialLocation.X + (CO_mouseCoords.X - Me.CO_InitialMouseCoords.X), _
        Me.CO_InitialLocation.Y + (CO_mouseCoords.Y - Me.CO_InitialMouseCoords.Y) _
      )

      Return CO_Output
    End Function
  End Class

End Class
End Namespace
