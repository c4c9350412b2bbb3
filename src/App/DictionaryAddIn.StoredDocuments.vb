' Keeps a SQL Server store of documents and the Dexterity lookup layer in step. PurgeStalePages
' scans stored rows, reads a date out of each row's settings text and removes rows older than a
' retention window. It sends each removal on AuxConnection, because the scan's reader keeps
' Connection busy. SaveDocument stops at a key that its first query already finds; otherwise it
' runs two more commands and ends with the same LookupHandlers.ExecuteWrite call that closes
' ParseDocument, which feeds its twelve values to ExecuteWrite one by one. No method lets an
' exception escape.
Imports Microsoft.Dexterity.Applications

Namespace App

Partial Friend Class DictionaryAddIn


    ''' <summary>
    ''' Removes rows whose stored date is more than daysToKeep days before BaseDate. With the
    ''' default 3 and a BaseDate of the 10th, the cutoff is the 7th: a row dated the 6th is removed
    ''' and one dated the 7th is kept, because the test is strictly less than. Errors are swallowed
    ''' after the reader is closed, so a failure partway keeps earlier removals and skips the
    ''' remaining rows.
    ''' </summary>
    Public Shared Sub PurgeStalePages(Optional daysToKeep As Integer = 3)
        Dim clsSQLCmdD As New SqlClient.SqlCommand
        Dim clsSQLCmdU As New SqlClient.SqlCommand
        Dim clsSQLReaderDB1 As SqlClient.SqlDataReader = Nothing
        Dim cls2 As New AddInSettings

        Dim cmdText As String = ""
        Dim strTableName As String = ""
        Dim strCAHDate As String = ""
        ' Starts as the current Dynamics site name, but each row's own stored value overwrites it
        ' before it is compared.
        Dim strSiteName As String = Dynamics.Globals.SiteName.Value.ToString.Trim
        strTableName = StringTable.ReadString(95361)

        Try

            clsSQLCmdD = New SqlClient.SqlCommand
            clsSQLCmdD.CommandType = CommandType.Text


            ' The scan query is built from string table pieces with ServerName2 put in at four
            ' points. Its rows must carry the columns named by entries 96164 and 11207, which the
            ' loop reads.
            cmdText = StringTable.ReadString(92960) & ServerName2.Trim & StringTable.ReadString(97527)
            cmdText = cmdText & StringTable.ReadString(97586) & ServerName2.Trim & StringTable.ReadString(97603)
            cmdText = cmdText & StringTable.ReadString(97680) & ServerName2.Trim & StringTable.ReadString(97749)
            cmdText = cmdText & StringTable.ReadString(97808)
            cmdText = cmdText & StringTable.ReadString(97925)
            cmdText = cmdText & StringTable.ReadString(98022) & ServerName2 & StringTable.ReadString(98035)
            cmdText = cmdText & StringTable.ReadString(98104)

            clsSQLCmdD.CommandText = cmdText
            clsSQLCmdD.CommandTimeout = 60
            clsSQLCmdD.Connection = Connection
            ' This reader holds Connection for the whole loop, which is why the removals below
            ' cannot use it.
            clsSQLReaderDB1 = clsSQLCmdD.ExecuteReader

            While clsSQLReaderDB1.Read

                ' Rows with an empty settings column are skipped without being decoded.
                If clsSQLReaderDB1(StringTable.ReadString(96164)).ToString.Trim <> "" Then


                    cls2 = Nothing
                    ' A fresh settings object per row keeps values parsed from one row out of the
                    ' next.
                    cls2 = CreateDefaultSettings()
                    cls2.SourceText = clsSQLReaderDB1(StringTable.ReadString(96164)).ToString.Trim
                    ' IndexOf must be greater than zero, so the marker counts only when it is
                    ' found after the first character. A match at position 0, or no match, skips
                    ' the row.
                    If cls2.DecodedText.IndexOf(StringTable.ReadString(96206)) > 0 Then

                        ' Both values come from the same marker section. GetValue returning
                        ' Nothing for the date is what triggers the IssueDate fallback below.
                        strCAHDate = cls2.GetValue(StringTable.ReadString(96239), StringTable.ReadString(96206))
                        strSiteName = cls2.GetValue(StringTable.ReadString(98187), StringTable.ReadString(96206))
                        If strCAHDate Is Nothing Then
                            ' With no stored date, IssueDate is used only if it is before
                            ' BaseDate, or before BaseDate plus 7 days when the row's site value
                            ' equals entry 96553. For example, with BaseDate on the 10th, an
                            ' IssueDate of the 15th qualifies only for that site.
                            If cls2.IssueDate < BaseDate.AddDays(IIf(strSiteName = StringTable.ReadString(96553), 7, 0)) Then
                                strCAHDate = cls2.IssueDate.ToShortDateString()
                            End If
                        End If
                        If strCAHDate IsNot Nothing Then

                            ' A value that does not parse as a date, or is blank, leaves the row
                            ' untouched.
                            If IsDate(strCAHDate) And strCAHDate.Trim <> "" Then

                                If CDate(strCAHDate) < BaseDate.AddDays(-daysToKeep) Then

                                    ' Only a positive row id is acted on, since it is the key
                                    ' handed to the removal command.
                                    If clsSQLReaderDB1(StringTable.ReadString(11207)) > 0 Then
                                        ' The removal is logged first, with the qualifying date
                                        ' and the row's raw settings text.
                                        WriteSessionLog(StringTable.ReadString(98202), StringTable.ReadString(98233), StringTable.ReadString(98262) & strCAHDate, cls2.SourceText)
                                        clsSQLCmdU = New SqlClient.SqlCommand
                                        clsSQLCmdU.CommandType = CommandType.Text
                                        ' The row id is bound as @RowId rather than joined into
                                        ' the text, while ServerName2 is joined in directly.
                                        cmdText = StringTable.ReadString(98297) & ServerName2 & StringTable.ReadString(98324) & "@RowId"
                                        clsSQLCmdU.CommandText = cmdText
                                        clsSQLCmdU.Parameters.AddWithValue("@RowId", clsSQLReaderDB1(StringTable.ReadString(11207)))
                                        clsSQLCmdU.CommandTimeout = 60
                                        ' An open SqlDataReader blocks other commands on its
                                        ' connection unless multiple active result sets are
                                        ' enabled, so the removal runs on AuxConnection.
                                        clsSQLCmdU.Connection = AuxConnection
                                        Dim count As Integer = clsSQLCmdU.ExecuteNonQuery()
                                    End If
                                End If

                            End If


                        End If
                    End If

                End If
            End While
            clsSQLReaderDB1.Close()

            clsSQLCmdD.Dispose()

        Catch ex As Exception
            ' Closing the reader here frees Connection for later callers; the exception itself is
            ' discarded.
            If clsSQLReaderDB1 IsNot Nothing AndAlso Not clsSQLReaderDB1.IsClosed Then clsSQLReaderDB1.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Stores a document under documentKey with up to twelve values. It returns False without
    ''' writing when the first query returns any row, or when any step throws, and True only after
    ''' all three commands and the closing ExecuteWrite succeed.
    ''' </summary>
    Public Shared Function SaveDocument(ByVal documentKey As String, Optional ByVal value1 As String = "", Optional ByVal value2 As String = "", Optional ByVal value3 As String = "", Optional ByVal value4 As String = "", Optional ByVal value5 As String = "", Optional ByVal value6 As String = "", Optional ByVal value7 As String = "", Optional ByVal value8 As String = "", Optional ByVal value9 As String = "", Optional ByVal value10 As String = "", Optional ByVal value11 As String = "", Optional ByVal value12 As String = "") As Boolean


        Dim clsSQLCmdD As New SqlClient.SqlCommand
        Dim clsSQLReaderDB1 As SqlClient.SqlDataReader
        Dim cmdText As String = ""

        Try
            ' Makes sure Connection is ready before the check query runs.
            EnsureConnected(False)
            clsSQLCmdD.CommandType = CommandType.Text

            cmdText = StringTable.ReadString(98391) & ServerName2 & StringTable.ReadString(98442) & ServerName2.Trim & StringTable.ReadString(98559)
            cmdText = cmdText & StringTable.ReadString(98660) & ServerName2 & StringTable.ReadString(98691)


            clsSQLCmdD.CommandText = cmdText
            ' documentKey is bound under the name from entry 98827, and both later commands reuse
            ' that name.
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(98827), documentKey)
            clsSQLCmdD.CommandTimeout = 300
            clsSQLCmdD.Connection = Connection
            clsSQLReaderDB1 = clsSQLCmdD.ExecuteReader

            ' Any returned row stops the save. The reader is closed before returning, so
            ' Connection is not left holding an open reader.
            If clsSQLReaderDB1.Read Then
                SaveDocument = False
                clsSQLReaderDB1.Close()
                Exit Function
            End If
            ' The reader must be closed before the next command can run on the same Connection.
            clsSQLReaderDB1.Close()

            clsSQLCmdD = Nothing

            clsSQLCmdD = New SqlClient.SqlCommand
            EnsureConnected(False)
            clsSQLCmdD.CommandType = CommandType.Text
            ' All three commands begin with the same text pieces. This one also binds the current
            ' site name under the name from entry 99217.
            cmdText = StringTable.ReadString(98391) & ServerName2 & StringTable.ReadString(98442) & ServerName2.Trim & StringTable.ReadString(98559)
            cmdText = cmdText & StringTable.ReadString(98854) & ServerName2 & StringTable.ReadString(98913) & ServerName2 & StringTable.ReadString(99075)

            clsSQLCmdD.CommandText = cmdText
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(99217), Dynamics.Globals.SiteName.Value.ToString.Trim)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(98827), documentKey)
            clsSQLCmdD.CommandTimeout = 300
            clsSQLCmdD.Connection = Connection
            Dim rowUpdated As Integer = clsSQLCmdD.ExecuteNonQuery

            clsSQLCmdD = Nothing

            clsSQLCmdD = New SqlClient.SqlCommand
            clsSQLCmdD.CommandType = CommandType.Text
            ' The last command binds the site name, the key and all twelve values. An omitted
            ' value goes in as an empty string because of its default.
            cmdText = StringTable.ReadString(98391) & ServerName2 & StringTable.ReadString(98442) & ServerName2.Trim & StringTable.ReadString(99230) & ServerName2 & StringTable.ReadString(93013) & ServerName2.Trim & StringTable.ReadString(99382)
            cmdText = cmdText & StringTable.ReadString(99594)
            cmdText = cmdText & StringTable.ReadString(98854) & ServerName2 & StringTable.ReadString(98913) & ServerName2 & StringTable.ReadString(99609)
            cmdText = cmdText & StringTable.ReadString(99749) & ServerName2 & StringTable.ReadString(99766)
            cmdText = cmdText & StringTable.ReadString(98297) & ServerName2 & StringTable.ReadString(100330) & ServerName2 & StringTable.ReadString(100520)
            cmdText = cmdText & StringTable.ReadString(100603)

            clsSQLCmdD.CommandText = cmdText
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(99217), Dynamics.Globals.SiteName.Value.ToString.Trim)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(98827), documentKey)

            ' Each value is bound under its own string table name, in order from value1 to
            ' value12.
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100614), value1)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100641), value2)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100662), value3)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100683), value4)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100696), value5)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100711), value6)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100730), value7)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100749), value8)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100764), value9)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100787), value10)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100808), value11)
            clsSQLCmdD.Parameters.AddWithValue(StringTable.ReadString(100823), value12)

            clsSQLCmdD.CommandTimeout = 300
            clsSQLCmdD.Connection = Connection
            clsSQLCmdD.ExecuteNonQuery()

            Dim strTableName As String = StringTable.ReadString(95411)
            Dim strTableAlias As String = StringTable.ReadString(90061)
            ' Ends with the same ExecuteWrite arguments that close ParseDocument.
            LookupHandlers.ExecuteWrite(strTableName, strTableAlias, "", StringTable.ReadString(39355), False)

        Catch ex As Exception
            ' Shows the exception text in red and then returns False; what ShowMessage returns
            ' does not change the outcome.
            Dim ok As Boolean = ShowMessage(StringTable.ReadString(100846) & ex.Message, StringTable.ReadString(100889), 0, 0, "", Color.Red, StringTable.ReadString(12546))
            Return False
        End Try

        SaveDocument = True
    End Function

    ''' <summary>
    ''' Passes each of the twelve values to LookupHandlers.ExecuteWrite in its own call, then makes
    ''' the same closing call as SaveDocument. It returns True only when no call throws.
    ''' </summary>
    Public Shared Function ParseDocument(ByVal value1 As String, Optional ByVal value2 As String = "", Optional ByVal value3 As String = "", Optional ByVal value4 As String = "", Optional ByVal value5 As String = "", Optional ByVal value6 As String = "", Optional ByVal value7 As String = "", Optional ByVal value8 As String = "", Optional ByVal value9 As String = "", Optional ByVal value10 As String = "", Optional ByVal value11 As String = "", Optional ByVal value12 As String = "") As Boolean

        Dim clsSQLCmdD As New SqlClient.SqlCommand
        Try

            Dim strTableAlias As String = StringTable.ReadString(90020)
            Dim strFieldname As String = StringTable.ReadString(90061)
            ' In every call the second argument is entry 90061 and the first argument changes,
            ' even though the two locals swap names between calls. Keep that argument order when
            ' editing.
            Dim strConstant As String = LookupHandlers.ExecuteWrite(strTableAlias, strFieldname, "", value1, False)

            strFieldname = StringTable.ReadString(90561)
            strTableAlias = StringTable.ReadString(90061)
            ' Calls run in a fixed order that differs from parameter order: value1, value9,
            ' value10, then value2 through value8, then value11 and value12.
            LookupHandlers.ExecuteWrite(strFieldname, strTableAlias, "", value9, False)

            strTableAlias = StringTable.ReadString(90627)
            strFieldname = StringTable.ReadString(90061)
            Dim strMemo As String = LookupHandlers.ExecuteWrite(strTableAlias, strFieldname, "", value10, False)

            strFieldname = StringTable.ReadString(90689)
            strTableAlias = StringTable.ReadString(90061)
            strConstant = LookupHandlers.ExecuteWrite(strFieldname, strTableAlias, "", value2, False)

            strTableAlias = StringTable.ReadString(90749)
            strFieldname = StringTable.ReadString(90061)
            LookupHandlers.ExecuteWrite(strTableAlias, strFieldname, "", value3, False)

            strFieldname = StringTable.ReadString(90809)
            strTableAlias = StringTable.ReadString(90061)
            LookupHandlers.ExecuteWrite(strFieldname, strTableAlias, "", value4, False)

            strTableAlias = StringTable.ReadString(90853)
            strFieldname = StringTable.ReadString(90061)
            LookupHandlers.ExecuteWrite(strTableAlias, strFieldname, "", value5, False)

            strFieldname = StringTable.ReadString(90901)
            strTableAlias = StringTable.ReadString(90061)
            Dim Date5 As String = LookupHandlers.ExecuteWrite(strFieldname, strTableAlias, "", value6, False)

            strTableAlias = StringTable.ReadString(90955)
            strFieldname = StringTable.ReadString(90061)
            Dim DecimalCurr1 As String = LookupHandlers.ExecuteWrite(strTableAlias, strFieldname, "", value7, False)

            strFieldname = StringTable.ReadString(91011)
            strTableAlias = StringTable.ReadString(90061)
            Dim DecimalCurr2 As String = LookupHandlers.ExecuteWrite(strFieldname, strTableAlias, "", value8, False)

            strTableAlias = StringTable.ReadString(91059)
            strFieldname = StringTable.ReadString(90061)
            Dim DecimalCurr7 As String = LookupHandlers.ExecuteWrite(strTableAlias, strFieldname, "", value11, False)

            strFieldname = StringTable.ReadString(91109)
            strTableAlias = StringTable.ReadString(90061)
            LookupHandlers.ExecuteWrite(strFieldname, strTableAlias, "", value12, False)


            strTableAlias = StringTable.ReadString(95411)
            strFieldname = StringTable.ReadString(90061)
            ' This closing call has the same arguments as the last step of SaveDocument.
            LookupHandlers.ExecuteWrite(strTableAlias, strFieldname, "", StringTable.ReadString(39355), False)

        Catch ex As Exception
            ' Unlike SaveDocument, this method shows no message; the caller sees failure only as
            ' the False result.
            Return False
        End Try
        ParseDocument = True
    End Function


End Class

End Namespace
