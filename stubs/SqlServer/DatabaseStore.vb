' Stand-in for the company database server: one SQLite file per database name in the data folder. A new file gets
' the tables of its schema file (schema/<name>.sql, else schema/system.sql for the system database, else
' schema/company.sql), plain SQLite statements that ship with the stand-in.
Imports Mono.Data.Sqlite

Public Class DatabaseStore

    Public ReadOnly Folder As String
    Public ReadOnly SystemDatabase As String
    Private ReadOnly _schemaFolder As String
    Private ReadOnly _lock As New Object
    Private Shared ReadOnly ServerDatabases As String() = {"master", "tempdb", "model", "msdb"}
    ' The table each database keeps its procedures in, with the time each was created or last altered.
    Public Const ProceduresColumns As String = "(name TEXT COLLATE NOCASE PRIMARY KEY, params TEXT, body TEXT, modified TEXT DEFAULT (strftime('%Y-%m-%d %H:%M:%f', 'now', 'localtime')))"
    ' The table each database keeps its triggers in: the table each is on, its events and its body.
    Public Const TriggersColumns As String = "(name TEXT COLLATE NOCASE PRIMARY KEY, tbl TEXT COLLATE NOCASE, events TEXT, body TEXT)"
    ' The table each database keeps its extended properties in (sys.extended_properties): class 1 an object's or its
    ' column's (minor_id the column's id, else 0), class 3 the schema's.
    Public Const ExtendedPropertiesColumns As String = "(class INTEGER, major_id INTEGER, minor_id INTEGER, name TEXT COLLATE NOCASE, value, PRIMARY KEY (class, major_id, minor_id, name))"
    Private Shared ReadOnly GenericSchemas As String() = {"system", "company"}

    Public Sub New(folder As String, systemDatabase As String)
        Me.Folder = Path.GetFullPath(folder)
        Me.SystemDatabase = systemDatabase
        Directory.CreateDirectory(Me.Folder)
        _schemaFolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema")
        SqlFunctions.Register()
    End Sub

    Public Shared Function ConnectionString(file As String) As String
        Return "Data Source=" & file & ";Version=3;Pooling=False;Default Timeout=30"
    End Function

    ''' <summary>
    ''' The file of a database. A missing one is made (with its schema) when allowCreate is set (the login's Initial Catalog,
    ''' CREATE DATABASE) or when a schema file names it or it is the system database; else the database does not exist.
    ''' </summary>
    Public Function FileOf(name As String, Optional allowCreate As Boolean = False) As String
        name = name.Trim()
        If name = "" OrElse name.Length > 128 OrElse name.Any(Function(c) Not (Char.IsLetterOrDigit(c) OrElse c = "_"c OrElse c = "-"c OrElse c = "$"c)) Then
            Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
        End If
        Dim file As String = Path.Combine(Folder, name.ToUpperInvariant() & ".db")
        SyncLock _lock
            If Not IO.File.Exists(file) Then
                If Not allowCreate AndAlso Not HasOwnSchema(name) Then
                    Throw New SqlError(911, "Database '" & name & "' does not exist. Make sure that the name is entered correctly.")
                End If
                Create(name, file)
            End If
        End SyncLock
        Return file
    End Function

    Public Function DatabaseNames() As List(Of String)
        Return Directory.GetFiles(Folder, "*.db").Select(Function(f) Path.GetFileNameWithoutExtension(f)).ToList()
    End Function

    Private Function HasOwnSchema(name As String) As Boolean
        If name.Equals(SystemDatabase, StringComparison.OrdinalIgnoreCase) Then Return True
        If GenericSchemas.Contains(name, StringComparer.OrdinalIgnoreCase) Then Return False
        Return Directory.Exists(_schemaFolder) AndAlso Directory.GetFiles(_schemaFolder, "*.sql").Any(Function(f) Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase))
    End Function

    Private Function SchemaFile(name As String) As String
        If Directory.Exists(_schemaFolder) Then
            For Each f In Directory.GetFiles(_schemaFolder, "*.sql")
                If Path.GetFileNameWithoutExtension(f).Equals(name, StringComparison.OrdinalIgnoreCase) AndAlso Not GenericSchemas.Contains(name, StringComparer.OrdinalIgnoreCase) Then Return f
            Next
        End If
        If ServerDatabases.Contains(name, StringComparer.OrdinalIgnoreCase) Then Return Nothing
        Dim generic As String = Path.Combine(_schemaFolder, If(name.Equals(SystemDatabase, StringComparison.OrdinalIgnoreCase), "system.sql", "company.sql"))
        Return If(IO.File.Exists(generic), generic, Nothing)
    End Function

    Private Sub Create(name As String, file As String)
        Dim temp As String = file & ".new"
        If IO.File.Exists(temp) Then IO.File.Delete(temp)
        Using conn As New SqliteConnection(ConnectionString(temp))
            conn.Open()
            Using cmd = conn.CreateCommand()
                cmd.CommandText = "PRAGMA journal_mode=DELETE; CREATE TABLE IF NOT EXISTS __procedures " & ProceduresColumns & "; CREATE TABLE IF NOT EXISTS __triggers " & TriggersColumns & ";"
                cmd.ExecuteNonQuery()
                Dim schema As String = SchemaFile(name)
                If schema IsNot Nothing Then
                    cmd.CommandText = IO.File.ReadAllText(schema)
                    Try
                        cmd.ExecuteNonQuery()
                    Catch ex As SqliteException
                        Throw New SqlError(SqlError.General, "Schema " & Path.GetFileName(schema) & ": " & ex.Message)
                    End Try
                End If
            End Using
        End Using
        IO.File.Move(temp, file)
    End Sub

End Class
