' Shared helpers read settings for the current company and for the server from the system database
' named by CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase. Each function opens the shared
' connection CO_sConn through CO_sConnOpen(True) and runs one query. It reads column 0 of the
' first row with a SqlDataReader, then closes the reader so the shared connection can serve the
' next command. Errors inside the Try blocks are caught and dropped, so callers get a default
' result instead of an exception.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.Dexterity.Applications
Namespace A
Public Class CO_advTitaniumGP_tgpInitialize
    Public Shared CO_TripleDes As New TripleDESCryptoServiceProvider
    Public Shared Function CO_HasMultiCurr() As Boolean
        Dim CO_cmdHasMc As New SqlCommand
        Dim CO_drHasMc As SqlDataReader
        Dim CO_HasMc As Integer = 0
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            With CO_cmdHasMc
                .CommandType = CommandType.Text
                .CommandText = "select count(*) from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.DYNAMIC_COMPANY_SETUP where COMPANY_ID = " & Dynamics.Globals.CompanyId.Value.ToString & " and ENABLE_MULTICURRENCY = 1"
                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_drHasMc = .ExecuteReader
                If CO_drHasMc.Read Then
                    CO_HasMc = CInt(CO_drHasMc(0))
                End If
                CO_drHasMc.Close()
            End With
            ' Any positive count means multicurrency is on. If the query throws, the empty Catch
            ' swallows it and the function ends without a Return, which yields the Boolean default
            ' False.
            Return CO_HasMc > 0
        Catch CO_err As Exception
        End Try
    End Function
    Public Shared Function CO_HasInterCompany() As Boolean
        Dim CO_cmdHasIC As New SqlCommand
        Dim CO_drHasIC As SqlDataReader
        Dim CO_HasIC As Integer = 0
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            With CO_cmdHasIC
                .CommandType = CommandType.Text
                .CommandText = "select count(*) from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.DYNAMIC_COMPANY_SETUP where COMPANY_ID = @CompanyId and ENABLE_INTERCOMPANY = 1"
                ' The numeric company id is bound as a parameter.
                .Parameters.AddWithValue("@CompanyId", Dynamics.Globals.CompanyId.Value)
                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_drHasIC = .ExecuteReader
                If CO_drHasIC.Read Then
                    CO_HasIC = CInt(CO_drHasIC(0))
                End If
                CO_drHasIC.Close()
            End With
            ' One or more matching rows gives True and zero gives False. A swallowed exception
            ' also ends in False, because the function falls through without a Return.
            If CO_HasIC <= 0 Then
                Return False
            Else
                Return True
            End If
        Catch CO_err As Exception
        End Try
    End Function

    Public Shared Function CO_CompanyCount() As Integer
        Dim CO_cmdCompanyCount As New SqlCommand
        Dim CO_drCompanyCount As SqlDataReader
        Dim CO_Count As Integer = 0
        Try
            CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
            With CO_cmdCompanyCount
                .CommandType = CommandType.Text
                .CommandText = "select count(*) from " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".dbo.Dynamic_COMPANY_SETUP"

                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_drCompanyCount = .ExecuteReader
                If CO_drCompanyCount.Read Then
                    CO_Count = CInt(CO_drCompanyCount(0))
                End If
                CO_drCompanyCount.Close()
            End With
        Catch CO_err As Exception
        Finally
            ' Assigning the result in Finally returns 0 when the query fails, or otherwise the
            ' number of setup rows, for example 3 rows gives 3.
            CO_CompanyCount = CO_Count
        End Try
    End Function
    Public Shared Function CO_SQLServerVersion() As String
        Dim CO_cmdServerVer As New SqlCommand
        Dim CO_drServerVer As SqlDataReader
        Dim CO_ServerVer As String = ""
        Dim CO_err As Exception
        ' The connection is opened before the Try, so a failure to open reaches the caller instead
        ' of being swallowed.
        CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
        Try
            With CO_cmdServerVer
                .CommandType = CommandType.Text
                .CommandText = "select @@VERSION"
                .Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
                CO_drServerVer = .ExecuteReader
                If CO_drServerVer.Read Then
                    CO_ServerVer = CStr(CO_drServerVer(0))

                End If
                CO_drServerVer.Close()
            End With
        Catch CO_err
        Finally
            ' The version text is XML-escaped in Finally, so a failed query still returns an empty
            ' string.
            CO_SQLServerVersion = System.Security.SecurityElement.Escape(CO_ServerVer)
        End Try
    End Function

End Class
End Namespace
