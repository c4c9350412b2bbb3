' Runs a form's configured validation stored procedures against the current values of a Dexterity
' window and reports back whether the window may proceed. Validate first checks a per-form
' setting, then loads an optional help script and queries the list of procedures for the form. The
' window's fields are read once, through reflection, into a DataTable. Each procedure's parameter
' metadata is then matched against those rows to build its inputs, and output parameters are added
' for the error and message columns it declares. After the procedure runs, its outputs drive a
' prompt whose severity depends on the error number, and any unresolved failure makes the method
' return False.
Imports Microsoft.Dexterity.Bridge

Namespace App
    Partial Friend Class DictionaryAddIn
        Implements IDexterityAddIn

#Region "Called from Home Builders scripts"

        ''' <summary>
        ''' Returns True when validation is skipped or every listed procedure ends with error number
        ''' 0 (or the user accepts the error). All three commands share the class-level Connection,
        ''' and the DataTable is filled once and reused for every procedure.
        ''' </summary>
        Public Shared Function Validate(ByVal dexForm As DictionaryForm, ByVal formWindow As Window) As Boolean

            Dim columnsCommand As New SqlClient.SqlCommand
            Dim procCommand As New SqlClient.SqlCommand
            Dim scriptCommand As New SqlClient.SqlCommand
            Dim columnsReader As SqlClient.SqlDataReader
            Dim scriptReader As SqlClient.SqlDataReader = Nothing
            Dim fieldsTable As New DataTable

            Dim useWindowPrefix As Boolean

            Dim errorNumber As Integer = 0
            Dim errorMessage As String = ""
            Dim infoMessage As String = ""
            Dim procName As String = ""

            Dim sql, paramName As String

            Dim tableReady As Boolean = False
            Dim script As String
            Dim hasErrorNumber As Boolean = False
            Dim hasErrorMessage As Boolean = False
            Dim hasInfoMessage As Boolean = False

            Dim result As Boolean = True
            Dim blocked As Boolean = False

            Try

                ' A call made while IsProcessing is already True passes at once without touching
                ' the database.
                If IsProcessing = True Then Return result
                ' Runs before the setting lookup and all three commands, which depend on the
                ' shared Connection.
                Call EnsureConnected(False)

                Dim settingSection As String = StringTable.ReadString(110813)
                Dim settingKey As String = dexForm.Name.Trim & StringTable.ReadString(110673)
                ' Validation only runs when the form's setting equals table string 39355, the same
                ' string later used to turn Boolean field values into True. Any other value,
                ' including an empty lookup, returns True.
                If LookupHandlers.LookupValue2(settingSection, settingKey, "", "", False, False) <> StringTable.ReadString(39355) Then Return result

                useWindowPrefix = False

                '---------------------------------------------------------------------
                'Step 1 - Get the home builder script  
                '---------------------------------------------------------------------

                settingKey = dexForm.Name.Trim + StringTable.ReadString(110617)

                ' An empty lookup leaves script blank. A blank script later limits the 2001–5000
                ' prompt to an OK button, so Retry cannot be chosen.
                script = LookupHandlers.LookupValue2(StringTable.ReadString(113341), settingKey, "", "", False, False)
                If script.Trim <> "" Then
                    script = LookupHandlers.DecodeValue(script)
                    ' Only decoded scripts longer than 11 characters lose their first 11. For
                    ' example, a 30-character script keeps its last 19, while one of 11 or fewer
                    ' characters is kept whole.
                    If script.Length > 11 Then
                        script = script.Substring(11)
                    End If
                End If

                '---------------------------------------------------------------------
                'Step 2 - Using Home builder script from dexterity populate DataTable
                '---------------------------------------------------------------------
                'Home builders assign values from the window level only
                sql = StringTable.ReadString(110924) + dexForm.Name.Trim + StringTable.ReadString(114084)

                scriptCommand.Connection = Connection
                scriptCommand.CommandType = CommandType.Text
                scriptCommand.CommandText = sql.ToString
                ' Each row names one procedure. If there are no rows, the loop never runs and
                ' result stays True.
                scriptReader = scriptCommand.ExecuteReader

                While scriptReader.Read

                    ' Cleared on every row, so an exception thrown while processing a row returns
                    ' False through the general handler.
                    result = False

                    ' The window's field values are captured only on the first procedure row.
                    ' Later procedures see the same snapshot even if an earlier prompt was
                    ' answered.
                    If tableReady = False Then

                        'Set up the parameters Data table
                        fieldsTable.Columns.Add(StringTable.ReadString(11175), GetType(String))
                        Dim nameColumn As DataColumn = fieldsTable.Columns.Add(StringTable.ReadString(111696), GetType(String))
                        fieldsTable.Columns.Add(StringTable.ReadString(111717), GetType(String))
                        Dim valueColumn As DataColumn = fieldsTable.Columns.Add(StringTable.ReadString(111736), GetType(String))

                        For Each field As Object In formWindow.Fields

                            Dim fieldName As String = ""
                            Dim typeName As String = ""
                            Dim fieldValue As String = ""

                            Try
                                ' Each property is matched by its own name against three table
                                ' strings, to set the field name, the runtime type name or the
                                ' value. The name and value are read by invoking a method on the
                                ' property descriptor with the field as target.
                                For Each prop As Object In field.GetType.GetProperties
                                    Dim propName As Object
                                    propName = CallByName(prop, StringTable.ReadString(111760), CallType.Get)
                                    If propName = StringTable.ReadString(111760) Then
                                        fieldName = CallByName(prop, StringTable.ReadString(111769), CallType.Method, field, Nothing).ToString
                                    ElseIf propName = StringTable.ReadString(111797) Then
                                        typeName = field.GetType.ToString
                                    ElseIf propName = StringTable.ReadString(111736) Then
                                        ' Fields whose value type's full name contains table
                                        ' string 111841 get an empty value. The check at 113 then
                                        ' leaves them out of the table.
                                        If Not CallByName(field, StringTable.ReadString(111830), CallType.Get).GetType.FullName.ToString.Contains(StringTable.ReadString(111841)) Then
                                            fieldValue = CallByName(prop, StringTable.ReadString(111769), CallType.Method, field, Nothing).ToString & StringTable.ReadString(108849)
                                        Else
                                            fieldValue = ""
                                        End If
                                    End If

                                Next
                            Catch ex As Exception
                            End Try

                            If fieldName <> "" Then
                                If Not String.IsNullOrEmpty(typeName) Then
                                    If Not String.IsNullOrEmpty(fieldValue) Then

                                        Dim windowName As String

                                        Dim newRow As DataRow
                                        newRow = fieldsTable.NewRow

                                        windowName = formWindow.FullName()
                                        ' InStr is 1-based, so Substring starts just after the
                                        ' first delimiter, and the next line cuts before the
                                        ' second one. With a full name x|w|y, where | is the
                                        ' delimiter, the result is w. If no second delimiter
                                        ' follows, the length becomes -1 and Substring throws.
                                        windowName = windowName.Substring(InStr(windowName, StringTable.ReadString(18808)))
                                        windowName = windowName.Substring(0, InStr(windowName, StringTable.ReadString(18808)) - 1)

                                        newRow(StringTable.ReadString(11175)) = windowName
                                        newRow(StringTable.ReadString(111696)) = fieldName
                                        ' For a marker found at 1-based position p, the text kept
                                        ' starts at index p+7, which is 8 characters past the
                                        ' marker's first character. If the marker is absent, InStr
                                        ' gives 0 and the first 7 characters are dropped.
                                        newRow(StringTable.ReadString(111717)) = typeName.Substring(InStr(typeName, StringTable.ReadString(111912)) + 7).Replace(StringTable.ReadString(111929), "")
                                        newRow(StringTable.ReadString(111736)) = fieldValue
                                        fieldsTable.Rows.Add(newRow)
                                    End If
                                End If
                            End If

                        Next

                        tableReady = True

                    End If

                    '---------------------------------------------------------------------------------------------------------
                    'Step 3 - Process each stored procedure listed in the home builders script and add any required parameters
                    '---------------------------------------------------------------------------------------------------------
                    procName = scriptReader(StringTable.ReadString(112348)).ToString

                    ' The metadata query returns one row per declared parameter of the named
                    ' procedure. Those rows decide which inputs and outputs procCommand receives.
                    sql = StringTable.ReadString(112365) + procName + StringTable.ReadString(112971)
                    columnsCommand.Connection = Connection
                    columnsCommand.CommandText = sql
                    columnsCommand.CommandType = CommandType.Text
                    ' scriptReader is still open on the same Connection at this point. SqlClient
                    ' therefore needs the connection to allow multiple active result sets, or this
                    ' call throws.
                    columnsReader = columnsCommand.ExecuteReader
                    procCommand.Connection = Connection
                    procCommand.CommandType = CommandType.StoredProcedure
                    procCommand.CommandText = procName
                    ' procCommand is reused for every script row, so parameters from the previous
                    ' procedure must be removed first.
                    procCommand.Parameters.Clear()

                    While columnsReader.Read

                        ' A match here only records that the procedure declares this output. The
                        ' parameter itself is added after all metadata rows are read, so it
                        ' follows the inputs.
                        If columnsReader(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113114)) Then
                            hasErrorNumber = True
                        End If
                        If columnsReader(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113139)) Then
                            hasErrorMessage = True
                        End If
                        If columnsReader(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113172)) Then
                            hasInfoMessage = True
                        End If

                        'Add each column (parameter) from the business logic script into the stored procedure
                        For Each fieldRow As DataRow In fieldsTable.Rows
                            ' useWindowPrefix is set False before the loop, so parameter names are
                            ' built from the field name alone.
                            If useWindowPrefix Then
                                paramName = fieldRow(StringTable.ReadString(11175)).ToString().Replace(StringTable.ReadString(113195), "") & StringTable.ReadString(113195) & fieldRow(StringTable.ReadString(111696)).ToString().Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "")
                            Else
                                ' Six table strings are stripped from the field name so it can be
                                ' compared with the procedure's parameter names.
                                paramName = fieldRow(StringTable.ReadString(111696)).ToString().Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "")
                            End If
                            ' The comparison ignores case and surrounding spaces. Exit For below
                            ' means the first matching field row wins, and later rows with the
                            ' same cleaned name are ignored.
                            If columnsReader(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113217) & paramName).Trim Then
                                Select Case fieldRow(StringTable.ReadString(111717)).ToString
                                    Case StringTable.ReadString(113226)
                                        procCommand.Parameters.AddWithValue((StringTable.ReadString(113217) & paramName.Trim), fieldRow(StringTable.ReadString(111736)))
                                    Case StringTable.ReadString(112255)
                                        ' Boolean-typed fields are sent as True only when their
                                        ' value equals table string 39355 in upper case, and as
                                        ' False otherwise.
                                        procCommand.Parameters.AddWithValue((StringTable.ReadString(113217) & paramName.Trim), IIf(fieldRow(StringTable.ReadString(111736)).ToString.ToUpper.Trim = StringTable.ReadString(39355), True, False))
                                    Case Else
                                        procCommand.Parameters.AddWithValue((StringTable.ReadString(113217) & paramName.Trim), fieldRow(StringTable.ReadString(111736)))
                                End Select
                                Exit For
                            End If
                        Next

                    End While
                    ' Must be closed before ExecuteNonQuery, which cannot run while this reader is
                    ' open on the connection.
                    columnsReader.Close()

                    'Setup the output parameters
                    If hasErrorNumber Then procCommand.Parameters.Add(StringTable.ReadString(113114), SqlDbType.Int).Direction = ParameterDirection.Output
                    ' Message outputs are sized at 4000 characters, so longer text from the
                    ' procedure is cut to fit.
                    If hasErrorMessage Then procCommand.Parameters.Add(StringTable.ReadString(113139), SqlDbType.NVarChar, 4000).Direction = ParameterDirection.Output
                    If hasInfoMessage Then procCommand.Parameters.Add(StringTable.ReadString(113172), SqlDbType.NVarChar, 4000).Direction = ParameterDirection.Output

                    '---------------------------------------------------------------
                    'Step 4 - Execute the stored procedure
                    '---------------------------------------------------------------
                    errorNumber = procCommand.ExecuteNonQuery()

                    '----------------------------------------------
                    'Step 5 - Return the error number and message
                    '----------------------------------------------
                    errorMessage = ""
                    If hasErrorMessage Then
                        If Not IsDBNull(procCommand.Parameters(StringTable.ReadString(113139)).Value) Then errorMessage = procCommand.Parameters(StringTable.ReadString(113139)).Value.ToString.Trim
                    End If
                    If errorMessage Is Nothing Then errorMessage = ""


                    If hasErrorNumber Then
                        If Not IsDBNull(procCommand.Parameters(StringTable.ReadString(113114)).Value) Then
                            ' Relies on late conversion from Object to Integer; a non-numeric
                            ' output would throw into the general handler.
                            errorNumber = procCommand.Parameters(StringTable.ReadString(113114)).Value
                        Else
                            errorNumber = 0
                        End If
                    Else
                        errorNumber = 0
                    End If

                    If hasInfoMessage Then
                        If Not IsDBNull(procCommand.Parameters(StringTable.ReadString(113172)).Value) Then
                            infoMessage = procCommand.Parameters(StringTable.ReadString(113172)).Value.ToString.Trim
                        End If
                    End If

                    ' 0 with a message is information only. 1–2000 asks Yes/No, and Yes overrides
                    ' the error. 2001–5000 offers Retry only when a script exists, and Retry
                    ' overrides. Above 5000 or below 0 only informs and always blocks. For
                    ' example, 1500 answered Yes resets the number to 0, and this row passes.
                    If errorNumber <> 0 Or infoMessage.Trim <> "" Then
                        If errorNumber = 0 Then
                            Dim answer As Integer = PromptLogin(infoMessage.Trim & StringTable.ReadString(16995), StringTable.ReadString(113370), "", 0, 48, "", Color.Green, StringTable.ReadString(12546), procName, "", "")
                        ElseIf errorNumber > 0 And errorNumber <= 2000 Then
                            Dim answer As Integer = PromptLogin(StringTable.ReadString(113397) & errorNumber.ToString.Trim & StringTable.ReadString(113414) & errorMessage.Trim & StringTable.ReadString(108849) & infoMessage.Trim, StringTable.ReadString(111671), "", MsgBoxStyle.YesNo, MsgBoxStyle.Critical, "", Color.Gold, StringTable.ReadString(12546), procName, StringTable.ReadString(113421), "")
                            infoMessage = ""
                            If answer = MsgBoxResult.Yes Then
                                result = True
                                errorNumber = 0
                            Else
                                result = False
                            End If
                        ElseIf errorNumber > 2000 And errorNumber <= 5000 Then
                            Dim answer As Integer = PromptLogin(StringTable.ReadString(113397) & errorNumber.ToString.Trim & StringTable.ReadString(113414) & errorMessage.Trim & StringTable.ReadString(108849) & infoMessage.Trim, StringTable.ReadString(111671), script.Trim, IIf(script.Trim = "", MessageBoxButtons.OK, MessageBoxButtons.RetryCancel), MsgBoxStyle.Critical, "", Color.Gold, StringTable.ReadString(12546), procName, IIf(script.ToString.Trim = "", "", StringTable.ReadString(113492)).ToString, "")
                            infoMessage = ""
                            If answer = MsgBoxResult.Retry Then
                                result = True
                                errorNumber = 0
                            Else
                                result = False
                            End If
                        ElseIf errorNumber > 5000 Then
                            Dim answer As Integer = PromptLogin(StringTable.ReadString(113397) & errorNumber.ToString.Trim & StringTable.ReadString(113414) & errorMessage.Trim & StringTable.ReadString(108849) & infoMessage.Trim, StringTable.ReadString(111671), "", 0, 48, "", Color.Red, StringTable.ReadString(12546), procName, StringTable.ReadString(113595), "")
                        Else
                            Dim answer As Integer = PromptLogin(StringTable.ReadString(113397) & errorNumber.ToString.Trim & StringTable.ReadString(113414) & errorMessage.Trim & StringTable.ReadString(108849) & infoMessage.Trim, StringTable.ReadString(113370), "", 0, 48, "", Color.Red, StringTable.ReadString(12546), procName, StringTable.ReadString(113595), "")
                        End If

                        If errorNumber <> 0 Then Call WriteSessionLog(StringTable.ReadString(113642) & dexForm.Name.Trim & StringTable.ReadString(110617), StringTable.ReadString(114145), StringTable.ReadString(113655) & procName, result)

                    End If

                    ' blocked is never reset, so one failing procedure makes every later row, and
                    ' the return value, False. The remaining procedures still execute and prompt.
                    If errorNumber = 0 And Not blocked Then
                        result = True
                    Else
                        result = False
                        blocked = True
                    End If

                    ' Flags and outputs are reset so that the next procedure does not inherit
                    ' output parameters or messages from this one.
                    hasErrorNumber = False
                    hasErrorMessage = False
                    hasInfoMessage = False
                    errorNumber = 0
                    errorMessage = ""
                    infoMessage = ""

                End While

            Catch ex As IO.IOException

            Catch ex As Exception
                ' The returned value is whatever result held when the exception was thrown: True
                ' if it happened before any row, False if it happened inside one.
                Dim dialogAnswer As DialogResult = MessageBox.Show(ex.Message, StringTable.ReadString(113999))
            Finally
                ' Closing here covers early exits and exceptions; it is skipped when the reader
                ' was never opened.
                If scriptReader IsNot Nothing Then scriptReader.Close()
            End Try

            Return result

        End Function

#End Region 'Called from Home Builders scripts

    End Class
End Namespace
