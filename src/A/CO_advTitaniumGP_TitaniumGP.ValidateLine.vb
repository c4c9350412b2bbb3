' Passes the field values of a Dexterity scrolling window's current line into stored procedures
' whose names a database query returns for the form, and turns their output parameters into a
' Boolean. CO_tgpCheckConfig gates the whole run and later supplies optional prompt text, while
' the shared connection CO_sConn carries every command. Field values are collected once by
' reflection into a four-column DataTable, then matched by name against each procedure's parameter
' list before that procedure runs. When a procedure reports a nonzero count or a user value,
' CO_advInput shows a dialog, and only a Yes answer keeps the result True.
Imports A.DataBase
Imports System.Windows.Forms
Imports System.Data.SqlClient
Imports System.Net.Mail
Imports System.IO
Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP

    ''' <summary>
    ''' Returns False on the free version, when the form's configuration check fails, or when the
    ''' query returns no procedure rows; otherwise only the outcome for the last procedure row
    ''' counts, because llRetVal is reset at the start of each row.
    ''' </summary>
    Public Shared Function CO_tgpValidateLine(ByVal e As Microsoft.Dexterity.Bridge.DictionaryForm, ByVal g As Microsoft.Dexterity.Bridge.ScrollingWindow) As Boolean
        Dim llInCode, llVal As Boolean
        Dim loDt As DataTable
        Dim lnRows As Boolean
        Dim loCmd, loCmd2, loCmd3 As New SqlCommand
        Dim lcMsg, lcFieldNameSch, lcSql As String
        Dim loDr, loDr2 As SqlDataReader
        Dim lnCount As Integer
        Dim lcLastUser, lcIndCode As String
        Dim llRetVal, llInsert, llValCnt, llHoldIt As Boolean
        Dim lcFieldNameDtl, lcFieldNameHdr, lcFieldNameCmpy As String
        Dim loItem, loProp As Object
        Dim lcNextField As String
        Dim loNewRow, loRow As DataRow
        Dim lnValue As Integer
        Dim lcWhere As String

        lnRows = CBool(False)
        loDt = New DataTable
        lnCount = 0
        lcLastUser = ""
        lcMsg = ""
        lcSql = ""
        llVal = CBool(False)
        llValCnt = CBool(False)
        llInsert = CBool(False)
        llHoldIt = CBool(False)
        llRetVal = CBool(False)

        Try
            If CO_FreeVersion Then Return llRetVal

            CO_sConnOpen(CBool(False))

            ' The run continues only when the configuration lookup for this form returns the same
            ' protected string that the Boolean parameter case below treats as a true value.
            If CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(ProtectedStrings.GetString(158634), e.Name.Trim() & ProtectedStrings.GetString(158595), "", "", CBool(False), CBool(False)) <> ProtectedStrings.GetString(25622) Then Return llRetVal

            llInCode = CBool(False)
            ' The query text is the trimmed form name placed between two fixed strings; each row
            ' it returns names one stored procedure.
            lcIndCode = ProtectedStrings.GetString(158700) & e.Name.Trim & ProtectedStrings.GetString(161360)

            loCmd3.Connection = CO_sConn
            loCmd3.CommandType = CommandType.Text
            loCmd3.CommandText = lcIndCode.ToString
            loDr = loCmd3.ExecuteReader
            Do While loDr.Read
                ' Resetting here keeps an earlier procedure's acceptance from carrying over to
                ' this row.
                llRetVal = CBool(False)
                ' llVal makes the field table get built on the first procedure row only, and later
                ' rows reuse it.
                If llVal = CBool(False) Then
                    Dim loColumn1 As DataColumn = loDt.Columns.Add(ProtectedStrings.GetString(8846), GetType(String))
                    Dim loColumn2 As DataColumn = loDt.Columns.Add(ProtectedStrings.GetString(159472), GetType(String))
                    Dim loColumn3 As DataColumn = loDt.Columns.Add(ProtectedStrings.GetString(159493), GetType(String))
                    loDt.Columns.Add(ProtectedStrings.GetString(89646), GetType(String))

                    ' A row is added for a window field only when its header, type and value
                    ' strings all come out non-empty.
                    For Each loItem In g.Fields
                        lcFieldNameHdr = ""
                        lcFieldNameDtl = ""
                        lcFieldNameCmpy = ""
                        ' A reflection failure on one field is swallowed, and any string it leaves
                        ' empty makes the check below drop that field.
                        Try
                            For Each loProp In loItem.GetType().GetProperties()
                                ' CallByName reads one property of the PropertyInfo object itself,
                                ' and that value selects which string this property supplies; the
                                ' value reads pass loItem and Nothing as arguments so the property
                                ' is read from the field object.
                                Select Case CallByName(loProp, ProtectedStrings.GetString(159525), CallType.[Get])
                                    Case ProtectedStrings.GetString(159525)
                                        lcFieldNameHdr = CallByName(loProp, ProtectedStrings.GetString(159534), CallType.[Get], loItem, Nothing).ToString()
                                    Case ProtectedStrings.GetString(159551)
                                        lcFieldNameDtl = loItem.GetType().ToString()
                                    Case ProtectedStrings.GetString(89646)
                                        ' The value is kept, with a suffix appended, only when the
                                        ' full type name of a member read from the field contains
                                        ' a given string; otherwise it stays empty and the field
                                        ' is skipped.
                                        If CallByName(loItem, ProtectedStrings.GetString(77702), CallType.[Get]).GetType().FullName.ToString().Contains(ProtectedStrings.GetString(159584)) = True Then
                                            lcFieldNameCmpy = CallByName(loProp, ProtectedStrings.GetString(159534), CallType.[Get], loItem, Nothing).ToString() & ProtectedStrings.GetString(10131)
                                        Else
                                            lcFieldNameCmpy = ""
                                        End If
                                End Select
                            Next
                        Catch
                        End Try

                        If Not (lcFieldNameHdr = "" OrElse String.IsNullOrEmpty(lcFieldNameDtl) OrElse String.IsNullOrEmpty(lcFieldNameCmpy)) Then
                            loNewRow = loDt.NewRow()
                            lcNextField = g.FullName
                            ' FullName is cut to the text between the first two occurrences of a
                            ' separator. InStr is 1-based, so Substring at its result starts just
                            ' past a one-character separator: with separator S, "aSbSc" becomes
                            ' "bSc", then "b". With fewer than two occurrences the second
                            ' Substring gets length -1 and throws, and the outer Catch shows the
                            ' error.
                            lcNextField = lcNextField.Substring(InStr(lcNextField, ProtectedStrings.GetString(16747), CompareMethod.Text))
                            lcNextField = lcNextField.Substring(0, InStr(lcNextField, ProtectedStrings.GetString(16747), CompareMethod.Text) - 1)
                            loNewRow(ProtectedStrings.GetString(8846)) = lcNextField
                            loNewRow(ProtectedStrings.GetString(159472)) = lcFieldNameHdr
                            ' The 1-based position plus one skips one character after a
                            ' one-character separator: a separator at position 3 makes the text
                            ' start at index 4.
                            loNewRow(ProtectedStrings.GetString(159493)) = lcFieldNameDtl.Substring(InStr(lcFieldNameDtl, ProtectedStrings.GetString(159655), CompareMethod.Text) + 1).Replace(ProtectedStrings.GetString(107312), "")
                            loNewRow(ProtectedStrings.GetString(89646)) = lcFieldNameCmpy
                            loDt.Rows.Add(loNewRow)
                        End If
                    Next

                    llVal = CBool(True)
                End If

                ' lcSql is both spliced into the parameter-list query and used as loCmd2's stored
                ' procedure name.
                lcSql = loDr(ProtectedStrings.GetString(160114)).ToString()
                lcIndCode = ProtectedStrings.GetString(160131) & lcSql & ProtectedStrings.GetString(160737)

                loCmd.Connection = CO_sConn
                loCmd.CommandText = lcIndCode
                loCmd.CommandType = CommandType.Text
                loDr2 = loCmd.ExecuteReader()

                loCmd2.Connection = CO_sConn
                loCmd2.CommandType = CommandType.StoredProcedure
                loCmd2.CommandText = lcSql
                ' loCmd2 is reused for every procedure row, so the previous procedure's parameters
                ' must be cleared first.
                loCmd2.Parameters.Clear()

                ' Each row describes one parameter of the procedure. Three special names only set
                ' flags, so that matching output parameters are added after this reader closes.
                ' Every row's name is also matched against the field table.
                While loDr2.Read
                    If loDr2(ProtectedStrings.GetString(160792)).ToString.ToUpper.Trim = UCase(ProtectedStrings.GetString(160811)) Then llValCnt = CBool(True)
                    If loDr2(ProtectedStrings.GetString(160792)).ToString.ToUpper.Trim = UCase(ProtectedStrings.GetString(160836)) Then llInsert = CBool(True)
                    If loDr2(ProtectedStrings.GetString(160792)).ToString.ToUpper.Trim = UCase(ProtectedStrings.GetString(160869)) Then llHoldIt = CBool(True)

                    For Each loRow In loDt.Rows
                        ' The name compared with each parameter is the header text with six
                        ' strings removed, prefixed by the window part when llInCode is set.
                        If llInCode Then
                            lcFieldNameSch = loRow(ProtectedStrings.GetString(8846)).ToString.Replace(ProtectedStrings.GetString(82849), "") & ProtectedStrings.GetString(82849) & loRow(ProtectedStrings.GetString(159472)).ToString.Replace(ProtectedStrings.GetString(102213), "").Replace(ProtectedStrings.GetString(107312), "").Replace(ProtectedStrings.GetString(79168), "").Replace(ProtectedStrings.GetString(79184), "").Replace(ProtectedStrings.GetString(9728), "").Replace(ProtectedStrings.GetString(10131), "")
                        Else
                            lcFieldNameSch = loRow(ProtectedStrings.GetString(159472)).ToString.Replace(ProtectedStrings.GetString(102213), "").Replace(ProtectedStrings.GetString(107312), "").Replace(ProtectedStrings.GetString(79168), "").Replace(ProtectedStrings.GetString(79184), "").Replace(ProtectedStrings.GetString(9728), "").Replace(ProtectedStrings.GetString(10131), "")
                        End If

                        ' The comparison ignores case and outer spaces. Exit For lets the first
                        ' matching table row supply the value, so duplicate field names bind once,
                        ' and a parameter with no matching field gets no value.
                        If loDr2(ProtectedStrings.GetString(160792)).ToString.ToUpper.Trim = UCase(ProtectedStrings.GetString(160892) & lcFieldNameSch).Trim() Then
                            Select Case loRow(ProtectedStrings.GetString(159493)).ToString
                                Case ProtectedStrings.GetString(160901)
                                    Dim loInParam1 As SqlParameter = loCmd2.Parameters.AddWithValue(ProtectedStrings.GetString(160892) & lcFieldNameSch.Trim(), loRow(ProtectedStrings.GetString(89646)))
                                Case ProtectedStrings.GetString(159995)
                                    ' The value becomes True only when its upper-cased, trimmed
                                    ' text equals the string the configuration check requires;
                                    ' anything else passes False.
                                    Dim loInParam1 As SqlParameter = loCmd2.Parameters.AddWithValue(ProtectedStrings.GetString(160892) & lcFieldNameSch.Trim(), IIf(loRow(ProtectedStrings.GetString(89646)).ToString().ToUpper.Trim() = ProtectedStrings.GetString(25622), CBool(True), CBool(False)))
                                Case Else
                                    Dim loInParam1 As SqlParameter = loCmd2.Parameters.AddWithValue(ProtectedStrings.GetString(160892) & lcFieldNameSch.Trim(), loRow(ProtectedStrings.GetString(89646)))
                            End Select

                            Exit For
                        End If
                    Next
                End While
                ' The parameter reader is closed before the procedure executes on the same
                ' connection.
                loDr2.Close()

                ' Output parameters exist only for the special names the procedure declared, so
                ' reading them back below uses the same flags as guards.
                If llValCnt Then loCmd2.Parameters.Add(ProtectedStrings.GetString(160811), SqlDbType.Int).Direction = ParameterDirection.Output
                If llInsert Then loCmd2.Parameters.Add(ProtectedStrings.GetString(160836), SqlDbType.Int, 21).Direction = ParameterDirection.Output
                If llHoldIt Then loCmd2.Parameters.Add(ProtectedStrings.GetString(160869), SqlDbType.NVarChar, 100).Direction = ParameterDirection.Output
                lnCount = loCmd2.ExecuteNonQuery()

                lcLastUser = ""
                If llInsert Then
                    If IsDBNull(loCmd2.Parameters(ProtectedStrings.GetString(160836)).Value) = False Then
                        lcLastUser = loCmd2.Parameters(ProtectedStrings.GetString(160836)).Value.ToString.Trim()
                    End If
                End If
                If lcLastUser Is Nothing Then lcLastUser = ""

                ' A null count falls back to 1, so a null counts as a hit that needs the dialog;
                ' with no count parameter the count is 0.
                If llValCnt Then
                    If IsDBNull(loCmd2.Parameters(ProtectedStrings.GetString(160811)).Value) = False Then
                        lnCount = CInt(loCmd2.Parameters(ProtectedStrings.GetString(160811)).Value)
                    Else
                        lnCount = 1
                    End If
                Else
                    lnCount = 0
                End If

                If llHoldIt Then
                    If IsDBNull(loCmd2.Parameters(ProtectedStrings.GetString(160869)).Value) = False Then
                        lcMsg = loCmd2.Parameters(ProtectedStrings.GetString(160869)).Value.ToString.Trim()
                    End If
                End If

                ' For example, a count of 3 or a non-empty user value opens the dialog, while a
                ' count of 0 with no user skips it.
                If lnCount <> 0 Or lcLastUser <> "" Then

                    ' Optional prompt text comes from a second configuration lookup for this form.
                    ' CO_DecData decodes it, and its first character is dropped when it is longer
                    ' than two characters.
                    lcWhere = CO_advTitaniumGP_tgpFunctions.CO_tgpCheckConfig(ProtectedStrings.GetString(160930), e.Name.Trim() & ProtectedStrings.GetString(158595), "", "", CBool(False), CBool(False))
                    If lcWhere.Trim() <> "" Then
                        lcWhere = CO_advTitaniumGP_tgpFunctions.CO_DecData(lcWhere)
                        If lcWhere.Length > 2 Then lcWhere = lcWhere.Substring(1)
                    End If

                    ' With no prompt text the dialog offers only OK, so the answer cannot be Yes
                    ' and the row ends False; with prompt text it offers Yes, No and Cancel.
                    lnValue = CO_advInput(ProtectedStrings.GetString(160959) & lcSql & ProtectedStrings.GetString(161033) & lnCount.ToString().Trim() & ProtectedStrings.GetString(106608) & lcLastUser.Trim() & ProtectedStrings.GetString(10131) & lcMsg.Trim() & ProtectedStrings.GetString(146783) & IIf(lcWhere.ToString().Trim() = "", "", ProtectedStrings.GetString(161421)).ToString(), ProtectedStrings.GetString(161006), lcWhere.Trim(), CInt(IIf(lcWhere.Trim() = "", MessageBoxButtons.OK, MessageBoxButtons.YesNoCancel)), 0, "", Color.Gold, ProtectedStrings.GetString(16354))
                    Select Case lnValue
                        ' Yes clears the count, so the final test accepts the row even when a user
                        ' value came back.
                        Case DialogResult.Yes
                            llRetVal = CBool(True)
                            lnCount = 0
                        Case Else
                            llRetVal = CBool(False)
                    End Select

                End If

                ' For example, a count of 0 and user "X" after No gives False, while a count of 0
                ' and no user gives True with no dialog.
                If lnCount = 0 AndAlso (lcLastUser = "" OrElse llRetVal) Then
                    llRetVal = CBool(True)
                Else
                    llRetVal = CBool(False)
                End If

                ' Per-procedure flags and outputs are cleared so they do not leak into the next
                ' procedure row.
                llValCnt = CBool(False)
                llInsert = CBool(False)
                llHoldIt = CBool(False)
                lnCount = 0
                lcLastUser = ""
                lcMsg = ""
            Loop

        Catch loError As System.IO.IOException
            ' IO errors go only to debug output. In both Catch branches the function returns
            ' whatever llRetVal held when the error occurred.
            Debug.Print(loError.Message)
        Catch loError As Exception
            Dim result1 As DialogResult = MessageBox.Show(loError.Message, ProtectedStrings.GetString(161317))
        Finally
            ' loDr is Nothing if the failure happens before the first query runs, hence the check.
            If loDr IsNot Nothing Then loDr.Close()
        End Try
        Return llRetVal
    End Function


End Class
End Namespace
