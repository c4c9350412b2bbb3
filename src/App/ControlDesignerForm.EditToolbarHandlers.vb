' Handles the designer form's edit-toolbar buttons and tree events. The script handlers get SQL
' text from BuildScript, choosing its first argument from _currentMode or from the editing flags.
' They then either show that text, or, after a yes from DictionaryAddIn.PromptLogin, log it with
' WriteSessionLog and run it on DictionaryAddIn.Connection. After a run they reset shared form
' state through SetChanged, _isDirty2, SetDesignerState or LoadWindowState. The other handlers
' switch the design surface between modes, clear it, or compute the next numbered name from a
' database query.
Imports System.Data.SqlClient

Namespace App
Partial Friend Class ControlDesignerForm
    Inherits Form

    ''' <summary>
    ''' Shows the script that CreateWindowClick would build for the current mode, without running
    ''' it. The caption suffix in _tiusDesc changes with the branch taken, so the title shows which
    ''' kind of script is on screen.
    ''' </summary>
    Private Sub ApplyChangesClick(sender As Object, e As EventArgs) Handles btnEDT_ShowSQL.Click
        Dim strSQL As String = ""
        Dim _tiusDesc As String = StringTable.ReadString(3953874)
        Try
            If _currentMode = StringTable.ReadString(786279) Then
                strSQL = BuildScript(True, False)
                _tiusDesc = StringTable.ReadString(3953887)
            Else
                strSQL = BuildScript(False, False)
                _tiusDesc = StringTable.ReadString(3953900)
            End If
            ' BuildScript may return Nothing; turning it into an empty string keeps the
            ' concatenation below from treating the message as missing.
            If strSQL Is Nothing Then strSQL = ""
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3953913) & strSQL, StringTable.ReadString(3953946) & _tiusDesc, 0, 0, "", Color.DarkOrange, StringTable.ReadString(115380))
        Catch ex As Exception
            ' On failure the same caption is shown in red, with whatever script text had been
            ' built before the exception.
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3953991) & strSQL, StringTable.ReadString(3953946) & _tiusDesc, 0, 0, "", Color.Red, StringTable.ReadString(115380))
        End Try
    End Sub


    ''' <summary>
    ''' Builds the script for the current mode and, once confirmed, runs it piece by piece. It then
    ''' reloads the window named by _currentObjectName so the designer shows the stored result.
    ''' </summary>
    Private Sub CreateWindowClick(sender As Object, e As EventArgs) Handles btnEDT_CreateElasticWindow.Click
        Dim cmdSQL As New SqlCommand
        Dim strSQLScript As String = ""
        Dim aryCommands() As String
        Dim i As Integer = 0
        ' strMsg is reassigned before each risky step, so the catch block can report the step that
        ' was running when the exception happened.
        Dim strMsg As String = StringTable.ReadString(3954054)
        Try
            'CHECAR SE EXISTE ALGUM CONTROLE ADICIONADO
            If panelDesigner.Controls.Count < 1 Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3954069), StringTable.ReadString(3954182), 0, 0, "", Color.Red, StringTable.ReadString(12546))
                Exit Sub
            End If
            strMsg = StringTable.ReadString(3954239)
            If _currentMode = StringTable.ReadString(786279) Then
                strMsg = StringTable.ReadString(3954239)
                strSQLScript = BuildScript(True, False)
            Else
                strMsg = StringTable.ReadString(3954254)
                strSQLScript = BuildScript(False, False)
            End If
            strMsg = StringTable.ReadString(3954254)
            ' Nothing is logged or executed unless the prompt returns vbYes; any other answer
            ' leaves the form untouched.
            If DictionaryAddIn.PromptLogin(StringTable.ReadString(3953913) & StringTable.ReadString(3954269).ToString & StringTable.ReadString(814268), StringTable.ReadString(3954354), "", 3, 16, "", Color.Gold, StringTable.ReadString(115380), "", "", "") = vbYes Then
                Call DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3954393), StringTable.ReadString(3954182), strSQLScript, "")
                cmdSQL.CommandType = CommandType.Text
                cmdSQL.Connection = DictionaryAddIn.Connection
                strMsg = StringTable.ReadString(3954436)
                ' The script is split on a separator string, compared case-insensitively (CompareMethod.Text),
                ' and each piece goes to the server as its own command.
                aryCommands = Split(strSQLScript, StringTable.ReadString(3954451), , CompareMethod.Text)
                ' Each piece runs in order on the shared connection with no transaction. If piece
                ' three of five fails, pieces one and two stay applied, and strMsg then holds the
                ' failing piece's text for the error message.
                For i = 0 To aryCommands.Length - 1
                    strMsg = StringTable.ReadString(3954464) & aryCommands(i)
                    cmdSQL.CommandText = aryCommands(i)
                    Dim intRows As Integer = cmdSQL.ExecuteNonQuery()
                Next
                strMsg = StringTable.ReadString(3954483)
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3954498), StringTable.ReadString(3954182), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                _instructionCaption = StringTable.ReadString(3933281)
                strMsg = StringTable.ReadString(3954640)
                ' The reset runs only after every piece has succeeded: the changed flag is
                ' cleared, the window is reloaded from the database, and the first tab's
                ' properties are shown again.
                SetChanged(False)
                strMsg = StringTable.ReadString(3954655)
                LoadWindowState(_currentObjectName)
                strMsg = StringTable.ReadString(3954670)
                ShowPropertiesTab(tabControlDemo.TabPages.Item(0))
                strMsg = StringTable.ReadString(3954685)
            End If
        Catch ex As Exception
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3954700) & ex.Message & StringTable.ReadString(814268) & strSQLScript, StringTable.ReadString(3954761) & strMsg, 0, 0, "", Color.Red, StringTable.ReadString(12546))
            Call DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3954822), StringTable.ReadString(3954182), strSQLScript, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the edited window as one SQL batch. The script depends on state: an edit or a removal
    ''' of controls builds with False, and a fresh window builds with True only while
    ''' _instructionCaption holds the value that CreateWindowClick sets after a successful create.
    ''' </summary>
    Private Sub SaveWindowClick(sender As Object, e As EventArgs) Handles btnEDT_SaveChanges.Click
        Dim cmdSQL As New SqlCommand
        Dim strSQLScript As String = ""
        Try
            'CHECAR SE PODE GRAVAR OU NAO COM VALORES PADRAO!!!!!
            If _isEditing Or _controlsRemoved Then
                strSQLScript = BuildScript(False, False)
            Else
                If _instructionCaption = StringTable.ReadString(3933281) Then
                    strSQLScript = BuildScript(True, False)
                End If
            End If
            ' When neither branch applied, strSQLScript is still empty, so the user gets a notice
            ' and no prompt.
            If strSQLScript.Trim = "" Then
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3954879), StringTable.ReadString(3954912), 0, 0, "", Color.Gold, StringTable.ReadString(12546))
                Exit Sub
            End If
            If DictionaryAddIn.PromptLogin(StringTable.ReadString(3953913) & StringTable.ReadString(3954991).ToString & StringTable.ReadString(814268) & strSQLScript, StringTable.ReadString(3954354), "", 3, 16, "", Color.Gold, StringTable.ReadString(115380), "", "", "") = vbYes Then
                Call DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3955112), StringTable.ReadString(3954182), strSQLScript, "")
                ' For edits and removals, SaveElasticWindows(True) runs before the script itself,
                ' so its effects happen first.
                If _isEditing Or _controlsRemoved Then
                    SaveElasticWindows(True)
                End If
                ' The whole script goes out as a single command here, unlike CreateWindowClick,
                ' which splits it on a separator first.
                cmdSQL.CommandText = strSQLScript
                cmdSQL.CommandType = CommandType.Text
                cmdSQL.Connection = DictionaryAddIn.Connection
                Dim i As Integer = cmdSQL.ExecuteNonQuery()
                _isDirty2 = False
                Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3955163), StringTable.ReadString(3954182), 0, 0, "", Color.LimeGreen, StringTable.ReadString(12546))
                Call SetDesignerState(StringTable.ReadString(3933723))
            End If
        Catch ex As Exception
            Call DictionaryAddIn.ShowMessage(StringTable.ReadString(3955262) & ex.Message, StringTable.ReadString(3954182), 0, 0, "", Color.Red, StringTable.ReadString(12546))
            Call DictionaryAddIn.WriteSessionLog(StringTable.ReadString(3955331), StringTable.ReadString(3954182), strSQLScript, ex.Message)
        End Try
    End Sub

    Private Sub TreeSelectionChanged(sender As Object, e As TreeViewEventArgs)
        LoadControlConfiguration()
    End Sub

    ''' <summary>
    ''' On right-click, builds a two-item menu whose Tag values 1 and 2 match the order of the
    ''' items. The items are wired to the OnFormLoad and OnFormResize handlers.
    ''' </summary>
    Private Sub ShowTreeContextMenu(sender As Object, e As MouseEventArgs)
        Try
            If e.Button = MouseButtons.Right Then
                Dim menu As New ContextMenuStrip()
                menu.Items.Add(StringTable.ReadString(16493)).Tag = 1
                AddHandler menu.Items(0).Click, AddressOf OnFormLoad
                menu.Items.Add(StringTable.ReadString(3928755)).Tag = 2
                AddHandler menu.Items(1).Click, AddressOf OnFormResize
                ' Disposal is posted through BeginInvoke so the menu is not disposed while its own
                ' Closed event is still being raised.
                AddHandler menu.Closed, Sub(s, a) Me.BeginInvoke(New MethodInvoker(AddressOf menu.Dispose))
                ' e.Location is in the sender's coordinates, so the sender must be the control
                ' that raised the mouse event.
                menu.Show(CType(sender, Control), e.Location)
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub EnterDesignModeClick(sender As Object, e As EventArgs) Handles btnEDT_Edit.Click
        Call EnterDesignMode()
    End Sub

    ''' <summary>
    ''' Enables editing on the current surface without clearing it. The background colour marks edit
    ''' mode, unlike the colour set by ResetDesigner.
    ''' </summary>
    Private Sub EnterDesignMode()
        Try
            tsStatusBar.Text = StringTable.ReadString(3955396)
            ToolTip1.Hide(btnEDT_Edit)

            panelDesigner.Enabled = True
            ' Update first paints any pending invalid regions. Refresh then invalidates the whole
            ' panel and repaints it at once, so it shows as enabled straight away.
            panelDesigner.Update()
            panelDesigner.Refresh()
            btnEDT_Cancel.Enabled = True
            propGrid.Enabled = True
            pnlDrawing.BackColor = Color.FromArgb(204, 204, 255)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ResetDesignerClick(sender As Object, e As EventArgs)
        Call ResetDesigner()
    End Sub

    ''' <summary>
    ''' Starts a new, empty window. It clears the surface, names the first tab with the next free
    ''' numbered name, and sets _currentMode to the value that makes the script handlers take their
    ''' non-True branch.
    ''' </summary>
    Private Sub ResetDesigner()
        Try
            tsStatusBar.Text = StringTable.ReadString(3955396)
            Call ClearElasticWindow()
            ' This runs a database query through GenerateNextName; if it fails, the tab gets the
            ' fallback string from that function's catch block.
            Dim strOpcao As String = GenerateNextName()
            panelDesigner.Enabled = True
            chkAutoPosition.Checked = True
            _currentMode = StringTable.ReadString(835750)
            panelDesigner.Focus()
            ApplySelection(True)
            btnEDT_Cancel.Enabled = True
            propGrid.Enabled = True
            tabControlDemo.TabPages.Item(0).Text = strOpcao
            Call ShowPropertiesTab(tabControlDemo.TabPages.Item(0))
            pnlDrawing.BackColor = Color.FromArgb(157, 165, 212)
            tsStatusBar.Text = StringTable.ReadString(3955425)
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a prefix plus one more than the largest number found in the query's rows. intOP
    ''' starts at 1 and only rises, so the smallest result ends in 2. With row values 3 and 7, intOP
    ''' becomes 7 and the name ends in 8. Val turns non-numeric text into 0, which never raises the
    ''' maximum.
    ''' </summary>
    Private Function GenerateNextName() As String
        Dim objCommand As New SqlCommand
        Dim objConnection As New SqlConnection
        Dim objReader As SqlDataReader = Nothing
        Dim intOP As Integer = 1
        Dim strSQLBuilder As String
        'compute new ID
        Try
            strSQLBuilder = StringTable.ReadString(3955484) & _editedWindowName.Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(3955587)
            DictionaryAddIn.EnsureConnected(False)
            objCommand.Connection = DictionaryAddIn.Connection
            objCommand.CommandType = CommandType.Text
            objCommand.CommandText = strSQLBuilder
            objReader = objCommand.ExecuteReader

            Do While objReader.Read()
                ' The value is read through CallByName on the row's item, with an argument built
                ' from the edited window name with one substring removed; the same call is
                ' repeated to store the value.
                If Val(CallByName(objReader.Item(StringTable.ReadString(91373)), StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(786182) & _editedWindowName.Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(3955710), "")) > intOP Then
                    intOP = CInt(Val(CallByName(objReader.Item(StringTable.ReadString(91373)), StringTable.ReadString(798273), CallType.Get, StringTable.ReadString(786182) & _editedWindowName.Replace(StringTable.ReadString(108849), "") & StringTable.ReadString(3955710), "")))
                End If
            Loop
            objReader.Close()

            intOP = intOP + 1

            GenerateNextName = StringTable.ReadString(3955727) & intOP.ToString.Trim

        Catch ex As Exception
            ' The reader may still be open if Read or CallByName threw, and closing it frees the
            ' shared connection for later commands.
            If objReader IsNot Nothing AndAlso Not objReader.IsClosed Then objReader.Close()
            GenerateNextName = StringTable.ReadString(13487)
        End Try
    End Function

    Private Sub ConfirmClearClick(sender As Object, e As EventArgs) Handles btnEDT_Cancel.Click
        Call ConfirmClear()
    End Sub

    ''' <summary>
    ''' The Yes button is the default. Confirming clears the surface and sets the same designer
    ''' state that a successful save sets.
    ''' </summary>
    Private Sub ConfirmClear()
        Try
            If MessageBox.Show(StringTable.ReadString(3955742), StringTable.ReadString(3955841),
                        MessageBoxButtons.YesNo,
                        MessageBoxIcon.Warning,
                        MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                Call ClearElasticWindow()
                Call SetDesignerState(StringTable.ReadString(3933723))
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the tab control centred in pnlDrawing. The division gives a Double that is rounded to
    ''' the integer Left, so a width of 801 against 400 gives 200.5, which becomes 200 under
    ''' banker's rounding.
    ''' </summary>
    Private Sub CenterTabControl(sender As Object, e As EventArgs) Handles Me.Resize
        'ALINHAR AO CENTRO DO PAINEL
        tabControlDemo.Left = (pnlDrawing.Width - tabControlDemo.Width) / 2
    End Sub

    Private Sub RefreshDesignerOnPaint(sender As Object, e As EventArgs) Handles btnEDT_Refresh.Click
        ' Forces an immediate repaint of the design panel, with no change to its contents.
        Call Me.panelDesigner.Refresh()
    End Sub


    Private Sub HandleEmptyEvent(sender As Object, e As EventArgs) Handles btnPosScriptNoRibbon.Click

    End Sub


    Private Sub FormatTextCommand(sender As Object, e As EventArgs) Handles btnPosScriptRibbon.Click
        Dim strScript As String = ""
        Try
            If strScript = "" Then
                Exit Sub
            End If
            Dim strTable As String = StringTable.ReadString(783093)
            Dim strOption As String = CStr(MatchOption(strScript))
            Dim strResult As String = LookupHandlers.ExecuteGuardedWrite(strTable, strOption, "", "", False)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Calls SaveElasticWindows with False, unlike the save path, which calls it with True before
    ''' running its script.
    ''' </summary>
    Private Sub UnlockDesigner(sender As Object, e As EventArgs) Handles btnEDT_Remove.Click
        Call SaveElasticWindows(False)
    End Sub

End Class
End Namespace
