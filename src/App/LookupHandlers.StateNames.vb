' Translates a code string into a name string in two ways: from a fixed set of pairs kept in
' StringTable, and from a database row. GetStateName compares its argument against numbered
' StringTable entries, each paired with another numbered entry that holds the result, and returns
' the matched result or an empty string. QueryNameAndCode first passes the input through
' StripTrailingNotes, then sends it as a query parameter over DictionaryAddIn.FourthConnection,
' and returns the first matching row's two trimmed columns. Both methods are Shared and keep no
' state between calls, so they can be called in any order.
Namespace App
Partial Friend Class LookupHandlers


    ''' <summary>
    ''' Returns the name paired with stateCode, or an empty string when no key matches. stateCode
    ''' must not be Nothing: the = comparisons treat Nothing like an empty string, but the Trim call
    ''' before the return dereferences it and would throw.
    ''' </summary>
    Friend Shared Function GetStateName(ByVal stateCode As String) As String
        ' Stays empty unless some block below matches, so an unknown code, or an empty one with no
        ' matching key, comes back as an empty string.
        Dim stateName As String = ""
        ' Every block is a separate If with no ElseIf or early return, so all comparisons run on
        ' every call and each one reads a fresh entry from StringTable. When several blocks match
        ' the same code, the last matching block decides the result. The = operator follows the
        ' project's Option Compare setting, which decides whether letter case matters.
        If stateCode = StringTable.ReadString(846942) Then
            stateName = StringTable.ReadString(100988)
        End If
        If stateCode = StringTable.ReadString(846981) Then
            stateName = StringTable.ReadString(102004)
        End If
        If stateCode = StringTable.ReadString(847000) Then
            stateName = StringTable.ReadString(105182)
        End If
        If stateCode = StringTable.ReadString(847043) Then
            stateName = StringTable.ReadString(101054)
        End If
        If stateCode = StringTable.ReadString(847100) Then
            stateName = StringTable.ReadString(101095)
        End If
        If stateCode = StringTable.ReadString(847159) Then
            stateName = StringTable.ReadString(101033)
        End If
        If stateCode = StringTable.ReadString(847188) Then
            stateName = StringTable.ReadString(101130)
        End If
        If stateCode = StringTable.ReadString(847215) Then
            stateName = StringTable.ReadString(101167)
        End If
        If stateCode = StringTable.ReadString(847272) Then
            stateName = StringTable.ReadString(101280)
        End If
        If stateCode = StringTable.ReadString(847323) Then
            stateName = StringTable.ReadString(101317)
        End If
        If stateCode = StringTable.ReadString(847364) Then
            stateName = StringTable.ReadString(102072)
        End If
        If stateCode = StringTable.ReadString(847397) Then
            stateName = StringTable.ReadString(847414)
        End If
        If stateCode = StringTable.ReadString(847437) Then
            stateName = StringTable.ReadString(101411)
        End If
        If stateCode = StringTable.ReadString(847488) Then
            stateName = StringTable.ReadString(101522)
        End If
        ' This block and the next one test the same key and assign the same result, so the second
        ' match leaves the value unchanged.
        If stateCode = StringTable.ReadString(847545) Then
            stateName = StringTable.ReadString(101571)
        End If
        If stateCode = StringTable.ReadString(847545) Then
            stateName = StringTable.ReadString(101571)
        End If
        If stateCode = StringTable.ReadString(847606) Then
            stateName = StringTable.ReadString(101624)
        End If
        ' This block and the next one share the same key and result, so matching both gives the
        ' same name as matching one.
        If stateCode = StringTable.ReadString(847639) Then
            stateName = StringTable.ReadString(101665)
        End If
        If stateCode = StringTable.ReadString(847639) Then
            stateName = StringTable.ReadString(101665)
        End If
        ' This pair uses one key and one result twice, so the outcome is the same as a single
        ' block.
        If stateCode = StringTable.ReadString(847680) Then
            stateName = StringTable.ReadString(101698)
        End If
        If stateCode = StringTable.ReadString(847680) Then
            stateName = StringTable.ReadString(101698)
        End If
        If stateCode = StringTable.ReadString(847739) Then
            stateName = StringTable.ReadString(101878)
        End If
        If stateCode = StringTable.ReadString(847762) Then
            stateName = StringTable.ReadString(102132)
        End If
        If stateCode = StringTable.ReadString(847803) Then
            stateName = StringTable.ReadString(102202)
        End If
        If stateCode = StringTable.ReadString(847854) Then
            stateName = StringTable.ReadString(102239)
        End If
        If stateCode = StringTable.ReadString(847897) Then
            stateName = StringTable.ReadString(103280)
        End If
        If stateCode = StringTable.ReadString(847946) Then
            stateName = StringTable.ReadString(103065)
        End If
        If stateCode = StringTable.ReadString(847993) Then
            stateName = StringTable.ReadString(102810)
        End If
        If stateCode = StringTable.ReadString(848018) Then
            stateName = StringTable.ReadString(102841)
        End If
        If stateCode = StringTable.ReadString(848051) Then
            stateName = StringTable.ReadString(102880)
        End If
        If stateCode = StringTable.ReadString(848106) Then
            stateName = StringTable.ReadString(102917)
        End If
        If stateCode = StringTable.ReadString(848161) Then
            stateName = StringTable.ReadString(102293)
        End If
        If stateCode = StringTable.ReadString(848206) Then
            stateName = StringTable.ReadString(102446)
        End If
        If stateCode = StringTable.ReadString(848245) Then
            stateName = StringTable.ReadString(103309)
        End If
        If stateCode = StringTable.ReadString(848288) Then
            stateName = StringTable.ReadString(103863)
        End If
        If stateCode = StringTable.ReadString(848329) Then
            stateName = StringTable.ReadString(103571)
        End If
        If stateCode = StringTable.ReadString(848382) Then
            stateName = StringTable.ReadString(103612)
        End If
        If stateCode = StringTable.ReadString(848461) Then
            stateName = StringTable.ReadString(103679)
        End If
        If stateCode = StringTable.ReadString(848524) Then
            stateName = StringTable.ReadString(105713)
        End If
        ' All three blocks from here test the same key and assign the same result, so a match
        ' gives one name however many blocks run.
        If stateCode = StringTable.ReadString(848563) Then
            stateName = StringTable.ReadString(103818)
        End If
        If stateCode = StringTable.ReadString(848563) Then
            stateName = StringTable.ReadString(103818)
        End If
        If stateCode = StringTable.ReadString(848563) Then
            stateName = StringTable.ReadString(103818)
        End If
        ' This block and the next test the same key with different results. Both run, so the
        ' assignment in the next block replaces this one, and for this key the function returns
        ' entry 104359, not the key's own entry.
        If stateCode = StringTable.ReadString(848614) Then
            stateName = StringTable.ReadString(848614)
        End If
        If stateCode = StringTable.ReadString(848614) Then
            stateName = StringTable.ReadString(104359)
        End If
        If stateCode = StringTable.ReadString(848661) Then
            stateName = StringTable.ReadString(104457)
        End If
        If stateCode = StringTable.ReadString(848702) Then
            stateName = StringTable.ReadString(104269)
        End If
        If stateCode = StringTable.ReadString(848755) Then
            stateName = StringTable.ReadString(104044)
        End If
        If stateCode = StringTable.ReadString(848814) Then
            stateName = StringTable.ReadString(104183)
        End If
        If stateCode = StringTable.ReadString(848863) Then
            stateName = StringTable.ReadString(104780)
        End If
        If stateCode = StringTable.ReadString(848924) Then
            stateName = StringTable.ReadString(103929)
        End If
        If stateCode = StringTable.ReadString(848975) Then
            stateName = StringTable.ReadString(105153)
        End If
        If stateCode = StringTable.ReadString(849022) Then
            stateName = StringTable.ReadString(104527)
        End If
        If stateCode = StringTable.ReadString(849081) Then
            stateName = StringTable.ReadString(104589)
        End If
        If stateCode = StringTable.ReadString(849138) Then
            stateName = StringTable.ReadString(102268)
        End If
        If stateCode = StringTable.ReadString(849199) Then
            stateName = StringTable.ReadString(105600)
        End If
        If stateCode = StringTable.ReadString(849234) Then
            stateName = StringTable.ReadString(104408)
        End If
        If stateCode = StringTable.ReadString(849287) Then
            stateName = StringTable.ReadString(105302)
        End If
        If stateCode = StringTable.ReadString(849338) Then
            stateName = StringTable.ReadString(105244)
        End If
        If stateCode = StringTable.ReadString(849379) Then
            stateName = StringTable.ReadString(105335)
        End If
        If stateCode = StringTable.ReadString(849434) Then
            stateName = StringTable.ReadString(105372)
        End If
        If stateCode = StringTable.ReadString(849481) Then
            stateName = StringTable.ReadString(105418)
        End If
        If stateCode = StringTable.ReadString(849542) Then
            stateName = StringTable.ReadString(105273)
        End If
        If stateCode = StringTable.ReadString(849589) Then
            stateName = StringTable.ReadString(101952)
        End If
        If stateCode = StringTable.ReadString(849618) Then
            stateName = StringTable.ReadString(105540)
        End If
        If stateCode = StringTable.ReadString(849659) Then
            stateName = StringTable.ReadString(105565)
        End If
        If stateCode = StringTable.ReadString(849692) Then
            stateName = StringTable.ReadString(105631)
        End If
        If stateCode = StringTable.ReadString(849727) Then
            stateName = StringTable.ReadString(105666)
        End If
        ' The result here is read from entry 842116, which lies outside the range used by most
        ' results, so a change to that entry also changes what this code maps to.
        If stateCode = StringTable.ReadString(849768) Then
            stateName = StringTable.ReadString(842116)
        End If
        If stateCode = StringTable.ReadString(849845) Then
            stateName = StringTable.ReadString(105746)
        End If
        If stateCode = StringTable.ReadString(849880) Then
            stateName = StringTable.ReadString(105787)
        End If
        If stateCode = StringTable.ReadString(849901) Then
            stateName = StringTable.ReadString(105820)
        End If
        If stateCode = StringTable.ReadString(849954) Then
            stateName = StringTable.ReadString(105890)
        End If
        ' This is the last comparison, so a match here overrides any earlier assignment. Its key
        ' entry lies in the range the other blocks use for results.
        If stateCode = StringTable.ReadString(104722) Then
            stateName = StringTable.ReadString(849991)
        End If
        If stateCode.Trim <> "" And stateName.Trim = "" Then
        End If
        ' Holds the result of the last matching block, or the empty string if none matched.
        Return stateName
    End Function

    ''' <summary>
    ''' Returns a two-element array with the first row's two columns, or Nothing when no row comes
    ''' back or any step throws. Callers must check for Nothing before indexing the result.
    ''' </summary>
    Friend Shared Function QueryNameAndCode(ByVal sourceCode As String) As String()
        Dim code As String = ""
        Dim command As New SqlClient.SqlCommand
        Dim reader As SqlClient.SqlDataReader
        ' values(1) declares indexes 0 and 1, giving exactly the two slots filled from the row
        ' below.
        Dim values(1) As String
        Dim codeParameter As SqlClient.SqlParameter

        ' Nothing is the default result. It stays in place when the reader has no row, and also
        ' when an exception jumps to the Catch block before the array is assigned.
        QueryNameAndCode = Nothing
        Try
            ' The stripped value, not sourceCode itself, is what gets sent as the query parameter.
            code = StripTrailingNotes(sourceCode)
            With command
                ' ExecuteReader needs this shared connection to be open already. If it is closed,
                ' the exception is caught below and the method returns Nothing.
                .Connection = DictionaryAddIn.FourthConnection
                ' The command text is built from two StringTable entries with
                ' DictionaryAddIn.ServerName2 placed between them. Only the code value travels as
                ' a parameter.
                .CommandText = StringTable.ReadString(850036) _
                              & DictionaryAddIn.ServerName2 _
                              & StringTable.ReadString(850248)
                .CommandType = CommandType.Text
                ' The parameter name comes from StringTable and has to match the placeholder in
                ' the assembled command text. AddWithValue infers the SQL type from the .NET
                ' String value.
                codeParameter = .Parameters.AddWithValue(StringTable.ReadString(850325), code)
                reader = .ExecuteReader
                ' Only the first row is read; any further rows are ignored and Nothing remains the
                ' result when the query returns no rows.
                If reader.Read Then
                    ' Both columns are converted with ToString and trimmed, so a database NULL
                    ' becomes an empty string rather than Nothing. For example, a padded value of
                    ' "AB  " is returned as "AB".
                    values(0) = reader(StringTable.ReadString(850332)).ToString.Trim
                    values(1) = reader(StringTable.ReadString(825971)).ToString.Trim
                    ' The array is assigned only after both slots are filled, so callers never see
                    ' a half-filled result.
                    QueryNameAndCode = values
                End If
                ' Closing the reader frees the shared connection for its next command. A
                ' connection can have only one open reader at a time.
                reader.Close()
            End With
        Catch ex As Exception

        End Try

    End Function


End Class
End Namespace
