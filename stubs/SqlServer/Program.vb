' Stand-in for the company database server (SQL Server): a TDS listener on the loopback address (127.0.0.1, and ::1
' where the machine has it, so that "localhost" reaches it either way) that Mono's System.Data.SqlClient connects to.
' Each statement runs on SQLite (Mono.Data.Sqlite), one file per database name in <dataFolder>.
' Started as: mono SqlServer.exe <port> <dataFolder> [<system database name, default DYNAMICS>]
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Public Module Program

    Public Function Main(args As String()) As Integer
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: SqlServer.exe <port> <dataFolder> [<system database name>]")
            Return 2
        End If
        Dim port As Integer = CInt(args(0))
        Dim store As New DatabaseStore(args(1), If(args.Length > 2 AndAlso args(2).Trim() <> "", args(2).Trim(), "DYNAMICS"))
        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Server.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        listener.Start()
        Try
            Dim v6 As New TcpListener(IPAddress.IPv6Loopback, port)
            v6.Start()
            Dim t As New Thread(Sub() Accept(v6, store))
            t.IsBackground = True
            t.Start()
        Catch ex As SocketException
        End Try
        Console.WriteLine("SqlServer stand-in listening on 127.0.0.1:" & port & ", data in " & store.Folder)
        Accept(listener, store)
        Return 0
    End Function

    Private Sub Accept(listener As TcpListener, store As DatabaseStore)
        Do
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim session As New TdsSession(client, store)
            Dim t As New Thread(AddressOf session.Run)
            t.IsBackground = True
            t.Start()
        Loop
    End Sub

End Module
