' Decides whether a form save may go on by running the SQL Server stored procedures configured for
' that form. The trimmed form name plus a suffix taken from the table name forms a key. Lookups on
' that key turn the check and follow-up steps on, and a query on it lists the procedures. For the
' first listed procedure, the fields of the form's windows and scrolling windows are read by
' reflection into an in-memory table. That table then binds each procedure's input parameters by
' name. Output error and info values drive a prompt and a session log, and after a success an
' optional follow-up is built from the same table.
Imports System.IO
Imports System.Drawing
Imports TenTec.Windows.iGridLib
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports System.Data.Sql
Imports System.Data
Imports System.Net.Mail
Imports System.Security.AccessControl

Namespace App
Partial Friend Class DictionaryAddIn
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    ''' <summary>
    ''' Runs every stored procedure configured for the form's table and reports whether the save may
    ''' go on. It returns True when nothing is configured, when the guard is set, when no procedure
    ''' rows exist, or when every procedure succeeded or had its error accepted. It returns False
    ''' when any procedure ended in an error that was not accepted.
    ''' </summary>
    Public Shared Function RunStoredProcedure(ByVal pForm As Microsoft.Dexterity.Bridge.DictionaryForm, ByVal pTableName As String) As Boolean
        ' cmd1 lists the procedures for the key, cmd reads the names returned for one procedure,
        ' and cmdSproc runs that procedure; cmd and cmdSproc are reused for every listed
        ' procedure.
        Dim cmd As New SqlClient.SqlCommand
        Dim cmdSproc As New SqlClient.SqlCommand
        Dim cmd1 As New SqlClient.SqlCommand
        Dim rdr, rdr2 As SqlDataReader
        ' dt gets four string columns: window name, field name, type text and value, with one row
        ' per readable field. It is filled once and shared by parameter binding and the follow-up
        ' step.
        Dim dt As New DataTable
        Dim bIsVoid As Boolean
        Dim bBlocked As Boolean = False
        Dim bPrefixWindow As Boolean
        Dim iErrNumber As Integer = 0
        Dim sErrMsg As String = ""
        Dim sInfoMsg As String = ""
        Dim sProcName As String = ""
        Dim sTableSufix As String = ""
        Dim sSqlQ, sParamName As String
        Dim bDataSourceAdded As Boolean = False
        Dim iAnswer As Integer = 0
        Dim sRetryOption As String = ""
        Dim sFieldName As String = ""
        Dim sFieldType As String = ""
        Dim sFieldValue As String = ""
        Dim sWindowName As String = ""
        Dim sParamList As String = ""
        Dim sSqlValues, sSqlLabels As String
        Dim bRunCheck As Boolean = False
        Dim bRunFollowUp As Boolean = False
        ' These three flags are set for each procedure from the names its query returns, and they
        ' decide which output parameters are added. They are cleared at the end of every pass of
        ' the procedure loop.
        Dim bHasErrNumber As Boolean = False
        Dim bHasErrMsg As Boolean = False
        Dim bHasInfoMsg As Boolean = False

        ' One combination of form name and table name is remapped to another table name before the
        ' suffix checks run, so that name then gets the suffix of the later check on that same
        ' string.
        If pForm.FullName.Contains(StringTable.ReadString(110303)) And pTableName.Contains(StringTable.ReadString(110340)) Then
            pTableName = StringTable.ReadString(110351)
        End If

        ' Starting at True means every early exit reports that the save may go on, until a
        ' procedure row is read.
        bIsVoid = True

        Try

            If IsProcessing Then GoTo ExitFunction

            ' Runs before any command uses the shared Connection.
            Call EnsureConnected(False)

            ' Each check below assigns sTableSufix on its own. When several strings occur in the
            ' table name, the last matching check wins, and a name that matches none leaves the
            ' suffix empty.
            If pTableName.Contains(StringTable.ReadString(110390)) Then
                sTableSufix = StringTable.ReadString(110403)
            End If

            If pTableName.Contains(StringTable.ReadString(110418)) Or pTableName.Contains(StringTable.ReadString(110427)) Then
                sTableSufix = StringTable.ReadString(110444)
            End If

            If pTableName.Contains(StringTable.ReadString(110340)) Then
                sTableSufix = StringTable.ReadString(110455)
            End If

            If pTableName.Contains(StringTable.ReadString(110468)) Then
                sTableSufix = StringTable.ReadString(110477)
            End If

            If pTableName.Contains(StringTable.ReadString(110488)) Then
                sTableSufix = StringTable.ReadString(110507)
            End If

            ' Unlike the other checks, this one compares the whole trimmed table name instead of
            ' searching it for a substring.
            If Trim(pTableName) = StringTable.ReadString(110514) Then
                sTableSufix = StringTable.ReadString(110527)
            End If

            If pTableName.Contains(StringTable.ReadString(110542)) Then
                sTableSufix = StringTable.ReadString(110567)
            End If

            If pTableName.Contains(StringTable.ReadString(110580)) Then
                sTableSufix = StringTable.ReadString(110593)
            End If

            If pTableName.Contains(StringTable.ReadString(110608)) Then
                sTableSufix = StringTable.ReadString(110617)
            End If

            If pTableName.Contains(StringTable.ReadString(110628)) Then
                sTableSufix = StringTable.ReadString(110641)
            End If

            If pTableName.Contains(StringTable.ReadString(110656)) Then
                sTableSufix = StringTable.ReadString(110673)
            End If

            If pTableName.Contains(StringTable.ReadString(110692)) Then
                sTableSufix = StringTable.ReadString(110719)
            End If

            If pTableName.Contains(StringTable.ReadString(110351)) Then
                sTableSufix = StringTable.ReadString(110740)
            End If

            If pTableName.Contains(StringTable.ReadString(110759)) Then
                sTableSufix = StringTable.ReadString(110792)
            End If

            ' Every lookup uses the trimmed form name plus the suffix as its key. A flag counts as
            ' set only when the looked-up value equals the same string-table token used for all of
            ' these flags.
            If LookupHandlers.LookupValue2(StringTable.ReadString(110813), CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & sTableSufix, "", "", False, False) = StringTable.ReadString(39355) Then
                bRunCheck = True
            End If

            If LookupHandlers.LookupValue2(StringTable.ReadString(110850), CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & sTableSufix, "", "", False, False) = StringTable.ReadString(39355) Then
                bRunFollowUp = True
            End If

            ' When both steps are off, the function returns True without querying for procedures.
            If Not bRunCheck And Not bRunFollowUp Then GoTo ExitFunction

            bPrefixWindow = False
            ' When this flag is set, parameter names are built from the window name plus the field
            ' name instead of the field name alone.
            If LookupHandlers.LookupValue2(StringTable.ReadString(110895), CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & sTableSufix, "", "", False, False) = StringTable.ReadString(39355) Then
                bPrefixWindow = True
            End If

            ' Single quotes in the key are doubled because the key is placed inside a SQL string
            ' literal instead of being passed as a parameter.
            sSqlQ = StringTable.ReadString(110924) & Replace(CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & sTableSufix, "'", "''") & StringTable.ReadString(111294)
            cmd1.Connection = Connection
            cmd1.CommandType = CommandType.Text
            cmd1.CommandText = sSqlQ.ToString
            ' This reader stays open while cmd and cmdSproc run on the same Connection. SqlClient
            ' allows that only when multiple active result sets are enabled on the connection.
            rdr2 = cmd1.ExecuteReader

            If Not rdr2.HasRows Then
                ' An empty procedure list only shows a message; bIsVoid is still True here.
                ShowMessage(StringTable.ReadString(111345) & CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & StringTable.ReadString(111430) & CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & sTableSufix & StringTable.ReadString(111463), StringTable.ReadString(111671), 0, 0, "", Color.Red, StringTable.ReadString(12546))
            End If

            While rdr2.Read

                ' Once a procedure row exists, the result defaults to False until that procedure's
                ' outcome is known. An exception raised before that point makes the function
                ' return False through the catch.
                bIsVoid = False

                ' The field table is built only for the first procedure row and then reused, so
                ' every procedure sees the field values as they were at that moment.
                If Not bDataSourceAdded Then
                    dt.Columns.Add(StringTable.ReadString(11175), GetType(String))
                    dt.Columns.Add(StringTable.ReadString(111696), GetType(String))
                    dt.Columns.Add(StringTable.ReadString(111717), GetType(String))
                    dt.Columns.Add(StringTable.ReadString(111736), GetType(String))

                    ' Windows, fields and scrolling windows are reached by late binding through
                    ' CallByName. A window without the named members therefore fails at run time
                    ' and ends in the outer catch.
                    For Each objWindow As Object In pForm.Windows

                        For Each objField As Object In CType(CallByName(objWindow, StringTable.ReadString(111747), CallType.Get), IEnumerable)
                            Try
                                ' Reflection over the field's public properties picks out three of
                                ' them by name and sets sFieldName, sFieldType or sFieldValue from
                                ' them; all other properties are ignored.
                                For Each prop As Object In objField.GetType.GetProperties
                                    Select Case CallByName(prop, StringTable.ReadString(111760), CallType.Get)
                                        Case StringTable.ReadString(111760)
                                            sFieldName = CallByName(prop, StringTable.ReadString(111769), CallType.Get, objField, Nothing).ToString
                                        Case StringTable.ReadString(111797)
                                            sFieldType = objField.GetType.ToString
                                        Case StringTable.ReadString(111736)
                                            ' A main-window field gets an empty value, and so no
                                            ' row, when the runtime type name of one of its
                                            ' property values contains a given string.
                                            If Not CallByName(objField, StringTable.ReadString(111830), CallType.Get).GetType.FullName.ToString.Contains(StringTable.ReadString(111841)) Then
                                                sFieldValue = CallByName(prop, StringTable.ReadString(111769), CallType.Get, objField, Nothing).ToString & StringTable.ReadString(108849)
                                            Else
                                                sFieldValue = ""
                                            End If
                                    End Select
                                Next
                            Catch exField As Exception
                                ' A failure on one field is reported, and the code goes on to the
                                ' row test and then to the next field.
                                MessageBox.Show(StringTable.ReadString(95348) & exField.Message, StringTable.ReadString(111860))
                            End Try

                            ' Only a field with a name, a type and a value becomes a row.
                            If sFieldName <> "" Then
                                If Not String.IsNullOrEmpty(sFieldType) Then
                                    If Not String.IsNullOrEmpty(sFieldValue) Then
                                        Dim drow As DataRow = dt.NewRow
                                        sWindowName = CStr(CallByName(objWindow, StringTable.ReadString(111895), CallType.Get))
                                        ' These two steps keep the text between the first and
                                        ' second occurrences of a one-character separator in the
                                        ' window's name. The first Substring skips past the first
                                        ' occurrence, and the second cuts at the next one.
                                        sWindowName = sWindowName.Substring(InStr(sWindowName, StringTable.ReadString(18808)))
                                        ' When no second occurrence exists, InStr returns 0 and
                                        ' Substring(0, -1) throws. This happens outside the
                                        ' per-field Try, so the whole run ends in the outer catch.
                                        sWindowName = sWindowName.Substring(0, InStr(sWindowName, StringTable.ReadString(18808)) - 1)
                                        drow(StringTable.ReadString(11175)) = sWindowName
                                        drow(StringTable.ReadString(111696)) = sFieldName
                                        ' InStr is 1-based, so Substring(p + 7) keeps the text
                                        ' that starts 8 characters after the start of the marker.
                                        ' For example, a marker found at position 5 keeps
                                        ' everything from index 12 onward. When the marker is
                                        ' missing, p is 0 and the first 7 characters are dropped.
                                        drow(StringTable.ReadString(111717)) = sFieldType.Substring(InStr(sFieldType, StringTable.ReadString(111912)) + 7).Replace(StringTable.ReadString(111929), "")
                                        drow(StringTable.ReadString(111736)) = sFieldValue
                                        dt.Rows.Add(drow)
                                    End If
                                End If
                            End If
                        Next

                        ' Scrolling windows are optional; they are walked only when the window
                        ' returns a non-Nothing collection for this member.
                        If CallByName(objWindow, StringTable.ReadString(111932), CallType.Get) IsNot Nothing Then
                            For Each objSub As Object In CType(CallByName(objWindow, StringTable.ReadString(111932), CallType.Get), IEnumerable)
                                For Each objSubField As Object In CType(CallByName(objSub, StringTable.ReadString(111747), CallType.Get), IEnumerable)
                                    Try
                                        For Each prop As Object In objSubField.GetType.GetProperties
                                            Select Case CallByName(prop, StringTable.ReadString(111760), CallType.Get)
                                                Case StringTable.ReadString(111760)
                                                    sFieldName = CallByName(prop, StringTable.ReadString(111769), CallType.Get, objSubField, Nothing).ToString
                                                Case StringTable.ReadString(111797)
                                                    sFieldType = objSubField.GetType.ToString
                                                Case StringTable.ReadString(111736)
                                                    ' Fields in scrolling windows are excluded by exact
                                                    ' type name against two names, instead of the
                                                    ' substring test used for main-window fields.
                                                    If objSubField.GetType.ToString <> StringTable.ReadString(111965) And objSubField.GetType.ToString <> StringTable.ReadString(112038) Then
                                                        sFieldValue = CallByName(prop, StringTable.ReadString(111769), CallType.Get, objSubField, Nothing).ToString & StringTable.ReadString(108849)
                                                    Else
                                                        sFieldValue = ""
                                                    End If
                                            End Select
                                        Next
                                    Catch exSub As Exception
                                        ' Unlike the main-window case, failures here are reported
                                        ' through ShowMessage with no color.
                                        ShowMessage(StringTable.ReadString(112121) & exSub.Message, StringTable.ReadString(112204), 0, 0, "", Nothing, StringTable.ReadString(12546))
                                    End Try

                                    If sFieldName <> "" Then
                                        If Not String.IsNullOrEmpty(sFieldType) Then
                                            If Not String.IsNullOrEmpty(sFieldValue) Then
                                                Dim drowSub As DataRow = dt.NewRow
                                                sWindowName = CStr(CallByName(objSub, StringTable.ReadString(111895), CallType.Get))
                                                sWindowName = sWindowName.Substring(InStr(sWindowName, StringTable.ReadString(18808)))
                                                sWindowName = sWindowName.Substring(0, InStr(sWindowName, StringTable.ReadString(18808)) - 1)
                                                drowSub(StringTable.ReadString(11175)) = sWindowName
                                                drowSub(StringTable.ReadString(111696)) = sFieldName
                                                drowSub(StringTable.ReadString(111717)) = sFieldType.Substring(InStr(sFieldType, StringTable.ReadString(111912)) + 7).Replace(StringTable.ReadString(111929), "")
                                                drowSub(StringTable.ReadString(111736)) = sFieldValue
                                                dt.Rows.Add(drowSub)
                                            End If
                                        End If
                                    End If
                                Next
                            Next
                        End If
                    Next

                    bDataSourceAdded = True
                End If

                ' The listed name goes unchanged into CommandText of a StoredProcedure command,
                ' while its quote-doubled form is placed in the name query.
                sProcName = rdr2(StringTable.ReadString(112348)).ToString
                sSqlQ = StringTable.ReadString(112365) & sProcName.Replace("'", "''") & StringTable.ReadString(112971)
                cmd.Connection = Connection
                cmd.CommandText = sSqlQ
                cmd.CommandType = CommandType.Text
                rdr = cmd.ExecuteReader

                cmdSproc.Connection = Connection
                cmdSproc.CommandType = CommandType.StoredProcedure
                cmdSproc.CommandText = sProcName
                ' Parameters are cleared because cmdSproc is shared by all listed procedures.
                cmdSproc.Parameters.Clear()
                ' sParamList starts from a string-table prefix and collects the name and value of
                ' each bound input for the prompts and the log.
                sParamList = StringTable.ReadString(113026)

                While rdr.Read
                    ' Each returned name is compared without regard to case with the three output
                    ' names. A match only sets a flag, and the output parameter itself is added
                    ' after this reader is closed.
                    If rdr(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113114)) Then
                        bHasErrNumber = True
                    End If
                    If rdr(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113139)) Then
                        bHasErrMsg = True
                    End If
                    If rdr(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113172)) Then
                        bHasInfoMsg = True
                    End If

                    ' Each returned name is tried against every field row. The first row whose
                    ' built parameter name matches is bound, and a returned name with no matching
                    ' row gets no input parameter.
                    For Each drowParam As DataRow In dt.Rows
                        If bPrefixWindow Then
                            ' Six substrings are stripped from the field name so that it can match
                            ' a parameter name. With bPrefixWindow set, the window name, with its
                            ' separator string removed, is placed in front and joined by that
                            ' separator.
                            sParamName = drowParam(StringTable.ReadString(11175)).ToString.Replace(StringTable.ReadString(113195), "") & StringTable.ReadString(113195) & drowParam(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "")
                        Else
                            sParamName = drowParam(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "")
                        End If

                        If rdr(StringTable.ReadString(113095)).ToString.ToUpper.Trim = UCase(StringTable.ReadString(113217) & sParamName).Trim Then
                            ' The stored type text chooses the binding. One type is bound as the
                            ' raw value. One becomes Boolean, True only when the trimmed
                            ' upper-cased value equals the flag token. Three date types become
                            ' Date, and all others use the raw value.
                            Select Case drowParam(StringTable.ReadString(111717)).ToString
                                Case StringTable.ReadString(113226)
                                    cmdSproc.Parameters.AddWithValue(StringTable.ReadString(113217) & sParamName.Trim, drowParam(StringTable.ReadString(111736)))
                                Case StringTable.ReadString(112255)
                                    cmdSproc.Parameters.AddWithValue(StringTable.ReadString(113217) & sParamName.Trim, IIf(drowParam(StringTable.ReadString(111736)).ToString.ToUpper.Trim = StringTable.ReadString(39355), True, False))
                                Case StringTable.ReadString(112318), StringTable.ReadString(113241), StringTable.ReadString(113250)
                                    ' A date is bound only when it parses and lies after the lower
                                    ' bound and on or before the upper bound. Otherwise no
                                    ' parameter is added, though the name and value are still
                                    ' written to sParamList.
                                    If IsDate(drowParam(StringTable.ReadString(111736))) AndAlso (Date.Compare(CDate(drowParam(StringTable.ReadString(111736))), CDate(StringTable.ReadString(113267))) > 0 And Date.Compare(CDate(drowParam(StringTable.ReadString(111736))), CDate(StringTable.ReadString(113288))) <= 0) Then
                                        cmdSproc.Parameters.AddWithValue(StringTable.ReadString(113217) & sParamName.Trim, CDate(drowParam(StringTable.ReadString(111736))))
                                    End If
                                Case Else
                                    cmdSproc.Parameters.AddWithValue(StringTable.ReadString(113217) & sParamName.Trim, drowParam(StringTable.ReadString(111736)))
                            End Select
                            sParamList = sParamList & StringTable.ReadString(113327) & sParamName.Trim & StringTable.ReadString(113338) & drowParam(StringTable.ReadString(111736)).ToString.Trim & StringTable.ReadString(16995)
                            Exit For
                        End If
                    Next
                End While
                ' The name reader is closed before the output parameters are added and the
                ' procedure runs.
                rdr.Close()

                If bHasErrNumber Then
                    cmdSproc.Parameters.Add(StringTable.ReadString(113114), SqlDbType.Int).Direction = ParameterDirection.Output
                End If
                If bHasErrMsg Then
                    cmdSproc.Parameters.Add(StringTable.ReadString(113139), SqlDbType.NVarChar, 4000).Direction = ParameterDirection.Output
                End If
                If bHasInfoMsg Then
                    cmdSproc.Parameters.Add(StringTable.ReadString(113172), SqlDbType.NVarChar, 4000).Direction = ParameterDirection.Output
                End If

                ' The row count returned here is always replaced below: by the error-number output
                ' when it is present and not NULL, and by 0 otherwise.
                iErrNumber = cmdSproc.ExecuteNonQuery
                sErrMsg = ""
                If bHasErrMsg Then
                    If Not IsDBNull(cmdSproc.Parameters(StringTable.ReadString(113139)).Value) Then
                        sErrMsg = cmdSproc.Parameters(StringTable.ReadString(113139)).Value.ToString.Trim
                    End If
                End If
                If sErrMsg Is Nothing Then
                    sErrMsg = ""
                End If
                If bHasErrNumber Then
                    If Not IsDBNull(cmdSproc.Parameters(StringTable.ReadString(113114)).Value) Then
                        iErrNumber = CInt(cmdSproc.Parameters(StringTable.ReadString(113114)).Value)
                    Else
                        iErrNumber = 0
                    End If
                Else
                    iErrNumber = 0
                End If
                If bHasErrMsg Then
                    If Not IsDBNull(cmdSproc.Parameters(StringTable.ReadString(113139))) Then
                        sErrMsg = cmdSproc.Parameters(StringTable.ReadString(113139)).Value.ToString.Trim
                    End If
                End If
                If bHasInfoMsg Then
                    If Not IsDBNull(cmdSproc.Parameters(StringTable.ReadString(113172)).Value) Then
                        sInfoMsg = cmdSproc.Parameters(StringTable.ReadString(113172)).Value.ToString.Trim
                    End If
                End If

                ' The retry option is looked up again for each procedure under the same key. A
                ' non-empty value is decoded, and if it is longer than 11 characters only the part
                ' from index 11 on is kept. For example, a 15-character decoded value keeps its
                ' last 4 characters.
                sRetryOption = LookupHandlers.LookupValue2(StringTable.ReadString(113341), CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & sTableSufix, "", "", False, False)
                If sRetryOption.Trim <> "" Then
                    sRetryOption = LookupHandlers.DecodeValue(sRetryOption)
                    If sRetryOption.Length > 11 Then
                        sRetryOption = sRetryOption.Substring(11)
                    End If
                End If

                ' A prompt appears for an error number or a non-empty info text. With an error
                ' number of 0, only the info text is shown, and the result does not change.
                If iErrNumber <> 0 Or sInfoMsg.Trim <> "" Then
                    If iErrNumber = 0 Then
                        iAnswer = PromptLogin(sInfoMsg.Trim & StringTable.ReadString(16995), StringTable.ReadString(113370), "", 0, 48, "", Color.Green, StringTable.ReadString(12546), sProcName, "", "")
                    ElseIf iErrNumber > 0 And iErrNumber <= 2000 Then
                        iAnswer = PromptLogin(StringTable.ReadString(113397) & iErrNumber.ToString.Trim & StringTable.ReadString(113414) & sErrMsg.Trim & StringTable.ReadString(108849) & sInfoMsg.Trim, StringTable.ReadString(111671), "", 4, 16, "", Color.Gold, StringTable.ReadString(12546), sProcName, StringTable.ReadString(113421), sParamList)
                        sInfoMsg = ""
                        If iAnswer = DialogResult.Yes Then
                            bIsVoid = True
                            iErrNumber = 0
                        Else
                            bIsVoid = False
                        End If
                    ElseIf iErrNumber > 2000 And iErrNumber <= 5000 Then
                        iAnswer = PromptLogin(StringTable.ReadString(113397) & iErrNumber.ToString.Trim & StringTable.ReadString(113414) & sErrMsg.Trim & StringTable.ReadString(108849) & sInfoMsg.Trim, StringTable.ReadString(111671), sRetryOption.Trim, CInt(IIf(sRetryOption.Trim = "", MessageBoxButtons.OK, MessageBoxButtons.RetryCancel)), 16, "", Color.Gold, StringTable.ReadString(12546), sProcName, IIf(sRetryOption.ToString.Trim = "", "", StringTable.ReadString(113492)).ToString, sParamList)
                        sInfoMsg = ""
                        If iAnswer = 4 Then
                            bIsVoid = True
                            iErrNumber = 0
                        Else
                            bIsVoid = False
                        End If
                    ElseIf iErrNumber > 5000 Then
                        iAnswer = PromptLogin(StringTable.ReadString(113397) & iErrNumber.ToString.Trim & StringTable.ReadString(113414) & sErrMsg.Trim & StringTable.ReadString(108849) & sInfoMsg.Trim, StringTable.ReadString(111671), "", 0, 48, "", Color.Red, StringTable.ReadString(12546), sProcName, StringTable.ReadString(113595), sParamList)
                    Else
                        iAnswer = PromptLogin(StringTable.ReadString(113397) & iErrNumber.ToString.Trim & StringTable.ReadString(113414) & sErrMsg.Trim & StringTable.ReadString(108849) & sInfoMsg.Trim, StringTable.ReadString(113370), "", 0, 48, "", Color.Red, StringTable.ReadString(12546), sProcName, StringTable.ReadString(113595), sParamList)
                    End If

                    ' Only an error that still stands after the prompt is logged, with the form
                    ' key, procedure name, parameter list and error text.
                    If iErrNumber <> 0 Then
                        WriteSessionLog(StringTable.ReadString(113642) & CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & sTableSufix, StringTable.ReadString(111671), StringTable.ReadString(113655) & sProcName & StringTable.ReadString(16995) & sParamList, sErrMsg)
                    End If
                End If

                ' bIsVoid is set for each procedure; once one ends in an error that was not
                ' accepted, bBlocked keeps it False for the rest of the list.
                If iErrNumber = 0 Then
                    bIsVoid = True
                    If bRunFollowUp Then
                        bIsVoid = True
                        ' The follow-up text is looked up under the key plus an extra string-table
                        ' suffix, and an empty result skips the follow-up.
                        Dim sFollowUp As String = LookupHandlers.LookupValue2(StringTable.ReadString(113662), CType(pForm, Microsoft.Dexterity.Bridge.DictionaryElement).Name.Trim & sTableSufix & StringTable.ReadString(113693), "", "", False, False)
                        If sFollowUp.Trim <> "" Then
                            sSqlValues = StringTable.ReadString(113712)
                            sSqlLabels = sSqlValues
                            For Each drowField As DataRow In dt.Rows
                                ' Rows whose type text contains either of two strings are skipped.
                                ' The rest fall into four type groups, each adding one value entry
                                ' and one label entry, and rows in none of the groups are left
                                ' out.
                                If Not drowField(StringTable.ReadString(111717)).ToString.Trim.Contains(StringTable.ReadString(113733)) And Not drowField(StringTable.ReadString(111717)).ToString.Trim.Contains(StringTable.ReadString(113746)) Then
                                    If drowField(StringTable.ReadString(111717)).ToString.Trim.Contains(StringTable.ReadString(113777)) Then
                                        ' Each entry places the window name, read through a
                                        ' late-bound member on that string, then a separator and
                                        ' the cleaned field name, before the trimmed value with
                                        ' single quotes doubled.
                                        sSqlValues += StringTable.ReadString(113786) + CallByName(drowField(StringTable.ReadString(11175)), StringTable.ReadString(113801), CallType.Get) + StringTable.ReadString(113195) + drowField(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113810) + drowField(StringTable.ReadString(111736)).ToString.Trim.Replace("'", "''") + StringTable.ReadString(113819) + StringTable.ReadString(16995)
                                        sSqlLabels += StringTable.ReadString(113786) + CallByName(drowField(StringTable.ReadString(11175)), StringTable.ReadString(113801), CallType.Get) + StringTable.ReadString(113195) + drowField(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113824) + StringTable.ReadString(113867) + StringTable.ReadString(16995)
                                    ElseIf drowField(StringTable.ReadString(111717)).ToString.Trim.Contains(StringTable.ReadString(112303)) Then
                                        sSqlValues += StringTable.ReadString(113786) + CallByName(drowField(StringTable.ReadString(11175)), StringTable.ReadString(113801), CallType.Get) + StringTable.ReadString(113195) + drowField(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113810) + drowField(StringTable.ReadString(111736)).ToString.Trim.Replace("'", "''") + StringTable.ReadString(113819) + StringTable.ReadString(16995)
                                        sSqlLabels += StringTable.ReadString(113786) + CallByName(drowField(StringTable.ReadString(11175)), StringTable.ReadString(113801), CallType.Get) + StringTable.ReadString(113195) + drowField(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113904) + StringTable.ReadString(113929) + StringTable.ReadString(113942) + StringTable.ReadString(16995)
                                    ElseIf drowField(StringTable.ReadString(111717)).ToString.Trim.Contains(StringTable.ReadString(112270)) Or drowField(StringTable.ReadString(111717)).ToString.Trim.Contains(StringTable.ReadString(112281)) Then
                                        sSqlValues += StringTable.ReadString(113786) + CallByName(drowField(StringTable.ReadString(11175)), StringTable.ReadString(113801), CallType.Get) + StringTable.ReadString(113195) + drowField(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113810) + drowField(StringTable.ReadString(111736)).ToString.Trim.Replace("'", "''") + StringTable.ReadString(113819) + StringTable.ReadString(16995)
                                        sSqlLabels += StringTable.ReadString(113786) + CallByName(drowField(StringTable.ReadString(11175)), StringTable.ReadString(113801), CallType.Get) + StringTable.ReadString(113195) + drowField(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113904) + StringTable.ReadString(113949) + StringTable.ReadString(113942) + StringTable.ReadString(16995)
                                    ElseIf drowField(StringTable.ReadString(111717)).ToString.Trim.Contains(StringTable.ReadString(112335)) Then
                                        sSqlValues += StringTable.ReadString(113786) + CallByName(drowField(StringTable.ReadString(11175)), StringTable.ReadString(113801), CallType.Get) + StringTable.ReadString(113195) + drowField(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113810) + drowField(StringTable.ReadString(111736)).ToString.Trim.Replace("'", "''") + StringTable.ReadString(113819) + StringTable.ReadString(16995)
                                        sSqlLabels += StringTable.ReadString(113786) + CallByName(drowField(StringTable.ReadString(11175)), StringTable.ReadString(113801), CallType.Get) + StringTable.ReadString(113195) + drowField(StringTable.ReadString(111696)).ToString.Replace(StringTable.ReadString(113198), "").Replace(StringTable.ReadString(111929), "").Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "").Replace(StringTable.ReadString(108101), "").Replace(StringTable.ReadString(108849), "") + StringTable.ReadString(113904) + StringTable.ReadString(113964) + StringTable.ReadString(113942) + StringTable.ReadString(16995)
                                    End If
                                End If
                            Next
                            ' Each appended field ends with a 3-character separator, which is cut
                            ' off here. If no field was appended, the follow-up is not run.
                            If Len(sSqlValues) > Len(StringTable.ReadString(113712)) Then
                                sSqlValues = sSqlValues.Substring(0, Len(sSqlValues) - 3)
                                sSqlLabels = sSqlLabels.Substring(0, Len(sSqlLabels) - 3)
                                ' Closing strings are added to both texts, and then only
                                ' sSqlValues is passed, together with the follow-up text.
                                sSqlValues += StringTable.ReadString(113977)
                                sSqlValues += StringTable.ReadString(113990)
                                sSqlLabels += StringTable.ReadString(113977)
                                sSqlLabels += StringTable.ReadString(113990)
                                LookupHandlers.EmptyResult(sSqlValues, sFollowUp)
                            End If
                        End If
                    End If
                Else
                    bIsVoid = False
                    bBlocked = True
                End If
                ' An error that was not accepted keeps the save blocked whatever later procedures
                ' return.
                If bBlocked Then bIsVoid = False

                ' These are reset so that output flags and messages from one procedure do not
                ' carry over into the next.
                bHasErrNumber = False
                bHasErrMsg = False
                bHasInfoMsg = False
                iErrNumber = 0
                sErrMsg = ""
                sInfoMsg = ""

            End While
            ' rdr2 is closed here on the normal path. After an exception it is closed below.
            rdr2.Close()

        Catch Ex As System.IO.IOException

        Catch ex As Exception
            ' Any other exception is shown, and the function then returns bIsVoid as it stood when
            ' the exception occurred; an IOException ends the same way without a message.
            Dim result As DialogResult = MessageBox.Show(ex.Message, StringTable.ReadString(113999))

        Finally
            ' This also runs when a GoTo inside the Try leaves early. rdr is still Nothing when no
            ' procedure was read, which the test covers.
            If rdr IsNot Nothing AndAlso Not rdr.IsClosed Then rdr.Close()
            If rdr2 IsNot Nothing AndAlso Not rdr2.IsClosed Then rdr2.Close()
        End Try

ExitFunction:
        ' Every path, including the guard, the early exits and the catches, returns through this
        ' single point.
        Return bIsVoid

    End Function

End Class
End Namespace
