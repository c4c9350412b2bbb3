' Sets up the Datafile_Files staging table, which lists SQL script files, and reports a Boolean
' from the row counts it reads back. CO_SQLObjectsExist works out which databases to touch from
' its argument and queues plain SQL strings in a fixed array. It then runs them in order on the
' shared CO_sConn connection, where each USE changes the database that later statements and the
' closing INSERT act on. A True result also sets the shared flag CO_TGPADVConfigDYN.
' CO_CreateLicenseObject builds a CO_TGPADVLicense with fixed field values.
Imports System.Data.SqlClient
Imports System.Web.Services
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Serialization
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports A
Imports Microsoft.Dexterity.Bridge
Imports Microsoft.Dexterity.Applications
Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Data.Services.Client

Namespace A
Partial Public Class CO_advTitaniumGP_TitaniumGP
    Implements IDexterityAddIn

    ''' <summary>
    ''' Returns True in three cases: an executed statement yields no row, a first-column value reads
    ''' "0", or an exception is caught. Otherwise it returns False. CO_script picks the mode:
    ''' "DATAFILE_INDEX" reads database names from the system table, and an empty string uses the
    ''' current intercompany database. "TITANIUMGP" in exact case queues only the table rebuild, and
    ''' any other value is used as a single database name.
    ''' </summary>
    Public Shared Function CO_SQLObjectsExist(Optional ByVal CO_script As String = "") As Boolean
        Dim openApplication As String
        Dim CO_scriptname As String
        Dim CO_MessageText As String

        Dim CO_Command As SqlCommand = New SqlCommand
        Dim CO_Reader As SqlDataReader
        ' Command queue with indexes 0 to 70998: three header slots plus three per database name,
        ' and X ends one past the last queued command.
        Dim CO_SQLobjects(69999 + 999) As String
        openApplication = ""
        CO_scriptname = ""
        Dim progress As New CO_advTitaniumGP_frmProgressBar
        Dim CO_SOPSizeChanged As Boolean = True
        Dim T As Integer
        Dim X As Integer
        Dim Y As Integer
        Dim CO_Exists As Boolean

        CO_sConnOpen(1)

        CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "", "Start")

        CO_Exists = False
        Try

            CO_MessageText = ""
            Dim IntercompanyId As String
            IntercompanyId = Dynamics.Globals.IntercompanyId.Value.ToString.Trim
            CO_Command.Connection = CO_sConn
            CO_Command.CommandType = CommandType.Text

            T = 0
            ' Starts with one empty entry, so an unchanged array makes the later loop queue
            ' nothing for databases.
            Dim CO_ScriptNamesArray() As String = {""}

            CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "TGP_Script:" + CO_script, "Start")
            If CO_script.ToUpper.Trim = "DATAFILE_INDEX" Then
                ' Names are read before the queued DROP TABLE runs, so they come from the table's
                ' previous contents, and a row 'ABC.sql' yields database name 'ABC'.
                CO_Command.CommandText = "SELECT REPLACE(tablename,'.sql','') AS rows FROM " & CO_TGPSystemDatabase & ".dbo.Datafile_Files ORDER BY tablename ASC"
                CO_Command.CommandTimeout = 0
                CO_Reader = CO_Command.ExecuteReader
                Do While CO_Reader.Read
                    ' Raising the upper bound to T grows the array by one per row and keeps
                    ' earlier names; with no rows it stays {""}.
                    ReDim Preserve CO_ScriptNamesArray(T + 0)
                    CO_ScriptNamesArray(T) = CO_Reader.Item(0).ToString
                    T = T + 1
                Loop
                CO_Reader.Close()
                CO_Reader = Nothing
                CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "TGP_ScriptLoopCount:" + T.ToString, "Start")
            End If
            If CO_script.Trim <> "" And CO_script.Trim <> "TITANIUMGP" And CO_script.ToUpper.Trim <> "DATAFILE_INDEX" Then CO_ScriptNamesArray(0) = CO_script
            If CO_script.Trim = "" Then CO_ScriptNamesArray(0) = Dynamics.Globals.IntercompanyId.Value.ToString

            CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "following:", "Start")

            ' Queues a rebuild of Datafile_Files in the system database, which leaves X at 3; in
            ' other modes queuing starts at slot 0.
            If CO_script.ToUpper.Trim = "DATAFILE_INDEX" Or CO_script.ToUpper.Trim = "" Or CO_script.ToUpper.Trim = "TITANIUMGP" Then
                X = 0
                CO_SQLobjects(X) = "USE " + CO_TGPSystemDatabase
                X = X + 1
                CO_SQLobjects(X) = "IF  EXISTS (SELECT * FROM [" & CO_TGPSystemDatabase.Trim & "].sys.objects WHERE object_id = OBJECT_ID(N'[" & CO_TGPSystemDatabase.Trim & "].[dbo].[Datafile_Files]') AND type in (N'U')) DROP TABLE " & CO_TGPSystemDatabase.Trim & ".[dbo].[Datafile_Files]"
                X = X + 1
                CO_SQLobjects(X) = "CREATE TABLE " & CO_TGPSystemDatabase & ".[dbo].[Datafile_Files](tablename varchar(50) null, processed integer default 0 not null) ALTER TABLE " & CO_TGPSystemDatabase & ".[dbo].[Datafile_Files] add coprocessed integer default 0 not null"
                X = X + 1
            End If

            CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "Into read section", "Start")
            For Each CO_SQL As String In CO_ScriptNamesArray
                CO_scriptname = CO_SQL
                ' A blank name ends the list, so any entries after it are ignored.
                If CO_scriptname.Trim = "" Then
                    Exit For
                End If
                CO_SQLobjects(X) = "USE " & CO_scriptname
                X = X + 1
                ' BULK INSERT needs a literal file path, so the path is built as dynamic SQL. For
                ' server SRV\INST, REPLACE gives SRV\\INST and the file read is
                ' 'SRV\\INST\Datafile_Files', with '~' between fields and '~ Record' between rows.
                CO_SQLobjects(X) = "EXECUTE (CONCAT('BULK INSERT dbo.Datafile_Files FROM ''', REPLACE(@@SERVERNAME, '\', '\\'), '\Datafile_Files'' WITH (CHECK_CONSTRAINTS, FIELDTERMINATOR = ''~'', ROWTERMINATOR = ''~ Record'', TABLOCK)'))"
                X = X + 1
                ' This count decides the result: 0 unprocessed rows sets CO_Exists to True.
                CO_SQLobjects(X) = "SELECT COUNT(*) FROM dbo.Datafile_Files WHERE processed = 0"
                X = X + 1
            Next
            CO_Exists = False
            CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "Execute the commands", "Start")
            ' Runs slots 0 through X; slot X is still Nothing and is skipped by the null check.
            For Y = 0 To X
                If Not CO_SQLobjects(Y) Is Nothing Then
                    If CO_SQLobjects(Y).Trim <> "" Then
                        CO_Command.CommandText = CO_SQLobjects(Y)
                        openApplication = CO_SQLobjects(Y)
                        CO_Command.CommandTimeout = 0
                        CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "advDevTools.CO_CreateSQLObjects:" + openApplication, "Start")
                        ' Only text starting with "BULK " runs without a reader; the queued bulk
                        ' load starts with EXECUTE, so it goes through ExecuteReader.
                        If Left(openApplication, 5) = "BULK " Then
                            CO_Command.ExecuteNonQuery()
                        Else
                            CO_Reader = CO_Command.ExecuteReader()
                            If CO_Reader.Read Then
                                CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "advDevTools.CO_CreateSQLObjects:" + CO_Reader.Item(0).ToString, "Start")
                                If CO_Reader.Item(0).ToString = "0" Then CO_Exists = True
                                CO_Reader.Close()
                                CO_Reader = Nothing
                            Else
                                ' USE, DROP and CREATE return no rows, so they reach this branch
                                ' and set CO_Exists to True as well.
                                CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "Follow", "Start")
                                CO_Exists = True
                                CO_Reader.Close()
                            End If
                        End If
                    End If
                End If
            Next

            openApplication = ""
            ' Runs in the database last chosen by a queued USE, because USE persists on the
            ' connection. For intercompany ID ABC it adds tablename 'ABCTitaniumGP.sql' with both
            ' flags 0.
            CO_Command.CommandText = "INSERT INTO dbo.Datafile_Files (tablename,processed,coprocessed) VALUES(concat(trim(@IntercompanyId),'TitaniumGP.sql'),0,0)"
            CO_Command.Parameters.AddWithValue("@IntercompanyId", Dynamics.Globals.IntercompanyId.Value.ToString.Trim)
            CO_Command.ExecuteNonQuery()
            CO_DebugWindow("advDevTools.CO_CreateSQLObjects", "Do last insert into", "Start")
            ' Closes the three shared connections, ending the session that ran USE, then calls
            ' CO_sConnOpen(1) again as on entry.
            CO_sConn.Close()
            CO_sCon1.Close()
            CO_sCon2.Close()
            CO_sConnOpen(1)
            If CO_Exists = True Then
                ' The flag is only set here and never cleared, so a False result leaves it as it
                ' was.
                CO_TGPADVConfigDYN = True
            End If
        Catch ex As Exception
            ' Row reports X, the count of queued slots, while openApplication holds the text of
            ' the last command started.
            CO_MessageText = ex.Message & " " & " Row: " & Str(X) & " " & openApplication & " SQL: " & CO_scriptname

            CO_sConn.Close()
            CO_sCon1.Close()
            CO_sCon2.Close()

            CO_DebugWindow("advDevTools.CO_CreateSQLObjects", ex.Message & " " & CO_MessageText, "Start")
            CO_advLogging("advDevTools.CO_CreateSQLObjects", "advDevTools.CO_CreateSQLObjects", "CO_SQLobjects", ex.Message & " " & CO_MessageText)

            Dim CO_FontColor As Drawing.Color

            CO_advMessage("Error: " & ex.Message, "advDevTools.CO_CreateSQLObjects - CO_SQLobjects", 32, 0, "", CO_FontColor, "advNoEnhancement")
            ' An error counts as existing, so failures also return True.
            CO_Exists = True
        End Try
        CO_SQLObjectsExist = CO_Exists
    End Function

    ''' <summary>
    ''' Builds a license object with a fixed organisation name and serial key; nothing is read from
    ''' the database.
    ''' </summary>
    Public Shared Function CO_CreateLicenseObject() As CO_TGPADVLicense
        Dim CO_License As CO_TGPADVLicense
        CO_License = New CO_TGPADVLicense
        CO_License.CO_OrganisationName = "ExampleOrganisation"
        CO_License.CO_SerialKey = "<SERIAL_KEY>"
        Return CO_License
    End Function
End Class
End Namespace
