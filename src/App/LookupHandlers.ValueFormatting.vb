Imports System.Data.SqlClient
Imports System.Globalization
Imports Microsoft.Dexterity.Applications

Namespace App
    Partial Friend Class LookupHandlers

        ''' <summary>
        ''' Returns the first iMaxLen characters of sStr with every occurrence of the 18808 string
        ''' replaced by the 841538 string, or an empty string when that prefix is empty. sIfNothing
        ''' has no effect on the result.
        ''' </summary>
        Friend Shared Function ExtractLeadingSegment(ByVal sStr As String, Optional ByVal iMaxLen As Integer = -1, Optional ByVal sIfNothing As String = "") As String
            Dim sTmp1 As String = sStr.Replace(StringTable.ReadString(16282), StringTable.ReadString(841390))
            Dim sTmp2 As String = sStr.Replace(StringTable.ReadString(87886), StringTable.ReadString(841395))
            Dim sTmp3 As String = sStr.Replace(StringTable.ReadString(840723), StringTable.ReadString(841400))
            Dim sTmp4 As String = sStr.Replace(StringTable.ReadString(795737), StringTable.ReadString(841405))
            Dim sTmp5 As String = sStr.Replace(StringTable.ReadString(841416), StringTable.ReadString(841453))
            Dim sTmp6 As String = sStr.Replace(StringTable.ReadString(841496), StringTable.ReadString(841499))
            Dim sTmp7 As String = sStr.Replace(StringTable.ReadString(841506), StringTable.ReadString(841511))
            Dim sTmp8 As String = sStr.Replace(StringTable.ReadString(841522), StringTable.ReadString(841527))
            ' -1 is the sentinel for no limit, so the whole string is kept. Any other negative
            ' value makes Left throw an ArgumentException.
            If iMaxLen = -1 Then
                iMaxLen = sStr.Length
            End If
            ' Left returns the whole string when iMaxLen exceeds its length. For example, "ABCDEF"
            ' with a limit of 3 yields "ABC" and a limit of 10 yields "ABCDEF". An empty input or
            ' a limit of 0 takes the empty branch.
            If Left(sStr, iMaxLen) <> "" Then
                Return Replace(Left(sStr, iMaxLen), StringTable.ReadString(18808), StringTable.ReadString(841538))
            Else
                Return ""
            End If

        End Function

        ''' <summary>
        ''' Produces a quoted literal from sStr. The value is truncated to iMaxLen characters and
        ''' wrapped in the 18808 string on both ends. The 841543 and blank cases get their own fixed
        ''' results.
        ''' </summary>
        Friend Shared Function FormatQuotedSegment(ByVal sStr As String, ByVal iMaxLen As Integer, Optional ByVal sIfNothing As String = "") As String

            Dim sTmp1 As String = sStr.Replace(StringTable.ReadString(16282), StringTable.ReadString(841390))
            Dim sTmp2 As String = sStr.Replace(StringTable.ReadString(87886), StringTable.ReadString(841395))
            Dim sTmp3 As String = sStr.Replace(StringTable.ReadString(840723), StringTable.ReadString(841400))
            Dim sTmp4 As String = sStr.Replace(StringTable.ReadString(795737), StringTable.ReadString(841405))
            Dim sTmp5 As String = sStr.Replace(StringTable.ReadString(841416), StringTable.ReadString(841453))
            Dim sTmp6 As String = sStr.Replace(StringTable.ReadString(841496), StringTable.ReadString(841499))

            Dim sTmp7 As String = sStr.Replace(StringTable.ReadString(841506), StringTable.ReadString(841511))
            Dim sTmp8 As String = sStr.Replace(StringTable.ReadString(841522), StringTable.ReadString(841527))
            ' VB's And is not short-circuiting, so both tests run on every call and a Nothing sStr
            ' throws here. The inner Replace runs before wrapping, so only occurrences inside the
            ' text are rewritten. For example, a limit of 4 on "ABCDEFG" gives the wrapper, then
            ' "ABCD", then the wrapper.
            If Left(sStr, iMaxLen) <> "" And sStr.Trim.ToLower <> StringTable.ReadString(841543) Then
                Return StringTable.ReadString(18808) + Replace(Left(sStr, iMaxLen), StringTable.ReadString(18808), StringTable.ReadString(841538)) + StringTable.ReadString(18808)
            ElseIf sStr.Trim.ToLower = StringTable.ReadString(841543) Then
                Return StringTable.ReadString(841548)
            ElseIf sIfNothing.Trim.ToLower = StringTable.ReadString(841555) Then
                Return StringTable.ReadString(841564)
            Else
                Return StringTable.ReadString(841538)
            End If

        End Function

        ''' <summary>
        ''' Normalises sStr to the 841573 date pattern. Six-digit strings are first rewritten into a
        ''' separated form so they can parse. Unparseable input falls back to sIfNothing or to the
        ''' 95327 string.
        ''' </summary>
        Friend Shared Function FormatDate(ByVal sStr As String, Optional ByVal sIfNothing As String = "") As String

            Dim sTmp1 As String = sStr.Replace(StringTable.ReadString(16282), StringTable.ReadString(841390))
            Dim sTmp2 As String = sStr.Replace(StringTable.ReadString(87886), StringTable.ReadString(841395))
            Dim sTmp3 As String = sStr.Replace(StringTable.ReadString(840723), StringTable.ReadString(841400))
            Dim sTmp4 As String = sStr.Replace(StringTable.ReadString(795737), StringTable.ReadString(841405))
            Dim sTmp5 As String = sStr.Replace(StringTable.ReadString(841416), StringTable.ReadString(841453))
            Dim sTmp6 As String = sStr.Replace(StringTable.ReadString(841496), StringTable.ReadString(841499))

            Dim sTmp7 As String = sStr.Replace(StringTable.ReadString(841506), StringTable.ReadString(841511))
            Dim sTmp8 As String = sStr.Replace(StringTable.ReadString(841522), StringTable.ReadString(841527))

            If Not IsDate(sStr) Then
                ' Only a trimmed length of exactly 6, numeric content and no 114459 separator
                ' qualify. For example, "123456" becomes "12", separator, "34", separator, "56",
                ' which IsDate then tests again below.
                If sStr.Trim.Length = 6 And IsNumeric(sStr) And Not sStr.Contains(StringTable.ReadString(114459)) Then
                    sStr = Left(sStr, 2) + StringTable.ReadString(114459) + Mid(sStr, 3, 2) + StringTable.ReadString(114459) + Mid(sStr, 5, 2)
                End If
            End If

            If IsDate(sStr) Then

                ' Date.Parse uses the current culture, so the order of day, month and year in the
                ' input follows the machine settings.
                Return Date.Parse(sStr).ToString(StringTable.ReadString(841573))

            Else

                If sIfNothing.Trim <> "" Then

                    ' sIfNothing is parsed without an IsDate check, so a non-blank value that is
                    ' not a date throws a FormatException to the caller.
                    Return Date.Parse(sIfNothing).ToString(StringTable.ReadString(841573))

                Else
                    Return StringTable.ReadString(95327)

                End If

            End If

        End Function

        ''' <summary>
        ''' Resolves an account string to its stored form. Blank input returns sIfNothing. A value
        ''' of the expected trimmed length that contains the segment separator is returned as is.
        ''' Anything else is looked up with a SQL query, and the input is returned unchanged when
        ''' nothing is found or any step fails.
        ''' </summary>
        Public Shared Function LookupAccountNumber(ByVal sStr As String, Optional ByVal sIfNothing As String = "") As Object

            Dim ReturnValue As String = ""
            ' The separator is read on every call and is used both in the already-formatted test
            ' and inside the query text.
            Dim Separator As String = Dynamics.Globals.AccountSegmentSeperator.Value

            Dim sTmp1 As String = sStr.Replace(StringTable.ReadString(16282), StringTable.ReadString(841390))
            Dim sTmp2 As String = sStr.Replace(StringTable.ReadString(87886), StringTable.ReadString(841395))
            Dim sTmp3 As String = sStr.Replace(StringTable.ReadString(840723), StringTable.ReadString(841400))
            Dim sTmp4 As String = sStr.Replace(StringTable.ReadString(795737), StringTable.ReadString(841405))
            Dim sTmp5 As String = sStr.Replace(StringTable.ReadString(841506), StringTable.ReadString(841511))
            Dim sTmp6 As String = sStr.Replace(StringTable.ReadString(841522), StringTable.ReadString(841527))
            Dim sTmp7 As String = sStr.Replace(Separator + Separator, StringTable.ReadString(108849) + Separator + StringTable.ReadString(108849) + Separator + StringTable.ReadString(108849))
            Dim sTmp8 As String = sStr.Replace(StringTable.ReadString(841496), StringTable.ReadString(841499))
            Dim sTmp9 As String = sStr.Replace(StringTable.ReadString(841416), StringTable.ReadString(841453))

            Try
                If sStr.Trim = "" Then
                    Return sIfNothing
                Else
                    ReturnValue = sStr
                End If


                ' The record set is loaded lazily the first time RecordTotal is still 0, because
                ' both the length test and the query depend on RecordCount and RecordTotal.
                If (DictionaryAddIn.RecordTotal = 0) Then
                    DictionaryAddIn.LoadRecordSet()

                End If

                ' Both conditions must hold to skip the database. For example, a value of the
                ' right length with no separator still goes to the query.
                If (ReturnValue.Trim.Length = (DictionaryAddIn.RecordCount + DictionaryAddIn.RecordTotal) And ReturnValue.Contains(Separator)) Then
                    Return ReturnValue
                Else

                    Dim AcctInfoConn As SqlCommand = New SqlCommand
                    ' EnsureConnected must run before FourthConnection is assigned, so the command
                    ' receives a usable connection.
                    DictionaryAddIn.EnsureConnected(False)

                    AcctInfoConn.Connection = DictionaryAddIn.FourthConnection
                    AcctInfoConn.CommandType = CommandType.Text
                    ' Single quotes in the input are doubled before the input is concatenated into
                    ' the SQL text, in both places where it appears.
                    AcctInfoConn.CommandText = StringTable.ReadString(841594) + sStr.Trim.Replace("'", "''") + StringTable.ReadString(841814) + Separator + StringTable.ReadString(841861) + sStr.Trim.Replace("'", "''") + StringTable.ReadString(794799) + DictionaryAddIn.RecordTotal.ToString() + StringTable.ReadString(794957)

                    Dim AcctInforReader As SqlDataReader = AcctInfoConn.ExecuteReader()


                    ' Only the first column of the first row is used. A DBNull there makes CStr
                    ' throw, which the Catch turns into the unchanged input.
                    If AcctInforReader.Read Then
                        ReturnValue = CStr(AcctInforReader.Item(0))

                    Else
                        ' ReturnValue still holds sStr at this point, so Return ReturnValue below
                        ' yields the original input when no row matches.
                        LookupAccountNumber = sStr
                    End If

                    AcctInforReader.Close()
                    Return ReturnValue
                End If


            Catch ex As Exception
                ' Any failure, including connection, query or conversion errors, returns the raw
                ' input instead of raising the error.
                Return sStr
            End Try


        End Function

        ''' <summary>
        ''' Normalises an amount string. It trims the input, maps the 113201 and 12139 wrapper to a
        ''' leading 108101 sign, strips a fixed set of strings and removes the current culture's
        ''' group separator. It then swaps the current culture's decimal separator for the 96365
        ''' string.
        ''' </summary>
        Public Shared Function FormatAmount2(ByVal sStr As String, Optional ByVal sIfNothing As String = "0", Optional ByVal iDecimals As Integer = 2) As Object

            Try

                Dim sTmp1 As String = sStr.Replace(StringTable.ReadString(16282), StringTable.ReadString(841390))
                Dim sTmp2 As String = sStr.Replace(StringTable.ReadString(87886), StringTable.ReadString(841395))
                Dim sTmp3 As String = sStr.Replace(StringTable.ReadString(840723), StringTable.ReadString(841400))
                Dim sTmp4 As String = sStr.Replace(StringTable.ReadString(795737), StringTable.ReadString(841405))
                Dim sTmp5 As String = sStr.Replace(StringTable.ReadString(841506), StringTable.ReadString(841511))
                Dim sTmp6 As String = sStr.Replace(StringTable.ReadString(841522), StringTable.ReadString(841527))
                Dim sTmp7 As String = sStr.Replace(StringTable.ReadString(841416), StringTable.ReadString(841453))
                Dim sTmp8 As String = sStr.Replace(StringTable.ReadString(841496), StringTable.ReadString(841499))

                sStr = sStr.Trim

                ' A lone 108101 string becomes the 13378 string. The same check is repeated after
                ' stripping, because stripping can leave only that string.
                If sStr = StringTable.ReadString(108101) Then
                    sStr = StringTable.ReadString(13378)
                End If

                ' The wrapper characters are removed everywhere in the string, not just at its
                ' ends, and then a single 108101 string is prefixed.
                If sStr.StartsWith(StringTable.ReadString(113201)) And sStr.EndsWith(StringTable.ReadString(12139)) Then
                    sStr = StringTable.ReadString(108101) + sStr.Replace(StringTable.ReadString(113201), "").Replace(StringTable.ReadString(12139), "")
                End If

                ' A blank value or the 841564 string is treated as empty. In that case sIfNothing,
                ' which defaults to "0", is what the function returns.
                If sStr.Trim = "" Or sStr.Trim = StringTable.ReadString(841564) Then

                    sStr = sIfNothing
                    FormatAmount2 = sStr

                    If IsNumeric(sStr) Then
                        FormatAmount2 = FormatNumber(sStr, iDecimals, TriState.True, TriState.False, TriState.False)
                        FormatAmount2 = sStr
                    End If

                    ' Exit Function still runs the Finally block. Because sStr now equals
                    ' sIfNothing there, the value is left unchanged.
                    Exit Function
                End If

                sStr = sStr.Trim
                sStr = sStr.Replace(StringTable.ReadString(795734), "").Replace(StringTable.ReadString(841986), "").Replace(StringTable.ReadString(841989), "").Replace(StringTable.ReadString(827015), "").Replace(StringTable.ReadString(841994), "").Replace(StringTable.ReadString(841999), "").Replace(StringTable.ReadString(827020), "").Replace(StringTable.ReadString(842004), "").Replace(StringTable.ReadString(842007), "")
                sStr = sStr.Replace(StringTable.ReadString(16282), StringTable.ReadString(841390))

                If sStr = StringTable.ReadString(108101) Then
                    sStr = StringTable.ReadString(13378)
                End If

                ' Separators come from CultureInfo.CurrentCulture. For example, under a culture
                ' using "," for grouping and "." for decimals, "1,234.50" becomes "1234" followed
                ' by the 96365 string and "50".
                sStr = sStr.Replace(CultureInfo.CurrentCulture.NumberFormat.NumberGroupSeparator, "")
                sStr = sStr.Replace(CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator, StringTable.ReadString(96365))

                Return sStr

            Catch ex As Exception

            Finally

                ' The Finally block runs on every exit, including exceptions swallowed by the
                ' empty Catch. It assigns the function value from sStr and turns any non-numeric
                ' text other than sIfNothing into the 13378 string.
                If Not IsNumeric(sStr) And sStr <> sIfNothing Then
                    sStr = StringTable.ReadString(13378)
                End If

                FormatAmount2 = sStr

            End Try

        End Function

    End Class

End Namespace
