' Saves and navigates the designer's elastic windows, and reacts to the form's controls.
' SaveElasticWindows builds one quoted filter clause from either _moduleKey or the edited window
' name and first tab title. It counts matching rows through QueryWindowCount on the main
' connection and, after confirmation, runs a second command with that clause on the auxiliary
' connection. Module selection resets and refills the window list, the window-title handlers set
' the fields the save path reads, and the button handlers switch the designer state through
' SetDesignerState.
Imports System.Windows.Forms
Imports System.Web.Services
Imports System.Drawing

Namespace App
Partial Friend Class ControlDesignerForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Builds one clause, uses it for both the count and the final command, and reports any failure
    ''' through DictionaryAddIn.ShowMessage instead of throwing. The silent flag only suppresses the
    ''' prompt shown for a zero count.
    ''' </summary>
    Public Sub SaveElasticWindows(Optional ByVal silent As Boolean = False)
        Dim sqlClause As String = ""
        Dim command As New SqlClient.SqlCommand

        Try
            ' When the caption matches this string-table value, the clause filters on _moduleKey
            ' alone. Otherwise it filters on the edited window name, with one string-table
            ' substring removed, and the first tab's trimmed title. Single quotes are doubled so
            ' each value stays inside its SQL string literal.
            If _instructionCaption = StringTable.ReadString(3933281) Then
                sqlClause = StringTable.ReadString(113198) & Replace(_moduleKey, "'", "''") & StringTable.ReadString(111929)
            Else
                sqlClause = StringTable.ReadString(3935123) & Replace(_editedWindowName.Replace(StringTable.ReadString(108849), ""), "'", "''") & StringTable.ReadString(113195) & Replace(tabControlDemo.TabPages(0).Text.Trim(), "'", "''") & StringTable.ReadString(111929)
            End If

            Dim windowCount = QueryWindowCount(sqlClause)

            ' The first matching case wins. For example, 7 shows an error box and exits. A count
            ' of 3 asks Yes/No/Cancel with No as the default, and only Yes continues. A count of 0
            ' asks the same question unless silent is True, in which case it continues without a
            ' prompt.
            Select Case windowCount
                Case Is > 5
                    ' An OK-only box returns a result other than None, so the method leaves here
                    ' once the box is dismissed.
                    If MessageBox.Show(StringTable.ReadString(3955858), StringTable.ReadString(3939795), MessageBoxButtons.OK, MessageBoxIcon.Error) <> DialogResult.None Then Exit Sub

                Case Is > 0

                    If MessageBox.Show(StringTable.ReadString(3956022) & sqlClause &
                   StringTable.ReadString(3956137) & windowCount.ToString & StringTable.ReadString(3956158), StringTable.ReadString(3939795), MessageBoxButtons.YesNoCancel,
                   MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
                Case Else
                    If silent = False Then
                        If MessageBox.Show(StringTable.ReadString(3956181) + sqlClause + StringTable.ReadString(795755), StringTable.ReadString(3939795), MessageBoxButtons.YesNoCancel,
                       MessageBoxIcon.Error, MessageBoxDefaultButton.Button2) <> DialogResult.Yes Then Exit Sub
                    End If
            End Select


            ' The command runs on AuxConnection, while the count used Connection; both are reached
            ' after EnsureConnected(False).
            DictionaryAddIn.EnsureConnected(False)
            command.Connection = DictionaryAddIn.AuxConnection
            ' Counts above 5 have already exited, so this holds on every path that reaches here.
            If windowCount <= 5 Then
                command.CommandText = StringTable.ReadString(3956272) & sqlClause
                command.ExecuteNonQuery()
            End If
            command = Nothing
        Catch ex As Exception
            ' The clause is put into the message so the user can see which filter the failure came
            ' from.
            DictionaryAddIn.ShowMessage(StringTable.ReadString(3956295) & sqlClause & StringTable.ReadString(92492) & ex.Message, StringTable.ReadString(3939795), 0, 0, "", Color.Red, StringTable.ReadString(12546))

        End Try
    End Sub

    ''' <summary>
    ''' Any error is passed on to the caller; otherwise count is returned, which is 0 unless a row
    ''' was read.
    ''' </summary>
    Private Function QueryWindowCount(ByVal sqlClause As String) As Integer
        Dim count As Integer
        Dim command As New SqlClient.SqlCommand

        Try
            DictionaryAddIn.EnsureConnected(False)
            command.Connection = DictionaryAddIn.Connection
            command.CommandType = CommandType.Text
            ' The query text is a string-table prefix followed by the same clause that
            ' SaveElasticWindows later appends to its own command.
            command.CommandText = StringTable.ReadString(3956340) & sqlClause
            Dim reader As SqlClient.SqlDataReader = command.ExecuteReader
            count = 0
            If reader.Read = True Then
                ' Only the first row is read, and the named column is converted implicitly to
                ' Integer. For example, a row holding 3 returns 3.
                count = reader(StringTable.ReadString(3952503))
            End If
            reader.Close()
        Catch ex As Exception
            Throw
        Finally
            QueryWindowCount = count

        End Try

    End Function

    Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
        Try

            _currentMode = StringTable.ReadString(786279)
            ' _moduleSummary keeps the script built at load, and it is shown once in an orange
            ' message.
            _moduleSummary = BuildScript(False, True)

            DictionaryAddIn.ShowMessage(StringTable.ReadString(3953913) + _moduleSummary, StringTable.ReadString(3953833), 0, 0, "", Color.DarkOrange, StringTable.ReadString(115380))

        Catch ex As Exception
            MessageBox.Show(ex.Message, StringTable.ReadString(3939795), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub HandleWindowSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbElasticWindowSize.SelectedIndexChanged
        ' Val parses only the first three characters and stops at the first non-numeric one. So
        ' "800 x 600" gives 800, "75%" gives 75, and an item with no leading digits gives 0.
        ApplyWindowSize(Val(Strings.Left(cmbElasticWindowSize.SelectedItem.ToString, 3)))

    End Sub

    Private Sub HandleDrawingPanelResize(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabControlDemo.Resize
        ' Centres the tab control horizontally inside pnlDrawing whenever the tab control itself
        ' resizes. For example, a panel of 1000 and a tab of 600 give Left 200. The Double result
        ' is converted to Integer on assignment.
        tabControlDemo.Left = (pnlDrawing.Width / 2) - (tabControlDemo.Width / 2)

    End Sub

    Private Sub HandlePlaceholderEvent(ByVal sender As Object, ByVal e As System.EventArgs) Handles GroupBox2.Enter

    End Sub

    Private Sub HandleAddClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_P_Blank.Click
        SetDesignerState(StringTable.ReadString(3934011))
    End Sub

    Private Sub HandleRemoveClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_P_Edit.Click
        SetDesignerState(StringTable.ReadString(3934300))

    End Sub

    ''' <summary>
    ''' This is the same state value the lblMenuIndicator handler sets after its check.
    ''' </summary>
    Private Sub HandleRefreshClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_P_Home.Click
        SetDesignerState(StringTable.ReadString(3933723))

    End Sub

    Private Sub HandleAutoPositionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAutoPosition.CheckedChanged
        If chkAutoPosition.Checked Then
            ArrangePanels()
        End If

    End Sub

    Private Sub HandleActivated(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMenuIndicator.Click


        ' OrElse short-circuits, so with _isDirty2 False the prompt is skipped. Otherwise the
        ' state changes only when the prompt returns Yes.
        If Not _isDirty2 OrElse DictionaryAddIn.PromptLogin(StringTable.ReadString(3956393), StringTable.ReadString(3939795), "", 4, 0, "", Nothing, StringTable.ReadString(12546), "", "", "") = DialogResult.Yes Then
            SetDesignerState(StringTable.ReadString(3933723))
        End If


    End Sub

    Private Sub HandleWindowTitleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The window title control is fetched late-bound from a property of sender named by the
        ' string table. This line and the next sit outside the Try, so a failure in them is not
        ' caught here.
        Dim windowTitle As daltaDex.advElasticWindowTitle = CallByName(sender, StringTable.ReadString(114215), CallType.Get)
        _editedWindowName = windowTitle.WindowName.Text

        Try


            ' Both caption checks run independently. This first value is the same one that makes
            ' SaveElasticWindows filter on _moduleKey.
            If _instructionCaption = StringTable.ReadString(3933281) Then
                LoadElasticWindows()
            End If

            If _instructionCaption = StringTable.ReadString(16493) Then
                ' ResetDesigner runs before the state change.
                ResetDesigner()
                SetDesignerState(StringTable.ReadString(3934300))
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message, StringTable.ReadString(3939795), MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub HandleWindowSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim windowTitle As daltaDex.advElasticWindowTitle = CallByName(sender, StringTable.ReadString(114215), CallType.Get)
        ' Both fields are set before LoadControlConfiguration is called. _moduleKey is what
        ' SaveElasticWindows filters on in its first branch.
        _currentObjectName = windowTitle.WindowName.Text
        _moduleKey = windowTitle.SQLName
        LoadControlConfiguration()
    End Sub


    ''' <summary>
    ''' One handler serves all ten module controls, and sender identifies which one raised the
    ''' event.
    ''' </summary>
    Private Sub HandleModuleSelected(ByVal sender As Object, ByVal e As System.EventArgs) Handles GpModules1.ModuleClick, GpModules2.ModuleClick, GpModules3.ModuleClick,
        GpModules4.ModuleClick, GpModules5.ModuleClick, GPModules10.ModuleClick, GpModules6.ModuleClick, GpModules7.ModuleClick,
        GpModules8.ModuleClick, GpModules9.ModuleClick

        Dim selectedModule As daltaDex.landeNoModules = CallByName(sender, StringTable.ReadString(114215), CallType.Get)
        Try

            lbl_Instructions.Text = StringTable.ReadString(3956506)
            flpWindowNames.Visible = True
            _defaultWindowName = selectedModule.ModuleName.Text.Trim
            ' Both names are blanked and both panels emptied before AddWindowControls refills the
            ' list. This keeps controls from an earlier module from staying alongside the new
            ' ones.
            _currentObjectName = "" 'blank window name
            _editedWindowName = "" 'blank window name
            flpWindowNames.Controls.Clear()
            flpElasticWindows.Controls.Clear()
            lbl_Instructions.Visible = True

            AddWindowControls(selectedModule.ModuleName.Text.Trim)
            lblCurrentObject.Text = StringTable.ReadString(3956551) & _defaultWindowName
        Catch ex As Exception
            Dim answer As DialogResult = MessageBox.Show(StringTable.ReadString(3956578) & ex.Message)

        End Try

    End Sub

End Class
End Namespace
