''' <summary>
''' The main window: opens each screen of the program.
''' </summary>
Public Class frmMenu

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Using frm As New frmSettings
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
