''' <summary>
''' A question with Yes and No buttons, each closing the dialog with its own DialogResult.
''' </summary>
Public Class frmMsbBoxYesNo

    Public Sub New(ByVal strMessage As String, ByVal strCaption As String)
        InitializeComponent()
        lblMessage.Text = strMessage
        Me.Text = strCaption
    End Sub

End Class
