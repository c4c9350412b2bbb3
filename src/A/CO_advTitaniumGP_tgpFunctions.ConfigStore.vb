' Writes and removes TitaniumGP configuration rows by building T-SQL text and running it on the
' shared connection held by CO_advTitaniumGP_TitaniumGP. Both functions pick their target table
' the same way. They use TGPadvSystemConfig in CO_TGPSystemDatabase when the uppercased, trimmed
' code or module plus "ADVNULL" is found by that class's Contains checks and CO_TGPADVConfigDYN is
' set. Otherwise they use TGPsystemConfig in the connection's current database. Neither function
' lets an exception escape; each returns a status string instead.
Imports System.Data.SqlClient

Namespace A
    Partial Public Class CO_advTitaniumGP_tgpFunctions

        ''' <summary>
        ''' Upserts one row: inserts the code/module/window key if no row matches, then sets its
        ''' field value. Returns "True" when TitaniumGP is disabled or anything fails, and otherwise
        ''' a COMPLETE or NOT PERFORMED status text.
        ''' </summary>
        Public Shared Function CO_tgpSaveConfig(ByRef varArgConfigCode As String, ByRef varArgConfigModule As String, Optional ByVal varArgWindowCode As String = "", Optional ByVal varArgFieldCode As String = "", Optional ByVal booArgCSSQLExecute As Boolean = True) As String

            ' Holds the returned status string, not a Boolean, despite its name.
            Dim boolError As String
            Dim cmdSql As SqlCommand
            Dim SqlException As SqlException
            Dim chrQuery As String

            'Verify whether TitaniumGP has been disabled (if so, exit this function)
            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                ' CStr(True) yields the text "True", which this function uses as its failure
                ' result.
                boolError = CStr(True)
                Return boolError
            End If

            'declare sql score objects to house sql text
            cmdSql = New SqlCommand

            'open advTitaniumGP connection 
            If booArgCSSQLExecute = True Then
                ' Runs only when the SQL will be executed. With the flag False the command never
                ' gets a connection, and only the query text is built.
                Call CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                cmdSql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            End If

            ' Any failure while building or running the SQL becomes a return value here, so
            ' callers must check the string rather than catch exceptions.
            Try
                'INIT VARIABLE
                If (varArgFieldCode.ToString.Trim.ToUpper = "STRING") Then
                    ' Only a value that trims and uppercases to STRING or DECIMAL is normalised,
                    ' so "  string " becomes "STRING". Other values pass through untouched. The
                    ' parameter is ByVal, so the caller's value does not change.
                    varArgFieldCode = "STRING"
                End If
                If (varArgFieldCode.ToString.Trim.ToUpper = "DECIMAL") Then
                    varArgFieldCode = "DECIMAL"
                End If

                'ESCAPE VALUES FOR SQL TEXT
                Dim sqlConfigCode As String = Replace(varArgConfigCode, "'", "''")
                ' Quotes are doubled so values can sit inside SQL literals. Only the module is
                ' right-trimmed: module "SALES  " with code "A'B" gives "SALES" and "A''B".
                Dim sqlConfigModule As String = Replace(RTrim(varArgConfigModule), "'", "''")
                Dim sqlWindowCode As String = Replace(varArgWindowCode, "'", "''")
                ' The field value is trimmed when it is placed in the UPDATE, so surrounding
                ' spaces are never stored.
                Dim sqlFieldCode As String = If(Replace(varArgFieldCode, "'", "''"), "")

                'BUILD SQL, DIFFERENT FOR GP FIELDS AND DYN FIELDS 
                If ((CO_advTitaniumGP_TitaniumGP.CO_TGPadvSystemConfigCodes.Contains(varArgConfigCode.ToUpper.Trim & "ADVNULL") Or CO_advTitaniumGP_TitaniumGP.CO_TGPadvSystemConfigWindows.Contains(varArgConfigModule.ToUpper.Trim & "ADVNULL")) And CO_advTitaniumGP_TitaniumGP.CO_TGPADVConfigDYN) Then
                    'DYNAMICS FIELDS 
                    chrQuery = "IF (SELECT COUNT(*) FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".[dbo].[TGPadvSystemConfig] WHERE [varTGPsystemConfigCode] = '" & sqlConfigCode & "' AND [varTGPsystemConfigModule] = N'" & sqlConfigModule & "' " & If((RTrim(varArgWindowCode) = ""), "", " AND [varTGPsystemConfigWindow] = N'" & sqlWindowCode & "'") & ") = 0" & vbCrLf & "INSERT INTO " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".[dbo].[TGPadvSystemConfig] ([varTGPsystemConfigCode], [varTGPsystemConfigModule], [varTGPsystemConfigWindow]) VALUES ('" & sqlConfigCode & "', N'" & sqlConfigModule & "', N'" & RTrim(sqlWindowCode) & "')" & vbCrLf & "UPDATE " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".[dbo].[TGPadvSystemConfig] SET [varTGPsystemConfigField] = N'" & sqlFieldCode.Trim() & "' WHERE [varTGPsystemConfigCode] = '" & sqlConfigCode & "' AND [varTGPsystemConfigModule] = N'" & sqlConfigModule & "' " & If((RTrim(varArgWindowCode) = ""), "", " AND [varTGPsystemConfigWindow] = N'" & sqlWindowCode & "'")
                Else
                    'GP FIELDS 
                    chrQuery = "IF (SELECT COUNT(*) FROM [dbo].[TGPsystemConfig] WHERE [varTGPsystemConfigCode] = '" & sqlConfigCode & "' AND [varTGPsystemConfigModule] = N'" & sqlConfigModule & "' " & If((RTrim(varArgWindowCode) = ""), "", " AND [varTGPsystemConfigWindow] = N'" & sqlWindowCode & "'") & ") = 0" & vbCrLf & "INSERT INTO [dbo].[TGPsystemConfig] ([varTGPsystemConfigCode], [varTGPsystemConfigModule], [varTGPsystemConfigWindow]) VALUES ('" & sqlConfigCode & "', N'" & sqlConfigModule & "', N'" & RTrim(sqlWindowCode) & "')" & vbCrLf & "UPDATE [dbo].[TGPsystemConfig] SET [varTGPsystemConfigField] = N'" & sqlFieldCode.Trim() & "' WHERE [varTGPsystemConfigCode] = '" & sqlConfigCode & "' AND [varTGPsystemConfigModule] = N'" & sqlConfigModule & "' " & If((RTrim(varArgWindowCode) = ""), "", " AND [varTGPsystemConfigWindow] = N'" & sqlWindowCode & "'")
                End If

                'PERFORM CHECK SQL
                If (booArgCSSQLExecute = True) Then
                    'SET SQL COMMAND 
                    cmdSql.CommandType = CommandType.Text
                    ' The batch runs a COUNT on the key, INSERTs the key when the count is zero,
                    ' and then UPDATEs the field. Running the UPDATE unconditionally means an
                    ' existing row is overwritten and a new row is filled in. With a blank window,
                    ' the window filter is left out of the COUNT and the UPDATE, so every window
                    ' row for that code and module is updated.
                    cmdSql.CommandText = chrQuery
                    ' A timeout of 0 makes ADO.NET wait without limit for the batch.
                    cmdSql.CommandTimeout = 0

                    'EXECUTE SQL 
                    Dim RowsAffected As Integer = cmdSql.ExecuteNonQuery()
                    boolError = "SALESORDERINV REMOVE AFTER IMPORT LINE COMPLETE"
                Else
                    ' The query is discarded unrun when execution is turned off.
                    boolError = "SALESORDERINV REMOVE AFTER IMPORT LINE NOT PERFORMED"
                End If

            Catch SqlException
                boolError = CStr(True)
            Catch ex As Exception
                boolError = CStr(True)
            Finally
                ' Only the command is disposed. The shared connection opened through CO_sConnOpen
                ' is not closed here.
                cmdSql.Dispose()
            End Try

            CO_tgpSaveConfig = boolError
        End Function

        ''' <summary>
        ''' Deletes rows matching code and module, narrowed by window and field when those are
        ''' non-blank. Unlike save, execution defaults to off, so a call that does not pass True
        ''' only builds the DELETE.
        ''' </summary>
        Public Shared Function CO_tgpDeleteConfig(ByRef varArgConfigCode As String, ByRef varArgConfigModule As String, Optional ByVal varArgWindowCode As String = "", Optional ByVal varArgFieldCode As String = "", Optional ByVal booArgCSSQLExecute As Boolean = False) As String

            Dim boolError As String
            Dim cmdSql As SqlCommand
            Dim SqlException As SqlException
            Dim chrQuery As String

            'Verify whether TitaniumGP has been disabled (if so, exit this function)
            If CO_advTitaniumGP_TitaniumGP.CO_DisabledTitaniumGP Then
                ' This path jumps past the Try, so no command object is created or disposed.
                boolError = "SALESORDERINV REMOVE AFTER IMPORT LINE NOT PERFORMED"
                GoTo CO_tgpDeleteConfig_Exit
            End If

            'declare sql score objects to house sql text
            cmdSql = New SqlCommand

            'open advTitaniumGP connection 
            If booArgCSSQLExecute = True Then
                Call CO_advTitaniumGP_TitaniumGP.CO_sConnOpen(True)
                cmdSql.Connection = CO_advTitaniumGP_TitaniumGP.CO_sConn
            End If

            Try

                'CONFIG CODE AND MODULE MUST BE SET TO FIND THE CONFIG TO DELETE 
                If (varArgConfigCode = "" Or varArgConfigModule = "") Then
                    ' Blank code or module stops the delete before any SQL is built, so an
                    ' unfiltered DELETE cannot be issued. The caller receives "DECIMAL" in this
                    ' case.
                    boolError = "DECIMAL"
                    ' Leaving the Try block by GoTo still runs the Finally, so cmdSql is disposed
                    ' before the exit label.
                    GoTo CO_tgpDeleteConfig_Exit
                End If

                'INIT VARIABLES 
                If (varArgFieldCode.ToString.Trim.ToUpper = "STRING") Then
                    varArgFieldCode = "STRING"
                End If
                If (varArgFieldCode.ToString.Trim.ToUpper = "DECIMAL") Then
                    varArgFieldCode = "DECIMAL"
                End If

                'ESCAPE VALUES FOR SQL TEXT
                Dim sqlConfigCode As String = Replace(varArgConfigCode, "'", "''")
                Dim sqlConfigModule As String = Replace(RTrim(varArgConfigModule), "'", "''")
                Dim sqlWindowCode As String = Replace(varArgWindowCode, "'", "''")
                ' The field value is not trimmed here, so it is matched as given once it is
                ' non-blank.
                Dim sqlFieldCode As String = Replace(varArgFieldCode, "'", "''")

                'BUILD SQL, DIFFERENT FOR GP FIELDS AND DYN FIELDS 
                If ((CO_advTitaniumGP_TitaniumGP.CO_TGPadvSystemConfigCodes.Contains(varArgConfigCode.ToUpper.Trim & "ADVNULL") Or CO_advTitaniumGP_TitaniumGP.CO_TGPadvSystemConfigWindows.Contains(varArgConfigModule.ToUpper.Trim & "ADVNULL")) And CO_advTitaniumGP_TitaniumGP.CO_TGPADVConfigDYN) Then
                    'DYN
                    chrQuery = "DELETE FROM " & CO_advTitaniumGP_TitaniumGP.CO_TGPSystemDatabase & ".[dbo].[TGPadvSystemConfig] WHERE [varTGPsystemConfigCode] = '" & sqlConfigCode & "' AND [varTGPsystemConfigModule] = N'" & sqlConfigModule & "' " & If((RTrim(varArgWindowCode) = ""), "", " AND [varTGPsystemConfigWindow] = N'" & sqlWindowCode & "'") & If((RTrim(varArgFieldCode) = ""), "", " AND [varTGPsystemConfigField] = N'" & sqlFieldCode & "' ")
                Else
                    'GP
                    chrQuery = "DELETE FROM [dbo].[TGPsystemConfig] WHERE [varTGPsystemConfigCode] = '" & sqlConfigCode & "' AND [varTGPsystemConfigModule] = N'" & sqlConfigModule & "' " & If((RTrim(varArgWindowCode) = ""), "", " AND [varTGPsystemConfigWindow] = N'" & sqlWindowCode & "'") & If((RTrim(varArgFieldCode) = ""), "", " AND [varTGPsystemConfigField] = N'" & sqlFieldCode & "' ")
                End If

                'PERFORM CHECK SQL
                If (booArgCSSQLExecute = True) Then
                    'SET SQL COMMAND 
                    cmdSql.CommandType = CommandType.Text
                    ' For code "X", module "M", blank window and field "STRING", the WHERE clause
                    ' filters on code, module and field only.
                    cmdSql.CommandText = chrQuery
                    cmdSql.CommandTimeout = 0

                    'EXECUTE SQL 
                    cmdSql.ExecuteNonQuery()
                    ' Success is reported whatever the row count, including when nothing matched.
                    boolError = "SALESORDERINV REMOVE AFTER IMPORT LINE COMPLETE"
                Else
                    boolError = "SALESORDERINV REMOVE AFTER IMPORT LINE NOT PERFORMED"
                End If

            Catch SqlException
                ' Failures return the same text as a skipped run, so callers cannot tell an error
                ' from execution being off.
                boolError = "SALESORDERINV REMOVE AFTER IMPORT LINE NOT PERFORMED"
            Catch ex As Exception
                boolError = "SALESORDERINV REMOVE AFTER IMPORT LINE NOT PERFORMED"
            Finally
                cmdSql.Dispose()
            End Try

CO_tgpDeleteConfig_Exit:
            ' Every path, including the early jumps, passes through this single assignment of the
            ' result.
            CO_tgpDeleteConfig = boolError

        End Function

    End Class
End Namespace
