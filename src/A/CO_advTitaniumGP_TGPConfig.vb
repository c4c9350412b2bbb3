' Creates SQL Server objects for a set of business modules and seeds system data, then separately
' decides whether a module path may be used based on script files near the running assembly.
' CO_CreateSQLObjects reads the Companies table to turn the |-separated CO_ModuleName into a list
' of module names. For each module it fills a string array with one batch per element and runs the
' array in order on one SqlCommand over CO_sConn, moving a progress form as it goes. A second
' batch list and a run of image and config inserts follow the module loop. Any exception ends the
' run, writes the error text, the build count, the last statement and the current module into
' CO_ErrorMessage, and returns False. Two private helpers escape names and literals for every
' statement built.
Imports A.CO_advTitaniumGP_TitaniumGP
Imports Microsoft.Dexterity.Applications
Imports A.CO_advTitaniumGP_tgpFunctions

Namespace A
''' <summary>
''' The two public fields are the only state kept after a call returns, so a caller reads them after
''' CO_CreateSQLObjects returns False.
''' </summary>
Public Class CO_advTitaniumGP_TGPConfig

#Region "--- CO_SQLString ----------------------------------------------------------------------------------"
    ''' <summary>
    ''' Set to each statement just before it runs and cleared to "" when a batch list finishes, so
    ''' an error raised between batches or during the image and config inserts reports an empty SQL
    ''' line.
    ''' </summary>
    Public CO_SQLString As String
#End Region
#Region "--- CO_ErrorMessage -------------------------------------------------------------------------------"
    ''' <summary>
    ''' Cleared near the start of each call and filled only in the Catch block, so a successful call
    ''' leaves it as "".
    ''' </summary>
    Public CO_ErrorMessage As String
#End Region
#Region "--- CO_CreateSQLObjects ---------------------------------------------------------------------------"
    ''' <summary>
    ''' Returns a Boolean boxed as Object: True when all statements ran or when the module list is
    ''' blank, and False after any exception. CO_ModuleName is a list of keys, each followed by "|",
    ''' that are matched against the first column of Companies.
    ''' </summary>
    Public Function CO_CreateSQLObjects(ByVal CO_ModuleName As String, Optional ByVal CO_ShowMessage As Boolean = True) As Object

        ' Intercompany id of the current company; it goes into one procedure name, a DYNAMICS
        ' table name, the CMPANYID filters of the per-company cleanup procedures and the progress
        ' form name.
        Dim CO_FromCompany As String
        Dim CO_SQLCommand As SqlClient.SqlCommand = Nothing
        ' Statement buffer with one batch per element; because each element goes to its own
        ' ExecuteNonQuery, every CREATE PROCEDURE and CREATE TRIGGER starts its own batch.
        Dim CO_SQLObjects() As String = Nothing
        Dim CO_SQLDataReader As SqlClient.SqlDataReader = Nothing
        ' Module for which CO_WithMaint last turned 1; read by the toggle in the second inner
        ' loop.
        Dim CO_LastMaintModule As String = Nothing
        Dim CO_BusinessModule As String = Nothing
        Dim CO_WithMaint As Boolean = Nothing
        Dim CO_SelectedPicture() As Byte = Nothing
        Dim CO_ImageToSave As IO.MemoryStream = Nothing
        ' Module names read from Companies, always followed by a "" element that ends both the
        ' outer loop and the inner loops.
        Dim CO_SQLObjects2() As String = Nothing
        ' X indexes the statement being run; Y counts the statements being built and is the value
        ' reported as Index in the error text.
        Dim X As Integer = Nothing
        Dim Y As Integer = Nothing

        CO_SQLCommand = New SqlClient.SqlCommand
        ' An upper bound of 15419 gives 15420 slots. One module fills 17 + 6n slots for n list
        ' entries, and the run reads one slot past them, so up to 2567 entries fit.
        ReDim CO_SQLObjects(15419)
        CO_LastMaintModule = ""

        ' Created before the Try so the Finally block can close it on every path, including the
        ' early exit for a blank module list.
        Dim CO_frmProgressBar = New CO_advTitaniumGP_frmProgressBar

        ' Start state for the toggle in the second inner loop.
        CO_WithMaint = 0

        ' Set before the Try so the blank-list exit below returns True even though nothing is
        ' built.
        CO_CreateSQLObjects = True

        Try

            CO_sConnOpen(1)

            CO_ErrorMessage = ""

            ' With a blank or whitespace-only list, nothing is read or created. The Finally block
            ' still closes the form, which was never shown, and resets CO_CheckingConfig.
            If CO_ModuleName.Trim = "" Then
                Exit Function
            End If
            ' Read from the Dexterity application globals, and trimmed because it is concatenated
            ' into names and literals.
            CO_FromCompany = Dynamics.Globals.IntercompanyId.Value.ToString.Trim

            CO_sConnOpen(1)

            CO_SQLCommand.Connection = CO_sConn
            CO_SQLCommand.CommandType = CommandType.Text
            ' Every row of Companies is read, but only columns 0 and 1 are used, by ordinal
            ' position, so the column order of that table matters here.
            CO_SQLCommand.CommandText = "SELECT * FROM [" & CO_TGPSystemDatabase & "].[dbo].[Companies]"
            ' A CommandTimeout of 0 makes ADO.NET wait without limit. It is set again before each
            ' statement the loops run.
            CO_SQLCommand.CommandTimeout = 0
            CO_SQLDataReader = CO_SQLCommand.ExecuteReader

            ' The list always keeps a "" at its last index so the loops that walk it can stop
            ' there.
            Y = 0
            ReDim CO_SQLObjects2(0)
            CO_SQLObjects2(0) = ""
            Do While CO_SQLDataReader.Read
                ' A row qualifies when its column 0 value plus "|" occurs as a substring of
                ' CO_ModuleName and its column 1 is not blank. Example: list "AB|EF|" with rows
                ' (AB, T1), (CD, T2), (EF, T3) and (GH, "") gives {T1, T3, ""}.
                If CO_ModuleName.Contains(CO_SQLDataReader.Item(0).ToString.Trim & "|") And CO_SQLDataReader.Item(1).ToString.Trim <> "" Then
                    ' Each match grows the array by one element, so the "" sentinel moves to the
                    ' new last index: after two matches the array is {T1, T3, ""}.
                    ReDim Preserve CO_SQLObjects2(Y + 1)
                    CO_SQLObjects2(Y) = CO_SQLDataReader.Item(1)
                    CO_SQLObjects2(Y + 1) = ""
                    Y = Y + 1
                End If
            Loop
            ' Closed before any other command runs on the connection, because a SqlConnection
            ' allows only one open reader unless multiple active result sets are enabled.
            CO_SQLDataReader.Close()
            CO_SQLDataReader = Nothing

            CO_frmProgressBar.Name = "CO_frmProgressBar - advTitanium.TGP.CONFIG - CO_" & CO_FromCompany


            CO_frmProgressBar.CO_InAThread = 0
            CO_frmProgressBar.Show()
            ' Lets the newly shown form paint before the blocking statements start.
            Application.DoEvents()

            ' The procedures below are created with these options. They are set on the session in a
            ' batch of their own, as CREATE PROCEDURE must be the first statement of its batch.
            CO_SQLCommand.CommandText = "SET ANSI_NULLS ON SET QUOTED_IDENTIFIER OFF"
            CO_SQLCommand.ExecuteNonQuery()

            ' One pass per module name. Each pass rebuilds and runs its own statement list, so a
            ' failure stops the whole run with the earlier modules' objects already in place.
            For Each CO_BusinessModule In CO_SQLObjects2
                If CO_BusinessModule.Trim = "" Then
                    Exit For
                End If
                Dim CO_BMId As String = CO_QuoteIdentifier(CO_BusinessModule)
                Dim CO_BMLit As String = CO_QuoteLiteral(CO_BusinessModule)
                Dim CO_BMIdLit As String = CO_QuoteLiteral(CO_BMId)
                Dim CO_BMNote As String = CO_BMId.Replace("*/", "* /")
                '-----------------------
                '--- the Company Modules
                '-----------------------
                ReDim CO_SQLObjects(15419)
                Y = 0
                ' SELECT INTO from CompanySample with CMPANYID '0' creates the module table with
                ' CompanySample's columns and copies its '0' rows. The sysobjects check on the
                ' bare name skips this when any object of that name already exists.
                CO_SQLObjects(Y) = "" _
