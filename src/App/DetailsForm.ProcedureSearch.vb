' Drives a name search for the form: typing in txtSPName filters the rows of ListAll into
' ListView1, and choosing a result from that list or from ServiceProviderTree (or pressing Enter)
' puts a name back into the box and calls ExecuteClick. Clicks and keys show and hide the tree and
' the result list. PerformSearch uses _isCancelRequested as a busy flag and clears it when it
' finishes. NormalizeMultilineText is a separate helper that tidies multi-line text and strips a
' trailing GO line.
Imports System.Threading

Namespace App
    Partial Friend Class DetailsForm
        Inherits Microsoft.Dexterity.Shell.DexUIForm

        Private Sub CopyTextToClipboard(sender As Object, e As EventArgs)
            ' sender is late-bound here, so it must expose a Session whose Text is a TextBox. Any
            ' failure throws out of this handler, because nothing catches it.
            System.Windows.Forms.Clipboard.SetText(CType(sender.Session.Text, System.Windows.Forms.TextBox).Text)
        End Sub

        ''' <summary>
        ''' A TextBox splits the input into lines. Single-line input comes back unchanged. Otherwise
        ''' blank lines are dropped, tabs are removed, and each remaining line is right-trimmed,
        ''' prefixed with a tab and ended with CRLF. Example: "SELECT 1", a blank line, then "GO"
        ''' becomes tab+"SELECT 1"+CRLF+tab+"GO"+CRLF (16 chars). That ends with "GO"+CRLF, and char
        ''' 11 is the tab, so Substring(0,12).Trim gives "SELECT 1".
        ''' </summary>
        Public Function NormalizeMultilineText(pSQLtoCleanse As String) As String
            Dim tb As New System.Windows.Forms.TextBox
            tb.Text = pSQLtoCleanse
            NormalizeMultilineText = pSQLtoCleanse
            If tb.Lines.Count > 1 Then
                NormalizeMultilineText = ""
                For Each checkline As String In tb.Lines
                    If checkline.Trim <> "" Then
                        NormalizeMultilineText &= vbTab & checkline.Replace(vbTab, "").TrimEnd & vbCrLf
                    End If
                Next
                ' The whitespace test on the character just before the last GO keeps a line such
                ' as "xGO" intact. Each casing is checked in turn. When one matches, the final
                ' Trim also strips the first line's leading tab.
                If NormalizeMultilineText.EndsWith("GO" & vbCrLf) AndAlso Char.IsWhiteSpace(NormalizeMultilineText.Chars(Len(NormalizeMultilineText) - 5)) Then NormalizeMultilineText = NormalizeMultilineText.Substring(0, Len(NormalizeMultilineText) - 4).Trim
                If NormalizeMultilineText.EndsWith("Go" & vbCrLf) AndAlso Char.IsWhiteSpace(NormalizeMultilineText.Chars(Len(NormalizeMultilineText) - 5)) Then NormalizeMultilineText = NormalizeMultilineText.Substring(0, Len(NormalizeMultilineText) - 4).Trim
                If NormalizeMultilineText.EndsWith("go" & vbCrLf) AndAlso Char.IsWhiteSpace(NormalizeMultilineText.Chars(Len(NormalizeMultilineText) - 5)) Then NormalizeMultilineText = NormalizeMultilineText.Substring(0, Len(NormalizeMultilineText) - 4).Trim
            End If
        End Function

        ''' <summary>
        ''' Setting Text raises TextChanged, so PerformSearch runs (hiding the tree) before
        ''' ExecuteClick.
        ''' </summary>
        Private Sub OnServiceTreeAfterSelect(sender As Object, e As TreeViewEventArgs) Handles ServiceProviderTree.AfterSelect
            txtSPName.Text = ServiceProviderTree.SelectedNode.Text
            ExecuteClick()
        End Sub

        ''' <summary>
        ''' _isRefreshing is only set here, never reset.
        ''' </summary>
        Private Sub MarkSearchSuppressed(sender As Object, e As EventArgs) Handles ServiceProviderTree.GotFocus
            _isRefreshing = True
        End Sub

        Private Sub ToggleTreeVisibility(sender As Object, e As EventArgs) Handles picShowSPs.Click
            ' The tree is resized to the form width minus 70 only when it is about to be shown.
            If ServiceProviderTree.Visible = False Then ServiceProviderTree.Width = Me.Width - 70
            ServiceProviderTree.Visible = Not (ServiceProviderTree.Visible)
            ListView1.Visible = False
        End Sub

        Private Sub OnTogglePictureMouseEnter(sender As Object, e As EventArgs) Handles picShowSPs.MouseHover
            picShowSPs.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        End Sub

        Private Sub OnTogglePictureMouseLeave(sender As Object, e As EventArgs) Handles picShowSPs.MouseLeave
            picShowSPs.BorderStyle = System.Windows.Forms.BorderStyle.None
        End Sub

        Private Sub OnTogglePictureClick(sender As Object, e As EventArgs) Handles txtSPName.Click
            ServiceProviderTree.Visible = Not (ServiceProviderTree.Visible)
            ListView1.Visible = False
        End Sub

        ''' <summary>
        ''' Despite its name, this handles KeyUp. Down moves focus to the first result. Any
        ''' exception is swallowed.
        ''' </summary>
        Private Sub OnSearchBoxKeyDown(sender As Object, e As KeyEventArgs) Handles txtSPName.KeyUp
            Try
                If e.KeyCode = Keys.Enter Then
                    ExecuteClick()
                End If
                If e.KeyCode = Keys.Down And ListView1.Visible = True And ListView1.Items.Count > 0 Then
                    ListView1.Select()
                    ListView1.Items.Item(0).Focused = True
                    ListView1.Items.Item(0).Selected = True
                End If
                If e.KeyCode = Keys.Escape Then
                    ListView1.Visible = False
                    ServiceProviderTree.Visible = False
                End If
            Catch ex As Exception
            End Try
        End Sub

        Private Sub PerformSearch(sender As Object, e As EventArgs) Handles txtSPName.TextChanged
            Dim i As Integer
            Dim DirName As String
            Dim FileName As String

            Try
                If txtSPName.Text.Trim = "" Then
                    ListView1.Clear()
                    ListView1.Visible = False
                    Exit Sub
                End If

                ServiceProviderTree.Visible = False
                ' If a search is already flagged as running, this polls five times, 500 ms apart,
                ' blocking the calling thread for up to 2.5 s. It then gives up. That Exit Sub is
                ' inside the Try, so the Finally still clears the flag.
                If _isCancelRequested = True Then
                    Thread.Sleep(500)
                    If _isCancelRequested = True Then
                        Thread.Sleep(500)
                        If _isCancelRequested = True Then
                            Thread.Sleep(500)
                            If _isCancelRequested = True Then
                                Thread.Sleep(500)
                                If _isCancelRequested = True Then
                                    Thread.Sleep(500)
                                    If _isCancelRequested = True Then
                                        Exit Sub
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                _isCancelRequested = True
                i = 0
                ' Clear removes the columns as well as the items, so both columns are re-added on
                ' every search.
                ListView1.Clear()
                ListView1.Visible = True

                ListView1.Columns.Add("Name")
                Dim columnHeader As System.Windows.Forms.ColumnHeader = ListView1.Columns.Add("Object Name")

                ListView1.Columns(0).Width = 125
                ListView1.Columns(1).Width = 500
                ' A row matches when its two columns, joined and upper-cased, contain the trimmed
                ' query. For example, "dbo" + "GetOrders" gives "DBOGETORDERS", which matches the
                ' query "boget".
                For Each lview As ListViewItem In ListAll.Items
                    DirName = lview.SubItems(0).Text
                    FileName = lview.SubItems(1).Text
                    If (DirName.ToUpper & FileName.ToUpper).Contains(txtSPName.Text.ToUpper.Trim) Then
                        i = i + 1
                        ListView1.Items.Add(New ListViewItem(New String() {DirName, FileName}))
                    End If
                Next

                ' The first header shows the count, e.g. "3 Matches".
                ListView1.Columns(0).Text = i.ToString.Trim & " Matches"
                ListView1.View = System.Windows.Forms.View.Details
            Catch ex As Exception
                Dim Msgbox As DialogResult = MessageBox.Show("Unexpected Error" & vbCrLf & ex.Message, "Error")
            Finally
                ' The flag is cleared on success, on error and on the early exit.
                _isCancelRequested = False
            End Try

        End Sub

        ''' <summary>
        ''' Fires on a single click. With nothing selected, indexing throws and the exception is
        ''' swallowed. Only the first column is copied into the box, which re-runs PerformSearch.
        ''' </summary>
        Private Sub OnSuggestionDoubleClick(sender As Object, e As EventArgs) Handles ListView1.Click
            Try
                txtSPName.Text = ListView1.SelectedItems(0).SubItems(0).Text.ToString
                ExecuteClick()
            Catch ex As Exception
            End Try
        End Sub

        Private Sub OnSearchBoxKeyPress(sender As Object, e As KeyPressEventArgs) Handles ListView1.KeyPress
        End Sub

        Private Sub OnSuggestionKeyDown(sender As Object, e As KeyEventArgs) Handles ListView1.KeyUp
            If e.KeyCode = Keys.Enter AndAlso ListView1.SelectedItems.Count > 0 Then
                txtSPName.Text = ListView1.SelectedItems(0).SubItems(0).Text.ToString
                ExecuteClick()
                ' Setting Text above re-runs the search and shows the list again, so it is hidden
                ' and cleared afterwards.
                ListView1.Visible = False
                ListView1.Clear()
            End If
        End Sub

        Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles ListView1.SelectedIndexChanged

        End Sub

        Private Sub HideSuggestions(sender As Object, e As EventArgs) Handles tabScript.Click
            ServiceProviderTree.Visible = False
            ListView1.Visible = False
        End Sub

        ''' <summary>
        ''' DBNull cells are cancelled silently. Other errors are shown through
        ''' DictionaryAddIn.ShowMessage, and both paths cancel the grid's own handling.
        ''' </summary>
        Private Sub OnGridDataError(sender As Object, e As DataGridViewDataErrorEventArgs)
            Try
                If IsDBNull(sender.Rows(e.RowIndex).Cells(e.ColumnIndex).Value) Then
                    e.Cancel = True
                Else
                    Dim x As Boolean = DictionaryAddIn.ShowMessage(e.Exception.Message, "CustDtGrd_DataError", 0, 0, "", Nothing)
                    e.Cancel = True
                End If
            Catch ex As Exception

            End Try

        End Sub

        Private Sub BeginBackgroundSearch(sender As Object, e As EventArgs) Handles btnCancel.Click
            ' CancelExecution runs on a new thread, but Join makes this click handler wait until
            ' it finishes. The button is disabled before the thread starts.
            Dim correcthread As New Thread(AddressOf CancelExecution)
            btnCancel.Enabled = False
            correcthread.Start()
            correcthread.Join()
        End Sub

    End Class
End Namespace
