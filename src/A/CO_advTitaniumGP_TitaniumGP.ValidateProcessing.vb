' Runs configured validation stored procedures against a Dexterity form and returns True or False
' from their results. The form name is combined with a suffix chosen from g, and that key is used
' to look up a list of command names. For the first command, every window view and child window
' view of the form is read by reflection into an in-memory table of field names, values, types and
' descriptions. Each command's parameter list is then matched against that table to fill a stored
' procedure call, whose return value and output parameters decide whether an input dialog is shown
' and whether the action is logged. The shared connection CO_sConn must be open before any reader
' is created, and it stays in use through the whole loop.
#Region "Imports Statements"

Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Drawing

#End Region

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements Microsoft.Dexterity.Bridge.IDexterityAddIn

    ''' <summary>
    ''' e is the form whose fields supply parameter values, and g is matched against tgpt constants
    ''' to pick the configuration suffix. Returns False on the early exits, on an unhandled
    ''' exception before any command finishes, or when the last command processed returned non-zero.
    ''' </summary>
    Public Shared Function CO_tgpValidateProcessing(ByVal e As Microsoft.Dexterity.Bridge.DictionaryForm, ByVal g As String) As Boolean
        Const cColumn1 As String = "ColumnName"
        Const cColumn2 As String = "ColumnValue"
        Const cColumn3 As String = "ColumnType"
        Const cColumn4 As String = "ColumnDesc"
        ' tgpCmd reads a procedure's parameter metadata, tgpCmd2 runs the procedure itself, and
        ' tgpCmd3 lists the commands configured for the form.
        Dim tgpCmd As New SqlClient.SqlCommand
        Dim tgpCmd2 As New SqlClient.SqlCommand
        Dim tgpCmd3 As New SqlClient.SqlCommand
        Dim cmdDebug As Boolean = False
        Dim dtProcessing As New DataTable
        Dim tgpReturn2 As Integer = 0
        Dim config As String = ""
        Dim tgpValue As String = ""
        Dim cmdName As String = ""
        Dim sSuite As String = ""
        Dim [cType] As Boolean = False
        Dim lPara As Integer = 0
        Dim tgpv As String = ""
        Dim cColumn1Value As String = ""
        Dim cColumn3Value As String = ""
        Dim cColumn4Value As String = ""
        Dim cColumn5 As String = ""
        Dim objVALUE As String = ""
        Dim cColumn5Value As String = ""
        Dim tgpParameter2 As String = ""
        Dim bParaDefault As Boolean = False
        Dim bParaInputCmd As Boolean = False
        Dim bPara As Boolean = False
        Dim tgpReturnCommand As Boolean = False
        Dim tgpDebug As Boolean
        Dim tgpSQL As String
        Dim tgpParameter As String
        Dim tgpdbr As SqlClient.SqlDataReader = Nothing
        Dim tgpdbr2 As SqlClient.SqlDataReader = Nothing
        Dim objwin As Object
        Dim objdb As Object
        Dim p As Object
        Dim objv As Object
        Dim objfld As Object
        Dim p2 As Object
        Dim objRed As System.Drawing.Color

        ' IOException is only printed to the debug output, while any other exception shows a
        ' message box; both fall through to return tgpReturnCommand as it stood when the error
        ' happened.
        Try
            '---------------------------------------------------------------------------------------------------------------
            If CO_FreeVersion = True Then
                ' The free version skips all processing and returns False.
                Return tgpReturnCommand
            End If
            '---------------------------------------------------------------------------------------------------------------
            CO_sConnOpen(False)
            'Check if _pa exist in form name, if so append  to suite name
            If g.Contains(tgpt.tgpFL) = True Then
                ' Each later match overwrites sSuite, so the last matching test in this sequence
                ' decides the suffix appended to the form name.
                sSuite = "_pa"
            End If
            'Special instance processing
            If g.Contains(tgpt.CO_SO) Or g.Contains(tgpt.CO_PO) Then
                sSuite = "_option"
            End If
            If g.Contains(tgpt.tgpIM) Then
                sSuite = "_im"
            End If
            If g.Contains(tgpt.tgpSO) Then
                sSuite = "_so"
            End If
            If g.Trim = tgpt.tgpPO Then
                sSuite = "_po"
            End If
            If g.Contains(tgpt.tgpNS) Then
                sSuite = "_ns"
            End If
            If g.Contains(tgpt.tgpPR) Then
                sSuite = "_pr"
            End If
            If g.Contains(tgpt.tgpL) Then
                sSuite = "_dex"
            End If
            If g.Contains("") Then
                sSuite = ""
            End If
            '---------------------------------------------------------------------------------------------------------
            'Check debugger
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(tgpt.CO_DEBUG, e.Name.Trim & sSuite, "", "", False, False) = tgpt.tgpT Then
                Return tgpReturnCommand
            End If
            tgpDebug = False
            ' tgpDebug changes how parameter names are built at the matching step below, by
            ' prefixing the window part of the field.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(tgpt.tgpNETDebug, e.Name.Trim & sSuite, "", "", False, False) = tgpt.tgpT Then
                tgpDebug = True
            End If
            '-----------------------------------------------------------------------------------------------------------
            tgpSQL = tgpt.CO_DEBUGCMD & e.Name.Trim & sSuite & tgpt.tgpCMD
            tgpCmd3.Connection = CO_sConn
            tgpCmd3.CommandType = CommandType.Text
            tgpCmd3.CommandText = tgpSQL.ToString
            tgpdbr2 = tgpCmd3.ExecuteReader
            ' A red informational message naming the form's command key is shown once whenever at
            ' least one command is configured.
            If tgpdbr2.HasRows = True Then
                Dim strName(5) As String
                strName(0) = "Deb" & "ug: "
                strName(1) = e.Name.Trim
                strName(2) = "_CMD"
                strName(3) = e.Name.Trim
                strName(4) = sSuite
                strName(5) = "_Config"
                Call CO_advMessage(String.Concat(strName), tgpt.tgpInformation, MessageBoxButtons.OK, 0, "", System.Drawing.Color.Red, tgpt.tgpMiddleCenter)
            End If
            While tgpdbr2.Read()
                tgpReturnCommand = False
                ' cType makes the field table be built only on the first command row; later
                ' commands reuse the same captured form values.
                If [cType] = False Then
                    'Implement special instance processing
                    dtProcessing.Columns.Add(cColumn1, GetType(String))
                    dtProcessing.Columns.Add(cColumn2, GetType(String))
                    dtProcessing.Columns.Add(cColumn3, GetType(String))
                    dtProcessing.Columns.Add(cColumn4, GetType(String))
                    ' Walks every window's top-level views here and each child window's views
                    ' further below, adding one table row per view.
                    For Each objwin In e.Windows
                        For Each objdb In objwin.Views
                            Try
                                Dim prop As PropertyInfo() = objdb.GetType().GetProperties()
                                Dim index As Integer = 0
                                While index < prop.Length
                                    p = prop(index)
                                    Dim tProp As Object = p.Name
                                    ' Name supplies the field value column, DataType records the
                                    ' runtime type name of the view object itself rather than a
                                    ' property value, and ColumnDesc gets "_pa" appended only when
                                    ' the view's value type name contains tgpt.tgpP. A value not
                                    ' found on the current view keeps whatever the previous view
                                    ' set, because these variables are not reset between views.
                                    If tProp = "Name" Then
                                        cColumn1Value = p.GetValue(objdb, Nothing).ToString
                                    ElseIf tProp = "DataType" Then
                                        cColumn3Value = objdb.GetType().ToString
                                    ElseIf tProp = "ColumnDesc" Then
                                        If objdb.Value.GetType().FullName.ToString().Contains(tgpt.tgpP) = True Then
                                            cColumn4Value = p.GetValue(objdb, Nothing).ToString & "_pa"
                                        Else
                                            cColumn4Value = ""
                                        End If
                                    End If
                                    index += 1
                                End While
                            Catch ex As Exception
                                ' A reflection error is reported but does not stop the loop; the
                                ' row is still added with the values gathered so far.
                                MessageBox.Show("ex: " & ex.Message, "")
                            End Try
                            'Create a new value for the table.
                            If cColumn1Value <> "" OrElse String.IsNullOrEmpty(cColumn3Value) = True OrElse String.IsNullOrEmpty(cColumn4Value) = True Then
                                Dim newRow As DataRow
                                newRow = dtProcessing.NewRow
                                ' The window caption is cut down to the text between its first two
                                ' occurrences of tgpt.CL: with a one-character delimiter,
                                ' "ab<CL>cd<CL>ef" becomes "cd<CL>ef" and then "cd". A caption
                                ' with no delimiter makes the second Substring throw, which is
                                ' outside the inner Try and ends in the outer handler.
                                cColumn5Value = CStr(objwin.Caption)
                                cColumn5Value = cColumn5Value.Substring(InStr(cColumn5Value, tgpt.CL, CompareMethod.Text))
                                cColumn5Value = cColumn5Value.Substring(0, InStr(cColumn5Value, tgpt.CL, CompareMethod.Text) - 1)
                                newRow(cColumn1) = cColumn5Value
                                newRow(cColumn2) = cColumn1Value
                                ' Drops everything up to four characters past where tgpt.CO_D
                                ' starts, then removes colons. If CO_D starts at 1-based position
                                ' 10, the first 14 characters are dropped; if it is absent, InStr
                                ' gives 0 and only the first four are dropped.
                                newRow(cColumn3) = cColumn3Value.Substring(InStr(cColumn3Value, tgpt.CO_D, CompareMethod.Text) + 4).Replace(tgpt.tgpColon, "")
                                newRow(cColumn4) = cColumn4Value
                                dtProcessing.Rows.Add(newRow)
                            End If
                        Next objdb
                        ' Child windows are optional, so they are only walked when the collection
                        ' exists.
                        If objwin.ChildWindows Is Nothing = False Then
                            For Each objv In objwin.ChildWindows
                                For Each objfld In objv.Views
                                    Try
                                        Dim prop As PropertyInfo() = objfld.GetType().GetProperties()
                                        Dim index As Integer = 0
                                        While index < prop.Length
                                            p2 = prop(index)
                                            Dim tProp As Object = p2.Name
                                            If tProp = "Name" Then
                                                cColumn1Value = p2.GetValue(objfld, Nothing).ToString
                                            ElseIf tProp = "DataType" Then
                                                cColumn3Value = objfld.GetType().ToString
                                            ElseIf tProp = "ColumnDesc" Then
                                                ' Unlike the top-level branch, the "_pa" suffix here
                                                ' depends on the view's exact type name matching one
                                                ' of two tgpt constants.
                                                If objfld.GetType.ToString() = tgpt.tgpt OrElse objfld.GetType.ToString() = tgpt.tgptP Then
                                                    cColumn4Value = p2.GetValue(objfld, Nothing).ToString & "_pa"
                                                Else
                                                    cColumn4Value = ""
                                                End If
                                            End If
                                            index += 1
                                        End While
                                    Catch ex As Exception
                                        ' Same handling as the top-level loop, but reported
                                        ' through CO_advMessage with the uninitialised colour
                                        ' objRed.
                                        Call CO_advMessage("Add-in: " & ex.Message, tgpt.tgpErr3, MessageBoxButtons.OK, 0, "", objRed, tgpt.tgpMiddleCenter)
                                    End Try
                                    'Create a new value for the table.
                                    If cColumn1Value <> "" OrElse (String.IsNullOrEmpty(cColumn3Value) = True OrElse String.IsNullOrEmpty(cColumn4Value) = True) Then
                                        Dim newRow As DataRow
                                        newRow = dtProcessing.NewRow
                                        cColumn5Value = CStr(objv.Caption)
                                        cColumn5Value = cColumn5Value.Substring(InStr(cColumn5Value, tgpt.CL, CompareMethod.Text))
                                        cColumn5Value = cColumn5Value.Substring(0, InStr(cColumn5Value, tgpt.CL, CompareMethod.Text) - 1)
                                        newRow(cColumn1) = cColumn5Value
                                        newRow(cColumn2) = cColumn1Value
                                        newRow(cColumn3) = cColumn3Value.Substring(InStr(cColumn3Value, tgpt.CO_D, CompareMethod.Text) + 4).Replace(tgpt.tgpColon, "")
                                        newRow(cColumn4) = cColumn4Value
                                        cColumn5 = cColumn3Value.Substring(InStr(cColumn3Value, tgpt.CO_D, CompareMethod.Text) + 4).Replace(tgpt.tgpColon, "")
                                        objVALUE = ""
                                        Select Case cColumn5
                                            Case tgpt.tgpG, tgpt.tgpD, tgpt.tgpt1
                                                objVALUE = tgpt.tgpd
                                            Case tgpt.tgpn
                                                objVALUE = tgpt.tgpn1
                                            Case tgpt.tgpt2
                                                objVALUE = tgpt.tgpt
                                        End Select
                                        dtProcessing.Rows.Add(newRow)
                                    End If
                                Next objfld
                            Next objv
                        End If
                    Next objwin
                    ' Marks the table as built so later command rows skip the form scan.
                    [cType] = True
                End If 'exit Instance handling
                cmdName = tgpdbr2("").ToString()
                ' The procedure name from the current command row is embedded in a metadata query
                ' that returns one row per declared parameter.
                tgpSQL = tgpt.tgpSQL1 & cmdName & tgpt.tgpSQL2
                tgpCmd.Connection = CO_sConn
                tgpCmd.CommandText = tgpSQL
                tgpCmd.CommandType = CommandType.Text
                ' tgpdbr2 is still open on the same connection here and during ExecuteNonQuery, so
                ' CO_sConn must allow multiple active result sets.
                tgpdbr = tgpCmd.ExecuteReader
                tgpCmd2.Connection = CO_sConn
                tgpCmd2.CommandType = CommandType.StoredProcedure
                ' tgpCmd2 is reused for every command, so its parameters and the running parameter
                ' summary are cleared before each one.
                tgpCmd2.CommandText = cmdName
                tgpCmd2.Parameters.Clear()
                tgpParameter2 = ""
                While tgpdbr.Read()
                    ' Three parameter names are special: one becomes an integer return value, and
                    ' the other two become 100-character NVarChar outputs. They are added after
                    ' this loop so they follow the input parameters.
                    If tgpdbr("").ToString.ToUpper.Trim = UCase(tgpt.tgpIsDefault) Then
                        bParaDefault = True
                    End If
                    If tgpdbr("").ToString.ToUpper.Trim = UCase(tgpt.tgpOutput) Then
                        bParaInputCmd = True
                    End If
                    If tgpdbr("").ToString.ToUpper.Trim = UCase(tgpt.tgpirgSP) Then
                        bPara = True
                    End If
                    ' Each metadata row is compared case-insensitively with "@" plus each table
                    ' row's cleaned field name; Exit For stops at the first match so a parameter
                    ' is never added twice.
                    For Each r As DataRow In dtProcessing.Rows
                        If tgpDebug Then
                            tgpParameter = r(cColumn1).ToString.Replace("", "") & "" & r(cColumn2).ToString.Replace("", "").Replace(tgpt.tgpColon, "").Replace("", "").Replace("", "").Replace("", "").Replace("_pa", "")
                        Else
                            tgpParameter = r(cColumn2).ToString.Replace("", "").Replace(tgpt.tgpColon, "").Replace("", "").Replace("", "").Replace("", "").Replace("_pa", "")
                        End If
                        If tgpdbr("").ToString.ToUpper.Trim = UCase("@" & tgpParameter).Trim Then
                            Select Case r(cColumn3).ToString
                                Case ""
                                    tgpCmd2.Parameters.AddWithValue("@" & tgpParameter.Trim, r(cColumn4))
                                Case tgpt.tgpG
                                    ' Rows typed tgpt.tgpG become booleans: True only when the
                                    ' stored value, upper-cased and trimmed, equals tgpt.tgpT.
                                    tgpCmd2.Parameters.AddWithValue("@" & tgpParameter.Trim, IIf(r(cColumn4).ToString.ToUpper.Trim = tgpt.tgpT, True, False))
                                Case Else
                                    tgpCmd2.Parameters.AddWithValue("@" & tgpParameter.Trim, r(cColumn4))
                            End Select
                            ' Appends the matched parameter name and its value to tgpParameter2,
                            ' which is later written to the log for this command.
                            Dim strName(5) As String
                            strName(0) = tgpParameter2
                            strName(1) = ""
                            strName(2) = tgpParameter.Trim
                            strName(3) = ""
                            strName(4) = r(cColumn4).ToString.Trim
                            strName(5) = "_"
                            tgpParameter2 = String.Concat(strName)
                            Exit For
                        End If
                    Next r
                End While
                tgpdbr.Close()
                If bParaDefault Then
                    ' The return value is collected through this parameter, so the row count from
                    ' ExecuteNonQuery below is replaced before it is used.
                    tgpCmd2.Parameters.Add(tgpt.tgpIsDefault, SqlDbType.Int).Direction = ParameterDirection.ReturnValue
                End If
                If bParaInputCmd Then
                    tgpCmd2.Parameters.Add(tgpt.tgpOutput, SqlDbType.NVarChar, 100).Direction = ParameterDirection.Output
                End If
                If bPara Then
                    tgpCmd2.Parameters.Add(tgpt.tgpirgSP, SqlDbType.NVarChar, 100).Direction = ParameterDirection.Output
                End If
                tgpReturn2 = tgpCmd2.ExecuteNonQuery
                config = ""
                If bParaInputCmd Then
                    ' The output text is read only when the procedure set it to a non-null value;
                    ' otherwise config stays empty.
                    If IsDBNull(tgpCmd2.Parameters(tgpt.tgpOutput).Value) = False Then
                        config = tgpCmd2.Parameters(tgpt.tgpOutput).Value.ToString.Trim
                    End If
                End If
                If config Is Nothing Then
                    config = ""
                End If
                ' tgpReturn2 becomes the procedure's return value, or 0 when the procedure has no
                ' such parameter or returned null.
                If bParaDefault Then
                    If IsDBNull(tgpCmd2.Parameters(tgpt.tgpIsDefault).Value) = False Then
                        tgpReturn2 = CType(tgpCmd2.Parameters(tgpt.tgpIsDefault).Value, Integer)
                    Else
                        tgpReturn2 = 0
                    End If
                Else
                    tgpReturn2 = 0
                End If
                If bParaInputCmd Then
                    If IsDBNull(tgpCmd2.Parameters(tgpt.tgpOutput)) = False Then
                        config = tgpCmd2.Parameters(tgpt.tgpOutput).Value.ToString.Trim
                    End If
                End If
                If bPara Then
                    ' tgpValue holds the second output; the dialogs below appear only when it is
                    ' non-blank.
                    If IsDBNull(tgpCmd2.Parameters(tgpt.tgpirgSP).Value) = False Then
                        tgpValue = tgpCmd2.Parameters(tgpt.tgpirgSP).Value.ToString.Trim
                    End If
                End If
                ' A per-form stored-procedure configuration value is decoded with CO_DecData when
                ' present and offered as the default input in the return-value 3 dialog.
                tgpv = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(tgpt.tgpStoredprocedure, e.Name.Trim & sSuite, "", "", False, False)
                If tgpv.Trim <> "" Then
                    tgpv = CO_advTitaniumGP_tgpFunctions.CO_DecData(tgpv)
                    If tgpv.Length > 0 Then
                        tgpv = tgpv.Substring(0)
                    End If
                End If
                ' Return values are handled as 1, 2, 3, above 3, and anything else that is
                ' non-zero, such as negatives. Only the 2 and 3 branches can reset tgpReturn2 to
                ' 0, when the user cancels.
                If (tgpReturn2 <> 0) And (tgpValue.Trim <> "") Then
                    If tgpReturn2 = 1 Then
                        Dim strName(4) As String
                        strName(0) = "Add-in: "
                        strName(1) = cmdName
                        strName(2) = "_"
                        strName(3) = tgpValue.Trim()
                        strName(4) = "_"
                        ' Return value 1 shows an OK-only prompt without the config text, and the
                        ' result is not inspected.
                        lPara = CO_advInput(String.Concat(strName), "Default Value " & ": ", "", MessageBoxButtons.OK, 0, "", System.Drawing.Color.Gold, tgpt.tgpMiddleCenter)
                    ElseIf tgpReturn2 > 1 And (tgpReturn2 > 2) = False Then
                        Dim strName(8) As String
                        strName(0) = "Add-in: "
                        strName(1) = cmdName
                        strName(2) = "Default Value"
                        strName(3) = tgpReturn2.ToString.Trim
                        strName(4) = " Para:"
                        strName(5) = config.Trim
                        strName(6) = "_pa"
                        strName(7) = tgpValue.Trim
                        strName(8) = tgpt.tgpTarget
                        ' For return value 2, Cancel sets tgpReturn2 to 0 so the command counts as
                        ' passed; OK keeps 2 and the command fails. The tgpReturnCommand values
                        ' set here are replaced by the check after this block.
                        lPara = CO_advInput(String.Concat(strName), "Default Value " & ": ", "", MessageBoxButtons.OKCancel, 0, "", System.Drawing.Color.Gold, tgpt.tgpMiddleCenter)
                        tgpValue = ""
                        Select Case lPara
                            Case DialogResult.Cancel
                                tgpReturnCommand = True
                                tgpReturn2 = 0
                            Case Else
                                tgpReturnCommand = True
                        End Select
                    ElseIf tgpReturn2 > 2 And (tgpReturn2 > 3) = False Then
                        Dim strName(9) As String
                        strName(0) = "Add-in: "
                        strName(1) = cmdName
                        strName(2) = "Default Value"
                        strName(3) = tgpReturn2.ToString.Trim
                        strName(4) = " Para:"
                        strName(5) = config.Trim
                        strName(6) = "_pa"
                        strName(7) = tgpValue.Trim
                        strName(8) = ""
                        strName(9) = IIf(tgpv.ToString.Trim = "", "", "").ToString
                        ' The dialog offers OK and Cancel only when a decoded default value
                        ' exists; otherwise it is OK-only.
                        lPara = CO_advInput(String.Concat(strName), "Default Value " & ": ", tgpv.Trim, CInt(IIf(tgpv.Trim = "", MessageBoxButtons.OK, MessageBoxButtons.OKCancel)), 0, "", System.Drawing.Color.Gold, tgpt.tgpMiddleCenter)
                        tgpValue = ""
                        Select Case lPara
                            Case DialogResult.Cancel
                                tgpReturnCommand = True
                                tgpReturn2 = 0
                            Case Else
                                tgpReturnCommand = True
                        End Select
                    ElseIf tgpReturn2 > 3 Then
                        Dim strName(8) As String
                        strName(0) = "Add-in: "
                        strName(1) = cmdName
                        strName(2) = "Default Value"
                        strName(3) = tgpReturn2.ToString.Trim
                        strName(4) = " Para:"
                        strName(5) = config.Trim
                        strName(6) = "_pa"
                        strName(7) = tgpValue.Trim
                        strName(8) = ""
                        ' Return values above 3 and negative ones both get an OK-only prompt, and
                        ' tgpReturn2 keeps its value.
                        lPara = CO_advInput(String.Concat(strName), "Default Value " & ": ", "", MessageBoxButtons.OK, 0, "", System.Drawing.Color.Gold, tgpt.tgpMiddleCenter)
                    Else
                        Dim strName(8) As String
                        strName(0) = "Add-in: "
                        strName(1) = cmdName
                        strName(2) = "Default Value"
                        strName(3) = tgpReturn2.ToString.Trim
                        strName(4) = " Para:"
                        strName(5) = config.Trim
                        strName(6) = "_pa"
                        strName(7) = tgpValue.Trim
                        strName(8) = ""
                        lPara = CO_advInput(String.Concat(strName), "Default Value " & ": ", "", MessageBoxButtons.OK, 0, "", System.Drawing.Color.Gold, tgpt.tgpMiddleCenter)
                    End If
                    ' Logging happens only when the result was not cleared by a Cancel, recording
                    ' the command name, the parameter summary and the output text.
                    If tgpReturn2 <> 0 Then
                        CO_advLogging(String.Concat("Add-in: ", e.Name.Trim, sSuite), tgpt.tgpInformation, String.Concat("The ", cmdName, "_", tgpParameter2), config)
                    End If
                End If
                ' The outcome of each command overwrites the previous one, so the value returned
                ' reflects the last configured command: True when it returned 0 or was cancelled.
                If tgpReturn2 = 0 Then
                    tgpReturnCommand = True
                Else
                    tgpReturnCommand = False
                End If
                ' Per-command flags and outputs are reset so the next command row starts from a
                ' clean state.
                bParaDefault = False
                bParaInputCmd = False
                bPara = False
                tgpReturn2 = 0
                config = ""
                tgpValue = ""
            End While
        Catch ex As IOException
            Debug.Print(ex.Message)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "")
        Finally
            ' Both readers are closed on every path, including early returns and exceptions.
            If tgpdbr IsNot Nothing Then tgpdbr.Close()
            If tgpdbr2 IsNot Nothing Then tgpdbr2.Close()
        End Try
        Return tgpReturnCommand
    End Function

End Class
End Namespace
