''' <summary>
''' Lets the user pick a date range, shows the refund rows for it in a grid that is sorted and
''' grouped by Block then Name, and opens a report viewer on the same data. Load sets the default
''' range. Search fills the grid and enables print preview only when rows came back. Print preview
''' passes the grid's DataSource to GeReport, which copies it into a typed dataset under the
''' report's field names, so search must have run first.
''' </summary>
Public Class frmRefundReport
    Private Sub frmRefundReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName + " - Report   Version - " + Application.ProductVersion
        Dim dtNow As DateTime = DateTime.Now
        ' Start is seven days before now; the steps below replace its time of day with the
        ' configured lockdown start hour, minute and second.
        Dim dtStartDate As Date = DateAdd("d", -7, dtNow)
        Dim dtEndDate As Date = CDate(dtNow.ToShortDateString)


        ' Round-tripping through the short date string drops the time of day, so settings of 9, 30
        ' and 0 give a start of seven days ago at 09:30:00.
        dtStartDate = DateTime.Parse(dtStartDate.ToShortDateString)
        dtStartDate = dtStartDate.AddHours(g_AppSettings.DefaultLockDownStartHour)
        dtStartDate = dtStartDate.AddMinutes(g_AppSettings.DefaultLockDownStartMin)
        dtStartDate = dtStartDate.AddSeconds(g_AppSettings.DefaultLockDownStartSec)

        ' End is today at 23:59:59, so the whole current day is included.
        dtEndDate = DateTime.Parse(dtEndDate.ToShortDateString)
        dtEndDate = dtEndDate.AddHours(23)
        dtEndDate = dtEndDate.AddMinutes(59)
        dtEndDate = dtEndDate.AddSeconds(59)

        cboStartDate.Value = dtStartDate
        cboEndDate.Value = dtEndDate

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(sender As Object, e As EventArgs) Handles btnSearch.Click

        Dim dtReport As DataTable
        Dim dtFromDate As DateTime = DateTime.Parse(cboStartDate.Value)
        Dim dtToDate As DateTime = DateTime.Parse(cboEndDate.Value)

        ' If both pickers hold the same instant, the range would be empty, so the end moves a day
        ' later; 10:00 to 10:00 becomes 10:00 to 10:00 the next day.
        If DateTime.Compare(dtFromDate, dtToDate) = 0 Then
            dtToDate = dtToDate.AddDays(1)
        End If

        dtReport = clsrefunddetail.GetRefundData(dtFromDate, dtToDate)


        gridReport.ClearXsdConstraints()

        gridReport.DataSource = dtReport
        gridReport.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy

        gridReport.DisplayLayout.Bands(0).SortedColumns.Add("Block", False, False)
        gridReport.DisplayLayout.Bands(0).SortedColumns.Add("Name", False, False)
        gridReport.DisplayLayout.Bands(0).Columns("Date").Format = "dd/MM/yyyy hh:mm tt"
        ' The first row is used only to reach the columns for auto-sizing, so it is skipped when
        ' there are no rows.
        If (gridReport.Rows.Count > 0) Then
            gridReport.Rows(0).Cells("Item Description").Column.PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
            gridReport.Rows(0).Cells("Date").Column.PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
            btnPrintPreview.Enabled = True
        Else
            btnPrintPreview.Enabled = False
        End If

        gridReport.DisplayLayout.ViewStyleBand = Infragistics.Win.UltraWinGrid.ViewStyleBand.OutlookGroupBy
        ' The third argument True turns the sort columns into group-by columns, nesting rows under
        ' Block and then Name; ExpandAll opens every group.
        gridReport.DisplayLayout.Bands(0).SortedColumns.Add("Block", False, True)
        gridReport.DisplayLayout.Bands(0).SortedColumns.Add("Name", False, True)

        gridReport.Rows.ExpandAll(True)
    End Sub

    Private Sub btnPrintPreview_Click(sender As Object, e As EventArgs) Handles btnPrintPreview.Click
        Me.Cursor = Cursors.WaitCursor
        ' The wait cursor covers building the dataset and the modal viewer; Using disposes the
        ' viewer after it closes.
        Using cReport As New frmRefundReportViewer("RefundReport.rpt", GeReport(gridReport.DataSource), g_AppSettings.PickslipPrinter, cboStartDate.Value.ToString, cboEndDate.Value.ToString)
            cReport.ShowDialog()
        End Using
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub printPreviewDialog_Load(sender As Object, e As EventArgs) Handles printPreviewDialog.Load

    End Sub

    ''' <summary>
    ''' Copies each source row into a new RefundOrder row, mapping grid column names to dataset
    ''' names; a null or empty table gives an empty dataset.
    ''' </summary>
    Private Function GeReport(dtOrder As DataTable) As dsRefundReport

        Dim dsReport As New dsRefundReport
        If dtOrder IsNot Nothing AndAlso dtOrder.Rows.Count > 0 Then
            Dim r As DataRow
            Dim row As dsRefundReport.RefundOrderRow
            For Each r In dtOrder.Rows
                With r
                    row = dsReport.RefundOrder.NewRefundOrderRow
                    row.Item("BlockName") = .Item("Block")
                    row.Item("PrisonerName") = .Item("Name")
                    row.Item("ItemName") = .Item("Item Description")
                    row.Item("RefundQty") = .Item("Refund Qty")
                    ' The date is parsed from its string form and stored as text in the same
                    ' day/month/year 12-hour format that the grid shows.
                    row.Item("RefundDate") = DateTime.Parse(.Item("Date").ToString).ToString("dd/MM/yyyy hh:mm tt")
                    dsReport.RefundOrder.AddRefundOrderRow(row)
                End With
            Next
        End If

        Return dsReport

    End Function
End Class
