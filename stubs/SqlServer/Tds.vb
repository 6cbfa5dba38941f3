' Stand-in for Microsoft SQL Server, for this project's tests and local runs only.
' TDS framing (packets and messages), the response tokens the server writes and the typed
' parameter values it reads, after the published MS-TDS description.

Friend Class TdsMessage
    Public Type As Byte
    Public Status As Byte            ' status of the first packet (RESETCONNECTION is sent there)
    Public Data As Byte()
End Class

Friend Module Tds

    Public ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}   ' SQL_Latin1_General_CP1_CI_AS
    Private ReadOnly Day1900 As New Date(1900, 1, 1)

    ' Reads packets up to the one marked end-of-message; Nothing when the client has gone.
    Function ReadMessage(stream As Stream) As TdsMessage
        Dim message As TdsMessage = Nothing
        Dim data As New MemoryStream
        Do
            Dim header = ReadExactly(stream, 8)
            If header Is Nothing Then Return Nothing
            If message Is Nothing Then message = New TdsMessage With {.Type = header(0), .Status = header(1)}
            Dim length = header(2) * 256 + header(3)
            Dim body = ReadExactly(stream, length - 8)
            If body Is Nothing Then Return Nothing
            data.Write(body, 0, body.Length)
            If (header(1) And 1) <> 0 Then Exit Do
        Loop
        message.Data = data.ToArray()
        Return message
    End Function

    Private Function ReadExactly(stream As Stream, count As Integer) As Byte()
        Dim buffer(count - 1) As Byte
        Dim done = 0
        While done < count
            Dim n = stream.Read(buffer, done, count - done)
            If n <= 0 Then Return Nothing
            done += n
        End While
        Return buffer
    End Function

    ' Sends a tabular-result message split into packets of at most packetSize bytes.
    Sub SendMessage(stream As Stream, data As Byte(), packetSize As Integer, spid As Integer)
        Dim offset = 0, packetId = 1
        Do
            Dim n = Math.Min(packetSize - 8, data.Length - offset)
            Dim last = offset + n >= data.Length
            Dim header As Byte() = {4, CByte(If(last, 1, 0)), CByte((n + 8) >> 8), CByte((n + 8) And 255),
                                    CByte((spid >> 8) And 255), CByte(spid And 255), CByte(packetId And 255), 0}
            stream.Write(header, 0, 8)
            stream.Write(data, offset, n)
            offset += n
            packetId += 1
            If last Then Exit Do
        Loop
        stream.Flush()
    End Sub

    ' A reader over a request's payload, positioned after its ALL_HEADERS block.
    Function RequestReader(data As Byte()) As BinaryReader
        Dim reader As New BinaryReader(New MemoryStream(data), Encoding.Unicode)
        reader.BaseStream.Position = BitConverter.ToInt32(data, 0)
        Return reader
    End Function

    Function ReadUnicode(reader As BinaryReader, characters As Integer) As String
        Return Encoding.Unicode.GetString(reader.ReadBytes(characters * 2))
    End Function

    ' Reads one RPC parameter value: its TYPE_INFO followed by the value, as a .NET value.
    Function ReadValue(reader As BinaryReader) As Object
        Dim type = reader.ReadByte()
        Select Case type
            Case &H26, &H68, &H6D, &H6E, &H6F, &H24     ' INTN BITN FLTN MONEYN DATETIMN GUID
                reader.ReadByte()
                Dim n = reader.ReadByte()
                If n = 0 Then Return DBNull.Value
                Select Case type
                    Case &H26 : Return If(n = 1, CLng(reader.ReadByte()), If(n = 2, reader.ReadInt16(), If(n = 4, reader.ReadInt32(), reader.ReadInt64())))
                    Case &H68 : Return reader.ReadByte() <> 0
                    Case &H6D : Return If(n = 4, reader.ReadSingle(), reader.ReadDouble())
                    Case &H6E
                        If n = 4 Then Return reader.ReadInt32() / 10000D
                        Dim high As Long = reader.ReadInt32()
                        Return ((high << 32) Or reader.ReadUInt32()) / 10000D
                    Case &H6F
                        If n = 4 Then Return Day1900.AddDays(reader.ReadUInt16()).AddMinutes(reader.ReadUInt16())
                        Dim days = reader.ReadInt32()
                        Return JoinDateTime(days, reader.ReadInt32())
                    Case Else : Return New Guid(reader.ReadBytes(16))
                End Select
            Case &H6A, &H6C                                 ' DECIMALN NUMERICN
                reader.ReadByte() : reader.ReadByte()
                Dim scale = reader.ReadByte()
                Dim n = reader.ReadByte()
                If n = 0 Then Return DBNull.Value
                Dim positive = reader.ReadByte() = 1
                Dim magnitude(15) As Byte
                reader.ReadBytes(n - 1).CopyTo(magnitude, 0)
                ' A magnitude needing more than 96 bits fails here with 8115, because the value
                ' must fit a .NET Decimal, although SQL Server accepts decimal parameters of up to
                ' 38 digits.
                If BitConverter.ToInt32(magnitude, 12) <> 0 Then Throw New SqlFailure(8115, "Arithmetic overflow converting a decimal parameter.")
                Return New Decimal(BitConverter.ToInt32(magnitude, 0), BitConverter.ToInt32(magnitude, 4), BitConverter.ToInt32(magnitude, 8), Not positive, scale)
            Case &H28, &H2A                                 ' DATEN DATETIME2N
                Dim scale = If(type = &H2A, reader.ReadByte(), CByte(0))
                Dim n = reader.ReadByte()
                If n = 0 Then Return DBNull.Value
                Dim raw(7) As Byte
                reader.ReadBytes(n - 3).CopyTo(raw, 0)
                Dim units = BitConverter.ToInt64(raw, 0)
                Dim day = reader.ReadBytes(3)
                Dim result = New Date(0).AddDays(day(0) + day(1) * 256 + day(2) * 65536)
                Return If(type = &H28, result, result.AddTicks(units * CLng(Math.Pow(10, 7 - scale))))
            Case &HE7, &HEF, &HA7, &HAF, &HA5, &HAD, &H63, &H23, &H22
                ' NVARCHAR NCHAR BIGVARCHR BIGCHAR BIGVARBIN BIGBINARY, and NTEXT TEXT IMAGE (SqlClient
                ' sends a command text over 4000 characters to sp_executesql as NTEXT)
                Dim isLong = type = &H63 OrElse type = &H23 OrElse type = &H22
                Dim maxLength = If(isLong, reader.ReadInt32(), reader.ReadUInt16())
                ' The collation is read past and never used. Non-Unicode text is always decoded as
                ' code page 1252, where SQL Server uses the code page of the collation sent with
                ' the parameter.
                If type <> &HA5 AndAlso type <> &HAD AndAlso type <> &H22 Then reader.ReadBytes(5)   ' collation
                Dim bytes As Byte()
                If isLong Then
                    Dim length = reader.ReadInt32()
                    bytes = If(length = -1, Nothing, reader.ReadBytes(length))
                Else
                    bytes = ReadVarBytes(reader, maxLength = &HFFFF)
                End If
                If bytes Is Nothing Then Return DBNull.Value
                If type = &HE7 OrElse type = &HEF OrElse type = &H63 Then Return Encoding.Unicode.GetString(bytes)
                If type = &HA7 OrElse type = &HAF OrElse type = &H23 Then Return Encoding.GetEncoding(1252).GetString(bytes)
                Return bytes
        End Select
        ' Types with no case above, such as TIME, DATETIMEOFFSET, XML, SQL_VARIANT or table-valued
        ' parameters, fail here although SQL Server accepts them.
        Throw New SqlFailure(50000, "Parameter type 0x" & type.ToString("X2") & " is not supported by the SQL Server stand-in.")
    End Function

    ' A USHORT-length value, or a PLP (max) value sent in chunks; Nothing for NULL.
    Private Function ReadVarBytes(reader As BinaryReader, plp As Boolean) As Byte()
        If Not plp Then
            Dim length = reader.ReadUInt16()
            Return If(length = &HFFFF, Nothing, reader.ReadBytes(length))
        End If
        If reader.ReadUInt64() = UInt64.MaxValue Then Return Nothing
        Dim data As New MemoryStream
        Do
            Dim chunk = reader.ReadInt32()
            If chunk = 0 Then Return data.ToArray()
            data.Write(reader.ReadBytes(chunk), 0, chunk)
        Loop
    End Function

    ' Date and time as DATETIME: days since 1900-01-01 and 1/300 seconds since midnight.
    Sub SplitDateTime(value As Date, ByRef days As Integer, ByRef ticks As Integer)
        days = (value.Date - Day1900).Days
        ticks = CInt(Math.Round(value.TimeOfDay.Ticks * 3 / 100000.0))
        If ticks >= 300 * 86400 Then days += 1 : ticks = 0
    End Sub

    Function JoinDateTime(days As Integer, ticks As Integer) As Date
        Return Day1900.AddDays(days).AddTicks(CLng(Math.Round(ticks * 10 / 3.0)) * TimeSpan.TicksPerMillisecond)
    End Function

