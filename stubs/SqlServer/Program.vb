' Stand-in for Microsoft SQL Server, for this project's tests and local runs only.
' Usage:
'   SqlServer.exe <port> <dataFolder> <user> <password>        serve TDS on 127.0.0.1:<port>
'   SqlServer.exe --apply <dataFolder> <database> <script.sql>  run a T-SQL script into <dataFolder>/<database>.db
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading

Module Program

    Function Main(args As String()) As Integer
        If args.Length = 4 AndAlso args(0) = "--apply" Then Return Apply(args(1), args(2), args(3))
        Dim port As Integer
        If args.Length <> 4 OrElse Not Integer.TryParse(args(0), port) Then
            Console.Error.WriteLine("usage: SqlServer.exe <port> <dataFolder> <user> <password>")
            Console.Error.WriteLine("       SqlServer.exe --apply <dataFolder> <database> <script.sql>")
            Return 2
        End If

        Dim listener As New TcpListener(IPAddress.Loopback, port)
        listener.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" & port & ", data in " & Path.GetFullPath(args(1)))
        Do
            Dim session As New Session(listener.AcceptTcpClient(), args(1), args(2), args(3))
            Dim worker As New Thread(AddressOf session.Run) With {.IsBackground = True}
            worker.Start()
        Loop
    End Function

    ' Runs a schema script: batches separated by GO lines, statements by semicolons.
    Private Function Apply(folder As String, database As String, scriptPath As String) As Integer
        Dim saved As New List(Of String)
        Dim code = SqlText.Protect(File.ReadAllText(scriptPath), saved)
        code = Regex.Replace(code, "^\s*GO\s*$", ";", RegexOptions.Multiline Or RegexOptions.IgnoreCase)
        Dim count = 0
        Using db As New Engine(folder, database)
            For Each statement In SqlText.SplitStatements(code)
                Try
                    db.Run(statement, saved, Nothing)
                    count += 1
                Catch ex As Exception
                    Console.Error.WriteLine(scriptPath & ": " & SqlFailure.From(ex).Message)
                    Console.Error.WriteLine("  in: " & SqlText.Restore(statement, saved))
                    Return 1
                End Try
            Next
        End Using
        Console.WriteLine("applied " & count & " statements from " & scriptPath & " to " & database)
        Return 0
    End Function

End Module
