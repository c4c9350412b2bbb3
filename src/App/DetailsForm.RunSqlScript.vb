' Runs the statement or stored procedure named in txtSPName against the add-in's auxiliary SQL
' connection, inside a named transaction. When no prepared summary text is set, a lookup query on
' the name decides whether it runs as a stored procedure, with parameters built from the input
' controls in Panel1, or as text. Execution is asynchronous and polled, so the form keeps painting
' while it waits. Results, SQL errors or other failures are written to rtResults and to the
' session log. The Finally block detaches the message handler, commits or rolls back depending on
' chkRollback, and sets the layout and status line.
Namespace App
    Partial Class DetailsForm
        Inherits Microsoft.Dexterity.Shell.DexUIForm

        Private Sub RunSqlScript(sender As Object, e As EventArgs) Handles btnExecute.Click
            Dim iRecordsAffected As Integer
            Dim bReturn As Boolean
            Dim bRunCompleted As Boolean

            _procedureName = ""
            _procedureNotes = ""
            _currentSql = ""
            _selectedIndex = 0
            _isRollbackEnabled = False
            _isHistoryDirty = False

            ' This call sits before the Try, so it runs even when the name turns out to be empty
            ' and the method exits early.
            Call BuildFieldControls(Me.txtSPName.Text, Panel2, StringTable.ReadString(1235911))

            Try
                'Set Working message
                Me.chkRollback.Enabled = False
                ' Cancel is offered only when the run will be committed; in rollback mode the
                ' button keeps its current state.
                If Me.chkRollback.Checked = False Then
                    Me.btnCancel.Enabled = True
                End If

                Application.DoEvents()

                ' Server messages raised during the run go to OnInfoMessage. Finally removes the
                ' handler, so repeated runs never attach it twice and fire it twice per message.
                AddHandler DictionaryAddIn.AuxConnection.InfoMessage, AddressOf OnInfoMessage

                Me.Panel1.Enabled = False

                'Clear the result box
                Me.rtResults.Text = ""

                ' An Exit Sub inside this Try still passes through Finally, so the handler is
                ' detached and chkRollback is re-enabled even on this early exit.
                If Me.txtSPName.Text.Trim = "" Then
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(4137701), StringTable.ReadString(9819), 0, 16, "", Nothing, StringTable.ReadString(12546))
                    Exit Sub
                End If

                Me.btnExecute.Enabled = False
                Me.chkRollback.Enabled = False

                Me.ToolStripStatusLabel1.Text = StringTable.ReadString(4137756)
                Application.DoEvents()

                ' Drops the previous run's command so each run starts with an empty parameter
                ' collection.
                If _command IsNot Nothing Then
                    _command = Nothing
                End If

                Call DictionaryAddIn.EnsureConnected(False)

                _command = New SqlClient.SqlCommand

                _command.Connection = DictionaryAddIn.AuxConnection

                'Check for passthrough
                Dim sQueryResult As String = ""
                ' The lookup is done only when no prepared summary text is waiting. Otherwise
                ' sQueryResult stays empty for the comparison below.
                If _executionSummary = "" Then
                    _command.CommandType = CommandType.Text
                    ' Single quotes are doubled so the name sits inside the lookup query as one
                    ' literal. For example, O'Brien becomes O''Brien.
                    _command.CommandText = StringTable.ReadString(4137781) & Me.txtSPName.Text.Trim.Replace("'", "''") & StringTable.ReadString(18808)
                    Dim rResults As SqlClient.SqlDataReader
                    rResults = _command.ExecuteReader
                    If rResults.Read = False Then
                        rResults.Close()
                        DictionaryAddIn.ShowMessage(StringTable.ReadString(4137701), StringTable.ReadString(9819), 0, 16, "", Nothing, StringTable.ReadString(12546))
                        Exit Sub
                    Else
                        ' Only the first column of the first row is used. Closing the reader here
                        ' frees the connection for the main execution.
                        sQueryResult = rResults.Item(0)
                        rResults.Close()
                    End If
                End If

                ' The trimmed, upper-cased lookup result is compared with one table string. A
                ' match runs the name as a stored procedure with typed parameters; any other
                ' result runs text.
                If sQueryResult.ToUpper.Trim <> StringTable.ReadString(842010) Then
                    _command.CommandType = CommandType.Text
                    If _executionSummary <> "" Then
                        _command.CommandText = _executionSummary
                    Else
                        _command.CommandText = StringTable.ReadString(4017992) & Me.txtSPName.Text
                    End If
                Else
                    _command.CommandType = CommandType.StoredProcedure
                    _command.CommandText = Me.txtSPName.Text
                    'Add the parameters
                    _windowCaption = ""
                    ' Every non-label control in Panel1 is matched by a property read late-bound
                    ' through CallByName. Each Case turns the control into one parameter and
                    ' appends its name and value to _procedureName, which is later written to the
                    ' session log.
                    For Each c As Object In Me.Panel1.Controls
                        If c.GetType IsNot GetType(System.Windows.Forms.Label) Then
                            Select Case CallByName(c, StringTable.ReadString(793753), CallType.Get).ToString.Trim
                                Case StringTable.ReadString(791259), StringTable.ReadString(791268), StringTable.ReadString(793020)
                                    'Get the contents of the text box
                                    _valueTextBox = CType(c, daltaDex.advTextBox)
                                    Dim txParamText As SqlClient.SqlParameter
                                    ' The VarChar size is the text length plus one. For example,
                                    ' "abc" gives a size of 4.
                                    txParamText = _
                                    _command.Parameters.Add(New SqlClient.SqlParameter(_valueTextBox.FieldName, SqlDbType.VarChar, (_valueTextBox.Text.Length + 1)))
                                    _procedureName &= StringTable.ReadString(4137868) & _valueTextBox.FieldName & StringTable.ReadString(96368)
                                    ' A blank box sends DBNull rather than an empty string.
                                    ' Non-blank text is sent trimmed.
                                    If _valueTextBox.Text.Trim = "" Then
                                        _command.Parameters(_valueTextBox.FieldName).Value = DBNull.Value
                                        _procedureName &= StringTable.ReadString(4137883)
                                    Else
                                        _command.Parameters(_valueTextBox.FieldName).Value = _valueTextBox.Text.Trim
                                        _procedureName &= StringTable.ReadString(4137908) & _valueTextBox.Text.Trim & StringTable.ReadString(96368)
                                    End If
                                    ' A hidden box marks an output parameter. Its size is raised
                                    ' to the box's MaxLength so the returned value can be longer
                                    ' than the current text.
                                    If _valueTextBox.Visible = False Then
                                        _command.Parameters(_valueTextBox.FieldName).Size = _valueTextBox.MaxLength
                                        _command.Parameters(_valueTextBox.FieldName).Direction = ParameterDirection.Output
                                    End If
                                ' Same handling as the case above, but as NVarChar.
                                Case StringTable.ReadString(791283), StringTable.ReadString(791294), StringTable.ReadString(793029)
                                    _valueTextBox = CType(c, daltaDex.advTextBox)
                                    _command.Parameters.Add(New SqlClient.SqlParameter(_valueTextBox.FieldName, SqlDbType.NVarChar, (_valueTextBox.Text.Length + 1)))
                                    _procedureName &= StringTable.ReadString(4137868) & _valueTextBox.FieldName & StringTable.ReadString(96368)
                                    If _valueTextBox.Text.Trim = "" Then
                                        _command.Parameters(_valueTextBox.FieldName).Value = DBNull.Value
                                        _procedureName &= StringTable.ReadString(4137883)
                                    Else
                                        _command.Parameters(_valueTextBox.FieldName).Value = _valueTextBox.Text.Trim
                                        _procedureName &= StringTable.ReadString(4137908) & _valueTextBox.Text.Trim & StringTable.ReadString(96368)
                                    End If
                                    If _valueTextBox.Visible = False Then
                                        _command.Parameters(_valueTextBox.FieldName).Size = _valueTextBox.MaxLength
                                        _command.Parameters(_valueTextBox.FieldName).Direction = ParameterDirection.Output
                                    End If
                                ' Integer kinds become Int parameters with no size.
                                Case StringTable.ReadString(792944), StringTable.ReadString(792905), StringTable.ReadString(792922), StringTable.ReadString(792929)
                                    _valueTextBox = CType(c, daltaDex.advTextBox)
                                    Dim txParamText As SqlClient.SqlParameter
                                    txParamText = _
                                    _command.Parameters.Add(New SqlClient.SqlParameter(_valueTextBox.FieldName, SqlDbType.Int))
                                    _procedureName &= StringTable.ReadString(4137868) & _valueTextBox.FieldName & StringTable.ReadString(96368)
                                    If _valueTextBox.Text.Trim = "" Then
                                        _command.Parameters(_valueTextBox.FieldName).Value = DBNull.Value
                                        _procedureName &= StringTable.ReadString(4137883)
                                    Else
                                        ' One table string is removed from the text before it is
                                        ' sent. The logged value keeps the text unchanged.
                                        _command.Parameters(_valueTextBox.FieldName).Value = _valueTextBox.Text.Replace(StringTable.ReadString(96368), "").Trim
                                        _procedureName &= StringTable.ReadString(4137908) & _valueTextBox.Text.Trim & StringTable.ReadString(96368)
                                    End If
                                    If _valueTextBox.Visible = False Then
                                        _command.Parameters(_valueTextBox.FieldName).Size = _valueTextBox.MaxLength
                                        _command.Parameters(_valueTextBox.FieldName).Direction = ParameterDirection.Output
                                    End If
                                ' Decimal kinds get 18 as the size argument. As with Int, one
                                ' table string is stripped from the text before it is sent.
                                Case StringTable.ReadString(792983), StringTable.ReadString(792968), StringTable.ReadString(4137327), StringTable.ReadString(792957), StringTable.ReadString(792998), StringTable.ReadString(4137348)
                                    _valueTextBox = CType(c, daltaDex.advTextBox)
                                    Dim txParamText As SqlClient.SqlParameter
                                    txParamText = _
                                    _command.Parameters.Add(New SqlClient.SqlParameter(_valueTextBox.FieldName, SqlDbType.Decimal, 18))
                                    _procedureName &= StringTable.ReadString(4137868) & _valueTextBox.FieldName & StringTable.ReadString(96368)
                                    If _valueTextBox.Text.Trim = "" Then
                                        _command.Parameters(_valueTextBox.FieldName).Value = DBNull.Value
                                        _procedureName &= StringTable.ReadString(4137883)
                                    Else
                                        _command.Parameters(_valueTextBox.FieldName).Value = _valueTextBox.Text.Replace(StringTable.ReadString(96368), "").Trim
                                        _procedureName &= StringTable.ReadString(4137908) & _valueTextBox.Text.Trim & StringTable.ReadString(96368)
                                    End If
                                    If _valueTextBox.Visible = False Then
                                        _command.Parameters(_valueTextBox.FieldName).Size = _valueTextBox.MaxLength
                                        _command.Parameters(_valueTextBox.FieldName).Direction = ParameterDirection.Output
                                    End If
                                ' A check box becomes a Bit parameter holding its Checked state.
                                ' The log text picks one of two table strings by that state. A
                                ' hidden box is made an output parameter, but its size is left
                                ' unset.
                                Case StringTable.ReadString(792650)
                                    _includeFlagBox = CType(c, daltaDex.advCheckBox)
                                    Dim txParam As SqlClient.SqlParameter
                                    txParam = _
                                    _command.Parameters.Add(New SqlClient.SqlParameter(_includeFlagBox.FieldName, SqlDbType.Bit))
                                    _command.Parameters(_includeFlagBox.FieldName).Value = _includeFlagBox.Checked
                                    _procedureName &= StringTable.ReadString(4137868) & _includeFlagBox.FieldName & StringTable.ReadString(96368)
                                    _procedureName = _procedureName + StringTable.ReadString(4137908) + IIf(_includeFlagBox.Checked, StringTable.ReadString(39355), StringTable.ReadString(89498)) + StringTable.ReadString(96368)
                                    If _includeFlagBox.Visible = False Then
                                        _command.Parameters(_includeFlagBox.FieldName).Direction = ParameterDirection.Output
                                    End If
                                ' Date kinds also add text to _windowCaption. On success that text
                                ' is replaced, and in the SqlException path it is cleared, so only
                                ' the general failure path shows it.
                                Case StringTable.ReadString(113241), StringTable.ReadString(4137394), StringTable.ReadString(4137423), StringTable.ReadString(792614), StringTable.ReadString(113250), StringTable.ReadString(4137442)
                                    _dateFilterPicker = CType(c, daltaDex.advDatePicker)
                                    _windowCaption &= StringTable.ReadString(113241) & CallByName(c, StringTable.ReadString(793753), CallType.Get).ToString.Trim

                                    Dim tyParam As SqlClient.SqlParameter
                                    ' The Date parameter is sent the picker's value. A hidden
                                    ' picker becomes an output parameter with size 8 instead of
                                    ' 12.
                                    tyParam = _
                                    _command.Parameters.Add(New SqlClient.SqlParameter(_dateFilterPicker.FieldName, SqlDbType.Date, 12))
                                    _command.Parameters(_dateFilterPicker.FieldName).Value = _dateFilterPicker.Value
                                    _procedureName &= StringTable.ReadString(4137868) & _dateFilterPicker.FieldName & StringTable.ReadString(96368)
                                    _procedureName &= StringTable.ReadString(4137908) & _dateFilterPicker.Value.ToShortDateString.Trim & StringTable.ReadString(96368)
                                    If _dateFilterPicker.Visible = False Then
                                        _command.Parameters(_dateFilterPicker.FieldName).Size = 8
                                        _command.Parameters(_dateFilterPicker.FieldName).Direction = ParameterDirection.Output
                                    End If
                            End Select
                        End If
                    Next
                End If

                ' Both panels are scrolled back to the top before results are added.
                Me.Panel1.AutoScroll = True
                Me.Panel1.VerticalScroll.Value = 0
                Me.Panel2.AutoScroll = True
                Me.Panel2.VerticalScroll.Value = 0

                ' The command has to carry the transaction begun on its connection, or SqlClient
                ' refuses to execute it. Finally commits or rolls this transaction back.
                _transaction = DictionaryAddIn.AuxConnection.BeginTransaction(IsolationLevel.ReadCommitted, StringTable.ReadString(92052))
                _command.Transaction = _transaction
                ' The timeout is 1200 seconds, which is 20 minutes.
                _command.CommandTimeout = 1200

                ' Resets the Visual Basic Err object so any error seen later comes from this run.
                Err.Clear()

                Dim iar As IAsyncResult
                ' The asynchronous start lets the loop below poll every 500 ms. DoEvents keeps the
                ' window responsive and lets Cancel be clicked while the server works.
                iar = _command.BeginExecuteReader

                While iar.IsCompleted = False
                    System.Threading.Thread.Sleep(500)
                    Application.DoEvents()
                End While

                ' EndExecuteReader raises any SQL error from the run here, and it lands in the
                ' SqlException handler.
                _reader = _command.EndExecuteReader(iar)

                ' Result grids are built while the reader is still open.
                Call BuildResultGrids()
                ' A run whose last result set has no rows, such as an update, leaves the reader
                ' open, and the transaction cannot be committed while it is.
                _reader.Close()

                _windowCaption = StringTable.ReadString(4137923) & _currentSql.Trim & StringTable.ReadString(4138071)

                iRecordsAffected = 0
                ' RecordsAffected is -1 when no rows were changed, as for a plain select, and it
                ' is clamped to 0. A value of 5 stays 5.
                iRecordsAffected = IIf(_reader.RecordsAffected < 0, 0, _reader.RecordsAffected)

                btnCancel.Enabled = False
                ' Tells Finally that the run itself succeeded, so a failure to commit or roll back
                ' must be reported.
                bRunCompleted = True

                ' Leaving here still runs Finally, which commits or rolls back.
                Exit Sub

            Catch er As SqlClient.SqlException
                Try
                    ' After this rollback the transaction is finished, so the later Commit or
                    ' Rollback in Finally throws and is absorbed by its Catch.
                    _transaction.Rollback()
                    ' Marks that a rollback happened, which adds a note to the status line.
                    _isHistoryDirty = True
                Catch ex As Exception
                    bReturn = DictionaryAddIn.ShowMessage(StringTable.ReadString(4138100) & ex.Message & StringTable.ReadString(16995) & _windowCaption, StringTable.ReadString(4138153), 0, 0, "", Nothing, StringTable.ReadString(12546))
                End Try
                ' The SQL timer is stopped on both failure paths.
                tmrSQLExec.Enabled = False

                'Set text for results pane
                _windowCaption = ""
                Dim m_RVerror As New Panel
                IsExecuting = True
                _isRollbackEnabled = True
                ' Builds the results text from table strings: the error count, then the current
                ' SQL if any, then one entry per SqlError with its number and message.
                _windowCaption = _windowCaption & StringTable.ReadString(4138176) & er.Errors.Count.ToString & StringTable.ReadString(4138354)

                If _currentSql <> "" Then
                    _windowCaption = _windowCaption & _currentSql & StringTable.ReadString(4138377)
                End If

                _windowCaption = _windowCaption & StringTable.ReadString(4138388)
                Dim sqlErr As Data.SqlClient.SqlError
                For Each sqlErr In er.Errors
                    _windowCaption = _windowCaption & StringTable.ReadString(4122459) & sqlErr.Number.ToString & StringTable.ReadString(3760619) & sqlErr.Message & StringTable.ReadString(4138415)
                Next

                _windowCaption = _windowCaption & StringTable.ReadString(4138430)

                ' A strip 11 pixels wide, anchored top, bottom and left, so it stretches with
                ' Panel2's height.
                m_RVerror.Location = New Point(3, 3)
                m_RVerror.Size = New Size(11, 305)
                m_RVerror.Anchor = CType(((AnchorStyles.Top Or AnchorStyles.Bottom) _
                Or AnchorStyles.Left), AnchorStyles)
                m_RVerror.Visible = True
                m_RVerror.BringToFront()

                Panel2.Controls.Add(m_RVerror)

                ' Setting Rtf throws when the text is not valid RTF, and the same text is then
                ' shown as plain text.
                Try
                    Me.rtResults.Rtf = _windowCaption
                Catch innerex As Exception
                    Me.rtResults.Text = _windowCaption
                End Try

                ' The log entry carries the name, a table suffix, the parameter summary and the
                ' error text shown.
                Call DictionaryAddIn.WriteSessionLog(StringTable.ReadString(92052), Me.txtSPName.Text.Trim & StringTable.ReadString(4138449), _procedureName, Me.rtResults.Text)

                Exit Sub

            Catch e1 As Exception
                ' Shows whatever _windowCaption holds at the moment of failure, such as date text
                ' gathered in the parameter loop.
                Try
                    Me.rtResults.Rtf = _windowCaption
                Catch innerex As Exception
                    Me.rtResults.Text = _windowCaption
                End Try

                ' A failed rollback is reported in a message rather than rethrown.
                Try
                    _transaction.Rollback()
                    _isHistoryDirty = True
                Catch ex As Exception
                    bReturn = DictionaryAddIn.ShowMessage(StringTable.ReadString(4138100) & ex.Message & StringTable.ReadString(16995) & _windowCaption, StringTable.ReadString(4138153), 0, 0, "", Nothing, StringTable.ReadString(12546))
                End Try
                IsExecuting = True

                tmrSQLExec.Enabled = False

                ' The exception's message is shown to the user and then logged with the parameter
                ' summary.
                bReturn = DictionaryAddIn.ShowMessage(StringTable.ReadString(4138464) & e1.Message, StringTable.ReadString(4138153), 0, 0, "", Nothing, StringTable.ReadString(12546))

                Call DictionaryAddIn.WriteSessionLog(StringTable.ReadString(92052), Me.txtSPName.Text.Trim & StringTable.ReadString(4138449), _procedureName, e1.Message)

                Exit Sub

            Finally
                'Remove all the messages
                RemoveHandler DictionaryAddIn.AuxConnection.InfoMessage, AddressOf OnInfoMessage

                'If we did a RollBack
                Try
                    ' A checked rollback box undoes the whole run even on success. Otherwise the
                    ' run is committed. After a failure path has already rolled back, this call
                    ' throws and the Catch absorbs it.
                    If Me.chkRollback.Checked = True Then
                        _transaction.Rollback()
                        _isHistoryDirty = True
                    Else
                        _transaction.Commit()
                    End If
                    ' The prepared summary is cleared only when the commit or rollback succeeded.
                    _executionSummary = ""
                Catch ex As Exception
                    ' Only a run that completed reports the failure. After an earlier failure
                    ' path, the exception here is expected and is dropped silently.
                    If bRunCompleted Then
                        Try
                            _transaction.Rollback()
                        Catch rbEx As Exception
                        End Try
                        _isRollbackEnabled = True
                        iRecordsAffected = 0
                        bReturn = DictionaryAddIn.ShowMessage(StringTable.ReadString(4138464) & ex.Message, StringTable.ReadString(4138153), 0, 0, "", Nothing, StringTable.ReadString(12546))
                    End If
                End Try

                ' With no results text, the splitter goes 30 pixels from the bottom. Otherwise it
                ' goes 170 pixels from the bottom when the height is over 180. For example, a
                ' height of 400 gives 230. Smaller heights keep the current position.
                If Me.rtResults.Text.Trim = "" Then
                    Me.splitCResults.SplitterDistance = (Me.splitCResults.Height - 30)
                Else
                    Me.splitCResults.SplitterDistance = IIf(Me.splitCResults.Height > 180, Me.splitCResults.Height - 170, Me.splitCResults.SplitterDistance)
                End If

                ' Every run, successful or not, writes a log entry with the name, the parameter
                ' summary and _procedureNotes.
                Call DictionaryAddIn.WriteSessionLog(StringTable.ReadString(92052), Me.txtSPName.Text, _procedureName, _procedureNotes)

                Dim bFocus As Boolean
                bFocus = Me.tcExecute.Focus
                Application.DoEvents()
                ' Switches to the tab named by a table string so the user sees the outcome.
                Me.tcExecute.SelectedTab = Me.tcExecute.TabPages(StringTable.ReadString(4132381))

                IsExecuting = True

                _isInitialized = False

                Me.chkRollback.Enabled = True
                ' The status line starts with a base string and then adds optional parts. For
                ' example, a rolled-back run that changed 3 rows reads base + rollback note +
                ' count prefix + "3".
                Me.ToolStripStatusLabel1.Text = StringTable.ReadString(4138517) + IIf(_isHistoryDirty, StringTable.ReadString(4138540), "") + IIf(_isRollbackEnabled, StringTable.ReadString(4138603), "") + IIf(iRecordsAffected > 0, StringTable.ReadString(4138630) & iRecordsAffected.ToString, "")
                Application.DoEvents()
            End Try
        End Sub

    End Class
End Namespace
