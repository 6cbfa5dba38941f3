''' <summary>
''' The main window: opens each screen of the program.
''' </summary>
Public Class frmMenu

    ''' <summary>
    ''' The slip number entered leads to the review of that slip's orders: they fill the globals
    ''' that frmPrintPickSlip reads.
    ''' </summary>
    Private Sub btnPickingSlip_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPickingSlip.Click
        Dim strSlipNo As String
        Using frm As New frmSelectPickingSlip
            If frm.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
            strSlipNo = frm.PickingSlipNo
        End Using

        Dim dtOrders As DataTable = clsreceiptheader.GetPickingSlipOrders(strSlipNo)
        If dtOrders.Rows.Count = 0 Then
            clsGeneral.ShowMsg("Picking slip " & strSlipNo & " is not found!")
            Exit Sub
        End If

        gOrderNos1 = New Specialized.StringCollection
        For Each row As DataRow In dtOrders.Rows
            gOrderNos1.Add(row("receiptno").ToString)
        Next
        gOrderPrisonerName1 = dtOrders.Rows(0)("surname") & ", " & dtOrders.Rows(0)("forenames")
        gOrderBlockName1 = dtOrders.Rows(0)("residencearea")

        ' The review screen is a user control, shown in a window of its own.
        Using frm As New Form
            Dim ucPickSlip As New frmPrintPickSlip
            frm.ClientSize = ucPickSlip.Size
            ucPickSlip.Dock = DockStyle.Fill
            frm.Controls.Add(ucPickSlip)
            frm.Text = "Review Pick Slip"
            frm.StartPosition = FormStartPosition.CenterScreen
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnOrderHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOrderHistory.Click
        Using frm As New frmOrderHistory
            ' Its own form has no frame: this one gives it a close box that leads back here.
            frm.FormBorderStyle = FormBorderStyle.FixedSingle
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnUnprocessedReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUnprocessedReport.Click
        Using frm As New frmUnprocessedReport
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnRefundReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefundReport.Click
        Using frm As New frmRefundReport
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        Using frm As New frmSettings
            frm.ShowDialog()
        End Using
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

End Class
