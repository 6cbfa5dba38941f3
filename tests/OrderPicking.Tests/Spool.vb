''' <summary>
''' A fresh spool folder for the Crystal Reports stand-in, and what it printed there.
''' </summary>
Friend Module Spool

    Friend Sub Reset()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "orderpicking-spool-" & Guid.NewGuid().ToString("N"))
        Environment.SetEnvironmentVariable("ORDERPICKING_SPOOL", folder)
    End Sub

    ''' <summary>
    ''' Everything printed to the printer since Reset, or "" when nothing was.
    ''' </summary>
    Friend Function Printed(ByVal printer As String) As String
        Dim file As String = IO.Path.Combine(Environment.GetEnvironmentVariable("ORDERPICKING_SPOOL"), "printer-" & printer & ".txt")
        Return If(IO.File.Exists(file), IO.File.ReadAllText(file), "")
    End Function

End Module
