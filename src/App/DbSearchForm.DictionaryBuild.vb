' Handles the extract button by rebuilding the dictionary. Outside preview mode, it first points
' the shared connection at the ServerName2 database, runs a fixed series of SQL statements read
' from the string table, and then returns to the company database. Next it starts
' RebuildProductTables on a new thread and keeps the UI thread in a loop until _isBusy turns
' False, showing the time left and the current table as it goes. Afterwards it reports _lastError,
' or reloads tables and reports the start and finish times. BypassTriggers stays True for the
' whole build.
Namespace App
Partial Friend Class DbSearchForm
    Inherits System.Windows.Forms.Form

    Private Sub BuildDictionary(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExtract.Click
        Dim sqlText As String
        Dim cmd As New SqlClient.SqlCommand
        Dim startTime As DateTime
        Dim companyDb As String

        ' Captured before any ChangeDatabase call so that both the normal path and the Catch can
        ' switch back to it.
        companyDb = DictionaryAddIn.Connection.Database

        Try
            ' In preview mode the build stops unless the prompt's result equals 6. This separate
            ' Try reports prompt failures before BypassTriggers has been set.
            If _isPreviewEnabled = True Then
                If DictionaryAddIn.PromptLogin(StringTable.ReadString(4184293), StringTable.ReadString(108127), "", 4, 0, "", Nothing, StringTable.ReadString(12546), "", "", "") <> 6 Then
                    ShowPanel(StringTable.ReadString(4184481))
                    Return
                End If
            End If
        Catch excep As Exception
            DictionaryAddIn.ShowMessage(StringTable.ReadString(4184490) & excep.Message, StringTable.ReadString(4184561), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Return
        End Try

        Try
            ' The Finally resets this on every exit, including the early Return after a worker
            ' error.
            DictionaryAddIn.BypassTriggers = True
            startTime = Date.Now
            If _isPreviewEnabled = False Then
                ' Each statement reuses the same command object on this connection and runs in the
                ' order written, one after another.
                DictionaryAddIn.Connection.ChangeDatabase(DictionaryAddIn.ServerName2)

                cmd.Connection = DictionaryAddIn.Connection
                sqlText = StringTable.ReadString(4184610)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                Dim nrows1 As Integer = cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4184806)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4185834)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                Dim nrows2 As Integer = cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4186376)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4186914)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4187458)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                Dim nrows3 As Integer = cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4187992)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                Dim nrows4 As Integer = cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4188534)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4189050)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                Dim nrows5 As Integer = cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4189568)
                cmd.CommandType = CommandType.Text
                cmd.CommandText = sqlText
                Dim nrows6 As Integer = cmd.ExecuteNonQuery()
                sqlText = StringTable.ReadString(4190116)
                cmd.CommandText = sqlText
                Dim nrows7 As Integer = cmd.ExecuteNonQuery()
                ' Only this branch changes database, so only it switches back here. The Catch also
                ' switches back in case a statement failed partway through.
                DictionaryAddIn.Connection.ChangeDatabase(companyDb) ' Back to the company database
                DictionaryAddIn.EnsureConnected(False)

            End If


            ' Products are loaded only when the list is empty. DoEvents lets the form repaint
            ' before the worker starts.
            If lstProducts.Items.Count < 1 Then
                Me.LoadProducts()
                Application.DoEvents()
            End If

            ' The deadline only drives the countdown display and never ends the loop. Thirty
            ' seconds past it, txtTimeLeft shows -00:00:30.
            _deadline = DateTime.Now.Add(TimeSpan.FromMinutes(8))

            ' Both are reset before the thread starts, so the loop below cannot see a stale False
            ' or a leftover error.
            _lastError = ""
            _isBusy = True
            Dim newThread As New System.Threading.Thread(AddressOf Me.RebuildProductTables)
            newThread.Start()

            ' The UI thread pumps messages here so the form stays responsive. The table box is
            ' rewritten only when _currentTable has changed.
            While _isBusy = True
                _timeLimit = _deadline.Subtract(DateTime.Now)
                Me.txtTimeLeft.Text = _timeLimit.ToString

                If txtDictionaryInProcess.Text <> _currentTable Then
                    Me.txtDictionaryInProcess.Text = _currentTable
                    Application.DoEvents()
                End If
                Application.DoEvents()
            End While

            ' Returning here skips the table reload and the success message, but the Finally still
            ' runs.
            If _lastError <> "" Then
                DictionaryAddIn.ShowMessage(StringTable.ReadString(95348) & _lastError, StringTable.ReadString(4190252), 0, 0, "", Nothing, StringTable.ReadString(12546))
                Return
            End If


            newThread.Abort()

            txtTimeLeft.Text = ""
            txtDictionaryInProcess.Text = ""

            ' The tables are reloaded so the rebuilt dictionary shows. The message then reports
            ' the start and end times as long time strings.
            Me.LoadTables()
            Me.ShowInitializePanel()

            DictionaryAddIn.ShowMessage(StringTable.ReadString(4190317) & startTime.ToLongTimeString & StringTable.ReadString(4190442) & Date.Now.ToLongTimeString, StringTable.ReadString(108127), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Me.ShowGridPanel()
            DictionaryAddIn.BypassTriggers = False

        Catch excep As Exception
            DictionaryAddIn.Connection.ChangeDatabase(companyDb) ' Back to the company database
            DictionaryAddIn.ShowMessage(excep.Message, StringTable.ReadString(4190475), 0, 0, "", Nothing, StringTable.ReadString(12546))
            Return
        Finally
            DictionaryAddIn.BypassTriggers = False
        End Try

    End Sub
    Private Sub InitializeComponent()

    End Sub


End Class
End Namespace
