' Stand-in for Microsoft SQL Server, for this project's tests and local runs only.
' One client connection: PRELOGIN and LOGIN7, then SQL batches, sp_executesql RPCs and
' transaction requests until the client closes the socket.
Imports System.Net.Sockets
Imports System.Threading

''' <summary>
''' Serves one client connection until it closes, opening an Engine only after a LOGIN7 whose user
''' and password equal the one pair this session was given. Unlike SQL Server, PRELOGIN never offers
''' encryption or MARS, and a message type with no case here, such as a bulk load, ends the
''' connection instead of being processed.
''' </summary>
Friend Class Session

    Private Shared lastSpid As Integer = 50
    Private ReadOnly client As TcpClient
    Private ReadOnly folder, user, password As String
    Private ReadOnly spid As Integer = Interlocked.Increment(lastSpid)
    Private stream As NetworkStream
    Private engine As Engine
    Private packetSize As Integer = 4096
    Private transactionId As Long

    Public Sub New(client As TcpClient, folder As String, user As String, password As String)
        Me.client = client
        Me.folder = folder
        Me.user = user
        Me.password = password
    End Sub

    Public Sub Run()
        Try
            stream = client.GetStream()
            If Not Login() Then Return
            Do
                Dim request = Tds.ReadMessage(stream)
                If request Is Nothing Then Exit Do
                ' RESETCONNECTION (0x08) or RESETCONNECTIONSKIPTRAN (0x10): a pooled connection reused.
                If (request.Status And &H18) <> 0 Then engine.Reset((request.Status And &H8) <> 0)
                Select Case request.Type
                    Case 1
                        Dim headers = BitConverter.ToInt32(request.Data, 0)   ' ALL_HEADERS length, then the text
                        Send(Execute(Encoding.Unicode.GetString(request.Data, headers, request.Data.Length - headers), Nothing, False))
                    Case 3 : Send(Rpc(request.Data))
                    Case 14 : Send(Transaction(request.Data))
                    ' SQL Server cancels the running request on an attention. Here a request has
                    ' always finished before the next message is read, so the reply is only the
                    ' acknowledging DONE.
                    Case 6
                        Dim w As New TokenWriter
                        w.Done(TokenWriter.DoneToken, TokenWriter.DoneAttention, 0, 0)
                        Send(w)
                    Case Else : Exit Do
                End Select
            Loop
        Catch ex As IOException
            ' the client went away
        Catch ex As Exception
            Console.Error.WriteLine("connection " & spid & ": " & ex.ToString())
        Finally
            If engine IsNot Nothing Then engine.Dispose()
            client.Close()
        End Try
    End Sub

    Private Sub Send(w As TokenWriter)
        Tds.SendMessage(stream, w.ToArray(), packetSize, spid)
    End Sub

    Private Function Login() As Boolean
        Dim prelogin = Tds.ReadMessage(stream)
        If prelogin Is Nothing OrElse prelogin.Type <> 18 Then Return False
        ' PRELOGIN answer: VERSION 15.0.2000, ENCRYPTION NOT_SUP, INSTOPT "", MARS off.
        Dim options As Byte()() = {New Byte() {0, 15, 0, 7, &HD0, 0, 0}, New Byte() {1, 2}, New Byte() {2, 0}, New Byte() {4, 0}}
        Dim answer As New MemoryStream
        Dim offset = options.Length * 5 + 1
        For Each o In options
            answer.Write(New Byte() {o(0), CByte(offset >> 8), CByte(offset And 255), 0, CByte(o.Length - 1)}, 0, 5)
            offset += o.Length - 1
        Next
        answer.WriteByte(&HFF)
        For Each o In options
            answer.Write(o, 1, o.Length - 1)
        Next
        Tds.SendMessage(stream, answer.ToArray(), packetSize, spid)

        Dim loginRequest = Tds.ReadMessage(stream)
        If loginRequest Is Nothing OrElse loginRequest.Type <> 16 Then Return False
        Dim p = loginRequest.Data
        Dim text = Function(at As Integer) Encoding.Unicode.GetString(p, BitConverter.ToUInt16(p, at), 2 * BitConverter.ToUInt16(p, at + 2))
        Dim userName = text(40), database = text(68)
        ' The password is sent with each byte's nibbles swapped and then XORed with 0xA5.
        Dim secret(2 * BitConverter.ToUInt16(p, 46) - 1) As Byte
        For i = 0 To secret.Length - 1
            Dim b = p(BitConverter.ToUInt16(p, 44) + i) Xor &HA5
            secret(i) = CByte(((b << 4) Or (b >> 4)) And 255)
        Next

        Dim w As New TokenWriter
        If userName <> user OrElse Encoding.Unicode.GetString(secret) <> password Then
            w.ErrorMessage(18456, 14, "Login failed for user '" & userName & "'.")
            w.Done(TokenWriter.DoneToken, TokenWriter.DoneError, 0, 0)
            Send(w)
            Return False
        End If
        ' SQL Server opens the login's default database when none is named; here it is always
        ' master.
        If database = "" Then database = "master"
        Try
            engine = New Engine(folder, database)
        Catch ex As Exception
            w.ErrorMessage(4060, 11, SqlFailure.From(ex).Message)
            w.Done(TokenWriter.DoneToken, TokenWriter.DoneError, 0, 0)
            Send(w)
            Return False
        End Try
        Dim requested = BitConverter.ToInt32(p, 8)
        Dim agreed = If(requested = 0, 4096, Math.Max(512, Math.Min(32767, requested)))
        w.EnvChange(1, database, "master")
        w.EnvChange(7, Tds.Collation, New Byte() {})
        w.EnvChange(2, "us_english", "")
        w.EnvChange(4, agreed.ToString(), packetSize.ToString())
        w.LoginAck()
        w.Done(TokenWriter.DoneToken, 0, 0, 0)
        Send(w)
        packetSize = agreed
        Return True
    End Function

    ' Runs the statements of a batch or of sp_executesql, one DONE (or DONEINPROC) each. SET
    ' options inside sp_executesql last only for the call, as they do in a procedure; SqlClient
    ' relies on this when it prefixes a parameterized command with SET FMTONLY ON.
    Private Function Execute(sql As String, parameters As Dictionary(Of String, Object), isRpc As Boolean) As TokenWriter
        Dim fmtOnly = engine.FmtOnly, browse = engine.Browse
        Try
            Return ExecuteStatements(sql, parameters, isRpc)
        Finally
            If isRpc Then engine.FmtOnly = fmtOnly : engine.Browse = browse
        End Try
    End Function

    Private Function ExecuteStatements(sql As String, parameters As Dictionary(Of String, Object), isRpc As Boolean) As TokenWriter
        Dim w As New TokenWriter
        Dim saved As New List(Of String)
        Dim statements = SqlText.SplitStatements(SqlText.Protect(sql, saved))
        For i = 0 To statements.Count - 1
            Try
                Dim result = engine.Run(statements(i), saved, parameters)
                If result.Columns IsNot Nothing Then
                    Dim part As New TokenWriter
                    part.ResultSet(result, engine.Browse)
                    w.Write(part.ToArray())
                End If
                Dim status = If(isRpc OrElse i < statements.Count - 1, TokenWriter.DoneMore, 0US) Or If(result.Count >= 0, TokenWriter.DoneCount, 0US)
                w.Done(If(isRpc, TokenWriter.DoneInProc, TokenWriter.DoneToken), status, result.CurCmd, Math.Max(result.Count, 0))
            Catch ex As Exception
                Dim failure = SqlFailure.From(ex)
                w.ErrorMessage(failure.Number, 16, failure.Message)
                w.Done(If(isRpc, TokenWriter.DoneProc, TokenWriter.DoneToken), TokenWriter.DoneError, 0, 0)
                Return w
            End Try
        Next
        If isRpc Then
            w.ReturnStatus(0)
            w.Done(TokenWriter.DoneProc, 0, 0, 0)
        ElseIf statements.Count = 0 Then
            w.Done(TokenWriter.DoneToken, 0, 0, 0)
        End If
        Return w
    End Function

    ' An RPC request; SqlClient sends every parameterized command as sp_executesql.
    Private Function Rpc(data As Byte()) As TokenWriter
        Dim values As New List(Of KeyValuePair(Of String, Object))
        Dim procedure As String
        Try
            Dim reader = Tds.RequestReader(data)
            Dim nameLength = reader.ReadUInt16()
            procedure = If(nameLength = &HFFFF, "#" & reader.ReadUInt16(), Tds.ReadUnicode(reader, nameLength))
            reader.ReadUInt16()                                 ' option flags
            While reader.BaseStream.Position < data.Length
                Dim nameChars = reader.ReadByte()
                If nameChars = &HFF Then Exit While             ' a further RPC in the batch: not supported
                Dim name = Tds.ReadUnicode(reader, nameChars)
                reader.ReadByte()                               ' status flags
                values.Add(New KeyValuePair(Of String, Object)(name, Tds.ReadValue(reader)))
            End While
            ' Any procedure but sp_executesql, by name or as ProcID 10, fails with 2812 here,
            ' where SQL Server would run an existing stored procedure.
            If procedure <> "#10" AndAlso Not procedure.ToLowerInvariant().EndsWith("sp_executesql") Then
                Throw New SqlFailure(2812, "Could not find stored procedure '" & procedure & "'.")
            End If
        Catch ex As Exception
            Dim w As New TokenWriter
            w.ErrorMessage(SqlFailure.From(ex).Number, 16, SqlFailure.From(ex).Message)
            w.Done(TokenWriter.DoneProc, TokenWriter.DoneError, 0, 0)
            Return w
        End Try
        Dim parameters As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For i = 2 To values.Count - 1
            parameters(values(i).Key) = values(i).Value
        Next
        Return Execute(Convert.ToString(values(0).Value), parameters, True)
    End Function

    ' Transaction manager request: begin, commit or roll back a local transaction.
    Private Function Transaction(data As Byte()) As TokenWriter
        Dim w As New TokenWriter
        ' Only the request type is read: the isolation level, transaction name and
        ' commit-then-begin flags that SQL Server honours in these requests are ignored.
        Dim request = Tds.RequestReader(data).ReadUInt16()
        Try
            Select Case request
                Case 5
                    engine.Execute("BEGIN")
                    engine.InTransaction = True
                    transactionId += 1
                    w.EnvChange(8, BitConverter.GetBytes(transactionId), New Byte() {})
                Case 7, 8
                    engine.Execute(If(request = 7, "COMMIT", "ROLLBACK"))
                    engine.InTransaction = False
                    w.EnvChange(CByte(If(request = 7, 9, 10)), New Byte() {}, BitConverter.GetBytes(transactionId))
                Case Else
                    Throw New SqlFailure(50000, "Transaction request " & request & " is not supported by the SQL Server stand-in.")
            End Select
            w.Done(TokenWriter.DoneToken, 0, 0, 0)
        Catch ex As Exception
            w.ErrorMessage(SqlFailure.From(ex).Number, 16, SqlFailure.From(ex).Message)
            w.Done(TokenWriter.DoneToken, TokenWriter.DoneError, 0, 0)
        End Try
        Return w
    End Function

End Class
