' Stand-in for the ERP host's connection library (GPConnNet.dll), as the add-in calls it: Startup, Shutdown,
' New GPConnection, Init, Connect and ReturnCode with its flags. Connect fills in the server, port and login from
' the host settings (HostSettings.xml beside the running program: SqlServer, SqlPort, SqlUser, SqlPassword) and
' opens the SqlConnection the code hands in, on the database its connection string names, else on the current
' company's database (the host's global IntercompanyId). No address is written here.
Imports Microsoft.Dexterity.Applications
Imports Microsoft.Dexterity.Bridge

Namespace GPConnNet

    Public Class GPConnection

        <Flags>
        Public Enum ReturnCodeFlags
            OK = 1
            SuccessfulLogin = 2
            INIT_VALIDATION_ERROR = 4
            NOT_FIPS_COMPLIANT = 8
        End Enum

        Private _returnCode As Integer

        ''' <summary>The flags of the last Init or Connect.</summary>
        Public ReadOnly Property ReturnCode As Integer
            Get
                Return _returnCode
            End Get
        End Property

        Public Shared Function Startup() As Integer
            Return ReturnCodeFlags.OK
        End Function

        ''' <summary>Ends the session: pooled connections are dropped, so the next ones log in anew.</summary>
        Public Shared Sub Shutdown()
            SqlConnection.ClearAllPools()
        End Sub

        ''' <summary>Registers the calling product and application; the stand-in accepts every caller.</summary>
        Public Function Init(ByVal productName As String, ByVal applicationName As String) As Integer
            _returnCode = ReturnCodeFlags.OK
            Return _returnCode
        End Function

        ''' <summary>
        ''' Points the connection at the host's SQL server with the host's login and opens it. The data source and
        ''' login given are used only where the settings leave them empty. A failed login throws the SqlException.
        ''' </summary>
        Public Sub Connect(ByVal connection As SqlConnection, ByVal dataSource As String, ByVal userId As String, ByVal password As String)
            _returnCode = 0
            Dim b As New SqlConnectionStringBuilder(connection.ConnectionString)
            Dim server As String = Setting("SqlServer", dataSource)
            Dim port As String = HostSettings.Value("SqlPort").Trim()
            b.DataSource = If(port = "", server, server & "," & port)
            b.UserID = Setting("SqlUser", userId)
            b.Password = Setting("SqlPassword", password)
            b.IntegratedSecurity = False
            If b.InitialCatalog = "" Then b.InitialCatalog = Dynamics.Globals.IntercompanyId.Value.Trim()
            connection.ConnectionString = b.ConnectionString
            connection.Open()
            _returnCode = ReturnCodeFlags.OK Or ReturnCodeFlags.SuccessfulLogin
        End Sub

        Private Shared Function Setting(ByVal name As String, ByVal fallback As String) As String
            Dim v As String = HostSettings.Value(name).Trim()
            If v = "" AndAlso fallback IsNot Nothing Then v = fallback.Trim()
            Return v
        End Function

    End Class

End Namespace
