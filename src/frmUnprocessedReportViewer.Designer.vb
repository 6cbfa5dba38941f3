<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUnprocessedReportViewer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.crvReport = New CrystalDecisions.Windows.Forms.CrystalReportViewer()
        Me.SuspendLayout()
        '
        'crvReport
        '
        Me.crvReport.ActiveViewIndex = -1
        Me.crvReport.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.crvReport.Dock = System.Windows.Forms.DockStyle.Fill
        Me.crvReport.Name = "crvReport"
        '
        'frmUnprocessedReportViewer
        '
        Me.ClientSize = New System.Drawing.Size(798, 679)
        Me.Controls.Add(Me.crvReport)
        Me.Name = "frmUnprocessedReportViewer"
        Me.Text = "Report View"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents crvReport As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
