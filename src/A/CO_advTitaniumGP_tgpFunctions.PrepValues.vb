Imports System.Data.SqlClient
Namespace A
Partial Public Class CO_advTitaniumGP_tgpFunctions


    ''' <summary>
    ''' Prepares a string variable by removing carriage returns and line feeds, triming, left truncating to column width and any type of quotes.
    ''' </summary>
    ''' <param name="pValue">String to be prepared.</param>
    ''' <param name="pWidth">The number of bytes to return, based-1.</param>
    ''' <param name="pTruncPrefix">To be used if the string has been truncated.</param>
    ''' <remarks>Call from USP or other module</remarks>
    Public Shared Function CO_PrepString(ByVal pValue As String, ByVal pWidth As Integer, Optional ByVal pTruncPrefix As String = "") As String
        Try

            Dim tSwitch As Boolean
            Dim tValue As String

            tValue = pValue.Replace(Chr(34), "'")
            pValue = pValue.Replace(Chr(34), "'")
            pValue = pValue.Replace(Chr(10), " ")
            pValue = pValue.Replace(Chr(13), " ")
            pValue = pValue.Replace("|", " ")

            tSwitch = Left(pValue, pWidth) <> Chr(1) And (pValue.Trim.ToLower <> pTruncPrefix.Trim.ToLower)
            If tSwitch Then
                Select Case True
                    Case Else
                        Return """" & Replace(Left(pValue, pWidth), """", "''") & """"
                End Select
            Else
                Select Case True
                    Case pValue.Trim.ToLower <> pTruncPrefix.Trim.ToLower
                        Return "" & "''" & ""
                    Case pTruncPrefix.Trim.ToLower <> ""
                        Return "'" & pTruncPrefix & "'"
                    Case Else
                        Return Chr(1) & "''" & Chr(1)
                End Select
            End If
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Prepares sql values for sql statments removes carriage returns and line feeds, triming, left truncating to column width and any type of quotes.
    ''' </summary>
    ''' <param name="pValue">String to be prepared.</param>
    ''' <param name="pDefault">String passed by value to be used as a default.</param>
    ''' <remarks>Call from USP or other module</remarks>
    Public Shared Function CO_PrepDate(ByVal pValue As String, Optional ByVal pDefault As String = "") As String
        Try
            Dim tMessage As String
            Dim tDateTime As Date
            Dim tSwitch As Boolean
            Dim tValue As String

            pValue = pValue.Replace(Chr(34), "'")
            tValue = pValue.Replace(Chr(34), "'")
            pValue = pValue.Replace(Chr(10), " ")
            pValue = pValue.Replace(Chr(13), " ")
            pValue = pValue.Replace("|", " ")


            tSwitch = IsDate(pValue) = False
            If tSwitch Then
                Select Case True
                    Case pValue.Trim.Length = 8 And IsNumeric(pValue) And pValue.Contains("/")
                        'do nothing
                    Case pValue.Trim.Length = 7 And IsNumeric(pValue) And pValue.Contains("/") = False
                        Dim tString As String() = New String(4) {}
                        tString(0) = Left(pValue, 1)
                        tString(1) = "/"
                        tString(2) = Mid(pValue, 2, 2)
                        tString(3) = "/"
                        tString(4) = Mid(pValue, 4, 4)
                        pValue = String.Concat(tString)
                End Select
            End If

            If IsDate(pValue) Then
                tDateTime = Date.Parse(pValue)
                tMessage = tDateTime.ToString("M/d/yyyy")
            ElseIf pDefault.Trim <> "" Then
                tDateTime = Date.Parse(pDefault)
                tMessage = tDateTime.ToString("M/d/yyyy")
            Else
                tMessage = "NULL"
            End If
            Return tMessage
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Preps string to be used in SQL Statment. Removes carriage returns and line feeds, triming, left truncating to column width and any type of quotes. formats as account number GP
    ''' </summary>
    ''' <param name="pValue">String to be prepared.</param>
    ''' <param name="pDefault">String passed by value to be used as a default.</param>
    ''' <remarks>Call from USP or other module</remarks>
    Public Shared Function CO_PrepAccount(ByVal pValue As String, Optional ByVal pDefault As String = "") As Object
        Try
            Dim tSwitch As Boolean
            Dim tMessage As String = ""
            Dim tValue As String = ""
            Dim tSepValue As String = Microsoft.Dexterity.Applications.Dynamics.Globals.AccountSegmentSeperator.Value
            Dim tSepSet As String = tSepValue & tSepValue
            Dim t_SqlCmd As SqlCommand
            Dim t_SqlRdx As SqlDataReader

            ''replaces enconters

            pValue = pValue.Replace(Chr(34), "'")
            pValue = pValue.Replace(Chr(13), " ")
            pValue = pValue.Replace(Chr(10), " ")
            Dim ptemp As String = pValue
            'more replacements 
            Dim tBig As String = ptemp.Replace(tSepSet, String.Concat("", tSepValue, "", tSepValue, ""))
            Dim tchar2 As String = pValue.Replace("|", " ")
            pValue = tchar2


            Try

                tSwitch = pValue.Trim = ""
                If tSwitch Then
                    Select Case True
                        Case Else
                            Return pDefault
                    End Select
                End If
                tValue = pValue


                If CO_advTitaniumGP_TitaniumGP.CO_aAcctLength = 0 Then CO_advTitaniumGP_TitaniumGP.CO_InitAccountInfo()

                ' check for valid account length
                tSwitch = tValue.Trim.Length = (CO_advTitaniumGP_TitaniumGP.CO_aNumSegments + CO_advTitaniumGP_TitaniumGP.CO_aAcctLength) And tValue.Contains(tSepValue)
                Select Case True
                    Case tSwitch
                        Return tValue

                End Select

                'lookup number then format
                t_SqlCmd = New SqlCommand

                CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(False)
                t_SqlCmd.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                t_SqlCmd.CommandType = CommandType.Text
                t_SqlCmd.CommandText = "SELECT ACTNUMST FROM GL00105 WHERE REPLACE(ACTNUMST, @pSepValue, '') = @pValue" _
                                   & " AND LEN(REPLACE(ACTNUMST, @pSepValue, '')) = @pAcctLength"
                t_SqlCmd.Parameters.AddWithValue("@pValue", pValue.Trim)
                t_SqlCmd.Parameters.AddWithValue("@pSepValue", tSepValue)
                t_SqlCmd.Parameters.AddWithValue("@pAcctLength", CO_advTitaniumGP_TitaniumGP.CO_aAcctLength.ToString)

                t_SqlRdx = t_SqlCmd.ExecuteReader

                tSwitch = t_SqlRdx.Read
                Select Case tSwitch
                    Case True
                        tValue = CStr(t_SqlRdx.Item(0))
                End Select
                t_SqlRdx.Close()

                Return tValue
            Catch ex As Exception
                Return pValue
            End Try
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Prepares value to be used in SQL Statment as decimal amount. Removes carriage returns and line feeds, triming, left truncating to column width and any type of quotes.
    ''' </summary>
    ''' <param name="pValue">String to be prepared.</param>
    ''' <param name="pDefault">String passed by value to be used as a default.</param>
    ''' <remarks>Call from USP or other module</remarks>
    Public Shared Function CO_PrepAmount(ByVal pValue As String, Optional ByVal pDefault As String = "0", Optional ByVal pDecPlace As Integer = 2) As Object
        Try
            Dim tSwitch As Boolean
            Dim tReturn As Object
            Dim tValue As String

            ' replace Eneters 

            pValue = pValue.Replace(Chr(34), "'")
            tValue = pValue.Replace(Chr(34), "'")
            pValue = pValue.Replace(Chr(10), " ")
            pValue = pValue.Replace(Chr(13), " ")
            pValue = pValue.Replace("|", " ")

            tSwitch = pValue.Trim = "" Or pValue.Trim = Chr(13)
            Select Case True
                Case tSwitch
                    pValue = pDefault
                    tReturn = pValue
                    tSwitch = IsNumeric(pValue)
                    Select Case True
                        Case tSwitch
                            tReturn = FormatNumber(pValue, pDecPlace, TriState.False, TriState.False, TriState.False)
                    End Select
                Case Else
                    pValue = pValue.Trim()
                    pValue = pValue.Replace("$", "").Replace(",", "").Replace("\", "").Replace("/", "") _
                        .Replace("?", "").Replace("!", "").Replace("(", "").Replace(")", "") _
                        .Replace("<", "").Replace(">", "").Replace(";", "")

                    tSwitch = pValue = "**"
                    If tSwitch Then pValue = ""

                    tSwitch = CO_advTitaniumGP_TitaniumGP.CO_UseValFunction Or Not IsNumeric(pValue)
                    If tSwitch Then pValue = Str(Val(pValue))
                    pValue = FormatNumber(pValue.ToString, pDecPlace, TriState.True, TriState.False, TriState.False)
                    tReturn = pValue
            End Select
            Return tReturn
        Catch ex As Exception
            Throw
        End Try
    End Function
    ''' <summary>
    ''' Prepares value to be used in SQL Statment as Percent amount (Decimal). Removes carriage returns and line feeds, triming, left truncating to column width and any type of quotes.
    ''' </summary>
    ''' <param name="pValue">String to be prepared.</param>
    ''' <param name="pDefault">String passed by value to be used as a default.</param>
    ''' <remarks>Call from USP or other module</remarks>
    Public Shared Function CO_PrepPercent(ByVal pValue As String, Optional ByVal pDefault As String = "0", Optional ByVal pDecPlace As Integer = 2) As Object
        Try
            Dim tSwitch As Boolean
            Dim tReturn As Object
            Dim tValue As String

            tValue = pValue.Replace(Chr(34), "'")
            pValue = pValue.Replace(Chr(34), "'")
            pValue = pValue.Replace(Chr(10), " ")
            pValue = pValue.Replace(Chr(13), " ")
            pValue = pValue.Replace("|", " ")

            tSwitch = pValue.Trim = "" Or pValue.Trim = Chr(13)
            Select Case True
                Case tSwitch
                    pValue = pDefault
                    tReturn = pValue
                    tSwitch = IsNumeric(pValue)
                    Select Case True
                        Case tSwitch
                            tReturn = FormatNumber(pValue, pDecPlace, TriState.False, TriState.False, TriState.False)
                    End Select
                Case Else
                    pValue = pValue.ToUpper.Trim()
                    pValue = pValue.Replace(",", "").Replace("%", "").Replace("/", "").Replace("?", "") _
                        .Replace("!", "").Replace("(", "").Replace(")", "").Replace("<", "") _
                        .Replace(">", "").Replace(";", "")

                    tSwitch = pValue = "**"
                    If tSwitch Then pValue = ""

                    If Not IsNumeric(pValue) Then pValue = Str(Val(pValue))
                    pValue = FormatNumber(pValue, pDecPlace, TriState.False, TriState.False, TriState.False)
                    tReturn = pValue
            End Select
            Return tReturn
        Catch ex As Exception
            Throw
        End Try
    End Function
End Class
End Namespace
