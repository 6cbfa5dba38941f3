Module mdlStartUp

    <STAThread()>
    Sub Main()
        Try

            ' Runs before the menu opens; a failed kill skips the menu and shows only the error.
            KillProces()
            Application.Run(New frmMenu)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub KillProces()
        Dim prcs() = Process.GetProcesses

        For Each prc As Process In prcs
            If prc.ProcessName = Process.GetCurrentProcess.ProcessName Then
                ' Excludes this copy.
                If prc.Id <> Process.GetCurrentProcess.Id Then
                    prc.Kill()
                End If
            End If
        Next

    End Sub

End Module
