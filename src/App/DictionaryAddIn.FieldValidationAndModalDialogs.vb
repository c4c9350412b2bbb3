' Runs database-side validation for a Dictionary form and handles the modal-dialog events.
' ValidateDictionaryFields first checks a per-form lookup setting. It then queries the procedures
' configured for the form and uses reflection to build a table of name, type and value for each
' field of the given scrolling window. For each procedure it reads the parameter list, binds the
' matching field values, adds any of three known output parameters, executes the procedure, and
' maps the returned code range to a prompt via PromptLogin and a session log entry. All commands
' share the class-level Connection, and the modal-dialog handlers act only when IsEnabled and
' FlagBit9 are set.
Imports System.IO
Imports System.Data.SqlClient
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.Dexterity.Bridge

Namespace App

    Partial Friend Class DictionaryAddIn

#Region "Form Events"

        ''' <summary>
        ''' Returns True when nothing runs or when the last procedure executed reports a zero result
        ''' code. Returns False when a procedure reports a nonzero code the user did not override,
        ''' or when an exception ends the loop after a procedure row was read.
        ''' </summary>
        Public Shared Function ValidateDictionaryFields(ByVal targetForm As DictionaryForm, ByVal gridWindow As ScrollingWindow) As Boolean

            Dim isValid As Boolean
            Dim listCommand As New SqlCommand
            Dim procCommand As New SqlCommand
            Dim formCommand As New SqlCommand
            Dim paramReader As SqlDataReader
            Dim formReader As SqlDataReader
            Dim fieldTable As New DataTable
            Dim useFormPrefix As Boolean
            Dim resultCode As Integer = 0
            Dim errorString As String = ""
            Dim errorPath As String = ""
            Dim procName As String = ""
            Dim queryText As String
            Dim paramName As String
            Dim tableBuilt As Boolean = False
            Dim userValue As String
            Dim hasResultCode As Boolean = False
            Dim hasErrorString As Boolean = False
            Dim hasErrorPath As Boolean = False
            ' Starts True so that every path that skips validation (busy, setting off, no
            ' procedures) reports the form as valid.
            isValid = True

            Try

                ' While IsProcessing is set, the whole check is skipped and True is returned.
                If IsProcessing = False Then

                    ' Called before any command below is bound to the shared Connection.
                    EnsureConnected(False)

                    Dim lookupQuery As String = StringTable.ReadString(110813)
                    Dim lookupFilter As String = targetForm.Name.Trim & StringTable.ReadString(110617)

                    ' Validation only proceeds when the form's lookup value equals string table
                    ' entry 39355. Any other value, including an empty one, leaves isValid True.
                    If LookupHandlers.LookupValue2(lookupQuery, lookupFilter, "", "", False, False) = StringTable.ReadString(39355) Then

                        useFormPrefix = False

                        Dim userQuery As String = StringTable.ReadString(113341)
                        Dim userFilter As String = targetForm.Name.Trim & StringTable.ReadString(110617)
                        userValue = LookupHandlers.LookupValue2(userQuery, userFilter, "", "", False, False)

                        ' The user value decides later which buttons the 2001–5000 prompt offers.
                        ' An empty value means OK only, and a non-empty value means Retry/Cancel.
                        If userValue.Trim <> "" Then
                            userValue = LookupHandlers.DecodeValue(userValue)
                            ' Drops the first 11 characters only when the decoded value is longer
                            ' than 11. A 15-character value keeps its last 4 characters, and an
                            ' 11-character value is kept whole.
                            If userValue.Length > 11 Then
                                userValue = userValue.Substring(11)
                            End If
                        End If

                        ' The procedure list query is built by concatenating the trimmed form name
                        ' between two string table fragments.
                        queryText = StringTable.ReadString(110924) & targetForm.Name.Trim & StringTable.ReadString(114084)

                        formCommand.Connection = Connection
                        formCommand.CommandType = CommandType.Text
                        formCommand.CommandText = queryText.ToString
                        formReader = formCommand.ExecuteReader
                        ' Each row names one procedure to run. Rows are processed in reader order,
                        ' and each row's outcome replaces isValid, so the final value reflects the
                        ' last procedure.
                        While formReader.Read
                            ' Set False before the procedure runs. If an exception escapes later
                            ' in this iteration, the function returns False.
                            isValid = False
                            Dim response As Integer
                            ' The field table is built once, on the first procedure row, and
                            ' reused for every later procedure in the same call.
                            If tableBuilt = False Then

                                fieldTable.Columns.Add(StringTable.ReadString(11175), GetType(String))
                                Dim controlColumn As DataColumn = fieldTable.Columns.Add(StringTable.ReadString(111696), GetType(String))
                                Dim preferenceColumn As DataColumn = fieldTable.Columns.Add(StringTable.ReadString(111717), GetType(String))
                                Dim valueColumn As DataColumn = fieldTable.Columns.Add(StringTable.ReadString(111736), GetType(String))

                                For Each field As Object In gridWindow.Fields
                                    Dim fieldName As String = ""
                                    Dim className As String = ""
                                    Dim containerName As String = ""

                                    Try
                                        ' Walks every property of the field's runtime type. Each
                                        ' PropertyInfo's own property named by entry 111760 is
                                        ' read late-bound and compared to decide whether to
                                        ' capture the field name, its class name or its value.
                                        For Each prop As Object In field.GetType().GetProperties()

                                            Dim propertyName As Object = CallByName(prop, StringTable.ReadString(111760), CallType.Get)

                                            If propertyName = StringTable.ReadString(111760) Then

                                                fieldName = prop.GetValue(field, Nothing).ToString

                                            ElseIf propertyName = StringTable.ReadString(111797) Then

                                                className = field.GetType().ToString

                                            ElseIf propertyName = StringTable.ReadString(111736) Then

                                                ' The value is captured only when the type name of
                                                ' the field's late-bound property (entry 111830)
                                                ' does not contain entry 111841. Otherwise the
                                                ' container stays empty and the field is left out of
                                                ' the table.
                                                If CallByName(field, StringTable.ReadString(111830), CallType.Get).GetType().FullName.ToString.Contains(StringTable.ReadString(111841)) = False Then

                                                    containerName = prop.GetValue(field, Nothing).ToString & StringTable.ReadString(108849)

                                                Else

                                                    containerName = ""

                                                End If

                                            End If

                                        Next
                                    Catch

                                    End Try

                                    If fieldName <> "" Then

                                        ' A row is added only when the name, class and value
                                        ' strings are all non-empty.
                                        If String.IsNullOrEmpty(className) = False AndAlso String.IsNullOrEmpty(containerName) = False Then

                                            Dim windowName As String
                                            Dim fieldRow As DataRow = fieldTable.NewRow()
                                            windowName = gridWindow.FullName
                                            ' Takes the text between the first and second
                                            ' separators of the window's FullName. InStr is
                                            ' 1-based, so Substring(InStr) starts just past the
                                            ' first separator, and the second cut stops just
                                            ' before the next one. If either separator is missing,
                                            ' Substring throws and the outer Catch shows the
                                            ' message.
                                            windowName = windowName.Substring(InStr(windowName, StringTable.ReadString(18808)))
                                            windowName = windowName.Substring(0, InStr(windowName, StringTable.ReadString(18808)) - 1)

                                            fieldRow(StringTable.ReadString(11175)) = windowName
                                            fieldRow(StringTable.ReadString(111696)) = fieldName
                                            ' Keeps the class name from 8 characters past where
                                            ' the marker (entry 111912) starts, then removes entry
                                            ' 111929. The result is compared against the Select
                                            ' Case labels further down.
                                            fieldRow(StringTable.ReadString(111717)) = className.Substring(InStr(className, StringTable.ReadString(111912)) + 7).Replace(StringTable.ReadString(111929), "")
                                            fieldRow(StringTable.ReadString(111736)) = containerName

                                            fieldTable.Rows.Add(fieldRow)

                                        End If

                                    End If

                                Next

                                tableBuilt = True

                            End If

                            ' The procedure name read here is reused for the parameter query, as
                            ' the stored procedure's CommandText, and in prompts and the log.
                            procName = formReader(StringTable.ReadString(112348)).ToString

                            queryText = StringTable.ReadString(112365) & procName & StringTable.ReadString(112971)

                            listCommand.Connection = Connection
                            listCommand.CommandText = queryText
                            listCommand.CommandType = CommandType.Text

                            paramReader = listCommand.ExecuteReader

                            procCommand.Connection = Connection
                            procCommand.CommandType = CommandType.StoredProcedure
                            procCommand.CommandText = procName
                            ' procCommand is reused for every procedure, so parameters from the
                            ' previous one must be cleared before binding.
                            procCommand.Parameters.Clear()

                            While paramReader.Read

                                ' These three checks only record whether the procedure declares
                                ' each known output parameter. The parameters themselves are added
                                ' after all input parameters are bound.
                                If paramReader(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113114)) Then
                                    hasResultCode = True
                                End If

                                If paramReader(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113139)) Then
                                    hasErrorString = True
                                End If

                                If paramReader(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113172)) Then
                                    hasErrorPath = True
                                End If

                                ' For each declared parameter, the field rows are scanned for a
                                ' name match. The first match binds and Exit For stops the scan,
                                ' so a duplicate field name binds only once.
                                For Each row As DataRow In fieldTable.Rows

                                    If useFormPrefix Then
                                        ' The field name is stripped of several string-table
                                        ' substrings. With the prefix, the window name (separator
                                        ' removed) is prepended and joined by that separator.
                                        paramName = row(StringTable.ReadString(11175)).ToString.Replace(StringTable.ReadString(113195), "") & StringTable.ReadString(113195) & row(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "")
                                    Else
                                        paramName = row(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "")
                                    End If

                                    ' The match is case-insensitive. The stored parameter name is
                                    ' compared in upper case with the prefix (entry 113217) plus
                                    ' the cleaned field name.
                                    If paramReader(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113217) & paramName).Trim Then

                                        Dim preference As String = row(StringTable.ReadString(111717)).ToString

                                        Select Case preference

                                            Case StringTable.ReadString(113226)

                                                procCommand.Parameters.AddWithValue(StringTable.ReadString(113217) & paramName.Trim, row(StringTable.ReadString(111736)))
                                                Exit For

                                            Case StringTable.ReadString(112255)

                                                ' Bound as a Boolean that is True only when the
                                                ' trimmed, upper-cased value equals entry 39355. Any
                                                ' other text, including empty, becomes False.
                                                procCommand.Parameters.AddWithValue(StringTable.ReadString(113217) & paramName.Trim, IIf(row(StringTable.ReadString(111736)).ToString.ToUpper.Trim = StringTable.ReadString(39355), True, False))
                                                Exit For

                                            Case Else

                                                procCommand.Parameters.AddWithValue(StringTable.ReadString(113217) & paramName.Trim, row(StringTable.ReadString(111736)))
                                                Exit For

                                        End Select

                                    End If

                                Next

                            End While
                            ' Closed after all parameter rows are consumed. The Finally block
                            ' closes it too if an exception leaves it open.
                            paramReader.Close()

                            If hasResultCode Then
                                procCommand.Parameters.Add(StringTable.ReadString(113114), SqlDbType.Int).Direction = ParameterDirection.Output
                            End If

                            If hasErrorString Then
                                ' String outputs are sized 4000 so the procedure can return long
                                ' messages.
                                procCommand.Parameters.Add(StringTable.ReadString(113139), SqlDbType.NVarChar, 4000).Direction = ParameterDirection.Output
                            End If

                            If hasErrorPath Then
                                procCommand.Parameters.Add(StringTable.ReadString(113172), SqlDbType.NVarChar, 4000).Direction = ParameterDirection.Output
                            End If

                            ' The affected-row count returned here is not used as-is. It is
                            ' replaced by the output result code, or by 0 when none is declared or
                            ' it is null.
                            resultCode = procCommand.ExecuteNonQuery()

                            errorString = ""

                            If hasErrorString Then

                                If Not IsDBNull(procCommand.Parameters(StringTable.ReadString(113139)).Value) Then
                                    errorString = procCommand.Parameters(StringTable.ReadString(113139)).Value.ToString.Trim
                                End If
                            End If

                            If errorString Is Nothing Then
                                errorString = ""
                            End If

                            If hasResultCode Then
                                If Not IsDBNull(procCommand.Parameters(StringTable.ReadString(113114)).Value) Then

                                    resultCode = procCommand.Parameters(StringTable.ReadString(113114)).Value

                                Else
                                    resultCode = 0

                                End If
                            Else
                                resultCode = 0
                            End If

                            If hasErrorPath Then
                                If Not IsDBNull(procCommand.Parameters(StringTable.ReadString(113172)).Value) Then

                                    errorPath = procCommand.Parameters(StringTable.ReadString(113172)).Value.ToString.Trim

                                End If
                            End If

                            ' A prompt is shown when the code is nonzero or an error path came
                            ' back. Example: 0 with a path is an informational green prompt, and
                            ' isValid stays True.
                            If resultCode <> 0 Or errorPath.Trim <> "" Then
                                If resultCode = 0 Then

                                    response = PromptLogin(errorPath.Trim & StringTable.ReadString(16995), StringTable.ReadString(113370), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, "", Color.Green, StringTable.ReadString(12546), procName, "", "")

                                ElseIf resultCode > 0 And resultCode <= 2000 Then

                                    response = PromptLogin(StringTable.ReadString(113397) & resultCode.ToString.Trim & StringTable.ReadString(113414) & errorString.Trim & StringTable.ReadString(108849) & errorPath.Trim, StringTable.ReadString(111671), "", MessageBoxButtons.YesNo, MessageBoxIcon.Error, "", Color.Gold, StringTable.ReadString(12546), procName, StringTable.ReadString(113421), "")
                                    errorPath = ""

                                    If response = DialogResult.Yes Then
                                        isValid = True
                                        resultCode = 0
                                    Else
                                        isValid = False
                                    End If

                                ElseIf resultCode > 2000 And resultCode <= 5000 Then

                                    response = PromptLogin(StringTable.ReadString(113397) & resultCode.ToString.Trim & StringTable.ReadString(113414) & errorString.Trim & StringTable.ReadString(108849) & errorPath.Trim, StringTable.ReadString(111671), userValue.Trim, IIf(userValue.Trim = "", MessageBoxButtons.OK, MessageBoxButtons.RetryCancel), MessageBoxIcon.Error, "", Color.Gold, StringTable.ReadString(12546), procName, IIf(userValue.ToString.Trim = "", "", StringTable.ReadString(113492)).ToString, "")
                                    errorPath = ""

                                    If response = DialogResult.Retry Then
                                        isValid = True
                                        resultCode = 0
                                    Else
                                        isValid = False
                                    End If

                                ElseIf resultCode > 5000 Then

                                    response = PromptLogin(StringTable.ReadString(113397) & resultCode.ToString.Trim & StringTable.ReadString(113414) & errorString.Trim & StringTable.ReadString(108849) & errorPath.Trim, StringTable.ReadString(111671), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, "", Color.Red, StringTable.ReadString(12546), procName, StringTable.ReadString(113595), "")

                                Else

                                    response = PromptLogin(StringTable.ReadString(113397) & resultCode.ToString.Trim & StringTable.ReadString(113414) & errorString.Trim & StringTable.ReadString(108849) & errorPath.Trim, StringTable.ReadString(113370), "", MessageBoxButtons.OK, MessageBoxIcon.Warning, "", Color.Red, StringTable.ReadString(12546), procName, StringTable.ReadString(113595), "")

                                End If

                                ' Logging happens only for codes still nonzero here. On every such
                                ' path isValid is False, so the logged flag is False.
                                If resultCode <> 0 Then
                                    WriteSessionLog(StringTable.ReadString(113642) & targetForm.Name.Trim & StringTable.ReadString(110617), StringTable.ReadString(114145), StringTable.ReadString(113655) & procName, isValid)
                                End If
                            End If

                            If resultCode = 0 Then
                                isValid = True
                            Else
                                isValid = False
                            End If

                            ' Clears the per-procedure flags and outputs so one procedure's
                            ' parameters or results never carry into the next row.
                            hasResultCode = False
                            hasErrorString = False
                            hasErrorPath = False
                            resultCode = 0
                            errorString = ""
                            errorPath = ""

                        End While

                    End If

                End If

            Catch ioError As IOException

            Catch ex As Exception

                Dim messageResult As DialogResult = MessageBox.Show(ex.Message, StringTable.ReadString(113999))

            Finally

                ' Readers are closed only if they were opened and are still open, whether the
                ' method succeeded or failed.
                If paramReader IsNot Nothing AndAlso Not paramReader.IsClosed Then
                    paramReader.Close()
                End If
                If formReader IsNot Nothing AndAlso Not formReader.IsClosed Then
                    formReader.Close()
                End If

            End Try

            Return isValid

        End Function


        ''' <summary>
        ''' Handles the event raised before a modal dialog is displayed
        ''' </summary>
        Public Shared Sub OnBeforeModalDialog(ByVal sender As Object, ByVal e As BeforeModalDialogEventArgs)

            ' Any exception in this handler is swallowed, so the dialog proceeds with its default
            ' response.
            Try

                If IsEnabled = False Then

                    Exit Sub

                End If

                ' The check applies only when FlagBit9 is set and the sender's runtime type name
                ' equals entry 114178.
                If FlagBit9 Then

                    If sender.GetType().Name = StringTable.ReadString(114178) Then

                        ' The dialog's response is set to Cancel unless IsSopEntryForm reports
                        ' True for the active Dictionary form.
                        If Not IsSopEntryForm(ActiveDictionaryForm) Then
                            e.Response = DialogResponse.Cancel
                        End If

                    End If

                End If

            Catch ex As Exception

            End Try

        End Sub

        ''' <summary>
        ''' Handles the event raised after a modal dialog is displayed
        ''' </summary>
        Public Shared Sub OnAfterModalDialog(ByVal sender As Object, ByVal e As AfterModalDialogEventArgs)

            ' Uses the same IsEnabled and FlagBit9 gating as the before-dialog handler, and
            ' swallows any exception.
            Try

                If IsEnabled = False Then

                    Exit Sub

                End If

                If FlagBit9 Then
                    If sender.GetType().Name = StringTable.ReadString(114178) Then

                    End If

                End If

            Catch ex As Exception

            End Try

        End Sub

#End Region

    End Class

End Namespace
