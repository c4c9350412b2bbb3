' Looks up values for the designer form. QueryValue checks a typed account number against active
' cash account rows in cm00200, in the database named by DictionaryAddIn.ServerName2, and returns
' either the stored account number or a fallback. MatchOption maps typed text onto one of the
' DictionaryAddIn option properties. Both depend on shared DictionaryAddIn state: QueryValue runs
' on its shared Connection after EnsureConnected, and MatchOption compares against its option
' values. Each method catches its own exceptions and returns a fallback value instead of throwing
' to the caller.
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Runtime.Serialization.Formatters
Imports System.Web
Imports System.Web.Services
Imports System.Data
Imports System.Data.SqlClient
Imports Microsoft.Dexterity.Bridge
Imports System.Net.Mail
Imports Dynamics

Namespace App
Partial Friend Class ControlDesignerForm
    Inherits Form

#Region "Function Calls"

    ''' <summary>
    ''' Returns the ACTNUMST value as stored in cm00200 when a matching active cash account exists,
    ''' otherwise the trimmed input. If the connection, the query or the conversion throws, it
    ''' returns the input exactly as passed, so callers get a value back rather than an exception.
    ''' </summary>
    Private Function QueryValue(ByVal accountNumber As String) As String
        Dim s_bank_account As String
        Dim cmd As New SqlCommand
        Dim con As New SqlConnection

        Try
            ' A Nothing accountNumber throws on Trim here, which goes to the Catch and makes the
            ' method return Nothing.
            s_bank_account = accountNumber.Trim & gb_fixed_format_value_delimiter.ToString
            ' Runs before the shared DictionaryAddIn connection is attached to the command. This
            ' method never opens or closes that connection itself.
            DictionaryAddIn.EnsureConnected(False)

            ' The ServerName2..cm00200 form uses ServerName2 as a database name with the default
            ' schema. Rows must have CSHACCTTYPE = 1, Active = 1 and Inactive = 0. Only the
            ' account number is passed as a parameter; the select prefix and the database name are
            ' concatenated into the text.
            Dim queryText As String = "" & gb_text_Select_All_From_Table & DictionaryAddIn.ServerName2 & "..cm00200 where CSHACCTTYPE = 1 and Active = 1 and Inactive = 0 and ACTNUMST = @ACTNUMST"

            Dim reader As SqlDataReader

            cmd.Connection = DictionaryAddIn.Connection
            cmd.CommandType = CommandType.Text
            cmd.CommandText = queryText
            ' The parameter gets the raw input, not the trimmed copy. A leading blank makes the
            ' lookup miss, while SQL Server's = comparison ignores trailing blanks, so '1000 '
            ' still matches a stored '1000'.
            cmd.Parameters.AddWithValue("@ACTNUMST", accountNumber)

            reader = cmd.ExecuteReader
            Try

                ' Only the first row is read. If several rows share the same ACTNUMST, the
                ' server's row order decides which one is returned.
                If reader.Read Then
                    'we have found it

                    Return reader.Item("ACTNUMST")
                Else
                    'we have not found it
                    Return accountNumber.Trim
                End If
            Finally
                ' Finally closes the reader on both Return paths, so the shared connection is free
                ' for its next command. The connection itself is left open.
                reader.Close()
            End Try


        Catch ex As Exception
            ' Unlike the not-found branch, this path does not trim, so ' 1000 ' comes back with
            ' its blanks when the query fails.
            Return accountNumber
        End Try

    End Function
    ''' <summary>
    ''' Maps the typed text onto one of the configured DictionaryAddIn option values and returns
    ''' that configured value. The result is declared as Object, but every path returns the String
    ''' held in matchedOption. It is the empty string when nothing matches.
    ''' </summary>
    Private Function MatchOption(ByVal lookupText As String) As Object
        ' Declared outside the Try so that the Catch can return the same variable as the normal
        ' path.
        Dim matchedOption As String = ""
        Try
            ' Select Case tests the Case expressions top to bottom and stops at the first one
            ' equal to lookupText. If two configured options hold the same text, the earlier Case
            ' wins: if Choice03 and Choice04 were both 'Cash', input 'Cash' would return Choice03.
            ' Case expressions after the match are never evaluated.
            Select Case lookupText
                ' MessageKey and Choice properties are interleaved, so precedence follows this
                ' listed order and not their numbering. Adding or moving a Case changes which
                ' option wins when values are duplicated.
                Case DictionaryAddIn.MessageKey01.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey01
                Case DictionaryAddIn.MessageKey48.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey48
                Case DictionaryAddIn.Choice03.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice03
                Case DictionaryAddIn.Choice04.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice04
                Case DictionaryAddIn.Choice05.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice05
                Case DictionaryAddIn.Choice06.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice06
                Case DictionaryAddIn.MessageKey05.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey05
                Case DictionaryAddIn.MessageKey02.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey02
                Case DictionaryAddIn.MessageKey40.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey40
                Case DictionaryAddIn.MessageKey04.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey04
                Case DictionaryAddIn.MessageKey39.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey39
                Case DictionaryAddIn.MessageKey41.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey41
                Case DictionaryAddIn.MessageKey42.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey42
                Case DictionaryAddIn.Choice14.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice14
                Case DictionaryAddIn.Choice15.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice15
                Case DictionaryAddIn.Choice16.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice16
                Case DictionaryAddIn.MessageKey23.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey23
                Case DictionaryAddIn.Choice18.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice18
                Case DictionaryAddIn.Choice19.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice19
                Case DictionaryAddIn.MessageKey26.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey26
                Case DictionaryAddIn.MessageKey27.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey27
                Case DictionaryAddIn.MessageKey06.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey06
                Case DictionaryAddIn.MessageKey51.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey51
                Case DictionaryAddIn.MessageKey49.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey49
                Case DictionaryAddIn.MessageKey32.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey32
                Case DictionaryAddIn.MessageKey35.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey35
                Case DictionaryAddIn.MessageKey52.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey52
                Case DictionaryAddIn.MessageKey36.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey36
                Case DictionaryAddIn.MessageKey17.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey17
                Case DictionaryAddIn.MessageKey15.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey15
                Case DictionaryAddIn.MessageKey19.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey19
                Case DictionaryAddIn.Choice32.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice32
                Case DictionaryAddIn.Choice33.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice33
                Case DictionaryAddIn.MessageKey44.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey44
                Case DictionaryAddIn.MessageKey45.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey45
                Case DictionaryAddIn.MessageKey18.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey18
                Case DictionaryAddIn.MessageKey20.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey20
                Case DictionaryAddIn.MessageKey21.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey21
                Case DictionaryAddIn.MessageKey22.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey22
                Case DictionaryAddIn.MessageKey10.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey10
                Case DictionaryAddIn.MessageKey47.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey47
                Case DictionaryAddIn.Choice42.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice42
                Case DictionaryAddIn.Choice43.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice43
                Case DictionaryAddIn.Choice44.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice44
                Case DictionaryAddIn.Choice45.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice45
                Case DictionaryAddIn.Choice46.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice46
                Case DictionaryAddIn.Choice47.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice47
                Case DictionaryAddIn.Choice48.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice48
                Case DictionaryAddIn.Choice49.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice49
                Case DictionaryAddIn.Choice50.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice50
                Case DictionaryAddIn.MessageKey37.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey37
                Case DictionaryAddIn.MessageKey38.Replace("", "")
                    matchedOption = DictionaryAddIn.MessageKey38
                Case DictionaryAddIn.Choice53.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice53
                Case DictionaryAddIn.Choice54.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice54
                Case DictionaryAddIn.Choice55.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice55
                Case DictionaryAddIn.Choice56.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice56
                Case DictionaryAddIn.Choice57.Replace("", "")
                    matchedOption = DictionaryAddIn.Choice57
            End Select

            ' Returns the property's own value, not lookupText, so callers always receive the
            ' string as DictionaryAddIn holds it.
            Return matchedOption
        Catch ex As Exception
            ' Any exception while reading or comparing the options ends the lookup, for example a
            ' property that is Nothing. Every assignment is followed directly by leaving the
            ' Select and returning, so this path can only return the initial value.
            Return matchedOption
        End Try

    End Function
#End Region


End Class
End Namespace