& "if not exists (SELECT name FROM [" & CO_TGPSystemDatabase & "].[dbo].[sysobjects] " _
& "WHERE name = '" & CO_BMLit & "') " _
& "select * " _
& "into [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] " _
& "from [" & CO_TGPSystemDatabase & "].[dbo].[CompanySample] " _
& "where CMPANYID = '0' "
                ' Keeps the form responsive while the list is built.
                Application.DoEvents()
                Y = Y + 1

                ' The inner loop walks the same list as the outer loop. Each module table
                ' therefore gets one pair of triggers per list entry: 3 entries give 6 triggers
                ' per table and 18 across all three tables. Both name forms, TR<entry><module> and
                ' TR<entry>_<module>, are dropped first because CREATE TRIGGER raises an error
                ' when the name already exists. A trigger name takes no database, so each trigger
                ' statement runs in the TGP system database through its sp_executesql.
                For Each CO2 In CO_SQLObjects2
                    If CO2.Trim = "" Then
                        Exit For
                    End If
                    Dim CO_C2Id As String = CO_QuoteIdentifier(CO2)
                    Dim CO_C2IdLit As String = CO_QuoteLiteral(CO_C2Id)
                    ' The whole statement is quoted once more for the outer N'...', so names
                    ' quoted for the inner object_id literal are doubled twice. An entry x'y is
                    ' written as x''''y, sp_executesql receives x''y, and object_id sees x'y.
                    CO_SQLObjects(Y) = "EXEC [" & CO_TGPSystemDatabase & "].[dbo].[sp_executesql] N'" & CO_QuoteLiteral("" _
& "if exists (select * from [" & CO_TGPSystemDatabase & "].[dbo].sysobjects where id = object_id(N'[" & CO_TGPSystemDatabase & "].[dbo].[TR" & CO_C2IdLit & CO_BMIdLit & "]') and OBJECTPROPERTY(id, N'IsTrigger') = 1) " _
& "drop trigger [dbo].[TR" & CO_C2Id & CO_BMId & "]") & "'"
                    Y = Y + 1

                    CO_SQLObjects(Y) = "EXEC [" & CO_TGPSystemDatabase & "].[dbo].[sp_executesql] N'" & CO_QuoteLiteral("" _
& "if exists (select * from [" & CO_TGPSystemDatabase & "].[dbo].sysobjects where id = object_id(N'[" & CO_TGPSystemDatabase & "].[dbo].[TR" & CO_C2IdLit & "_" & CO_BMIdLit & "]') and OBJECTPROPERTY(id, N'IsTrigger') = 1) " _
& "drop trigger [dbo].[TR" & CO_C2Id & "_" & CO_BMId & "]") & "'"
                    Y = Y + 1
                Next

                ' ERRORCODE int and ERRORMESSAGE varchar(2000) are the columns that the procedures
                ' and triggers below read and write. The syscolumns checks turn each ALTER into a
                ' no-op when the column already exists.
                CO_SQLObjects(Y) = "" _
& "if not exists (select name from [" & CO_TGPSystemDatabase & "].[dbo].syscolumns where id = object_id('[" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMIdLit & "]') and name = 'ErrorCode') " _
& "ALTER TABLE [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] ADD [ERRORCODE] [int] NULL "
                Y = Y + 1
                CO_SQLObjects(Y) = "" _
& "if not exists (select name from [" & CO_TGPSystemDatabase & "].[dbo].syscolumns where id = object_id('[" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMIdLit & "]') and name = 'ErrorMessage') " _
& "ALTER TABLE [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] ADD [ERRORMESSAGE] [varchar] (2000) NULL "
                Y = Y + 1

                ' _Sync is the one procedure in this list that is dropped before its CREATE. The
                ' other procedures below are created without a drop.
                CO_SQLObjects(Y) = "" _
& "if exists (select * from [" & CO_TGPSystemDatabase & "].[dbo].sysobjects where id = object_id(N'[dbo].[adv_" & CO_BMIdLit & "_Sync]') and OBJECTPROPERTY(id, N'IsProcedure') = 1) " _
& "DROP PROCEDURE [dbo].[adv_" & CO_BMId & "_Sync]"
                Y = Y + 1

                ' The procedure name carries no database, so it is created in the connection's
                ' current database, while its body names the TGP database explicitly. NOT LIKE ''
                ' is true for every non-empty message, so every CMPANYID '0' row with a message is
                ' reset to ''.
                CO_SQLObjects(Y) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "_Sync]    Script Date: 11/25/2009 18:19:05 ******/ " _
& "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "_Sync] " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "UPDATE [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] SET ERRORMESSAGE = '' " _
& "WHERE " _
& "(ERRORMESSAGE like '%Violation of PRIMARY KEY constraint%' " _
& "OR " _
& "ERRORMESSAGE not like '') " _
& "and CMPANYID = '0' " _
& "END"
                Y = Y + 1

                ' Same body, applied to the <module>AUD table. Deferred name resolution lets this
                ' CREATE succeed without that table, but the table must exist when the procedure
                ' runs.
                CO_SQLObjects(Y) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "AUD_Sync]    Script Date: 11/25/2009 18:19:05 ******/ " _
& "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "AUD_Sync] " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "UPDATE [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "AUD] SET ERRORMESSAGE = '' " _
& "WHERE " _
& "(ERRORMESSAGE like '%Violation of PRIMARY KEY constraint%' " _
& "OR " _
& "ERRORMESSAGE not like '') " _
& "and CMPANYID = '0' " _
& "END"
                Y = Y + 1

                ' The next six statements are placed at Y+0 to Y+5 and Y moves by 6 afterwards, so
                ' adding or removing one here means changing that offset too. The two _Del
                ' procedures remove CMPANYID '0' rows whose ERRORMESSAGE is exactly '', which
                ' includes the rows _Sync has reset.
                CO_SQLObjects(Y + 0) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "AUD_Del]    Script Date: 11/25/2009 18:19:05 ******/ " _
& "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "AUD_Del] " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "DELETE FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "AUD] " _
& "WHERE " _
& "ERRORMESSAGE = '' and CMPANYID = '0' " _
& "END"
                CO_SQLObjects(Y + 1) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "_Del]    Script Date: 11/25/2009 18:19:05 ******/ " _
& "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "_Del] " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "DELETE FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] " _
& "WHERE ERRORMESSAGE = '' and CMPANYID = '0' " _
& "END"
                ' Returns its result through @O_Count. Its filter is the same as _Sync's, so it
                ' counts the rows _Sync would reset.
                CO_SQLObjects(Y + 2) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "_Count_AUD]    Script Date: 11/25/2009 18:19:05 ******/ " _
& "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "_Count_AUD] " _
& "@O_Count int output " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "select @O_Count = count(*) from [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "AUD] " _
& "WHERE " _
& "(ERRORMESSAGE like '%Violation of PRIMARY KEY constraint%' " _
& "OR " _
& "ERRORMESSAGE not like '') " _
& "and CMPANYID = '0' " _
& "END"

                ' Redefines _Count_AUD with the same body right after its CREATE, as a separate
                ' batch.
                CO_SQLObjects(Y + 3) = "" _
& "ALTER PROCEDURE [adv_" & CO_BMId & "_Count_AUD]" _
& "@O_Count int output " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "select @O_Count = count(*) from [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "AUD] " _
& "WHERE " _
& "(ERRORMESSAGE like '%Violation of PRIMARY KEY constraint%' " _
& "OR " _
& "ERRORMESSAGE not like '') " _
& "and CMPANYID = '0' " _
& "END"

                ' Without a [dbo] prefix, the procedure goes into the default schema of the
                ' connection's user.
                CO_SQLObjects(Y + 4) = "" _
& "CREATE PROCEDURE [adv_" & CO_BMId & "_Count]" _
& "@O_Count int output " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "select @O_Count = count(*) from [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] " _
& "WHERE " _
& "(ERRORMESSAGE like '%Violation of PRIMARY KEY constraint%' " _
& "OR " _
& "ERRORMESSAGE not like '') " _
& "and CMPANYID = '0' " _
& "END"
                ' Runs _Count and selects its value as a column named after the module.
                ' ExecuteNonQuery discards the result set, so the only effect is that the
                ' procedure runs.
                CO_SQLObjects(Y + 5) = "" _
& "declare @Count int " _
& "exec @count=[adv_" & CO_BMId & "_Count] @O_Count = @Count output " _
& "select CMPANYNAME , [" & CO_BMId & "] = @Count " _
& "from [" & CO_TGPSystemDatabase & "].[dbo].[CompanySample] " _
& "where companyid = '0' "

                Y = Y + 6

                ' Removes CMPANYID '0' rows that hold a primary-key-violation message, where the
                ' _Del procedures remove rows with an empty message.
                CO_SQLObjects(Y) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "_Cleanup]    Script Date: 11/25/2009 18:19:05 ******/ " _
& "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "_Cleanup] " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "DELETE FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] " _
& "WHERE ERRORMESSAGE like '%Violation of PRIMARY KEY constraint%' " _
& "and CMPANYID = '0' " _
& "END"

                CO_SQLObjects(Y + 1) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "AUD_Cleanup]    Script Date: 11/25/2009 18:19:05 ******/ " _
& "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "AUD_Cleanup] " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "DELETE FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "AUD] " _
& "WHERE ERRORMESSAGE = '' and CMPANYID = '0' " _
& "END"
                ' Redefines _AUD_Cleanup with the same body right after its CREATE.
                CO_SQLObjects(Y + 2) = "" _
& "ALTER PROCEDURE [dbo].[adv_" & CO_BMId & "AUD_Cleanup] " _
& "AS " _
& "SET LOCK_TIMEOUT 0 " _
& "BEGIN " _
& "DELETE FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "AUD] " _
& "WHERE ERRORMESSAGE = '' and CMPANYID = '0' " _
& "END"

                Y = Y + 3

                ' Second pass over the same list. Each entry is used as a table name in the
                ' DYNAMICS database, joined on CMPANYID = INTERID, and adds four statements, so Y
                ' grows by 4 per entry.
                For Each CO2 In CO_SQLObjects2
                    If CO2.Trim = "" Then
                        Exit For
                    End If
                    ' CO_WithMaint is 1 only on the first inner pass for a module different from
                    ' CO_LastMaintModule, and that pass records the module in CO_LastMaintModule.
                    ' With two or more entries this means 1 on the first entry and 0 afterwards.
                    ' With a single entry the value stays 1 into the next module and becomes 0
                    ' there, so it alternates between modules.
                    CO_WithMaint = IIf(CO_BusinessModule <> CO_LastMaintModule _
                        And CO_WithMaint = 0, 1, 0)
                    If CO_WithMaint Then
                        CO_LastMaintModule = CO_BusinessModule
                    End If

                    Dim CO_C2Id As String = CO_QuoteIdentifier(CO2)
                    Dim CO_C2Note As String = CO_C2Id.Replace("*/", "* /")

                    ' Fires on any UPDATE of the module table and rewrites every row of the table
                    ' that joins to the entry's table with CMPANYID not '0' and LINESEQ 16384, not
                    ' only the updated rows. For company name X1 the message reads "Record in [X1]
                    ' is open. ", then the date text, then adv_ and the module name, with
                    ' ERRORCODE 904.
                    CO_SQLObjects(Y) = "EXEC [" & CO_TGPSystemDatabase & "].[dbo].[sp_executesql] N'" & CO_QuoteLiteral("" _
                    & "CREATE TRIGGER [dbo].[TR" & CO_C2Id & CO_BMId & "]" _
                    & " ON [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] " _
                    & "FOR UPDATE AS " _
                    & "SET LOCK_TIMEOUT 0 " _
                    & "BEGIN UPDATE a " _
                    & "SET a.ERRORCODE = 904 , a.ERRORMESSAGE = " _
                    & "'Record in ['+ " _
                        & " b.CMPNYNAM COLLATE SQL_Latin1_General_CP1_CI_AS + '] is open. ' + CONVERT(VARCHAR,GETDATE()) +' adv_" & CO_BMLit & "' COLLATE SQL_Latin1_General_CP1_CI_AS " _
                    & "FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] a JOIN DYNAMICS.[dbo].[" & CO_C2Id & "]" _
                    & " b " _
                    & "ON a.CMPANYID = b.INTERID " _
                    & "WHERE a.CMPANYID <> '0' AND LINESEQ = 16384 END") & "'"
                    Y = Y + 1
                    ' Same body under the underscore form of the name, so the table gets two
                    ' identical triggers per entry, and both fire on each update.
                    CO_SQLObjects(Y) = "EXEC [" & CO_TGPSystemDatabase & "].[dbo].[sp_executesql] N'" & CO_QuoteLiteral("" _
                    & "CREATE TRIGGER [dbo].[TR" & CO_C2Id & "_" & CO_BMId & "]" _
                    & " ON [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] " _
                    & "FOR UPDATE AS " _
                    & "SET LOCK_TIMEOUT 0 " _
                    & "BEGIN UPDATE a " _
                    & "SET a.ERRORCODE = 904 , a.ERRORMESSAGE = " _
                    & "'Record in ['+ " _
                        & " b.CMPNYNAM COLLATE SQL_Latin1_General_CP1_CI_AS + '] is open. ' + CONVERT(VARCHAR,GETDATE()) +' adv_" & CO_BMLit & "' COLLATE SQL_Latin1_General_CP1_CI_AS " _
                    & "FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] a JOIN DYNAMICS.[dbo].[" & CO_C2Id & "]" _
                    & " b " _
                    & "ON a.CMPANYID = b.INTERID " _
                    & "WHERE a.CMPANYID <> '0' AND LINESEQ = 16384 END") & "'"
                    Y = Y + 1

                    ' Clears the rows that carry the triggers' "Record in [<company name>] is
                    ' open. " prefix, taking the name from the joined row, where ROWCNT is not 0.
                    ' ERRORCODE = '' stores 0 in the int column. COLLATE avoids a
                    ' collation-conflict error when the two databases differ.
                    CO_SQLObjects(Y) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "_Sync_" & CO_C2Note & "]    Script Date: 11/25/2009 18:19:05 ******/ " _
                        & "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "_Sync_" & CO_C2Id & "] " _
                    & "AS " _
                    & "SET LOCK_TIMEOUT 0 " _
                    & "BEGIN " _
                        & "UPDATE a SET ERRORCODE = '' " _
                            & ", ERRORMESSAGE = '' " _
                        & "FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] a JOIN DYNAMICS.[dbo].[" & CO_C2Id & "] b ON a.CMPANYID = b.INTERID " _
                    & "WHERE ERRORMESSAGE like '" _
                        & "Record in [' + b.CMPNYNAM COLLATE SQL_Latin1_General_CP1_CI_AS + '] is open. %'" _
                        & " and ROWCNT <> 0 " _
                    & "END"
                    Y = Y + 1

                    ' Deletes the trigger-marked rows instead of clearing them, limited to
                    ' CMPANYID equal to the company id read at the start.
                    CO_SQLObjects(Y) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "_Cleanup_" & CO_C2Note & "]    Script Date: 11/25/2009 18:19:05 ******/ " _
                        & "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "_Cleanup_" & CO_C2Id & "] " _
                        & "AS " _
                        & "SET LOCK_TIMEOUT 0 " _
                        & "BEGIN " _
                        & "delete a " _
                        & "from [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] " _
                        & "a join DYNAMICS.dbo.[" & CO_C2Id & "] b on a.CMPANYID = b.INTERID " _
                        & "where a.ERRORMESSAGE like 'Record in [' + b.CMPNYNAM COLLATE SQL_Latin1_General_CP1_CI_AS + '] is open. %'" _
                        & "and a.CMPANYID='" & CO_FromCompany & "' " _
                        & "end"
                    Y = Y + 1

                Next

                ' Built like the per-entry cleanup, but it joins to the DYNAMICS table named after
                ' the current company id, and its own name ends with that id.
                CO_SQLObjects(Y) = "/****** Object  StoredProcedure [dbo].[adv_" & CO_BMNote & "_Cleanup_" & CO_FromCompany & "]    Script Date: 11/26/2009 08:35:43 ******/ " _
                    & "CREATE PROCEDURE [dbo].[adv_" & CO_BMId & "_Cleanup_" & CO_FromCompany & "] " _
                & "AS " _
                & "SET LOCK_TIMEOUT 0 " _
                & "BEGIN " _
                    & "DELETE a " _
                    & "FROM [" & CO_TGPSystemDatabase & "].[dbo].[" & CO_BMId & "] a JOIN DYNAMICS.[dbo].[" & CO_FromCompany & "] b ON a.CMPANYID = b.INTERID " _
                    & "WHERE a.ERRORMESSAGE LIKE 'Record in [' + b.CMPNYNAM COLLATE SQL_Latin1_General_CP1_CI_AS + '] is open. %' AND a.CMPANYID='" & CO_FromCompany & "' " _
                & "END"
                Y = Y + 1

                ' Same count query as in the block of six above, except that it compares companyid
                ' with the number 0 rather than the string '0'.
                CO_SQLObjects(Y) = "DECLARE @Count int EXEC @count=[adv_" & CO_BMId & "_Count] @O_Count = @Count OUTPUT " _
                    & "SELECT CMPANYNAME " _
                    & ", [" & CO_BMId & "] = @Count FROM [" & CO_TGPSystemDatabase & "].[dbo].[CompanySample] " _
                    & "WHERE companyid = 0"
                Y = Y + 1

                ' Y is the number of slots filled; slot Y itself is empty and skipped, so the
                ' bar's last value is Y - 1.
                CO_frmProgressBar.CO_ProgressBar1.Maximum = Y
                ' Runs the statements in build order, which matters because the table and its
                ' columns must exist before the ALTERs and triggers use them. Slots that are
                ' Nothing or blank are skipped. There is no transaction, so a failure leaves the
                ' objects created by earlier statements.
                For X = 0 To Y
                    If CO_SQLObjects(X) Is Nothing = True Then
                        Continue For
                    End If
                    If CO_SQLObjects(X).Trim = "" = True Then
                        Continue For
                    End If

                    CO_SQLCommand.CommandText = CO_SQLObjects(X)
                    CO_SQLString = CO_SQLObjects(X)
                    CO_SQLCommand.CommandTimeout = 0
                    CO_SQLCommand.ExecuteNonQuery()

                    CO_frmProgressBar.CO_ProgressBar1.Value = X
                Next

            Next

            ' Cleared so that an error outside a run does not report the module's last statement.
            CO_SQLString = ""

            ' Server-wide statements reuse the same buffer, starting again from index 0.
            Y = 0
            ' Copies CompanySample, with its CMPANYID '0' rows, from CO_MateriaSystemDatabase when
            ' the TGP database lacks it and the other database has it.
            CO_SQLObjects(Y) = "" _
                & "if not exists (SELECT name from [" & CO_TGPSystemDatabase & "].[dbo].[sysobjects] " _
                & "WHERE name = 'CompanySample') " _
                & "if exists (SELECT name from [" & CO_MateriaSystemDatabase & "].[dbo].[sysobjects] " _
                & "WHERE name = 'CompanySample') " _
                & "SELECT * into [" & CO_TGPSystemDatabase & "].[dbo].[CompanySample] " _
                & "from [" & CO_MateriaSystemDatabase & "].[dbo].[CompanySample] " _
                & "where CMPANYID = '0'"
            Y = Y + 1

            ' The first two entries are alternatives. The first copies Companies_AUD with its rows
            ' when the other database has it; the second runs only if Companies_AUD is still
            ' missing and creates an empty table shaped like the other database's Companies. The
            ' third sends, through sp_executesql, an INSERT trigger on the TGP Companies table
            ' that lists twenty Companies_AUD columns and the matching inserted columns.
            Dim CO_SQLObjects6() As String = {"" _
                    & "if not exists (SELECT name " _
                    & "from [" & CO_TGPSystemDatabase & "].[dbo].[sysobjects] " _
                    & "WHERE name = 'Companies_AUD') " _
                    & "if exists (SELECT name " _
                    & "from [" & CO_MateriaSystemDatabase & "].[dbo].[sysobjects] " _
                    & "WHERE name = 'Companies_AUD') " _
                    & "SELECT * into [" & CO_TGPSystemDatabase & "].[dbo].[Companies_AUD] " _
                    & "from [" & CO_MateriaSystemDatabase & "].[dbo].[Companies_AUD]", "" _
                    & "if not exists (SELECT name " _
                    & "from [" & CO_TGPSystemDatabase & "].[dbo].[sysobjects] " _
                    & "WHERE name = 'Companies_AUD') " _
                    & "SELECT TOP 0 * into [" & CO_TGPSystemDatabase & "].[dbo].[Companies_AUD] " _
                    & "from [" & CO_MateriaSystemDatabase & "].[dbo].[Companies]", "EXEC [" & CO_TGPSystemDatabase & "].[dbo].[sp_executesql] N'" & CO_QuoteLiteral("" _
                    & "create trigger [dbo].[TRInsCompanies] on [" _
                & CO_TGPSystemDatabase & "].[dbo].[Companies] for INSERT AS SET LOCK_TIMEOUT 0 " _
                    & "begin insert into [" & CO_TGPSystemDatabase & "].[dbo].[Companies_AUD] " _
                    & "([INTERID] " _
                    & ", [CMPNYNAM] " _
                    & ", [TRXBDB] " _
                    & ", [CMPDBNAM] " _
                    & ", [Allow_Purge] " _
                    & ", [Allow_Analytical_Accounting_Entries] " _
                    & ", [Inactive] " _
                    & ", [Clear_Register] " _
                    & ", [LastChangeDateTime] " _
                    & ", [CreationDateTime] " _
                    & ", [PrimaryServer] " _
                    & ", [SecondaryServer] " _
                    & ", [CMPGroup] " _
                    & ", [Project_Accounting_Active] " _
                    & ", [ERRORCODE] " _
                    & ", [ERRORMESSAGE] " _
                    & ", [AUDRECID] " _
                    & ", [AUDTIME] " _
                    & ", [AUDSERIALVALUE] " _
                    & ", [AUDRECTYPEID]) " _
                    & "values " _
                    & "  (inserted.INTERID " _
                    & ", inserted.CMPNYNAM " _
                    & ", inserted.TRXBDB " _
                    & ", inserted.CMPDBNAM " _
                    & ", inserted.Allow_Purge " _
                    & ", inserted.Allow_Analytical_Accounting_Entries " _
                    & ", inserted.Inactive " _
                    & ", inserted.Clear_Register " _
                    & ", inserted.LastChangeDateTime " _
                    & ", inserted.CreationDateTime " _
                    & ", inserted.PrimaryServer " _
                    & ", inserted.SecondaryServer " _
                    & ", inserted.CMPGroup " _
                    & ", inserted.Project_Accounting_Active " _
                    & ", inserted.ERRORCODE " _
                    & ", inserted.ERRORMESSAGE " _
                    & ", inserted.AUDRECID " _
                    & ", inserted.AUDTIME " _
                    & ", inserted.AUDSERIALVALUE " _
                    & ", inserted.AUDRECTYPEID)" _
                    & " end") & "'"}

            ' The three entries are added only when CO_MateriaSystemDatabase is not empty. In that
            ' case Y goes from 1 to 4, and otherwise it stays at 1.
            For X = 0 To 2
                If CO_MateriaSystemDatabase <> "" Then
                    If CO_SQLObjects6(X).Trim = "" Then
                        Exit For
                    End If
                    CO_SQLObjects(Y) = CO_SQLObjects6(X)
                    Y = Y + 1
                End If
            Next

            ' When Companies has a LastChangeDateTime column, every row is set to 1900-01-01
            ' 00:00:00.000; the statement has no WHERE clause.
            CO_SQLObjects(Y) = "" _
                    & "if exists " _
                    & "(select name from [" & CO_TGPSystemDatabase & "].[dbo].[syscolumns] " _
                    & "where id = object_id('[" & CO_TGPSystemDatabase & "].[dbo].[Companies]') " _
                    & "and name = 'LastChangeDateTime') " _
                    & "update a " _
                    & "set a.LastChangeDateTime = '1900-01-01 00:00:00.000' from [" & CO_TGPSystemDatabase & "].[dbo].[Companies] a"
            Y = Y + 1


            ' Y is 5 here when the other database is named and 2 when it is not.
            CO_frmProgressBar.CO_ProgressBar1.Maximum = Y
            For X = 0 To Y
                If CO_SQLObjects(X) Is Nothing = True Then
                    Continue For
                End If
                If CO_SQLObjects(X).Trim = "" = True Then
                    Continue For
                End If
                CO_SQLCommand.CommandText = CO_SQLObjects(X)
                CO_SQLString = CO_SQLObjects(X)
                CO_SQLCommand.CommandTimeout = 0
                CO_SQLCommand.ExecuteNonQuery()
                CO_frmProgressBar.CO_ProgressBar1.Value = X
            Next
            CO_SQLString = ""

            ' Holds each resource image only long enough to save it as JPEG.
            Dim CO_pctDefImages As New PictureBox
            Dim CO_ImageSaveCommand As New SqlClient.SqlCommand
            CO_ImageToSave = New IO.MemoryStream

            ' The whole image block, including the delete of every CompanyImage row, runs only
            ' when the other database is named.
            If CO_MateriaSystemDatabase <> "" Then

                CO_ImageSaveCommand.Connection = CO_sConn

                CO_ImageSaveCommand.CommandText = "DELETE FROM " & CO_MateriaSystemDatabase & ".[dbo].[CompanyImage]"
                CO_ImageSaveCommand.ExecuteNonQuery()

                ' The first seven inserts target CO_MAINSystemDatabase and the last two target
                ' CO_MateriaSystemDatabase; the delete above cleared only the latter.
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MAINSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                ' The resource image is saved into the memory stream as JPEG, and ToArray takes
                ' those bytes for the @TAXID parameter.
                CO_pctDefImages.Image = My.Resources.PROCESSOR
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                ' The parameter is typed SqlDbType.Image and sized to the byte count.
                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                ' Each insert gets a new SqlCommand on the same CO_sConn instead of reusing the
                ' previous one.
                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MAINSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                ' The images follow the order PROCESSOR, SDRAM, SIMM, GREENPHONE, SDRAM, PROCESSOR
                ' and DVDCDROM into the main database, then SDRAM and PROCESSOR into the other
                ' one.
                CO_pctDefImages.Image = My.Resources.SDRAM
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MAINSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                CO_pctDefImages.Image = My.Resources.SIMM
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MAINSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                CO_pctDefImages.Image = My.Resources.GREENPHONE
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MAINSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                CO_pctDefImages.Image = My.Resources.SDRAM
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MAINSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                CO_pctDefImages.Image = My.Resources.PROCESSOR
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MAINSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                CO_pctDefImages.Image = My.Resources.DVDCDROM
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MateriaSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                CO_pctDefImages.Image = My.Resources.SDRAM
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_MateriaSystemDatabase & ".[dbo].[CompanyImage] (CMPNYNAM " _
                        & ", FreightIMG " _
                        & ", EnhancementIMG " _
                        & ", CMPNYDESC " _
                        & ", LOGO " _
                        & ", TAXID) VALUES (@CMPNYNAM " _
                        & ", @FreightIMG " _
                        & ", @EnhancementIMG " _
                        & ", @CMPNYDESC " _
                        & ", @LOGO " _
                        & ", @TAXID)"

                CO_pctDefImages.Image = My.Resources.PROCESSOR
                CO_pctDefImages.Image.Save(CO_ImageToSave, Imaging.ImageFormat.Jpeg)
                CO_SelectedPicture = CO_ImageToSave.ToArray

                CO_ImageSaveCommand.Parameters.Add("@TAXID", SqlDbType.Image, CO_SelectedPicture.Length).Value = CO_SelectedPicture
                CO_ImageSaveCommand.ExecuteNonQuery()
                CO_ImageSaveCommand.Parameters.Clear()
                CO_ImageSaveCommand = Nothing

                CO_ImageSaveCommand = New SqlClient.SqlCommand
                CO_ImageSaveCommand.Connection = CO_sConn
                ' Removes rows with an empty CMPNYNAM from the other database's CompanyImage. The
                ' stream is disposed first because no image is saved after this point.
                CO_ImageSaveCommand.CommandText = "delete from " & CO_MateriaSystemDatabase & ".[dbo].[CompanyImage] where CMPNYNAM = ''"
                CO_ImageToSave.Dispose()
                CO_ImageSaveCommand.ExecuteNonQuery()
            End If

            ' Outside the If, so it runs in both cases: on the command created with the PictureBox
            ' when no other database is named, and otherwise on the delete command.
            CO_ImageSaveCommand.Parameters.Clear()
            CO_ImageSaveCommand = Nothing

            CO_ImageSaveCommand = New SqlClient.SqlCommand
            CO_ImageSaveCommand.Connection = CO_sConn
            ' Each successful call that gets this far inserts one tblConfigOption row, reading the
            ' intercompany id again rather than using CO_FromCompany.
            CO_ImageSaveCommand.CommandText = "INSERT INTO " & CO_TGPSystemDatabase & ".[dbo].[tblConfigOption] (Config_CompanyID) VALUES ('" & Dynamics.Globals.IntercompanyId.Value.ToString.Trim & "')"
            CO_ImageSaveCommand.ExecuteNonQuery()

            ' Confirms the result already set at the start.
            CO_CreateSQLObjects = True

        Catch Ex As Exception

            ' Y is the count of statements built for the current list, not the failing slot, which
            ' is X. Str adds a leading space for non-negative numbers, so the text shows "Index:
            ' 12". CMD is empty outside the module loop, because that loop always ends on the ""
            ' sentinel.
            CO_ErrorMessage = Ex.Message & vbNewLine _
                & "Index: " & Str(Y) _
                    & vbNewLine _
                    & "SQL: " & CO_SQLString _
                    & vbNewLine _
                    & "CMD: " & CO_BusinessModule

            ' Closes the three shared connections after a failure.
            CO_sConn.Close()
            CO_sCon1.Close()
            CO_sCon2.Close()

            ' False tells the caller to read CO_ErrorMessage.
            CO_CreateSQLObjects = False

        Finally

            ' Runs on success, on failure and on the blank-list exit.
            CO_frmProgressBar.Close()
            CO_frmProgressBar = Nothing
            CO_CheckingConfig = 0
        End Try

    End Function
#End Region
    ''' <summary>
    ''' Doubles each closing bracket so a name can sit inside [ ]: a]b becomes a]]b, which SQL
    ''' Server reads back as a]b. Opening brackets need no escape.
    ''' </summary>
    Private Shared Function CO_QuoteIdentifier(ByVal CO_Name As String) As String
        Return CO_Name.Replace("]", "]]")
    End Function
    ''' <summary>
    ''' Doubles each single quote for use inside '...' or N'...': x'y becomes x''y. Statements
    ''' wrapped for sp_executesql pass through it twice, once for each level of quoting.
    ''' </summary>
    Private Shared Function CO_QuoteLiteral(ByVal CO_Text As String) As String
        Return CO_Text.Replace("'", "''")
    End Function
#Region "--- UM Can Use Module -----------------------------------------------------------------------------"
    ''' <summary>
    ''' Returns False only for the GP00700 label, and only when dex.GP00700.sql is missing under
    ''' either root and AUDIT.CONTROL.sql is missing under the first root. Every other label, and
    ''' any unlisted value, returns True.
    ''' </summary>
    Public Function CO_CanUseModule(ByVal CO_Path As String) As Boolean

        ' A Boolean holding 1 or 0, so 1 becomes True and 0 becomes False.
        Dim CO_Result As Boolean

        CO_Result = 1

        ' Directory part of the executing assembly's CodeBase. The fixed fallback is used only
        ' when that comes back empty.
        Dim CO_Path1 As String = IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly.CodeBase).Trim
        If String.IsNullOrEmpty(CO_Path1) = True Then
            CO_Path1 = "C:\TEMPGP.DEV\Visual Studio.NET 08\Projects\SQL\CO_SQL"
        End If

        Dim CO_Path2 As String = CO_Path1
        ' The two roots differ: CO_Path1 drops "\bin\Debug" and every "Titanium.GP" in any letter
        ' case, while CO_Path2 drops only "\bin\Debug". A directory of
        ' D:\App\Titanium.GP\bin\Debug gives D:\App\ and D:\App\Titanium.GP.
        CO_Path1 = CO_Path1.Replace("\bin\Debug", "")
        CO_Path1 = CO_ReplaceCI(CO_Path1, "Titanium.GP", "", System.StringComparison.InvariantCultureIgnoreCase)

        CO_Path2 = CO_Path2.Replace("\bin\Debug", "")

        ' Labels must match CO_Path as written. Most use "GP", but the gp00958 and tx00201 labels
        ' are in lower case.
        Select Case CO_Path

            Case "titaniumgp.visualizer.sy33100.GP09900"

                ' For this label both branches set 1, so the file checks do not change the result.
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\adv.GP09900.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\adv.GP09900.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00400"

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00400.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00400.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00401"

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00401.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00401.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00700"

                ' GP00700 is the only label whose Else sets 0, which happens when the script is
                ' missing under either root.
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00700.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00700.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 0
                End If

                ' An AUDIT.CONTROL.sql under the first root sets 1 again, overriding the 0 above.
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00701"
                ' GP00701 and GP00705 also check the GP00700 script under both roots, but both of
                ' their branches set 1.
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00701.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00701.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00700.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00700.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00702"
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00702.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00702.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00703"
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00703.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00703.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00705"
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00705.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00705.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00700.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00700.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00706"
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00706.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00706.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00853"
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00853.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00853.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.GP00900"
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00900.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00900.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            Case "titaniumgp.visualizer.sy33100.gp00958"
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.GP00958.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.GP00958.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If
            Case "titaniumgp.visualizer.sy33100.tx00201"
                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\dex.TX00201.sql") = True _
                    And My.Computer.FileSystem.FileExists(CO_Path2 & "\CO\SQL\1_S\dex.TX00201.sql") = True Then
                    CO_Result = 1
                Else
                    CO_Result = 1
                End If

                If My.Computer.FileSystem.FileExists(CO_Path1 & "\CO\SQL\1_S\AUDIT.CONTROL.sql") = True _
                    Then
                    CO_Result = 1
                End If

            ' Unlisted values keep the initial 1.
            Case Else

        End Select

        ' Returns the Boolean built above.
        CO_CanUseModule = CO_Result

    End Function
#End Region

End Class
End Namespace