End Module

' Builds the token stream of one response (MS-TDS 2.2.7), little-endian throughout.
Friend Class TokenWriter
    Inherits BinaryWriter

    Public Const DoneToken As Byte = &HFD, DoneProc As Byte = &HFE, DoneInProc As Byte = &HFF
    Public Const DoneMore As UShort = 1, DoneError As UShort = 2, DoneCount As UShort = &H10, DoneAttention As UShort = &H20

    Public Sub New()
        MyBase.New(New MemoryStream(), Encoding.Unicode)
    End Sub

    Public Function ToArray() As Byte()
        Flush()
        Return DirectCast(BaseStream, MemoryStream).ToArray()
    End Function

    Public Sub BVarChar(text As String)
        Write(CByte(text.Length))
        Write(Encoding.Unicode.GetBytes(text))
    End Sub

    Public Sub BVarByte(bytes As Byte())
        Write(CByte(bytes.Length))
        Write(bytes)
    End Sub

    ' A token with a USHORT length ahead of its body.
    Public Sub Token(type As Byte, body As TokenWriter)
        Dim bytes = body.ToArray()
        Write(type)
        Write(CUShort(bytes.Length))
        Write(bytes)
    End Sub

    Public Sub EnvChange(type As Byte, newValue As String, oldValue As String)
        Dim body As New TokenWriter
        body.Write(type) : body.BVarChar(newValue) : body.BVarChar(oldValue)
        Token(&HE3, body)
    End Sub

    Public Sub EnvChange(type As Byte, newValue As Byte(), oldValue As Byte())
        Dim body As New TokenWriter
        body.Write(type) : body.BVarByte(newValue) : body.BVarByte(oldValue)
        Token(&HE3, body)
    End Sub

    Public Sub LoginAck()
        Dim body As New TokenWriter
        body.Write(CByte(1))                            ' T-SQL
        ' Always answers TDS 7.4, whatever version the client's LOGIN7 requested; SQL Server
        ' instead acknowledges the lower of its own and the client's version.
        body.Write(New Byte() {&H74, 0, 0, 4})          ' TDS 7.4
        body.BVarChar("Microsoft SQL Server")
        body.Write(New Byte() {15, 0, 7, &HD0})          ' 15.0.2000
        Token(&HAD, body)
    End Sub

    Public Sub ErrorMessage(number As Integer, severity As Byte, message As String)
        Dim body As New TokenWriter
        body.Write(number) : body.Write(CByte(1)) : body.Write(severity)
        body.Write(CUShort(message.Length)) : body.Write(Encoding.Unicode.GetBytes(message))
        body.BVarChar("SqlServerStandIn") : body.BVarChar("") : body.Write(1)
        Token(&HAA, body)
    End Sub

    Public Sub Done(token As Byte, status As UShort, curCmd As UShort, count As Long)
        Write(token) : Write(status) : Write(curCmd) : Write(count)
    End Sub

    Public Sub ReturnStatus(value As Integer)
        Write(CByte(&H79)) : Write(value)
    End Sub

    ' COLMETADATA, in browse mode TABNAME and COLINFO, then one ROW per row.
    Public Sub ResultSet(result As StatementResult, browse As Boolean)
        Dim columns = result.Columns
        Write(CByte(&H81))
        Write(CUShort(columns.Count))
        For Each c In columns
            Write(0UI)                                                  ' user type
            Write(CUShort(If(c.Nullable, 1, 0) Or If(c.IsIdentity, &H10, 8)))   ' identity, else updatable
            ' Each column is described only by its Kind. Every text column goes out as NVARCHAR in
            ' the one collation, every binary column as VARBINARY(max) and every date as an 8-byte
            ' DATETIME, where SQL Server reports each column's declared type, length and
            ' collation.
            Select Case c.Kind
                Case Kind.Int : Write(CByte(&H26)) : Write(CByte(c.Size))
                Case Kind.Bit : Write(CByte(&H68)) : Write(CByte(1))
                Case Kind.Float : Write(CByte(&H6D)) : Write(CByte(8))
                Case Kind.Money : Write(CByte(&H6E)) : Write(CByte(8))
                ' Always declares length 17 whatever the precision, and each value is sent with 17
                ' bytes to match; SQL Server uses 5, 9, 13 or 17 bytes according to precision.
                Case Kind.Dec : Write(CByte(&H6A)) : Write(CByte(17)) : Write(c.Precision) : Write(c.Scale)
                Case Kind.DateTime : Write(CByte(&H6F)) : Write(CByte(8))
                Case Kind.Guid : Write(CByte(&H24)) : Write(CByte(16))
                Case Kind.Text : Write(CByte(&HE7)) : Write(CUShort(If(c.Size < 0, &HFFFF, c.Size * 2))) : Write(Collation)
                Case Kind.Binary : Write(CByte(&HA5)) : Write(CUShort(&HFFFF))
            End Select
            BVarChar(c.Name)
        Next
        If browse Then
            Dim tables As New List(Of String)
            For Each c In columns
                If c.Table <> "" AndAlso Not tables.Contains(c.Table) Then tables.Add(c.Table)
            Next
            Dim names As New TokenWriter
            For Each table In tables
                names.Write(CByte(1)) : names.Write(CUShort(table.Length)) : names.Write(Encoding.Unicode.GetBytes(table))
            Next
            Token(&HA4, names)
            Dim info As New TokenWriter
            For i = 0 To columns.Count - 1
                Dim c = columns(i)
                Dim renamed = c.Table <> "" AndAlso c.BaseName <> c.Name
                info.Write(CByte(i + 1)) : info.Write(CByte(tables.IndexOf(c.Table) + 1))
                info.Write(CByte(If(c.Table = "", 4, 0) Or If(c.IsKey, 8, 0) Or If(renamed, &H20, 0)))
                If renamed Then info.BVarChar(c.BaseName)
            Next
            Token(&HA5, info)
        End If
        For Each row In result.Rows
            Write(CByte(&HD1))
            For i = 0 To columns.Count - 1
                Value(columns(i), row(i))
            Next
        Next
    End Sub

    Private Sub Value(c As Column, v As Object)
        Dim plp = c.Kind = Kind.Binary OrElse (c.Kind = Kind.Text AndAlso c.Size < 0)
        If IsDBNull(v) Then
            If plp Then
                Write(UInt64.MaxValue)
            ElseIf c.Kind = Kind.Text Then
                Write(UShort.MaxValue)
            Else
                Write(CByte(0))
            End If
            Return
        End If
        Select Case c.Kind
            Case Kind.Int
                Dim n = CLng(v)
                Write(CByte(c.Size))
                Select Case c.Size
                    Case 1 : Write(CByte(n))
                    Case 2 : Write(CShort(n))
                    Case 4 : Write(CInt(n))
                    Case Else : Write(n)
                End Select
            Case Kind.Bit : Write(CByte(1)) : Write(CByte(If(CBool(v), 1, 0)))
            Case Kind.Float : Write(CByte(8)) : Write(CDbl(v))
            Case Kind.Money
                Dim units = CLng(Decimal.Round(CDec(v) * 10000D))
                Write(CByte(8)) : Write(CInt(units >> 32)) : Write(CUInt(units And &HFFFFFFFFL))
            Case Kind.Dec
                Dim scaled = Decimal.Truncate(Decimal.Round(Math.Abs(CDec(v)), c.Scale) * CDec(Math.Pow(10, c.Scale)))
                Dim bits = Decimal.GetBits(scaled)
                Write(CByte(17)) : Write(CByte(If(CDec(v) < 0, 0, 1)))
                Write(bits(0)) : Write(bits(1)) : Write(bits(2)) : Write(0)
            Case Kind.DateTime
                Dim days, ticks As Integer
                SplitDateTime(CDate(v), days, ticks)
                Write(CByte(8)) : Write(days) : Write(ticks)
            Case Kind.Guid : Write(CByte(16)) : Write(DirectCast(v, Guid).ToByteArray())
            Case Else
                Dim bytes = If(c.Kind = Kind.Text, Encoding.Unicode.GetBytes(CStr(v)), DirectCast(v, Byte()))
                If plp Then
                    Write(CULng(bytes.Length))
                    If bytes.Length > 0 Then Write(bytes.Length) : Write(bytes)
                    Write(0)
                Else
                    Write(CUShort(bytes.Length)) : Write(bytes)
                End If
        End Select
    End Sub

End Class
