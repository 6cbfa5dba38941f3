Imports CrystalDecisions.CrystalReports.Engine

''' <summary>
''' Shows the unprocessed order report filled from the first table of a dataset.
''' </summary>
Public Class frmUnprocessedReportViewer

    Private m_rdReport As ReportDocument

    Sub New(ByVal strReportFile As String, ByVal dsDataSource As DataSet, ByVal strPrinter As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        m_rdReport = New ReportDocument
        m_rdReport.Load(System.IO.Path.Combine(System.IO.Path.Combine(GetAppPath, "Reports"), strReportFile))
        m_rdReport.SetDataSource(dsDataSource.Tables(0).DefaultView)

        ' "(Default)" leaves the printer saved in the report file untouched.
        If Not strPrinter Is Nothing AndAlso strPrinter <> "(Default)" Then
            m_rdReport.PrintOptions.PrinterName = strPrinter
        End If

    End Sub

    Private Sub frmUnprocessedReportViewer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        crvReport.ToolPanelView = CrystalDecisions.Windows.Forms.ToolPanelViewType.None
        crvReport.ReportSource = m_rdReport
        crvReport.Refresh()
        Me.WindowState = FormWindowState.Maximized
    End Sub

    Private Sub frmUnprocessedReportViewer_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The report document is released with the form, as in the other viewers.
        m_rdReport.Dispose()
    End Sub

End Class
