''' <summary>
''' A message with an OK button, in the station's large font.
''' </summary>
Public Class frmMsbBox

    Public Sub New(ByVal strMessage As String, ByVal strCaption As String)
        InitializeComponent()
        lblMessage.Text = strMessage
        Me.Text = strCaption
    End Sub

End Class
