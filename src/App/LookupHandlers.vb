Imports System.Reflection
Imports Microsoft.Dexterity
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Applications.DynamicsDictionary
Imports Microsoft.Dexterity.Bridge

Namespace App
Partial Friend Class LookupHandlers

    Private Shared _tripleDesProvider As New System.Security.Cryptography.TripleDESCryptoServiceProvider
    Private Shared _tripleDesAltProvider As New System.Security.Cryptography.TripleDESCryptoServiceProvider
    Private Shared _statusText As String = ""

    ''' <summary>
    ''' Reads one SyUserObjectStore row by its three key fields on key 1 and returns its
    ''' PropertyValue. Any Get error, including a row that does not exist, returns an empty string,
    ''' so a caller cannot tell a missing row from a stored empty value. The table is closed on both
    ''' paths so the table buffer is released before returning.
    ''' </summary>
    Friend Shared Function GetUserObjectValue(ByVal ObjectType As String, ByVal ObjectId As String, ByVal PropertyName As String) As String

        With Dynamics.Tables.SyUserObjectStore
            .Key = 1
            .ObjectType.Value = ObjectType
            .ObjectId.Value = ObjectId
            .PropertyName.Value = PropertyName
            If .Get = TableError.NoError Then
                Dim retVal As String = .PropertyValue.Value
                Dim errUSOSget As Bridge.TableError = .Close()
                Return retVal
            Else
                .Close()
                Return ""
            End If

        End With  'Dynamics.Tables.SyUserObjectStore

    End Function

    ''' <summary>
    ''' Works as an upsert. Change reads the row for update; if it exists, Save rewrites it with the
    ''' new value, and if Change reports NotFound the key fields set above stay in the buffer and
    ''' Save writes a new row. Returns True only when Save succeeds; any other Change result, or a
    ''' failed Save, closes the table and returns False.
    ''' </summary>
    Friend Shared Function SetUserObjectValue(ByVal ObjectType As String, ByVal ObjectId As String, ByVal PropertyName As String, ByVal PropertyValue As String) As Boolean

        With Dynamics.Tables.SyUserObjectStore
            .Key = 1
            .ObjectType.Value = ObjectType
            .ObjectId.Value = ObjectId
            .PropertyName.Value = PropertyName

            Dim USOSerr As TableError = .Change

            ' These three Change results are the only ones that go on to Save; a lock or other
            ' error returns False without writing anything.
            If USOSerr = Bridge.TableError.NoError Or USOSerr = TableError.Duplicate Or USOSerr = TableError.NotFound Then
                .PropertyValue.Value = PropertyValue
                USOSerr = .Save
                If USOSerr = TableError.NoError Then
                    .Close()

                    Return True
                Else
                    Dim errUSOSsav3 As Bridge.TableError = .Close()
                    Return False
                End If
            Else   ' USOS fetch error
                Dim errUSOSsav2 As Bridge.TableError = .Close()
                Return False
            End If
        End With   'Dynamics.Tables.SyUserObjectStore

    End Function

    ''' <summary>
    ''' Deletes the row with the given three-part key. Any Change error, including a row that does
    ''' not exist, returns True, so False means only that the row was fetched but Remove failed.
    ''' </summary>
    Friend Shared Function RemoveUserObjectValue(ByVal ObjectType As String, ByVal ObjectId As String, ByVal PropertyName As String) As Boolean

        With Dynamics.Tables.SyUserObjectStore
            .Key = 1
            .ObjectType.Value = ObjectType
            .ObjectId.Value = ObjectId
            .PropertyName.Value = PropertyName

            Dim USOserr As TableError = .Change

            If USOserr = TableError.NoError Then
                USOserr = .Remove
                If USOserr = TableError.NoError Then
                    .Close()

                    Return True
                Else
                    Dim errUSOSsav As Bridge.TableError = .Close()
                    Return False
                End If
            Else   ' USOS fetch error
                Dim errUSOSget As Bridge.TableError = .Close()
                Return True
            End If
        End With   'Dynamics.Tables.SyUserObjectStore

    End Function

    ''' <summary>
    ''' Divides the primary monitor's working-area width by its full width, giving the share of
    ''' width not taken by docked bars rather than a display scaling factor. Int truncates, so 1860
    ''' of 1920 pixels gives 100*1860/1920 = 96.875, returned as 96.
    ''' </summary>
    Friend Shared Function GetScreenScalePercent() As Integer
        Return CInt(Int(100 * Screen.PrimaryScreen.WorkingArea.Width / Screen.PrimaryScreen.Bounds.Width))
    End Function

    ''' <summary>
    ''' Enumerates every public property of Dynamics.Forms by reflection and treats each value as a
    ''' FormProxy. Each open form gets a row of name and status in RawVariableTable, which is
    ''' rebuilt from scratch on every call. Each changed form is also formatted into
    ''' FormChangesText, and a fixed string-table text is used when no form is changed.
    ''' </summary>
    Friend Shared Sub ReportOpenForms()
        Dim changedFormsText As String = ""
        ' Names to skip. The test at the Continue For is a substring Contains, so a property whose
        ' name appears anywhere inside this text is also skipped.
        Dim varRawVariables As String = StringTable.ReadString(835292)

        DictionaryAddIn.FormChangesText = ""
        ' Rows are cleared before columns, and the two columns are re-added in this order because
        ' Rows.Add below passes values by position: name first, then status.
        DictionaryAddIn.RawVariableTable.Rows.Clear()
        DictionaryAddIn.RawVariableTable.Columns.Clear()
        Dim formColumn As DataColumn = DictionaryAddIn.RawVariableTable.Columns.Add(StringTable.ReadString(110514))
        Dim statusColumn As DataColumn = DictionaryAddIn.RawVariableTable.Columns.Add(StringTable.ReadString(835434))

        Try
            Dim varObjectForm As Dynamics.DynamicsForms = Dynamics.Forms

            Dim varPropertyInfos As PropertyInfo() = varObjectForm.GetType().GetProperties()
            For Each varPropertyInfo As PropertyInfo In varPropertyInfos
                Dim PropertyName As String = varPropertyInfo.Name
                Dim PropertyName_Uncensored As String = varPropertyInfo.Name
                If varRawVariables.Contains(PropertyName_Uncensored) Then Continue For  ' If it is a Raw Variable name... We Don't want to run that as a variable.

                Dim myProperty As PropertyInfo = varObjectForm.GetType().GetProperty(PropertyName)

                If myProperty IsNot Nothing Then
                    Dim hostForm As Bridge.FormProxy
                    Try
                        ' A getter that throws arrives wrapped in TargetInvocationException. That
                        ' property's name is appended to the skip text and the loop moves on. A
                        ' value that is not a FormProxy raises InvalidCastException instead, which
                        ' is not caught here and ends the loop through the outer Catch.
                        hostForm = DirectCast(myProperty.GetValue(varObjectForm), Bridge.FormProxy)
                    Catch ex As System.Reflection.TargetInvocationException

                        varRawVariables = varRawVariables & StringTable.ReadString(96368) & PropertyName_Uncensored
                        Continue For
                    End Try

                    Dim varIsOpen As Boolean = hostForm.IsOpen
                    If varIsOpen Then

                        Dim varIsChanged As Boolean = hostForm.IsChanged

                        Dim FormStatus As String = String.Format(StringTable.ReadString(835447), PropertyName_Uncensored, varIsOpen, varIsChanged)

                        If varIsChanged Then
                            changedFormsText = changedFormsText & String.Format(StringTable.ReadString(835447), PropertyName_Uncensored, varIsOpen, varIsChanged)
                        End If
                        ' In the status column the changed label takes priority over the open
                        ' label.
                        If varIsChanged Or varIsOpen Then
                            DictionaryAddIn.RawVariableTable.Rows.Add(New Object() _
                            {PropertyName_Uncensored _
                            , IIf(varIsChanged, StringTable.ReadString(835538), IIf(varIsOpen, StringTable.ReadString(835553), ""))})
                        End If

                    End If

                End If
            Next varPropertyInfo
        Catch ex As Exception
        End Try

        ' This runs even when the outer Catch stopped the loop early, so rows and changed-form
        ' text gathered up to that point are kept.
        If changedFormsText.Trim <> "" Then
            DictionaryAddIn.FormChangesText = changedFormsText
        Else
            DictionaryAddIn.FormChangesText = StringTable.ReadString(835562)
        End If
    End Sub

    Friend Shared Sub ReadPopReceiptNumber(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim receiptNumber As String = DictionaryAddIn.PopReceivingsForm.PopReceiptNumber.Value.ToString

    End Sub

    ''' <summary>
    ''' Builds one or two SQL statements from string-table fragments and the arguments. When ToDB is
    ''' True, each statement is run with ExecuteNonQuery on FourthConnection. Returns the
    ''' concatenated text of every statement built, so ToDB False yields the SQL without running it.
    ''' Returns "" if VariableType, AssignValue, Variable_Value or SqlOutput is Nothing. On an
    ''' exception it shows a message with the statement text built so far and returns "", because
    ''' FullOutput is assigned to the result only at the end.
    ''' </summary>
    Friend Shared Function BuildAndExecuteUpdate(ByVal VariableType As String, _
    ByVal Variable_Name As String, _
    ByVal Variable_Value As String, _
    ByVal AssignValue As String,
    Optional ByVal SqlOutput As String = "",
    Optional ByVal ToDB As Boolean = True) As Object

        Dim AssignValueText As String = ""

        Dim FullOutput As String = ""

        BuildAndExecuteUpdate = ""
        Try
            Dim cmd3 As New SqlClient.SqlCommand

            If VariableType Is Nothing Then Exit Function
            If AssignValue Is Nothing Then Exit Function
            If Variable_Value Is Nothing Then Exit Function
            If SqlOutput Is Nothing Then Exit Function

            ' AssignValue is upper-cased here for the comparisons below and lower-cased again
            ' where it is written into the SQL text.
            AssignValue = AssignValue.ToUpper.Trim
            ' Two string-table substrings are stripped from VariableType and single quotes are
            ' doubled, the SQL escape for a quote inside a string literal. SqlOutput gets the same
            ' stripping but no quote doubling.
            VariableType = Replace(Replace(VariableType.Trim, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "").Replace("'", "''")
            SqlOutput = Replace(Replace(SqlOutput.Trim, StringTable.ReadString(113198), ""), StringTable.ReadString(111929), "")

            ' The connection must be ensured before FourthConnection is assigned to the command
            ' and executed.
            DictionaryAddIn.EnsureConnected(False)

            cmd3.Connection = DictionaryAddIn.FourthConnection
            cmd3.CommandType = CommandType.Text

            AssignValueText = StringTable.ReadString(835595) & Variable_Name & StringTable.ReadString(835698) _
            & AssignValue.ToLower.Trim & StringTable.ReadString(835741) & VariableType & StringTable.ReadString(18808)

            If (SqlOutput Is Nothing) Then SqlOutput = ""

            ' The SqlOutput clause is added only when SqlOutput is non-blank and AssignValue
            ' matches one of two string-table values. The same test is repeated for each later
            ' fragment so that all parts of a statement agree.
            If (SqlOutput) <> "" And (AssignValue.ToUpper.Trim = StringTable.ReadString(835750) Or AssignValue.ToUpper.Trim = StringTable.ReadString(786279)) Then
                AssignValueText = AssignValueText & StringTable.ReadString(835761) & SqlOutput & StringTable.ReadString(835788)
            Else
                AssignValueText = AssignValueText & StringTable.ReadString(835797)
            End If

            ' The name is wrapped in the 18808 fragment on both sides and then padded to 14
            ' characters. A longer wrapped name is not cut, because of how PadOrTruncate works.
            AssignValueText = AssignValueText & StringTable.ReadString(835842) _
            & PadOrTruncate(StringTable.ReadString(18808) & Variable_Name.Trim & StringTable.ReadString(18808), 14) & StringTable.ReadString(835943) _
            & AssignValue.ToLower.Trim & StringTable.ReadString(836089) & VariableType.Trim & StringTable.ReadString(18808)

            If (SqlOutput.Trim) <> "" And (AssignValue.ToUpper.Trim = StringTable.ReadString(835750) Or AssignValue.ToUpper.Trim = StringTable.ReadString(786279)) Then
                AssignValueText = AssignValueText & StringTable.ReadString(836128) & SqlOutput.Trim & StringTable.ReadString(836219)
            End If

            AssignValueText = AssignValueText & StringTable.ReadString(836228)

            FullOutput = FullOutput & AssignValueText
            cmd3.CommandText = AssignValueText
            If ToDB Then Dim rowCnt1 As Int32 = cmd3.ExecuteNonQuery()

            ' The second statement is built and run only when Variable_Value is not blank. For
            ' example, a value of "  " returns just the first statement. The value is trimmed and
            ' its quotes are doubled before it is embedded.
            If Variable_Value.Trim <> "" Then
                AssignValueText = StringTable.ReadString(836233) _
                & PadOrTruncate(StringTable.ReadString(18808) & Variable_Name.Trim & StringTable.ReadString(18808), 14) & StringTable.ReadString(836316) _
                & Variable_Value.Trim.Replace("'", "''") & StringTable.ReadString(836351) & AssignValue.ToLower.Trim & StringTable.ReadString(836089) & VariableType & StringTable.ReadString(18808)

                If (SqlOutput.Trim) <> "" And (AssignValue.ToUpper.Trim = StringTable.ReadString(835750) Or AssignValue.ToUpper.Trim = StringTable.ReadString(786279)) Then
                    AssignValueText = AssignValueText & StringTable.ReadString(836483) & SqlOutput & StringTable.ReadString(836566)
                End If

                AssignValueText = AssignValueText & StringTable.ReadString(836228)

                FullOutput = FullOutput & AssignValueText

                cmd3.CommandText = AssignValueText
                If ToDB Then Dim rowCnt2 As Int32 = cmd3.ExecuteNonQuery()
            End If

            cmd3.Dispose()

            BuildAndExecuteUpdate = FullOutput
        Catch ex As Exception
            Dim DesiredReturnValue As Boolean = DictionaryAddIn.ShowMessage(StringTable.ReadString(836573) & AssignValueText, StringTable.ReadString(836648), 0, 0, "", Color.Red, StringTable.ReadString(12546))
        End Try

    End Function
    ''' <summary>
    ''' Trims the string, then pads it with spaces to exactly length when it is shorter. A string at
    ''' or over length comes back trimmed but not cut: ("abc", 5) gives "abc  ", while ("abcdefgh",
    ''' 5) gives "abcdefgh".
    ''' </summary>
    Public Shared Function PadOrTruncate(ByVal str As String, ByVal length As Integer) As String
        str = str.Trim()
        If str.Length < length Then
            str = Mid(str & Space(length), 1, length)
        End If

        Return str
    End Function

    ''' <summary>
    ''' Uses the first DictionaryAddIn.RecordCount segments. Each segment i is padded or cut to
    ''' RecordIds(i) characters by Left, and LookupValue is placed between segments but not after
    ''' the last. With widths {3,4}, segments "10" and "200", and "-" as separator, the result is
    ''' "10 -200 ", which trims to "10 -200"; inner padding stays.
    ''' </summary>
    Public Shared Function FormatAccountNumber(ByVal MyFullString As AccountNumberCompositeData) As String
        Dim LongString As AccountNumberCompositeData = Nothing
        LongString = MyFullString
        Dim out As String = ""
        For i As Int32 = 0 To DictionaryAddIn.RecordCount - 1
            out = out & Left((LongString(i) & Space(DictionaryAddIn.RecordIds(i))), DictionaryAddIn.RecordIds(i)) & IIf(i <> DictionaryAddIn.RecordCount - 1, DictionaryAddIn.LookupValue, "")
        Next
        out = out.Trim
        Return out
    End Function
    ''' <summary>
    ''' Appends a string-table separator after every segment, including the last. Trim removes that
    ''' trailing separator only if it is whitespace. Replace then swaps every remaining occurrence
    ''' of it, including any inside segment text, for a second string-table fragment.
    ''' </summary>
    Public Shared Function FormatAccountNumber(ByVal MyFullString As AccountNumberCsCompositeData) As String
        Dim LongString As AccountNumberCsCompositeData = Nothing
        LongString = MyFullString

        Dim out As String = ""

        Dim Forms As GlAccountMaintenanceForm = Dynamics.Forms.GlAccountMaintenance
        For varCntr As Integer = 0 To LongString.Length - 1
            out = out & LongString(varCntr) & StringTable.ReadString(108849)
        Next

        FormatAccountNumber = out.Trim.Replace(StringTable.ReadString(108849), StringTable.ReadString(108101))
    End Function

#Region " ReadSqlReadStaticStatements - GetSqlStringValue"

    ''' <summary>
    ''' Appends MyVarName to a string-table select text and returns one named column of the first
    ''' row. The string-table default is kept when the name is blank, no row comes back, or anything
    ''' throws, including CStr on a DBNull. A Nothing name throws at Trim, which sits outside the
    ''' Try.
    ''' </summary>
    Public Shared Function GetSqlStringValue(ByVal MyVarName As String) As String

        Dim cmd2 As New SqlClient.SqlCommand

        GetSqlStringValue = StringTable.ReadString(96689)

        If MyVarName.Trim <> "" Then
            Dim selectText As String = StringTable.ReadString(836689) & MyVarName
            Dim valueReader As SqlClient.SqlDataReader = Nothing
            Try

                cmd2.Connection = DictionaryAddIn.FourthConnection
                cmd2.CommandText = selectText
                cmd2.CommandType = CommandType.Text
                valueReader = cmd2.ExecuteReader()

                If valueReader.Read() Then
                    GetSqlStringValue = CStr(valueReader(StringTable.ReadString(106183)))
                End If

            Catch ex As Exception
            Finally
                If valueReader IsNot Nothing Then valueReader.Close()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Same pattern as GetSqlStringValue, but the default is "0", the name is trimmed and closed
    ''' with a fragment, and ToString turns a DBNull column into "" instead of throwing into the
    ''' swallowed Catch.
    ''' </summary>
    Public Shared Function GetSqlColumnText(ByVal MyVarName As String) As String

        Dim cmd2 As New SqlClient.SqlCommand
        GetSqlColumnText = CStr(0)
        If MyVarName.Trim <> "" Then
            Dim selectText As String = StringTable.ReadString(836780) & MyVarName.Trim & StringTable.ReadString(18808)
            Dim valueReader As SqlClient.SqlDataReader = Nothing

            Try

                cmd2.Connection = DictionaryAddIn.FourthConnection
                cmd2.CommandText = selectText
                cmd2.CommandType = CommandType.Text
                valueReader = cmd2.ExecuteReader()

                If valueReader.Read() Then
                    GetSqlColumnText = valueReader(StringTable.ReadString(786992)).ToString
                End If
            Catch ex As Exception
            Finally
                ' Only the reader and command are closed, leaving the shared FourthConnection open
                ' for other callers. The reader must be closed, because an open reader on that
                ' connection blocks the next command run on it.
                If valueReader IsNot Nothing Then valueReader.Close()
                cmd2.Dispose()
            End Try
        End If
    End Function


#End Region

End Class
End Namespace
