Module mdlStartUp

    <STAThread()>
    Sub Main()
        Try

            ' Runs before the menu opens.
            KillProces()
            Application.Run(New frmMenu)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub KillProces()
        Dim prcs() = Process.GetProcesses

        For Each prc As Process In prcs
            ' A process that has exited, or that this user may not end, is passed over.
            Try
                If prc.ProcessName = Process.GetCurrentProcess.ProcessName Then
                    ' Excludes this copy.
                    If prc.Id <> Process.GetCurrentProcess.Id Then
                        prc.Kill()
                    End If
                End If
            Catch ex As Exception
            End Try
        Next

    End Sub

End Module
