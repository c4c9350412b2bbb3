' Handles the search form's window behaviour: closing is turned into minimizing, a keep-on-top
' toggle, dragging the borderless form from its surface and several controls, placeholder and
' background swaps, and a timer that starts a search once typing pauses. On load it opens the
' shared add-in connection, sets one command, and fills the permission flags and two text fields
' from database reads. The permission flags and the shared `_dragOrigin` point are fields that
' other handlers in this form read.
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Applications
Imports App.StringTable

Namespace App
Partial Friend Class SearchForm
    Inherits System.Windows.Forms.Form


    Private Sub CancelCloseAndMinimize(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' Cancelling every close request keeps the form alive, so it can only be minimized
            ' here. Any exception is swallowed.
            e.Cancel = True
            WindowState = FormWindowState.Minimized
        Catch ex As Exception
        End Try
    End Sub

    Private Sub ToggleKeepOnTop()
        Try
            ' `_isSearching` is the keep-on-top flag in this method: each call flips it, then sets
            ' both the checkbox image and `TopMost` to match.
            _isSearching = Not _isSearching
            If _isSearching Then
                picKeepOnTop.Image = ImageResources.Checked
                Me.TopMost = True
            Else
                picKeepOnTop.Image = ImageResources.UnChecked
                Me.TopMost = False
            End If
        Catch objException As Exception
            Dim oErrMsg As DialogResult
            oErrMsg = MessageBox.Show(objException.Message)
        End Try
    End Sub

    Private Sub OpenLookupForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            ' The shared window is rebuilt when it was never made or has been disposed, because
            ' showing a disposed form throws. An existing live window is reused and brought
            ' forward.
            If DictionaryAddIn.MainWindow Is Nothing Then
                DictionaryAddIn.MainWindow = New ConfigForm()
            End If
            If DictionaryAddIn.MainWindow.IsDisposed Then
                DictionaryAddIn.MainWindow = New ConfigForm()
            End If
            DictionaryAddIn.MainWindow.Show()
            DictionaryAddIn.MainWindow.BringToFront()
            Dim Blnx As Boolean = DictionaryAddIn.MainWindow.Focus()
        Catch objException As Exception
        End Try
    End Sub

    Private Sub OpenHelpLink(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTitaniumGP.Click
        Tooltip.IsBalloon = False
        ' Turns the balloon style off, then opens the string-table entry through the shell.
        Dim pSiteGP As Process = Process.Start(ReadString(109914))
    End Sub

    Private Sub EnableTooltipBalloon(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseHover
        Tooltip.IsBalloon = True
    End Sub

    Private Sub RestoreSearchPlaceholder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchCode.LostFocus
        Me.BackgroundImage = ImageResources.SearchLG
        ' A blank or whitespace-only box gets the placeholder text back in gray.
        ' `DragFormWithMouse` compares against the same placeholder.
        If txtSearchCode.Text.Trim = "" Then
            txtSearchCode.Text = ReadString(4045826)
            txtSearchCode.ForeColor = Color.DarkGray
        End If
    End Sub

    Private Sub RecordDragStart(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSearchCode.MouseDown
        ' Stores the press point in the text box's client coordinates. The matching MouseMove
        ' handler measures movement from this point.
        _dragOrigin.X = e.X : _dragOrigin.Y = e.Y
    End Sub

    Private Sub DragFormWithMouse(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSearchCode.MouseMove
        ' Dragging from the text box works only while it is empty or shows the placeholder, so
        ' mouse text selection still works once real text is present.
        If txtSearchCode.Text.Trim = "" Or txtSearchCode.Text.Trim = ReadString(4045826) Then
            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' Moving the form carries the control with it, so the pointer stays near
                ' `_dragOrigin` and each move adds only the latest step. For example, origin
                ' (10,5) and pointer (15,2) shift the form by +5 across and −3 down.
                Me.Left += e.X - _dragOrigin.X
                Me.Top += e.Y - _dragOrigin.Y
            End If
        End If
    End Sub

    Private Sub DisableTooltipBalloon(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearchCode.TextChanged
        Tooltip.IsBalloon = False
    End Sub

    Private Sub SearchAfterTyping(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrSearch.Tick
        ' Ticks count 100-nanosecond units, so 2,000,000 ticks is 0.2 seconds. The search runs
        ' when the last key is at least that old, or when the last key was Enter, Backspace, an
        ' arrow or Tab. For example, a letter typed 0.1 s earlier waits for a later tick, while
        ' Enter runs the search on the next tick.
        If Not (((Now.Subtract(_lastKeyTime).Ticks) < 2000000) And _
            Not ((_lastKeyEvent.KeyCode = Keys.Enter) Or _
                 (_lastKeyEvent.KeyCode = Keys.Back) Or _
                 (_lastKeyEvent.KeyCode = Keys.Up) Or (_lastKeyEvent.KeyCode = Keys.Down) Or _
                 (_lastKeyEvent.KeyCode = Keys.Left) Or (_lastKeyEvent.KeyCode = Keys.Right) Or _
                 (_lastKeyEvent.KeyCode = Keys.Tab))) Then
            ' Stopping the timer first means one pause triggers a single search, not one per tick.
            Me.tmrSearch.Enabled = False
            HandleSearchKeyUp()
        End If
    End Sub

    Private Sub ShowHoverBackground(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Me.BackgroundImage = ImageResources.SearchBK
    End Sub

    Private Sub LoadUserPermissions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The command is bound to the shared connection before any query, and every read below
        ' reuses this one command object.
        DictionaryAddIn.EnsureConnected(False)
        _command.Connection = DictionaryAddIn.Connection
        _command.CommandType = CommandType.Text
        Dim strSQL_SA As String
        Try
            ' In debug mode, or for the SQL sa user, the flags are set directly and no permission
            ' query runs.
            If DictionaryAddIn.IsDebugMode Or Dynamics.Globals.SqlSaUser.Value Then
                _grantedCategory1 = True
                _grantedCategory2 = True
                _grantedCategory3 = True
                _grantedCategory4 = True
                _grantedCategory5 = True
                _grantedCategory7 = True
                _grantedCategory8 = True
                _grantedCategory9 = True
                _grantedCategory10 = True
                _grantedCategory11 = True
                _grantedCategory12 = True
                _grantedCategory13 = True
                _grantedCategory14 = True
                _grantedCategory15 = True
                _grantedCategory16 = True
                _grantedCategory17 = True
            Else
                ' The query is put together from string-table fragments with the server name, the
                ' client name and the trimmed company id inserted between them.
                strSQL_SA = ReadString(4065542) & _
                       DictionaryAddIn.ServerName2 & ReadString(4065607) & _
                       DictionaryAddIn.ServerName2 & ReadString(4065652) & _
                       DictionaryAddIn.ServerName2 & ReadString(4065775) & _
                       DictionaryAddIn.ClientName & ReadString(4065915) & _
                       DictionaryAddIn.CompanyId.ToString.Trim + ReadString(4066131)

                _command.CommandText = strSQL_SA
                _dataReader = _command.ExecuteReader
                Do While _dataReader.Read

                    ' Each returned row sets at most one flag, chosen by the numeric value of that
                    ' column. Values not listed are ignored, and repeated values simply set the
                    ' same flag again.
                    Select Case _dataReader(ReadString(4066178))
                        Case 390
                            _grantedCategory1 = True
                        Case 252
                            _grantedCategory2 = True
                        Case 406
                            _grantedCategory3 = True
                        Case 619
                            _grantedCategory4 = True
                        Case 453
                            _grantedCategory5 = True
                        Case 450
                            _grantedCategory6 = True
                        Case 478
                            _grantedCategory7 = True
                        Case 479
                            _grantedCategory8 = True
                        Case 482
                            _grantedCategory9 = True
                        Case 210
                            _grantedCategory10 = True
                        Case 829
                            _grantedCategory11 = True
                        Case 734
                            _grantedCategory12 = True
                        Case 888
                            _grantedCategory13 = True
                        Case 30
                            _grantedCategory14 = True
                        Case 65
                            _grantedCategory15 = True
                        Case 62
                            _grantedCategory16 = True
                        Case 918
                            _grantedCategory17 = True
                    End Select
                Loop
                ' The reader must be closed before the next `ExecuteReader` on this command,
                ' because a connection normally allows only one open reader.
                _dataReader.Close()
            End If
            ' Both texts are cleared first, so running this again rebuilds them instead of
            ' appending to old content.
            _descriptionText = ""
            _currentQuery = ""
            If _grantedCategory4 Then
                _command.CommandText = ReadString(4066199)
                _dataReader = _command.ExecuteReader
                Do While _dataReader.Read
                    ' Appends the trimmed column from every row, each followed by the separator
                    ' string. Two rows "A" and "B" give "A", separator, "B", separator.
                    _descriptionText = _descriptionText & RTrim(_dataReader(ReadString(2094307))) & ReadString(108849)
                Loop
                _dataReader.Close()
            End If
            If _grantedCategory11 Or _grantedCategory12 Then
                _command.CommandText = ReadString(4066254)
                _dataReader = _command.ExecuteReader

                ' Only the first row is read. Each of the two flags adds its own column, so
                ' holding both flags appends two values.
                If _dataReader.Read Then
                    If _grantedCategory11 Then _currentQuery = _currentQuery & RTrim(_dataReader(ReadString(4066341))) & ReadString(108849)
                    If _grantedCategory12 Then _currentQuery = _currentQuery & RTrim(_dataReader(ReadString(4066356))) & ReadString(108849)
                End If
                _dataReader.Close()
            End If
        Catch myError As Exception
            ' On failure the open reader is closed so later commands on the shared connection can
            ' still run. Flags already set before the error stay set, and the error itself is
            ' discarded.
            If _dataReader IsNot Nothing AndAlso Not _dataReader.IsClosed Then _dataReader.Close()
        End Try
    End Sub

    Private Sub ShowDefaultBackground(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        Me.BackgroundImage = ImageResources.SearchLG
    End Sub

    Private Sub RecordDragOrigin(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' The form's own surface, the search button and the title picture each keep this
        ' press-and-move drag pair. They all write to the same `_dragOrigin` field.
        _dragOrigin.X = e.X : _dragOrigin.Y = e.Y
    End Sub

    Private Sub MoveFormOnDrag(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Left += e.X - _dragOrigin.X
            Me.Top += e.Y - _dragOrigin.Y
        End If
    End Sub

    Private Sub StoreDragOrigin(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSearchBtn.MouseDown
        _dragOrigin.X = e.X : _dragOrigin.Y = e.Y
    End Sub

    Private Sub DragFormPosition(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picSearchBtn.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Left += e.X - _dragOrigin.X
            Me.Top += e.Y - _dragOrigin.Y
        End If
    End Sub

    Private Sub HandleNoOp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSearchBtn.Click

    End Sub

    Private Sub CaptureDragOrigin(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitaniumGP.MouseDown
        _dragOrigin.X = e.X : _dragOrigin.Y = e.Y
    End Sub

    Private Sub DragFormOffset(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picTitaniumGP.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Me.Left += e.X - _dragOrigin.X
            Me.Top += e.Y - _dragOrigin.Y
        End If
    End Sub

    Private Sub ToggleKeepOnTopClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picKeepOnTop.Click
        ToggleKeepOnTop()
    End Sub

End Class
End Namespace
