' Stand-in for Microsoft SQL Server, for this project's tests and local runs only.
' One Engine per client connection: its own SQLite connection to <dataFolder>/<database>.db,
' the session options SqlClient sets, and the running of single statements.
Imports System.Data
Imports System.Globalization
Imports Mono.Data.Sqlite

Friend Enum Kind
    Int
    Bit
    Float
    Money
    Dec
    DateTime
    Guid
    Text
    Binary
End Enum

Friend Class Column
    Public Name As String
    Public Kind As Kind
    Public Size As Integer          ' bytes for Int; characters for Text, -1 = max
    Public Precision As Byte
    Public Scale As Byte
    Public Table As String = ""     ' base table, known in browse mode
    Public BaseName As String = ""
    Public IsKey As Boolean
    Public IsIdentity As Boolean
    Public Nullable As Boolean = True
End Class

Friend Class StatementResult
    Public Columns As List(Of Column)   ' Nothing when the statement returns no rows
    Public Rows As New List(Of Object())
    Public Count As Long = -1           ' rows affected or returned; -1 for none
    Public CurCmd As UShort
End Class

' An error reported to the client as an ERROR token.
Friend Class SqlFailure
    Inherits Exception
    Public ReadOnly Number As Integer

    Public Sub New(number As Integer, message As String)
        MyBase.New(message)
        Me.Number = number
    End Sub

    Public Shared Function From(ex As Exception) As SqlFailure
        If TypeOf ex Is SqlFailure Then Return DirectCast(ex, SqlFailure)
        If TypeOf ex Is SqliteException Then
            Dim lines = ex.Message.Split({ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
            Dim text = lines(lines.Length - 1)
            Dim number = 50000
            ' Only the error number is mapped, to SQL Server's numbers for a missing object, a
            ' missing column, bad syntax, a duplicate key and a NULL insert. The message keeps
            ' SQLite's wording rather than SQL Server's.
            If text.StartsWith("no such table") Then number = 208
            If text.StartsWith("no such column") OrElse text.Contains("has no column named") Then number = 207
            If text.Contains("syntax error") Then number = 102
            If text.StartsWith("UNIQUE constraint") Then number = 2627
            If text.StartsWith("NOT NULL constraint") Then number = 515
            Return New SqlFailure(number, text)
        End If
        Return New SqlFailure(50000, ex.Message)
    End Function
End Class

' GETDATE(): the local date and time, as stored for datetime columns.
<SqliteFunction(Name:="GETDATE", Arguments:=0, FuncType:=FunctionType.Scalar)>
Public Class GetDateFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Return Engine.ToDateText(Date.Now)
    End Function
End Class

' CONCAT(a, b, ...): the values as text, NULL counting as empty (SQLite 3.40 has no CONCAT).
<SqliteFunction(Name:="CONCAT", Arguments:=-1, FuncType:=FunctionType.Scalar)>
Public Class ConcatFunction
    Inherits SqliteFunction
    Public Overrides Function Invoke(args As Object()) As Object
        Dim text As New StringBuilder
        For Each value In args
            If Not IsDBNull(value) Then text.Append(Convert.ToString(value, CultureInfo.InvariantCulture))
        Next
        Return text.ToString()
    End Function
End Class

Friend Class Engine
    Implements IDisposable

    Public Const DateFormat As String = "yyyy-MM-dd HH:mm:ss.fff"
    Private ReadOnly connection As SqliteConnection
    Public FmtOnly As Boolean           ' SET FMTONLY ON: describe result sets, change nothing
    Public Browse As Boolean            ' SET NO_BROWSETABLE ON: report base tables and keys
    Public InTransaction As Boolean
    Private Shared ReadOnly Trace As Boolean = Environment.GetEnvironmentVariable("SQLSERVER_STANDIN_TRACE") = "1"

    Shared Sub New()
        SqliteFunction.RegisterFunction(GetType(GetDateFunction))
        SqliteFunction.RegisterFunction(GetType(ConcatFunction))
    End Sub

    Public Sub New(folder As String, database As String)
        If Not Regex.IsMatch(database, "^[A-Za-z0-9_][A-Za-z0-9_ .-]*$") OrElse database.Contains("..") Then
            Throw New SqlFailure(4060, "Cannot open database """ & database & """ requested by the login. The login failed.")
        End If
        Directory.CreateDirectory(folder)
        connection = New SqliteConnection("Data Source=" & Path.Combine(folder, database & ".db"))
        connection.Open()
    End Sub

    Public Sub Execute(sql As String)
        Using command As New SqliteCommand(sql, connection)
            command.ExecuteNonQuery()
        End Using
    End Sub

    ' The pool's RESETCONNECTION: options back to defaults, an open transaction rolled back.
    Public Sub Reset(rollBack As Boolean)
        FmtOnly = False
        Browse = False
        If rollBack AndAlso InTransaction Then Execute("ROLLBACK") : InTransaction = False
    End Sub

    ' Runs one protected statement (see SqlText.Protect) with the request's parameters.
    Public Function Run(code As String, saved As List(Of String), parameters As Dictionary(Of String, Object)) As StatementResult
        If Trace Then Console.WriteLine("sql: " & SqlText.Restore(code, saved))
        Dim verb = Regex.Match(code, "^\w+").Value.ToUpperInvariant()
        Dim result As New StatementResult
        If verb = "SET" Then Return SetOption(code)
        If FmtOnly AndAlso verb <> "SELECT" Then Return result

        Dim translated = SqlText.Translate(code, saved)
        Using command As New SqliteCommand(SqlText.Restore(translated, saved), connection)
            Dim bound As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
            For Each name As Match In Regex.Matches(translated, "@\w+")
                If Not bound.Add(name.Value) Then Continue For
                Dim value As Object = Nothing
                If parameters Is Nothing OrElse Not parameters.TryGetValue(name.Value, value) Then
                    Throw New SqlFailure(137, "Must declare the scalar variable """ & name.Value & """.")
                End If
                command.Parameters.Add(New SqliteParameter(name.Value, ToSqlite(value)))
                If Trace Then Console.WriteLine("  " & name.Value & " = " & Convert.ToString(ToSqlite(value), CultureInfo.InvariantCulture))
            Next
            Using reader = command.ExecuteReader()
                If reader.FieldCount = 0 Then
                    Select Case verb
                        Case "INSERT" : result.CurCmd = &HC3
                        Case "DELETE" : result.CurCmd = &HC4
                        Case "UPDATE" : result.CurCmd = &HC5
                        Case Else : Return result
                    End Select
                    result.Count = reader.RecordsAffected
                    Return result
                End If
                ReadResultSet(reader, result)
            End Using
        End Using
        Return result
    End Function

    Private Function SetOption(code As String) As StatementResult
        Dim m = Regex.Match(code, "^SET\s+(\w+)\s+(ON|OFF)$", RegexOptions.IgnoreCase)
        If code.StartsWith("SET @") Then Throw New SqlFailure(50000, "Variables are not supported by the SQL Server stand-in.")
        If m.Success AndAlso m.Groups(1).Value.ToUpperInvariant() = "FMTONLY" Then FmtOnly = m.Groups(2).Value.ToUpperInvariant() = "ON"
        If m.Success AndAlso m.Groups(1).Value.ToUpperInvariant() = "NO_BROWSETABLE" Then Browse = m.Groups(2).Value.ToUpperInvariant() = "ON"
        Return New StatementResult     ' other SET options are accepted and ignored
    End Function

    ' Dates are stored as text in DateFormat, rounded like SQL Server's datetime to 1/300 second,
    ' so a value read back and sent again as a parameter compares equal.
    Public Shared Function ToDateText(value As Date) As String
        Dim days, ticks As Integer
        Tds.SplitDateTime(value, days, ticks)
        Return Tds.JoinDateTime(days, ticks).ToString(DateFormat, CultureInfo.InvariantCulture)
    End Function

    ' SQLite stores dates as text in DateFormat, GUIDs as text, bits as 0/1 and decimals as reals.
    Private Shared Function ToSqlite(value As Object) As Object
        If TypeOf value Is Date Then Return ToDateText(DirectCast(value, Date))
        If TypeOf value Is Guid Then Return value.ToString()
        If TypeOf value Is Boolean Then Return If(DirectCast(value, Boolean), 1L, 0L)
        ' Decimal parameters are sent as doubles, so a value with more digits than a double holds
        ' comes back rounded, unlike SQL Server's exact decimal.
        If TypeOf value Is Decimal OrElse TypeOf value Is Single Then Return Convert.ToDouble(value)
        If TypeOf value Is Byte OrElse TypeOf value Is Short OrElse TypeOf value Is Integer Then Return Convert.ToInt64(value)
        Return value
    End Function

    Private Sub ReadResultSet(reader As SqliteDataReader, result As StatementResult)
        Dim schema As DataTable = If(Browse, reader.GetSchemaTable(), Nothing)
        result.Columns = New List(Of Column)
        For i = 0 To reader.FieldCount - 1
            Dim column As New Column With {.Name = reader.GetName(i)}
            If schema IsNot Nothing Then
                Dim info = schema.Rows(i)
                column.Table = Convert.ToString(info("BaseTableName"))
                column.BaseName = Convert.ToString(info("BaseColumnName"))
                column.IsKey = True.Equals(info("IsKey"))
                column.IsIdentity = True.Equals(info("IsAutoIncrement"))
                column.Nullable = Not False.Equals(info("AllowDBNull"))
            End If
            result.Columns.Add(column)
        Next
        While Not FmtOnly AndAlso reader.Read()
            Dim row(reader.FieldCount - 1) As Object
            For i = 0 To row.Length - 1
                row(i) = reader.GetValue(i)
            Next
            result.Rows.Add(row)
        End While
        For i = 0 To result.Columns.Count - 1
            If Not FromDeclaredType(reader.GetDataTypeName(i), result.Columns(i)) Then FromValues(result, i)
            For Each row In result.Rows
                row(i) = Normalize(row(i), result.Columns(i).Kind)
            Next
        Next
        result.Count = result.Rows.Count
        result.CurCmd = &HC1
    End Sub

    ' The SQL Server type of a column from its declared type in the CREATE TABLE.
    Private Shared Function FromDeclaredType(declared As String, column As Column) As Boolean
        Dim m = Regex.Match(If(declared, "").ToLowerInvariant(), "^\s*([a-z]+)\d*\s*(?:\(\s*(\d+)\s*(?:,\s*(\d+)\s*)?\))?")
        If Not m.Success Then Return False
        Dim length = If(m.Groups(2).Success, Integer.Parse(m.Groups(2).Value), -1)
        Select Case m.Groups(1).Value
            Case "bigint" : column.Kind = Kind.Int : column.Size = 8
            Case "int", "integer" : column.Kind = Kind.Int : column.Size = 4
            Case "smallint" : column.Kind = Kind.Int : column.Size = 2
            Case "tinyint" : column.Kind = Kind.Int : column.Size = 1
            Case "bit" : column.Kind = Kind.Bit
            Case "money", "smallmoney" : column.Kind = Kind.Money
            Case "float", "real", "double" : column.Kind = Kind.Float
            ' All four date types become Kind.DateTime. In SQL Server, date has no time part and
            ' datetime2 is more precise than the 1/300-second rounding that ToSqlite applies to
            ' every date parameter.
            Case "datetime", "datetime2", "smalldatetime", "date" : column.Kind = Kind.DateTime
            Case "uniqueidentifier" : column.Kind = Kind.Guid
            Case "decimal", "numeric"
                column.Kind = Kind.Dec
                column.Precision = CByte(If(length > 0 AndAlso length <= 38, length, 18))
                column.Scale = CByte(If(m.Groups(3).Success, Math.Min(Integer.Parse(m.Groups(3).Value), column.Precision), 0))
            Case "char", "varchar", "nchar", "nvarchar", "text", "ntext"
                column.Kind = Kind.Text
                ' A missing length, or one above 4000, is reported as max. SQL Server reads a
                ' declared varchar with no length as length 1 and allows char and varchar up to
                ' 8000.
                column.Size = If(length >= 1 AndAlso length <= 4000, length, -1)
            Case Else : Return False
        End Select
        Return True
    End Function

    ' Computed columns have no declared type: integer, real, text or blob from the values, and
    ' datetime when every text is a date in the stored format (GETDATE(), MAX(datecolumn)).
    Private Shared Sub FromValues(result As StatementResult, i As Integer)
        Dim column = result.Columns(i)
        Dim ints = 0, reals = 0, others = 0, blobs = 0, dates = 0, wide = False, longest = 0
        For Each row In result.Rows
            Dim value = row(i)
            If TypeOf value Is Long OrElse TypeOf value Is Integer Then
                ints += 1
                Dim n = Convert.ToInt64(value)
                wide = wide OrElse n > Integer.MaxValue OrElse n < Integer.MinValue
            ElseIf TypeOf value Is Double Then
                reals += 1
            ElseIf TypeOf value Is Byte() Then
                blobs += 1
            ElseIf Not IsDBNull(value) Then
                others += 1
                If Regex.IsMatch(CStr(value), "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d(\.\d+)?$") Then dates += 1
                longest = Math.Max(longest, Convert.ToString(value, CultureInfo.InvariantCulture).Length)
            End If
        Next
        ' When there are no rows, or only NULLs, every count is zero, so the last branch applies
        ' and the column is reported as Text with size 4000. Under FMTONLY no rows are read at
        ' all, so every computed column there is described as text, whatever SQL Server would
        ' report for the expression.
        If others = 0 AndAlso blobs = 0 AndAlso reals = 0 AndAlso ints > 0 Then
            column.Kind = Kind.Int : column.Size = If(wide, 8, 4)
        ElseIf others > 0 AndAlso dates = others AndAlso blobs + ints + reals = 0 Then
            column.Kind = Kind.DateTime
        ElseIf others = 0 AndAlso blobs = 0 AndAlso reals > 0 Then
            column.Kind = Kind.Float
        ElseIf blobs > 0 AndAlso others + ints + reals = 0 Then
            column.Kind = Kind.Binary : column.Size = -1
        Else
            column.Kind = Kind.Text : column.Size = If(longest > 4000, -1, 4000)
        End If
    End Sub

    ' Converts a SQLite value to the .NET type the TDS writer expects for the column's kind.
    Private Shared Function Normalize(value As Object, kind As Kind) As Object
        If value Is Nothing OrElse IsDBNull(value) Then Return DBNull.Value
        Dim inv = CultureInfo.InvariantCulture
        Select Case kind
            Case Kind.Int : Return Convert.ToInt64(value, inv)
            Case Kind.Bit : Return If(TypeOf value Is String, CStr(value) <> "0", Convert.ToBoolean(value, inv))
            Case Kind.Float : Return Convert.ToDouble(value, inv)
            Case Kind.Money, Kind.Dec : Return Convert.ToDecimal(value, inv)
            Case Kind.DateTime : Return If(TypeOf value Is Date, value, Date.Parse(Convert.ToString(value, inv), inv))
            Case Kind.Guid
                If TypeOf value Is Byte() Then Return New Guid(DirectCast(value, Byte()))
                Return If(TypeOf value Is Guid, value, New Guid(Convert.ToString(value, inv)))
            Case Kind.Binary : Return value
            Case Else
                If TypeOf value Is Date Then Return DirectCast(value, Date).ToString(DateFormat, inv)
                Return Convert.ToString(value, inv)
        End Select
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        connection.Dispose()
    End Sub

End Class
