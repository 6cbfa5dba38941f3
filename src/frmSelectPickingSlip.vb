''' <summary>
''' Dialog that asks for a picking slip number: tapping the box opens a keypad, and OK stores the
''' trimmed, non-empty text in PickingSlipNo before closing with an OK result.
''' </summary>
Public Class frmSelectPickingSlip
    Private m_strPickingSlipNo As String = ""

    Public Property PickingSlipNo() As String
        Set(ByVal value As String)
            m_strPickingSlipNo = value
        End Set
        Get
            Return m_strPickingSlipNo
        End Get
    End Property

    Private Sub txtPickingSlipNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPickingSlipNo.Click
        ' The keypad starts from the current text and writes back only on OK, so cancelling it
        ' leaves the box unchanged.
        Using frm = New frmKeypadAlpha("Enter Picking Slip No:")
            frm.Value = txtPickingSlipNo.Text

            If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtPickingSlipNo.Text = frm.Value
            End If
        End Using
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim strPickingSlipNo As String

        strPickingSlipNo = txtPickingSlipNo.Text.Trim
        ' Blank or all-space input keeps the dialog open and leaves PickingSlipNo unchanged.
        If strPickingSlipNo = "" Then
            clsGeneral.ShowMsg("Please enter picking slip no!")
            Exit Sub
        End If

        m_strPickingSlipNo = strPickingSlipNo

        ' This closes a modal dialog, so callers should read PickingSlipNo only after an OK
        ' result.
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmSelectPickingSlip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPickingSlipNo.Focus()
    End Sub
End Class
