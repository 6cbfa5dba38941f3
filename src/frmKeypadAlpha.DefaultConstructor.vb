Partial Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

    End Sub
End Class
