' Stand-in for Microsoft SQL Server, for this project's tests and local runs only.
' Turns the T-SQL this program sends into SQLite SQL. Only what SQLite lacks is rewritten:
' @@IDENTITY, TOP n, ISNULL(, (max) lengths and IDENTITY columns in CREATE TABLE. GETDATE() and
' CONCAT() are functions registered with SQLite (Engine.vb).
Module SqlText

    Private Const Options As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

    ' Replaces string literals and quoted names ('..', [..], "..") by markers ChrW(1) n ChrW(2),
    ' keeping the originals in saved, and drops comments, so the rewrites only ever see SQL code.
    Function Protect(sql As String, saved As List(Of String)) As String
        Dim code As New StringBuilder
        Dim i = 0
        While i < sql.Length
            Dim c = sql(i)
            Dim nextChar = If(i + 1 < sql.Length, sql(i + 1), ChrW(0))
            If c = "'"c OrElse c = "["c OrElse c = """"c Then
                Dim closing = If(c = "["c, "]"c, c)
                Dim j = i + 1
                Do
                    j = sql.IndexOf(closing, j)
                    If j < 0 Then j = sql.Length - 1 : Exit Do
                    If j + 1 < sql.Length AndAlso sql(j + 1) = closing Then j += 2 Else Exit Do
                Loop
                saved.Add(sql.Substring(i, j - i + 1))
                code.Append(ChrW(1)).Append(saved.Count - 1).Append(ChrW(2))
                i = j + 1
            ElseIf c = "-"c AndAlso nextChar = "-"c Then
                Dim j = sql.IndexOf(ChrW(10), i)
                i = If(j < 0, sql.Length, j)
                code.Append(" "c)
            ElseIf c = "/"c AndAlso nextChar = "*"c Then
                Dim j = sql.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(j < 0, sql.Length, j + 2)
                code.Append(" "c)
            Else
                code.Append(c)
                i += 1
            End If
        End While
        Return code.ToString()
    End Function

    Function Restore(code As String, saved As List(Of String)) As String
        Return Regex.Replace(code, "\x01(\d+)\x02", Function(m) saved(Integer.Parse(m.Groups(1).Value)))
    End Function

    ' Splits protected code into statements at semicolons, and before the SET FMTONLY /
    ' SET NO_BROWSETABLE options that SqlClient appends to a command without a semicolon.
    Function SplitStatements(code As String) As List(Of String)
        Dim statements As New List(Of String)
        For Each part In code.Split(";"c)
            For Each piece In Regex.Split(part, "(?=\bSET\s+(?:FMTONLY|NO_BROWSETABLE)\b)", Options)
                If piece.Trim() <> "" Then statements.Add(piece.Trim())
            Next
        Next
        Return statements
    End Function

    ' Rewrites one protected statement into SQLite's dialect.
    Function Translate(code As String, saved As List(Of String)) As String
        code = Regex.Replace(code, "@@IDENTITY\b", "NULLIF(last_insert_rowid(), 0)", Options)
        code = Regex.Replace(code, "\bISNULL\s*\(", "IFNULL(", Options)
        code = Regex.Replace(code, "\b(n?varchar|varbinary)\s*\(\s*max\s*\)", "$1", Options)
        Dim top = Regex.Match(code, "^SELECT\s+(DISTINCT\s+)?TOP\s*(?:\(\s*([^)\s]+)\s*\)|(\d+))", Options)
        If top.Success Then
            code = "SELECT " & top.Groups(1).Value & code.Substring(top.Length) & " LIMIT " & top.Groups(2).Value & top.Groups(3).Value
        End If
        If Regex.IsMatch(code, "^CREATE\s+TABLE\b", Options) Then code = TranslateCreateTable(code, saved)
        Return code
    End Function

    ' IDENTITY columns become SQLite's INTEGER PRIMARY KEY AUTOINCREMENT (a table-level primary key
    ' on that column alone is dropped), CLUSTERED is dropped, and text columns compare and sort
    ' case-insensitively like SQL Server's default collation.
    Private Function TranslateCreateTable(code As String, saved As List(Of String)) As String
        Dim open = code.IndexOf("("c), close = code.LastIndexOf(")"c)
        If open < 0 OrElse close < open Then Return code
        Dim parts As New List(Of String)
        Dim depth = 0, start = open + 1
        For i = open + 1 To close
            Dim c = code(i)
            If c = "("c Then depth += 1
            If c = ")"c AndAlso depth > 0 Then depth -= 1 : Continue For
            If (c = ","c AndAlso depth = 0) OrElse i = close Then parts.Add(code.Substring(start, i - start).Trim()) : start = i + 1
        Next
        Dim identity = ""
        For i = 0 To parts.Count - 1
            parts(i) = Regex.Replace(parts(i), "\b(NON)?CLUSTERED\b", "", Options)
            Dim name = parts(i).Split({" "c, ChrW(9), ChrW(13), ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)(0)
            If Regex.IsMatch(parts(i), "\bIDENTITY\b", Options) Then
                identity = NameOf_(name, saved)
                parts(i) = name & " INTEGER PRIMARY KEY AUTOINCREMENT"
            ElseIf Regex.IsMatch(parts(i), "^\S+\s+n?(var)?char\b|^\S+\s+n?text\b", Options) AndAlso
                   Not Regex.IsMatch(parts(i), "\bCOLLATE\b", Options) Then
                parts(i) &= " COLLATE NOCASE"
            End If
        Next
        parts.RemoveAll(Function(p)
                            Dim pk = Regex.Match(p, "^(CONSTRAINT\s+\S+\s+)?PRIMARY\s+KEY\s*\(\s*([^,)]+?)\s*\)$", Options)
                            Return identity <> "" AndAlso pk.Success AndAlso NameOf_(pk.Groups(2).Value, saved) = identity
                        End Function)
        Return code.Substring(0, open + 1) & String.Join(", ", parts) & code.Substring(close)
    End Function

    Private Function NameOf_(protectedName As String, saved As List(Of String)) As String
        Return Restore(protectedName, saved).Trim("["c, "]"c, """"c).ToLowerInvariant()
    End Function

End Module
