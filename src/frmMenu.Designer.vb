<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMenu
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnPickingSlip = New System.Windows.Forms.Button
        Me.btnOrderHistory = New System.Windows.Forms.Button
        Me.btnUnprocessedReport = New System.Windows.Forms.Button
        Me.btnRefundReport = New System.Windows.Forms.Button
        Me.btnSettings = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'btnPickingSlip
        '
        Me.btnPickingSlip.Location = New System.Drawing.Point(12, 12)
        Me.btnPickingSlip.Name = "btnPickingSlip"
        Me.btnPickingSlip.Size = New System.Drawing.Size(260, 40)
        Me.btnPickingSlip.Text = "Select Picking Slip"
        '
        'btnOrderHistory
        '
        Me.btnOrderHistory.Location = New System.Drawing.Point(12, 58)
        Me.btnOrderHistory.Name = "btnOrderHistory"
        Me.btnOrderHistory.Size = New System.Drawing.Size(260, 40)
        Me.btnOrderHistory.Text = "Order History"
        '
        'btnUnprocessedReport
        '
        Me.btnUnprocessedReport.Location = New System.Drawing.Point(12, 104)
        Me.btnUnprocessedReport.Name = "btnUnprocessedReport"
        Me.btnUnprocessedReport.Size = New System.Drawing.Size(260, 40)
        Me.btnUnprocessedReport.Text = "Unprocessed Order Report"
        '
        'btnRefundReport
        '
        Me.btnRefundReport.Location = New System.Drawing.Point(12, 150)
        Me.btnRefundReport.Name = "btnRefundReport"
        Me.btnRefundReport.Size = New System.Drawing.Size(260, 40)
        Me.btnRefundReport.Text = "Refund Report"
        '
        'btnSettings
        '
        Me.btnSettings.Location = New System.Drawing.Point(12, 196)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(260, 40)
        Me.btnSettings.Text = "Settings"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(12, 242)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(260, 40)
        Me.btnExit.Text = "Exit"
        '
        'frmMenu
        '
        Me.ClientSize = New System.Drawing.Size(284, 294)
        Me.Controls.Add(Me.btnPickingSlip)
        Me.Controls.Add(Me.btnOrderHistory)
        Me.Controls.Add(Me.btnUnprocessedReport)
        Me.Controls.Add(Me.btnRefundReport)
        Me.Controls.Add(Me.btnSettings)
        Me.Controls.Add(Me.btnExit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmMenu"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Order Picking"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPickingSlip As System.Windows.Forms.Button
    Friend WithEvents btnOrderHistory As System.Windows.Forms.Button
    Friend WithEvents btnUnprocessedReport As System.Windows.Forms.Button
    Friend WithEvents btnRefundReport As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
End Class
