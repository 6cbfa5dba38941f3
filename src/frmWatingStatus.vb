''' <summary>
''' Shown while a background worker runs; its caller closes it when the worker completes.
''' Cancel asks the worker to stop.
''' </summary>
Public Class frmWatingStatus

    Private m_bgwWorker As System.ComponentModel.BackgroundWorker

    Public Sub New(ByVal strCaption As String, ByVal bgwWorker As System.ComponentModel.BackgroundWorker)
        InitializeComponent()
        lblCaption.Text = strCaption
        m_bgwWorker = bgwWorker
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        m_bgwWorker.CancelAsync()
    End Sub

End Class
