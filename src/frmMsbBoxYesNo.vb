''' <summary>
''' A question with Yes and No buttons, each closing the dialog with its own DialogResult.
''' </summary>
Public Class frmMsbBoxYesNo
    Inherits frmMsbBox

    Private btnNo As New Button

    Public Sub New(ByVal strMessage As String, ByVal strCaption As String)
        MyBase.New(strMessage, strCaption)
        btnOK.Text = "Yes"
        btnOK.DialogResult = Windows.Forms.DialogResult.Yes
        btnOK.Left = 112
        btnNo.SetBounds(232, btnOK.Top, btnOK.Width, btnOK.Height)
        btnNo.Text = "No"
        btnNo.DialogResult = Windows.Forms.DialogResult.No
        Controls.Add(btnNo)
    End Sub

End Class
