' Runs a stored procedure named in CO_txtSPName inside a ReadCommitted transaction on the shared
' connection CO_sCon2, then commits or rolls back as CO_chkRollback says. Parameters are built
' from the typed controls in CO_Panel1, and each one's name and value is also appended to
' CO_sParamValues for logging. The command runs asynchronously while the UI keeps pumping
' messages, and the reader is left in CO_sReaderResults for CO_ExecutingResults. SQL and other
' errors roll back, write a report into CO_rtResults and log it. The Finally block always detaches
' the info-message handler, ends the transaction, resizes the result pane, logs, and writes a
' status line built from the flags reset at the start.
Imports A.CO_advTitaniumGP_TitaniumGP
Namespace A
Partial Public Class CO_advTitaniumGP_frmSQLExecute
    Inherits Microsoft.Dexterity.Shell.DexUIForm

    Private Sub CO_btnExecute_Click(
                ByVal sender As System.Object,
                ByVal e As System.EventArgs) _
            Handles CO_btnExecute.Click

        Dim iCount As Integer
        Dim bRunCompleted As Boolean

        ' Per-run state is reset first so the status line, results and log entries of this run
        ' never carry values over from the previous click.
        CO_sParamValues = ""
        CO_sParamOutput = ""
        CO_cInfoMessage = ""
        CO_iResultSets = False
        CO_iErrors = False
        CO_iRollback = False

        ' Populate Output Parameters values at runtime 
        ' For Formating not preserve the paramters value.
        CO_ShowParameters(CO_txtSPName.Text, CO_Panel2, "View")

        Try

            CO_chkRollback.Enabled = True
            If CO_chkRollback.Checked = True Then
                CO_btnCancel.Enabled = True
            End If
            Application.DoEvents()

            ' Info messages raised by the server while this run is in progress go to
            ' CO_cn_InfoMessage; the Finally block detaches it again so repeated clicks never
            ' stack handlers.
            AddHandler CO_sCon2.InfoMessage, New System.Data.SqlClient.SqlInfoMessageEventHandler(AddressOf CO_cn_InfoMessage)

            CO_Panel1.Enabled = True

            'Let's clear out the control each time the user clicks the Executes button
            CO_rtResults.Text = ""

            ' Catch any unexpected exceptions - the SqlException should have
            ' been handled within the SQLConnection


            If (CO_txtSPName.Text.Trim <> "") = False Then
                ' Exit Try jumps straight to Finally before any transaction is begun in this run,
                ' so the Rollback or Commit there fails and is absorbed silently because
                ' bRunCompleted is still False.
                CO_advMessage("Please Enter Valid Stored Procedure Name", "Stored Procedure Issue", False, True)
                Exit Try
            End If

            CO_btnExecute.Enabled = True
            CO_chkRollback.Enabled = True
            CO_ToolStripStatusLabel1.Text = "Executing"
            'The UI should refresh before the SP is executed.
            Application.DoEvents()


            If CO_sCmd Is Nothing Then
                CO_sCmd = Nothing
            End If

            ' Ensure the Cn is open

            CO_sConnOpen()

            CO_sCmd = New System.Data.SqlClient.SqlCommand

            CO_sCmd.Connection = CO_sCon2

            Dim Seldbname As String
            Seldbname = ""

            ' The database-name check only runs when CO_sOwnScript is empty; otherwise Seldbname
            ' stays "" and the Else branch below is taken.
            If CO_sOwnScript = "" Then
                CO_sCmd.CommandType = CommandType.Text
                CO_sCmd.CommandText = "SELECT DB_NAME()"
                Dim dt As System.Data.SqlClient.SqlDataReader
                ' This query runs before BeginTransaction, so it needs no Transaction assignment.
                dt = CO_sCmd.ExecuteReader

                If dt.Read = False Then
                    CO_advMessage("Please Enter Valid Stored Procedure Name", "Stored Procedure Issue", False, True)
                    Exit Try
                End If

                Seldbname = dt.Item(0)
                ' The reader must be closed before the same connection can run the procedure
                ' command.
                dt.Close()
            End If

            ' When the current database name, uppercased and trimmed, is "TITANIUMGP", a fixed
            ' procedure runs and no parameters are bound from the panel.
            If Seldbname.ToUpper.Trim = "TITANIUMGP" = True Then
                'The command type is Stored Procedure.
                CO_sCmd.CommandType = CommandType.StoredProcedure

                If CO_sOwnScript = "" Then
                    CO_sCmd.CommandText = "dbo.adv_SQLL_Exec_Get_Params_Type"
                Else
                    CO_sCmd.CommandText = CO_sOwnScript
                End If
            Else
                'The command type is Stored Procedure.
                CO_sCmd.CommandType = CommandType.StoredProcedure

                CO_sCmd.CommandText = CO_txtSPName.Text

                'Code to Generate the Params Datatypes
                CO_sMessage = ""

                ' Controls are matched by exact type, so a subclass of one of these types adds no
                ' parameter. Note that CO_sParamValues gets no separator between entries, e.g.
                ' "@A='1'@B='x'".
                For Each ctrl As Object In CO_Panel1.Controls
                    If ctrl.GetType() Is GetType(Label) = True Then
                        Dim strLabelText As String = ctrl.Text().ToString.Trim

                    ElseIf ctrl.GetType() Is GetType(daltaDex.advTextBox) = True Then
                        CO_aTextBox = ctrl

                        ' The size starts as the trimmed text length plus one (e.g. "ABC" gives 4)
                        ' and is widened to MaxLength below when the control is visible.
                        CO_sCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(CO_aTextBox.FieldName, SqlDbType.VarChar, CO_aTextBox.Text.Length + 1))
                        CO_sParamValues = CO_sParamValues & "@" & CO_aTextBox.FieldName & "='"
                        ' Blank or whitespace-only text is sent as DBNull rather than as an empty
                        ' string.
                        If CO_aTextBox.Text.Trim = "" Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = DBNull.Value
                            CO_sParamValues = CO_sParamValues & "NULL"
                        Else
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = CO_aTextBox.Text.Trim
                            CO_sParamValues = CO_sParamValues & CO_aTextBox.Text.Trim & "'"
                        End If
                        ' Only visible controls become InputOutput, so values the procedure writes
                        ' back can be read from them; hidden ones stay plain inputs with the
                        ' length-based size.
                        If CO_aTextBox.Visible = True Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Size = CO_aTextBox.MaxLength
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Direction = Data.ParameterDirection.InputOutput
                        End If

                    ElseIf ctrl.GetType() Is GetType(daltaDex.advShortTextBox) = True Then
                        CO_aTextBox = ctrl
                        CO_sCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(CO_aTextBox.FieldName, SqlDbType.Char, CO_aTextBox.Text.Length + 1))
                        CO_sParamValues = CO_sParamValues & "@" & CO_aTextBox.FieldName & "='"
                        If CO_aTextBox.Text.Trim = "" Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = DBNull.Value
                            CO_sParamValues = CO_sParamValues & "NULL"
                        Else
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = CO_aTextBox.Text.Trim
                            CO_sParamValues = CO_sParamValues & CO_aTextBox.Text.Trim & "'"
                        End If
                        If CO_aTextBox.Visible = True Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Size = CO_aTextBox.MaxLength
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Direction = Data.ParameterDirection.InputOutput
                        End If
                    ElseIf ctrl.GetType() Is GetType(daltaDex.advNumericTextBox) = True Then

                        CO_aTextBox = ctrl
                        CO_sCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(CO_aTextBox.FieldName, SqlDbType.Decimal, CO_aTextBox.Text.Length + 1))
                        CO_sParamValues = CO_sParamValues & "@" & CO_aTextBox.FieldName & "='"
                        If CO_aTextBox.Text.Trim = "" Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = DBNull.Value
                            CO_sParamValues = CO_sParamValues & "NULL"
                        Else
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = CO_aTextBox.Text.Trim
                            CO_sParamValues = CO_sParamValues & CO_aTextBox.Text.Trim & "'"
                        End If
                        If CO_aTextBox.Visible = True Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Size = CO_aTextBox.MaxLength
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Direction = Data.ParameterDirection.InputOutput
                        End If

                    ElseIf ctrl.GetType() Is GetType(daltaDex.advNumberTextBox) = True Then

                        CO_aTextBox = ctrl
                        CO_sCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(CO_aTextBox.FieldName, SqlDbType.Int))
                        CO_sParamValues = CO_sParamValues & "@" & CO_aTextBox.FieldName & "='"
                        If CO_aTextBox.Text.Trim = "" Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = DBNull.Value
                            CO_sParamValues = CO_sParamValues & "NULL"
                        Else
                            ' Apostrophes are stripped from the value sent to the Int parameter,
                            ' but the logged text keeps them.
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = CO_aTextBox.Text.Replace("'", "").Trim
                            CO_sParamValues = CO_sParamValues & CO_aTextBox.Text.Trim & "'"
                        End If
                        If CO_aTextBox.Visible = True Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Size = CO_aTextBox.MaxLength
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Direction = Data.ParameterDirection.InputOutput
                        End If
                    ElseIf ctrl.GetType() Is GetType(daltaDex.advCurrencyTextBox) = True Then

                        CO_aTextBox = ctrl
                        CO_sCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(CO_aTextBox.FieldName, SqlDbType.Decimal))
                        CO_sParamValues = CO_sParamValues & "@" & CO_aTextBox.FieldName & "='"
                        If CO_aTextBox.Text.Trim = "" Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = DBNull.Value
                            CO_sParamValues = CO_sParamValues & "NULL"
                        Else
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Value = CO_aTextBox.Text.Replace("'", "").Trim
                            CO_sParamValues = CO_sParamValues & CO_aTextBox.Text.Trim & "'"
                        End If
                        If CO_aTextBox.Visible = True Then
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Size = CO_aTextBox.MaxLength
                            CO_sCmd.Parameters(CO_aTextBox.FieldName).Direction = Data.ParameterDirection.InputOutput
                        End If
                    ElseIf ctrl.GetType() Is GetType(daltaDex.advCheckBox) = True Then
                        CO_aCheckBox = ctrl
                        CO_sCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(CO_aCheckBox.FieldName, SqlDbType.Bit))
                        ' A checkbox is never sent as NULL; the log shows it as '1' or '0'.
                        CO_sCmd.Parameters(CO_aCheckBox.FieldName).Value = CO_aCheckBox.Checked
                        CO_sParamValues = CO_sParamValues & "@" & CO_aCheckBox.FieldName & "='"
                        CO_sParamValues = CO_sParamValues & IIf(CO_aCheckBox.Checked = True, "1", "0") & "'"
                        If CO_aCheckBox.Visible = True Then
                            CO_sCmd.Parameters(CO_aCheckBox.FieldName).Direction = Data.ParameterDirection.InputOutput
                        End If
                    ElseIf ctrl.GetType() Is GetType(daltaDex.advDatePicker) = True OrElse
                ctrl.GetType() Is GetType(daltaDex.advDateTimeTextBox) = True OrElse
                ctrl.GetType() Is GetType(daltaDex.advDateTextBox) = True _
                 Then

                        CO_aDate = ctrl
                        CO_sMessage = CO_sMessage & vbCrLf & ctrl.FieldName().ToString.Trim
                        ' The date value is sent as-is with no blank check, and the log records
                        ' only its short date string, so any time part is not shown there.
                        CO_sCmd.Parameters.Add(New System.Data.SqlClient.SqlParameter(CO_aDate.FieldName, SqlDbType.DateTime, 4))
                        CO_sCmd.Parameters(CO_aDate.FieldName).Value = CO_aDate.Value
                        CO_sParamValues = CO_sParamValues & "@" & CO_aDate.FieldName & "='"
                        CO_sParamValues = CO_sParamValues & CO_aDate.Value.ToShortDateString.Trim & "'"

                        If CO_aDate.Visible = True Then
                            CO_sCmd.Parameters(CO_aDate.FieldName).Size = 8
                            CO_sCmd.Parameters(CO_aDate.FieldName).Direction = Data.ParameterDirection.InputOutput
                        End If

                    End If


                Next
            End If

            'Putting the scroll bar to the top

            CO_Panel1.AutoScroll = True
            ' Both panels are scrolled back to the top before the long-running call.
            CO_Panel1.VerticalScroll.Value = 0

            CO_Panel2.AutoScroll = True
            CO_Panel2.VerticalScroll.Value = 0

            ' The command must carry the transaction, because a connection with a pending local
            ' transaction refuses commands that have none.
            CO_sTransaction = CO_sCon2.BeginTransaction(IsolationLevel.ReadCommitted, "SPExec")
            CO_sCmd.Transaction = CO_sTransaction
            ' A timeout of 0 lets the procedure run with no time limit.
            CO_sCmd.CommandTimeout = 0
            Err.Clear()

            ' Polling every 100 ms with DoEvents keeps the form repainting and responding to
            ' clicks until the asynchronous read finishes.
            Dim pendingRead As IAsyncResult = CO_sCmd.BeginExecuteReader()

            ' Browse is blocked because waiting for the results


            While pendingRead.IsCompleted = False
                ' Wait for the DB Call completion.
                Threading.Thread.Sleep(100)
                Application.DoEvents()
            End While


            ' The Call is completed, it is no more blocked.

            CO_sReaderResults = CO_sCmd.EndExecuteReader(pendingRead)


            ' The open reader is handed over through CO_sReaderResults.
            CO_ExecutingResults()

            CO_sMessage = vbCrLf & "Information Message: " & CO_cInfoMessage.Trim
            iCount = 0
            ' RecordsAffected is -1 when no rows were changed (e.g. a pure SELECT), so it is
            ' clamped to 0; 5 stays 5.
            iCount = IIf(CO_sReaderResults.RecordsAffected < 0, 0, CO_sReaderResults.RecordsAffected)
            ' bRunCompleted is only True when the whole Try ran, which is what lets the Finally
            ' block tell a real commit or rollback failure from the expected second-rollback
            ' error.
            bRunCompleted = True

            CO_btnCancel.Enabled = True

        Catch sqlEx As Data.SqlClient.SqlException

            Try
                ' The rollback is wrapped on its own so that a failure here still lets the error
                ' report below be built.
                CO_sTransaction.Rollback()
                CO_iRollback = True
            Catch rlex As Exception
                CO_advMessage("Error during CO_sTransaction.Rollback(). " & rlex.Message & vbCrLf & vbCrLf & CO_sMessage, "", Nothing, Nothing)
            End Try

            CO_tmrSQLExec.Enabled = False
            CO_sMessage = ""

            Dim pnl As New Panel()

            CO_SPProcessCompleted = True
            CO_iErrors = True

            ' For example, two server errors give "The number of errors detected: 2", followed by
            ' any collected info messages and one number/message pair per error.
            CO_sMessage = CO_sMessage & vbCrLf & "The number of errors detected: " & sqlEx.Errors.Count.ToString & vbCrLf

            If CO_cInfoMessage <> "" = True Then
                CO_sMessage = CO_sMessage & CO_cInfoMessage & vbCrLf
            End If

            CO_sMessage = CO_sMessage & vbCrLf

            For Each er As System.Data.SqlClient.SqlError In sqlEx.Errors
                CO_sMessage = String.Concat(
                    CO_sMessage,
                    vbCrLf + vbCrLf,
                    "System Error Code: ", er.Number.ToString, vbCrLf,
                    "Message: ", er.Message, vbCrLf)
            Next

            CO_sMessage = CO_sMessage & vbCrLf & vbCrLf

            ' An empty 280x50 panel is placed at (30,10) inside CO_Panel2.
            pnl.Location = New System.Drawing.Point(30, 10)
            pnl.Size = New Size(280, 50)
            pnl.Anchor = AnchorStyles.Top

            pnl.Visible = True
            pnl.BringToFront()
            CO_Panel2.Controls.Add(pnl)


            Try
                ' The report is plain text, not RTF, so the Rtf setter throws and the Catch falls
                ' back to setting Text.
                CO_rtResults.Rtf = CO_sMessage
            Catch exep As Exception
                CO_rtResults.Text = CO_sMessage
            End Try
            'Logging DB with sp_name PrimaryKeyValue
            CO_advLogging("SPExec", CO_txtSPName.Text.Trim & " Execute StoredProcedure", CO_sParamValues, CO_rtResults.Text)

        Catch ex As Exception

            Try
                ' CO_sMessage here holds whatever was built before the failure; it is written out
                ' before the rollback is attempted.
                CO_rtResults.Rtf = CO_sMessage
            Catch exp As Exception
                CO_rtResults.Text = CO_sMessage
            End Try

            Try
                CO_sTransaction.Rollback()
                CO_iRollback = True
            Catch rlex As Exception
                CO_advMessage("Error during CO_sTransaction.Rollback(). " & rlex.Message & vbCrLf & vbCrLf & CO_sMessage, "", Nothing, Nothing)
            End Try

            CO_SPProcessCompleted = True
            CO_tmrSQLExec.Enabled = False

            ' The message box and the log entry carry ex.Message rather than the text placed in
            ' the results box.
            CO_advMessage("The following SQL error occurred during your SP execution - " & vbCrLf & ex.Message, "")
            CO_advLogging("SPExec", CO_txtSPName.Text.Trim & " Execute StoredProcedure", CO_sParamValues, ex.Message)
        Finally

            'This allows the connection to be re-used

            RemoveHandler CO_sCon2.InfoMessage, New System.Data.SqlClient.SqlInfoMessageEventHandler(AddressOf CO_cn_InfoMessage)

            Try

                ' The transaction ends here as the checkbox says. After either handler has rolled
                ' back, this second Rollback or Commit throws and the Catch absorbs it.
                If CO_chkRollback.Checked = True Then
                    CO_sTransaction.Rollback()
                    CO_iRollback = True
                Else
                    CO_sTransaction.Commit()
                End If

                CO_sOwnScript = ""


            Catch ex2 As Exception
                ' After an early exit or an error already handled above, bRunCompleted is False,
                ' so the expected failure of a second rollback or commit raises no message.
                If bRunCompleted Then
                    Try
                        CO_sTransaction.Rollback()
                    Catch rlex As Exception
                    End Try
                    CO_iRollback = True
                    ' A run whose commit failed reports no rows affected in the status line.
                    iCount = 0
                    CO_advMessage("The following SQL error occurred during your SP execution - " & vbCrLf & ex2.Message, "")
                End If
            End Try

            'Calculate the result pane
            If CO_rtResults.Text.Trim <> "" = True Then
                ' With a Height of 400, a non-empty result gives a distance of 350 and an empty
                ' one gives 390; when the height is 50 or less, the empty case keeps the current
                ' distance.
                CO_splitCResults.SplitterDistance = CO_splitCResults.Height - 50
            Else
                CO_splitCResults.SplitterDistance = IIf(CO_splitCResults.Height > 50, CO_splitCResults.Height - 10, CO_splitCResults.SplitterDistance)

            End If

            ' This entry is written on every path, so a failed run is logged both in its Catch and
            ' here.
            CO_advLogging("SPExec", CO_txtSPName.Text, CO_sParamValues, CO_sParamOutput)
            CO_tcExecute.Focus()
            Application.DoEvents()
            ' After the run, the second tab (index 1) is selected to show the results.
            CO_tcExecute.SelectedTab = CO_tcExecute.TabPages(1)

            CO_SPProcessCompleted = True
            CO_IsParameterChanged = True
            CO_chkRollback.Enabled = True
            ' For example, a rollback with 3 rows gives "On Completion You have elected to
            ' Rollback   Rows Affected: 3".
            CO_ToolStripStatusLabel1.Text = "On Completion " & IIf(CO_iRollback = True, "You have elected to Rollback", "") & _
                                        IIf(CO_iErrors = True, " and there were Errors reported", "") & _
                                        IIf(iCount > 0, "   Rows Affected: " + iCount.ToString, "")

            Application.DoEvents()

        End Try

    End Sub
End Class
End Namespace
