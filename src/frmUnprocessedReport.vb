' Builds an unprocessed-order report window. On load it fills the start and end pickers with a
' seven-day window whose times come from lockdown settings, and it binds the block list. A search
' fetches order detail rows for the chosen range and block, shows them in a grid grouped by block
' and then name, and enables print preview only when rows came back. Print preview copies the
' grid's table into a typed report dataset and opens it in a report viewer with the configured
' pick-slip printer.
Imports System.Windows.Forms
Imports System.IO.Path
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid

Public Class frmUnprocessedReport

    Private Sub frmUnprocessedReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = Application.ProductName & " - Report   Version - " & Application.ProductVersion

        Dim currentDateTime As DateTime = DateTime.Now

        ' The start is seven days before now and the end is today.
        Dim startDate As DateTime = DateAdd("d", -7, currentDateTime)
        Dim endDate As DateTime = currentDateTime.ToShortDateString()

        ' Round-tripping through the short date string drops the time of day, so the start is
        ' midnight before the configured hour, minute and second are added. With settings 8, 0 and
        ' 0, the start becomes 08:00:00 one week ago.
        startDate = DateTime.Parse(startDate.ToShortDateString)
        startDate = startDate.AddHours(g_AppSettings.DefaultLockDownStartHour)
        startDate = startDate.AddMinutes(g_AppSettings.DefaultLockDownStartMin)
        startDate = startDate.AddSeconds(g_AppSettings.DefaultLockDownStartSec)

        ' The same reset puts the end on today at the configured end time, whatever time the form
        ' opened.
        endDate = DateTime.Parse(endDate.ToShortDateString)
        endDate = endDate.AddHours(g_AppSettings.DefaultLockDownEndHour)
        endDate = endDate.AddMinutes(g_AppSettings.DefaultLockDownEndMin)
        endDate = endDate.AddSeconds(g_AppSettings.DefaultLockDownEndSec)

        cboStartDate.Value = startDate
        cboEndDate.Value = endDate

        ' Block names serve as both the shown text and the selected value passed to the search.
        cboBlock.DataSource = clsresidencerooms.GetDataTable()
        cboBlock.DisplayMember = "residencearea"
        cboBlock.ValueMember = "residencearea"

    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim block As String = cboBlock.SelectedValue
        Dim dtOrderData As DataTable
        Dim startDate As DateTime = DateTime.Parse(cboStartDate.Value)
        Dim endDate As DateTime = DateTime.Parse(cboEndDate.Value)

        ' Equal start and end would give an empty range, so the end moves a day later. For
        ' example, both at 09:00 on one day becomes 09:00 to 09:00 the next day.
        If Date.Compare(startDate, endDate) = 0 Then
            endDate = endDate.AddDays(1)
        End If

        dtOrderData = clsReceiptHeaderPicking.GetDataTableDetail(startDate, endDate, block)

        gridReport.ClearXsdConstraints()
        gridReport.DataSource = dtOrderData

        gridReport.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
        gridReport.DisplayLayout.Bands(0).SortedColumns.Add("Block", False, False)
        gridReport.DisplayLayout.Bands(0).SortedColumns.Add("Name", False, False)
        gridReport.DisplayLayout.Bands(0).Columns("prisonnumber").Hidden = True
        gridReport.DisplayLayout.Bands(0).Columns("Ordered Date").Format = "dd/MM/yyyy hh:mm tt"

        ' Row 0 is read only when rows exist. Autosizing fits the item name and date columns to
        ' the visible rows, and print preview stays disabled when there is nothing to print.
        If gridReport.Rows.Count > 0 Then
            gridReport.Rows.Item(0).Cells("Item Name").Column.PerformAutoResize(PerformAutoSizeType.VisibleRows, AutoResizeColumnWidthOptions.All)
            gridReport.Rows.Item(0).Cells("Ordered Date").Column.PerformAutoResize(PerformAutoSizeType.VisibleRows, AutoResizeColumnWidthOptions.All)
            btnPrintPreview.Enabled = True
        Else
            btnPrintPreview.Enabled = False
        End If

        gridReport.DisplayLayout.ViewStyleBand = ViewStyleBand.OutlookGroupBy
        ' The third argument set to True makes Block and then Name group-by columns, so the
        ' Outlook-style view nests orders by block, then by name.
        gridReport.DisplayLayout.Bands(0).SortedColumns.Add("Block", False, True)
        gridReport.DisplayLayout.Bands(0).SortedColumns.Add("Name", False, True)
        gridReport.DisplayLayout.Bands(0).Columns("prisonnumber").Hidden = True

        ' The group rows start collapsed, so they are expanded, nested groups too, to show every
        ' order.
        gridReport.Rows.ExpandAll(True)
    End Sub

    Private Sub btnPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPreview.Click
        Cursor = Cursors.WaitCursor

        ' The grid's data source, the table from the last search, is converted into the report
        ' dataset, and the viewer is disposed once its dialog closes.
        Using frmNewViewer As frmUnprocessedReportViewer = New frmUnprocessedReportViewer("UnprocessedOrder.rpt", GetOrderPicklistReport(gridReport.DataSource), g_AppSettings.PickslipPrinter)
            frmNewViewer.ShowDialog()
        End Using

        Cursor = Cursors.Default

    End Sub

    Private Sub printPreviewDialog_Load(sender As Object, e As System.EventArgs) Handles printPreviewDialog.Load

    End Sub

    Private Sub gridReport_InitializePrintPreview(sender As Object, e As CancelablePrintPreviewEventArgs) Handles gridReport.InitializePrintPreview
        e.DefaultLogicalPageLayoutInfo.PageHeader = "Unprocessed Order Report"
        e.DefaultLogicalPageLayoutInfo.PageHeaderHeight = 40
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.Bold = DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.FontData.SizeInPoints = 20
        e.DefaultLogicalPageLayoutInfo.PageHeaderAppearance.TextHAlign = HAlign.Center
        e.DefaultLogicalPageLayoutInfo.PageHeaderBorderStyle = UIElementBorderStyle.Solid
        ' The footer timestamp is taken when the preview is built, and the <#> token is filled
        ' with each page number.
        e.DefaultLogicalPageLayoutInfo.PageFooter = "Printed on: " & DateTime.Now.ToString & "     Page <#>."
        e.DefaultLogicalPageLayoutInfo.PageFooterHeight = 30
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.SizeInPoints = 12
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.TextHAlign = HAlign.Right
        e.DefaultLogicalPageLayoutInfo.PageFooterAppearance.FontData.Italic = DefaultableBoolean.True
        e.DefaultLogicalPageLayoutInfo.PageFooterBorderStyle = UIElementBorderStyle.Solid
    End Sub

    ''' <summary>
    ''' Copies each source row column by column into a new typed report row under the report's
    ''' column names. A null or empty table yields an empty dataset rather than Nothing.
    ''' </summary>
    Private Function GetOrderPicklistReport(ByVal dtOrder As DataTable) As dsUnprocessedReport
        Dim oOrder As DataRow
        Dim dsReport As New dsUnprocessedReport
        Dim nRow As dsUnprocessedReport.UnprocessedOrderRow

        If Not dtOrder Is Nothing AndAlso dtOrder.Rows.Count > 0 Then
            For Each oOrder In dtOrder.Rows
                nRow = dsReport.UnprocessedOrder.NewUnprocessedOrderRow
                nRow("BlockName") = oOrder("Block")
                nRow("PrisonerName") = oOrder("Name")
                nRow("ReceiptNo") = oOrder("Order No")
                nRow("ItemName") = oOrder("Item Name")
                nRow("OrderedQty") = oOrder("Ordered Qty")
                ' The date is parsed from its text and rewritten as day/month/year with a 12-hour
                ' clock and AM/PM, matching the grid's display format.
                nRow("OrderedDate") = DateTime.Parse(oOrder("Ordered Date").ToString).ToString("dd/MM/yyyy hh:mm tt")
                dsReport.UnprocessedOrder.AddUnprocessedOrderRow(nRow)
            Next

        End If

        Return dsReport

    End Function
End Class
