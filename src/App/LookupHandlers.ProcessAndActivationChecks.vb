' Shared helpers that open a built URL with the shell, probe for a COM object, run single-row SQL
' checks over DictionaryAddIn.FourthConnection and append text to a log file. The SQL helpers
' share that connection and read only the first row returned. StartProcess and
' IsComObjectAvailable touch no shared state. VerifyActivationOnce reads and writes
' DictionaryAddIn.SolutionCheckState, so its result depends on earlier calls.
Namespace App
    Partial Friend Class LookupHandlers

        Friend Shared Function StartProcess(ByVal page As String, Optional ByVal section As String = "") As Object
            Dim baseUrl As String = StringTable.ReadString(850849)
            Dim urlSuffix As String = StringTable.ReadString(850914)
            Dim url As Object
            ' Page matching ignores case because the page is lowercased first. If the page starts
            ' with the separator string also used between URL parts, its first character is
            ' dropped.
            page = LCase(page)
            If page.StartsWith(StringTable.ReadString(114459)) Then
                page = page.Substring(1)
            End If

            ' An empty page gives base plus suffix. Otherwise the page, and a non-blank section if
            ' given, are each followed by the separator. For example, page "Help" with section "x"
            ' becomes base & "help" & separator & "x" & separator & suffix.
            If page = "" Then
                url = baseUrl & urlSuffix
            ElseIf section.Trim = "" Then
                url = baseUrl & page & StringTable.ReadString(114459) & urlSuffix
            Else
                url = baseUrl & page & StringTable.ReadString(114459) & section & StringTable.ReadString(114459) & urlSuffix
            End If
            ' The URL is handed to the shell, which opens it with its default handler. The same
            ' value is returned to the caller.
            System.Diagnostics.Process.Start(url)
            Return url
        End Function

        Friend Shared Function IsComObjectAvailable() As Boolean
            Dim fInstalled As Boolean = False
            Try
                ' An empty server name creates the object on the local machine. Any failure here
                ' or in the property read falls into the empty Catch, and the method returns
                ' False.
                Dim comObject As Object = CreateObject(StringTable.ReadString(851050), "")
                If comObject Is Nothing Then
                    Return False
                End If
                ' The If converts the property value to Boolean, so only a truthy value marks the
                ' object as installed.
                If CallByName(comObject, StringTable.ReadString(851105), CallType.Get) Then
                    fInstalled = True
                End If
            Catch ex As Exception
            End Try


            Return fInstalled
        End Function


        Friend Shared Function ReadRecordValue(ByVal recordNumber As Integer, ByVal recordCode As String) As Integer

            Dim ret As Integer
            Try
                Dim cCommand As New SqlClient.SqlCommand
                cCommand.CommandType = CommandType.Text
                cCommand.Connection = DictionaryAddIn.FourthConnection
                ret = 0

                ' The record number and code each appear twice in the query. Single quotes in the
                ' code are doubled so the value stays inside its SQL string literal: O'Neil
                ' becomes O''Neil.
                cCommand.CommandText = StringTable.ReadString(851134) & recordNumber.ToString.Trim & StringTable.ReadString(851227) & recordCode.Trim.Replace("'", "''") & StringTable.ReadString(851262) & recordNumber.ToString & StringTable.ReadString(851227) & recordCode.Trim.Replace("'", "''") & StringTable.ReadString(18808)

                Dim cSqlReader As SqlClient.SqlDataReader
                cSqlReader = cCommand.ExecuteReader
                ' Only the first row counts. No row, or a NULL in the column, leaves ret at 0.
                If cSqlReader.Read Then
                    If Not IsDBNull(cSqlReader(StringTable.ReadString(787324))) Then
                        ret = cSqlReader(StringTable.ReadString(787324))
                    End If
                End If
                cSqlReader.Close()
                If IsDBNull(ret) Then
                    ret = 0
                End If
            Catch ex As Exception
            Finally
                ' Because the assignment is in Finally, an exception returns 0, or the value
                ' already read if the failure came after the read.
                ReadRecordValue = ret
            End Try

        End Function


        Public Shared Function CheckRecordExists() As Boolean
            Dim fRet As Boolean
            Dim cCommand As New SqlClient.SqlCommand
            fRet = False
            Dim cSql As String
            ' The query text embeds DictionaryAddIn.ServerName2 three times and
            ' DictionaryAddIn.ClientName once.
            cSql = StringTable.ReadString(851371) & DictionaryAddIn.ServerName2 & StringTable.ReadString(851420) & DictionaryAddIn.ServerName2 & StringTable.ReadString(851576)
            cSql &= StringTable.ReadString(851609)
            cSql = cSql & StringTable.ReadString(851682) & DictionaryAddIn.ServerName2 & StringTable.ReadString(851783) & DictionaryAddIn.ClientName & StringTable.ReadString(851854)
            cSql &= StringTable.ReadString(851873)
            Try

                cCommand.Connection = DictionaryAddIn.FourthConnection
                cCommand.CommandText = cSql
                cCommand.CommandType = CommandType.Text
                Dim cSqlReader As SqlClient.SqlDataReader
                cSqlReader = cCommand.ExecuteReader
                If cSqlReader.Read Then
                    ' The result is True only when the first row's column, trimmed, equals the
                    ' expected constant. No row, any other value or an error gives False.
                    If cSqlReader(StringTable.ReadString(852005)).ToString.Trim = StringTable.ReadString(13381) Then
                        fRet = True
                    End If
                End If
                cSqlReader.Close()

            Catch ex As Exception
                ' Errors go to DictionaryAddIn.ShowMessage with the exception text, and the method
                ' still returns False.
                DictionaryAddIn.ShowMessage(StringTable.ReadString(95348) & ex.Message, StringTable.ReadString(852046), 0, 0, "", Nothing, StringTable.ReadString(12546))
            End Try
            Return fRet
        End Function



        Public Shared Function VerifyActivationOnce() As Boolean
            Dim fOldSolution As Boolean
            Dim cCommand As New SqlClient.SqlCommand
            Dim cSqlReader As SqlClient.SqlDataReader
            ' The query runs only while the state is -1. The state is set to 0 first, so a failed
            ' or non-matching check leaves 0, and later calls skip the query and return False.
            If DictionaryAddIn.SolutionCheckState = -1 Then
                DictionaryAddIn.SolutionCheckState = 0
                Dim cSql As String
                cSql = StringTable.ReadString(852099)
                Try

                    cCommand.Connection = DictionaryAddIn.FourthConnection
                    cCommand.CommandText = cSql
                    cCommand.CommandType = CommandType.Text
                    cSqlReader = cCommand.ExecuteReader
                    If cSqlReader.Read Then
                        ' A match restores -1. This call then returns True, and the next call
                        ' queries again.
                        If cSqlReader(StringTable.ReadString(797064)).ToString.Trim = StringTable.ReadString(10623) Then
                            DictionaryAddIn.SolutionCheckState = -1
                        End If

                    End If
                    cSqlReader.Close()
                    fOldSolution = DictionaryAddIn.SolutionCheckState <> 0

                Catch ex As Exception
                    DictionaryAddIn.ShowMessage(StringTable.ReadString(95348) & ex.Message, StringTable.ReadString(852589), 0, 0, "", Nothing, StringTable.ReadString(12546))
                End Try
            End If
            Return fOldSolution
        End Function


        Friend Shared Function WriteLogEntry(ByVal message As String, Optional ByVal source As String = "TitaniumGP", Optional ByVal entryType As EventLogEntryType = EventLogEntryType.Information, Optional ByVal logName As String = "Application") As Boolean
            ' Text is written only when DictionaryAddIn.ShowErrorMessages is set and the log file
            ' already exists; this method never creates the file. The writer opens in append mode,
            ' so earlier lines stay.
            If DictionaryAddIn.ShowErrorMessages Then
                Dim cLogFile As String = StringTable.ReadString(841077)
                If System.IO.File.Exists(cLogFile) Then
                    Dim sw As New System.IO.StreamWriter(cLogFile, True)
                    sw.WriteLine(message)
                    sw.Close()
                End If
            End If

        End Function

    End Class
End Namespace
