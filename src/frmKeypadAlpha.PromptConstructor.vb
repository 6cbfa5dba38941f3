Partial Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form


    Public Sub New(ByVal strPrompt As String)
        InitializeComponent()
        ' The form's Load handler then sets the height for this prompt.
        lblPrompt.Text = strPrompt
    End Sub
End Class
