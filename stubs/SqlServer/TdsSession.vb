' Stand-in for the company database server: one client connection. Reads TDS messages (PRELOGIN, LOGIN7, SQL batch,
' RPC, transaction manager, attention), hands the SQL to SqlEngine and writes the reply tokens.
Imports System.Net.Sockets

Public Class TdsSession

    Private Const PacketSize As Integer = 4096
    Private ReadOnly _client As TcpClient
    Private ReadOnly _store As DatabaseStore
    Private _stream As NetworkStream
    Private _engine As SqlEngine
    Private _loginDatabase As String = "master"
    Private _transactionId As Long

    Public Sub New(client As TcpClient, store As DatabaseStore)
        _client = client
        _store = store
    End Sub

    Public Sub Run()
        Try
            _stream = _client.GetStream()
            Do
                Dim type As Integer, status As Integer
                Dim payload As Byte() = ReadMessage(type, status)
                If payload Is Nothing Then Exit Do
                If (status And &H8) <> 0 AndAlso _engine IsNot Nothing Then _engine.Reset(_loginDatabase)
                Select Case type
                    Case &H12 : SendPrelogin()
                    Case &H10 : Login(payload)
                    Case &H1 : Batch(payload)
                    Case &H3 : Rpc(payload)
                    Case &HE : TransactionRequest(payload)
                    Case &H6
                        Dim w As New TdsWriter
                        w.Done(&H20, 0, 0)
                        Send(w)
                    Case Else
                        Dim w As New TdsWriter
                        w.ErrorToken(SqlError.Protocol, 20, "Unsupported TDS message type " & type)
                        w.Done(&H2, 0, 0)
                        Send(w)
                End Select
            Loop
        Catch ex As IOException
        Catch ex As SocketException
        Catch ex As ObjectDisposedException
        Catch ex As Exception
            Console.Error.WriteLine("session ended: " & ex.ToString())
        Finally
            If _engine IsNot Nothing Then _engine.Dispose()
            _client.Close()
        End Try
    End Sub

    ' ---- packets ----

    Private Function ReadExact(count As Integer) As Byte()
        Dim buf(count - 1) As Byte
        Dim got As Integer = 0
        While got < count
            Dim n As Integer = _stream.Read(buf, got, count - got)
            If n <= 0 Then Return Nothing
            got += n
        End While
        Return buf
    End Function

    Private Function ReadMessage(ByRef type As Integer, ByRef status As Integer) As Byte()
        Dim ms As New MemoryStream
        Dim first As Boolean = True
        Do
            Dim head As Byte() = ReadExact(8)
            If head Is Nothing Then Return Nothing
            Dim length As Integer = (CInt(head(2)) << 8) Or head(3)
            Dim body As Byte() = ReadExact(length - 8)
            If body Is Nothing Then Return Nothing
            If first Then
                type = head(0)
                status = head(1)
                first = False
            End If
            ms.Write(body, 0, body.Length)
            If (head(1) And &H1) <> 0 Then Exit Do
        Loop
        Return ms.ToArray()
    End Function

    Private Sub Send(w As TdsWriter)
        Dim data As Byte() = w.ToArray()
        Dim offset As Integer = 0
        Dim packetId As Integer = 1
        Do
            Dim chunk As Integer = Math.Min(PacketSize - 8, data.Length - offset)
            Dim last As Boolean = offset + chunk >= data.Length
            Dim head As Byte() = {&H4, CByte(If(last, 1, 0)), CByte((chunk + 8) >> 8), CByte((chunk + 8) And &HFF), 0, 0, CByte(packetId And &HFF), 0}
            _stream.Write(head, 0, 8)
            _stream.Write(data, offset, chunk)
            offset += chunk
            packetId += 1
            If last Then Exit Do
        Loop
        _stream.Flush()
    End Sub

    ' ---- login ----

    Private Sub SendPrelogin()
        ' Only the ENCRYPTION option, answered "not supported", so the client stays in plain TDS.
        Dim w As New TdsWriter
        w.Bytes(New Byte() {&H1, 0, 6, 0, 1, &HFF, &H2})
        Send(w)
    End Sub

    Private Shared Function LoginString(p As Byte(), at As Integer) As String
        Dim offset As Integer = BitConverter.ToUInt16(p, at)
        Dim chars As Integer = BitConverter.ToUInt16(p, at + 2)
        If chars = 0 OrElse offset + chars * 2 > p.Length Then Return ""
        Return Encoding.Unicode.GetString(p, offset, chars * 2)
    End Function

    Private Sub Login(p As Byte())
        Dim user As String = LoginString(p, 40)
        Dim program As String = LoginString(p, 48)
        Dim database As String = LoginString(p, 68)
        Dim w As New TdsWriter
        If user.Trim() = "" Then
            ' No SQL login name: integrated security, which this stand-in cannot check.
            w.ErrorToken(18456, 14, "Login failed for user '" & user & "'.", lineNumber:=0)
            w.Done(&H2, 0, 0)
            Send(w)
            Return
        End If
        If database.Trim() = "" Then database = "master"
        Try
            _engine = New SqlEngine(_store, user, program)
            _engine.UseDatabase(database, True)
        Catch ex As Exception
            w.ErrorToken(AsSqlError(ex).Number, 14, ex.Message, lineNumber:=0)
            w.Done(&H2, 0, 0)
            Send(w)
            _engine = Nothing
            Return
        End Try
        _loginDatabase = _engine.CurrentDatabase
        w.EnvChangeDatabase(_engine.CurrentDatabase, "master")
        w.Bytes(New Byte() {&HE3, &H8, 0, &H7, &H5, &H9, &H4, &HD0, &H0, &H34, &H0})
        ' LOGINACK: interface SQL, TDS 7.4, program name, server version.
        Dim name As Byte() = Encoding.Unicode.GetBytes("SqlServer stand-in")
        w.Byte(&HAD)
        w.[UShort](1 + 4 + 1 + name.Length + 4)
        w.Byte(1)
        w.Bytes(New Byte() {&H74, 0, 0, &H4})
        w.Byte(CByte(name.Length \ 2))
        w.Bytes(name)
        w.Bytes(New Byte() {&H10, 0, &H10, 0})
        w.Done(0, 0, 0)
        Send(w)
    End Sub

    ' ---- requests ----

    ''' <summary>Any failure inside a request goes back as the server's error; the connection stays usable.</summary>
    Private Shared Function AsSqlError(ex As Exception) As SqlError
        If TypeOf ex Is SqlError Then Return DirectCast(ex, SqlError)
        Return New SqlError(SqlError.General, ex.Message)
    End Function

    Private Shared Function SkipHeaders(p As Byte()) As Integer
        If p.Length < 4 Then Return 0
        Dim total As Integer = BitConverter.ToInt32(p, 0)
        If total < 4 OrElse total > p.Length Then Return 0
        Return total
    End Function

    Private Function NotLoggedIn() As Boolean
        If _engine IsNot Nothing Then Return False
        Dim w As New TdsWriter
        w.ErrorToken(SqlError.Protocol, 20, "The connection has not logged in.")
        w.Done(&H2, 0, 0)
        Send(w)
        Return True
    End Function

    Private Sub Batch(p As Byte())
        If NotLoggedIn() Then Return
        Dim at As Integer = SkipHeaders(p)
        Dim sql As String = Encoding.Unicode.GetString(p, at, p.Length - at)
        Dim w As New TdsWriter
        Dim sink As New TokenSink(w, False)
        Dim dbBefore As String = _engine.CurrentDatabase
        Try
            _engine.ExecuteBatch(sql, New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase), sink)
            ChangedDatabase(w, dbBefore)
            sink.Finish(False)
        Catch ex As Exception
            ChangedDatabase(w, dbBefore)
            Dim e As SqlError = AsSqlError(ex)
            w.ErrorToken(e.Number, e.Severity, e.Message)
            sink.Finish(True)
        End Try
        Send(w)
    End Sub

    Private Sub ChangedDatabase(w As TdsWriter, before As String)
        If Not String.Equals(before, _engine.CurrentDatabase, StringComparison.OrdinalIgnoreCase) Then
            w.EnvChangeDatabase(_engine.CurrentDatabase, before)
        End If
    End Sub

    Private Sub Rpc(p As Byte())
        If NotLoggedIn() Then Return
        Dim r As New TdsReader(p, SkipHeaders(p))
        Dim nameLength As Integer = r.[UShort]()
        Dim procName As String
        If nameLength = &HFFFF Then
            Dim id As Integer = r.[UShort]()
            procName = If(id = 10, "sp_executesql", "system procedure " & id)
        Else
            procName = r.Unicode(nameLength)
        End If
        r.[UShort]() ' option flags
        Dim params As New List(Of RpcParameter)
        While r.Position < p.Length
            If p(r.Position) = &H80 OrElse p(r.Position) = &HFF Then Exit While
            params.Add(r.Parameter())
        End While
        Dim w As New TdsWriter
        Dim sink As New TokenSink(w, True)
        Dim dbBefore As String = _engine.CurrentDatabase
        Dim returnStatus As Integer = 0
        Try
            If procName.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
                Dim values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 2 To params.Count - 1
                    values(params(i).Name) = params(i).Value
                Next
                Dim statement As String = If(params.Count > 0, CStr(params(0).Value), "")
                _engine.ExecuteBatch(statement, values, sink)
                For i As Integer = 2 To params.Count - 1
                    If params(i).IsOutput Then params(i).Value = values(params(i).Name)
                Next
            Else
                returnStatus = _engine.ExecuteProcedure(procName, params, sink)
            End If
            ChangedDatabase(w, dbBefore)
            w.ReturnStatus(returnStatus)
            Dim ordinal As Integer = 0
            For Each prm In params
                If prm.IsOutput Then w.ReturnValue(ordinal, prm)
                ordinal += 1
            Next
            sink.Finish(False)
        Catch ex As Exception
            ChangedDatabase(w, dbBefore)
            Dim e As SqlError = AsSqlError(ex)
            w.ErrorToken(e.Number, e.Severity, e.Message, procName:=procName)
            sink.Finish(True)
        End Try
        Send(w)
    End Sub

    Private Sub TransactionRequest(p As Byte())
        If NotLoggedIn() Then Return
        Dim at As Integer = SkipHeaders(p)
        Dim request As Integer = BitConverter.ToUInt16(p, at)
        Dim w As New TdsWriter
        Try
            Select Case request
                Case 5 ' begin
                    _engine.BeginTransaction()
                    _transactionId += 1
                    w.EnvChangeTransaction(8, _transactionId, 0)
                Case 7 ' commit
                    _engine.CommitTransaction()
                    w.EnvChangeTransaction(9, 0, _transactionId)
                Case 8 ' rollback
                    _engine.RollbackTransaction()
                    w.EnvChangeTransaction(10, 0, _transactionId)
                Case 9 ' save point
                Case Else
                    Throw New SqlError(SqlError.Protocol, "Unsupported transaction request " & request)
            End Select
            w.Done(0, 0, 0)
        Catch ex As Exception
            Dim e As SqlError = AsSqlError(ex)
            w.ErrorToken(e.Number, e.Severity, e.Message)
            w.Done(&H2, 0, 0)
        End Try
        Send(w)
    End Sub

End Class
