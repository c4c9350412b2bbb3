Imports System.Data
Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>Starts the database server stand-in (stubs/SqlServer) as its own process on a free loopback port.</summary>
Public Class SqlServerFixture
    Implements IDisposable

    Public ReadOnly Port As Integer
    Public ReadOnly DataFolder As String
    Private _server As Process

    Public Sub New()
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        DataFolder = Path.Combine(Path.GetTempPath(), "sqlserver-tests-" & Guid.NewGuid().ToString("N"))
        Start()
    End Sub

    Private Shared Function ServerExe() As String
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While dir IsNot Nothing
            Dim exe As String = Path.Combine(dir.FullName, "stubs", "SqlServer", "bin", "Debug", "net48", "SqlServer.exe")
            If File.Exists(exe) Then Return exe
            dir = dir.Parent
        End While
        Throw New FileNotFoundException("stubs/SqlServer/bin/Debug/net48/SqlServer.exe is not built")
    End Function

    Public Sub Start()
        Dim info As New ProcessStartInfo("mono", """" & ServerExe() & """ " & Port & " """ & DataFolder & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        info.RedirectStandardError = True
        _server = Process.Start(info)
        ' The server's lines (its log of failed statements) are read and dropped, so its pipes never fill.
        _server.BeginOutputReadLine()
        _server.BeginErrorReadLine()
        Dim deadline As DateTime = DateTime.Now.AddSeconds(30)
        Do
            Try
                Using c As New TcpClient()
                    c.Connect(IPAddress.Loopback, Port)
                    Exit Do
                End Using
            Catch ex As SocketException
                If DateTime.Now > deadline OrElse _server.HasExited Then Throw
                Threading.Thread.Sleep(200)
            End Try
        Loop
    End Sub

    Public Sub [Stop]()
        If _server IsNot Nothing AndAlso Not _server.HasExited Then
            _server.Kill()
            _server.WaitForExit()
        End If
        _server = Nothing
    End Sub

    Public Function Open(database As String) As SqlConnection
        Dim c As New SqlConnection("Data Source=127.0.0.1," & Port & ";Initial Catalog=" & database & ";User ID=sa;Password=test;Pooling=false;Connect Timeout=15")
        c.Open()
        Return c
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        [Stop]()
        Try
            Directory.Delete(DataFolder, True)
        Catch ex As IOException
        End Try
    End Sub
End Class

''' <summary>The database server stand-in through Mono's SqlClient, in the shapes the add-in's jobs send.</summary>
Public Class SqlServerTests
    Implements IClassFixture(Of SqlServerFixture)

    Private ReadOnly _db As SqlServerFixture

    Public Sub New(db As SqlServerFixture)
        _db = db
    End Sub

    <Fact>
    Public Sub SavedUserRowIsReadBackAfterARestart()
        ' The upsert batch of frmInitialize: IF NOT EXISTS ... INSERT; UPDATE ...; SELECT ..., with parameters.
        Using c = _db.Open("TWO")
            Dim cmd As New SqlCommand("IF NOT EXISTS (SELECT USERID FROM CO00400 WHERE USERID=@USERID) INSERT INTO CO00400 (USERID) VALUES (@USERID); " &
                                      "UPDATE CO00400 SET USERID=@USERID, CO_DES_EMAIL=@EMAIL WHERE USERID=@USERID; " &
                                      "SELECT USERID FROM CO00400 WHERE USERID=@USERID", c)
            cmd.Parameters.AddWithValue("@USERID", "restartuser")
            cmd.Parameters.AddWithValue("@EMAIL", "first@example.com")
            cmd.ExecuteNonQuery()
            cmd.Parameters("@EMAIL").Value = "second@example.com"
            Assert.Equal(1, cmd.ExecuteNonQuery())
        End Using
        _db.Stop()
        _db.Start()
        Using c = _db.Open("TWO")
            Dim read As New SqlCommand("SELECT COUNT(*), MAX(CO_DES_EMAIL) FROM CO00400 WHERE USERID = @USERID", c)
            read.Parameters.AddWithValue("@USERID", "RESTARTUSER")
            Using r = read.ExecuteReader()
                Assert.True(r.Read())
                Assert.Equal(1, r.GetInt32(0))
                Assert.Equal("second@example.com", r.GetString(1))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub NextIdLookupRunsTopLikeConcatAndThreePartNames()
        ' frmNextID's lookup (TOP, LIKE '%' + @Name + '%') and a read of the add-in's system database by its three-part name.
        Using c = _db.Open("TWO")
            Dim cmd As New SqlCommand("SELECT TOP 5 CUSTNMBR AS [ID], CUSTNAME AS [Name] FROM RM00101 WHERE CUSTNAME LIKE '%' + @Name + '%'", c)
            cmd.Parameters.AddWithValue("@Name", "park")
            Using r = cmd.ExecuteReader()
                Assert.True(r.Read())
                Assert.Equal("ADAMPARK0001", r("ID"))
                Assert.False(r.Read())
            End Using
            Dim save As New SqlCommand("INSERT INTO [TitaniumGPSecurity].[dbo].[CO_CONFIGURATION] (CONFIGGROUP,CONFIGTYPE,CONFIGNAME,CONFIGVALUE) VALUES ('System','Titanium','CO_InstallVersion', @v)", c)
            save.Parameters.AddWithValue("@v", "7.1")
            save.ExecuteNonQuery()
            Dim read As New SqlCommand("SELECT [CONFIGVALUE] FROM TitaniumGPSecurity.[dbo].[CO_CONFIGURATION] WHERE CONFIGGROUP='System' AND CONFIGTYPE='Titanium' AND CONFIGNAME='CO_InstallVersion'", c)
            Assert.Equal("7.1", read.ExecuteScalar())
            Assert.Equal("TWO", New SqlCommand("SELECT DB_NAME()", c).ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub SchemaQualifiedNamesReachTheTableInTheCompanyAndTheSystemDatabase()
        ' CO_ShowTabs names its table by schema ([schema].[table].[column]), and for some windows with the system
        ' database in front ([db].[schema].[table].[column]); a schema other than dbo names the database's own table.
        Using c = _db.Open("TWO")
            Dim save As New SqlCommand("INSERT INTO [VelveTia_tgp01100].[tgp_FormTabs] (SQLWindow, SQLTable) VALUES ('Tabs Test', 'TGP_Company')", c)
            save.ExecuteNonQuery()
            save.CommandText = "INSERT INTO [TitaniumGPSecurity].[VelveTia_tgp01100].[tgp_FormTabs] (SQLWindow, SQLTable) VALUES ('Tabs Test', 'TGP_System')"
            save.ExecuteNonQuery()
            Assert.Equal("TGP_Company", New SqlCommand("SELECT [VelveTia_tgp01100].[tgp_FormTabs].[SQLTable] FROM [VelveTia_tgp01100].[tgp_FormTabs] WHERE [VelveTia_tgp01100].[tgp_FormTabs].[SQLWindow] = 'Tabs Test' ;", c).ExecuteScalar())
            Assert.Equal("TGP_System", New SqlCommand("SELECT [TitaniumGPSecurity].[VelveTia_tgp01100].[tgp_FormTabs].[SQLTable] FROM [TitaniumGPSecurity].[VelveTia_tgp01100].[tgp_FormTabs] WHERE [TitaniumGPSecurity].[VelveTia_tgp01100].[tgp_FormTabs].[SQLWindow] = 'Tabs Test' ;", c).ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub StoredProcedureReturnsRowsOutputAndReturnValue()
        ' frmSQLExecute runs a procedure by name with VarChar parameters that the procedure may write back.
        Using c = _db.Open("TWO")
            Dim create As New SqlCommand("IF OBJECT_ID('dbo.tst_CustomerByName') IS NOT NULL DROP PROCEDURE dbo.tst_CustomerByName", c)
            create.ExecuteNonQuery()
            create.CommandText = "CREATE PROCEDURE dbo.tst_CustomerByName @Name varchar(64), @Found varchar(15) OUTPUT AS" & vbCrLf &
                                 "BEGIN" & vbCrLf & "SET NOCOUNT ON" & vbCrLf &
                                 "SELECT @Found = CUSTNMBR FROM RM00101 WHERE CUSTNAME LIKE @Name + '%'" & vbCrLf &
                                 "SELECT CUSTNMBR, CUSTNAME FROM RM00101 WHERE CUSTNAME LIKE @Name + '%'" & vbCrLf &
                                 "RETURN 3" & vbCrLf & "END"
            create.ExecuteNonQuery()
            Dim cmd As New SqlCommand("tst_CustomerByName", c)
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Parameters.Add(New SqlParameter("@Name", SqlDbType.VarChar, 64)).Value = "Aaron"
            Dim found = cmd.Parameters.Add(New SqlParameter("@Found", SqlDbType.VarChar, 15))
            found.Direction = ParameterDirection.InputOutput
            found.Value = DBNull.Value
            Dim ret = cmd.Parameters.Add(New SqlParameter("@RETURN_VALUE", SqlDbType.Int))
            ret.Direction = ParameterDirection.ReturnValue
            Dim table As New DataTable()
            Using r = cmd.ExecuteReader()
                table.Load(r)
            End Using
            Assert.Equal(1, table.Rows.Count)
            Assert.Equal("Aaron Fitz Electrical", table.Rows(0)("CUSTNAME"))
            Assert.Equal("AARONFIT0001", found.Value)
            Assert.Equal(3, ret.Value)
        End Using
    End Sub

    <Fact>
    Public Sub ErrorsComeBackAsSqlExceptionAndTheConnectionGoesOn()
        Using c = _db.Open("TWO")
            Dim missing As New SqlCommand("adv_NoSuchProcedure", c)
            missing.CommandType = CommandType.StoredProcedure
            Dim ex = Assert.Throws(Of SqlException)(Sub() missing.ExecuteNonQuery())
            Assert.Equal(2812, ex.Number)
            ex = Assert.Throws(Of SqlException)(Function() New SqlCommand("SELEC * FROM RM00101", c).ExecuteReader())
            Assert.Equal(102, ex.Number)
            Assert.True(ex.Class >= 11)
            ex = Assert.Throws(Of SqlException)(Function() New SqlCommand("SELECT * FROM NoSuchTable", c).ExecuteReader())
            Assert.Equal(208, ex.Number)
            Assert.Equal(1, New SqlCommand("SELECT COUNT(*) FROM PM00200", c).ExecuteScalar())
        End Using
    End Sub

    <Fact>
    Public Sub RolledBackTransactionLeavesNoRowAndCommittedOneStays()
        Using c = _db.Open("TWO")
            Dim before As Integer = CInt(New SqlCommand("SELECT COUNT(*) FROM CO_NextIDConfig", c).ExecuteScalar())
            Dim tx As SqlTransaction = c.BeginTransaction()
            Dim ins As New SqlCommand("INSERT INTO CO_NextIDConfig (Entity, NextIDField, FieldValue) VALUES (@Entity, 'Prefix', 'C')", c, tx)
            ins.Parameters.AddWithValue("@Entity", "CO_CUSTOMER")
            ins.ExecuteNonQuery()
            Assert.Equal(before + 1, New SqlCommand("SELECT COUNT(*) FROM CO_NextIDConfig", c, tx).ExecuteScalar())
            tx.Rollback()
            Assert.Equal(before, New SqlCommand("SELECT COUNT(*) FROM CO_NextIDConfig", c).ExecuteScalar())
            tx = c.BeginTransaction()
            ins.Transaction = tx
            ins.ExecuteNonQuery()
            tx.Commit()
            Assert.Equal(before + 1, New SqlCommand("SELECT COUNT(*) FROM CO_NextIDConfig", c).ExecuteScalar())
        End Using
    End Sub

End Class
