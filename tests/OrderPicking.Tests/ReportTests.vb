''' <summary>
''' Checks the unprocessed-order and refund report screens against a database that the constructor
''' rebuilds before each test. The seed holds two blocks, two inmates, two items and six receipts,
''' and it sets the lockdown window from which the screens take their default date range. Each test
''' drives its form on the shared UI thread through Ui.Run. It reads the grid through Shown, then
''' catches the report viewer through Preview and reads its text.
''' </summary>
Public Class ReportTests

    ''' <summary>
    ''' Ten in the morning today, which falls inside the default range of 06:30 seven days ago to
    ''' 22:00 today; the receipts dated ten days earlier fall before its start.
    ''' </summary>
    Private ReadOnly m_today As Date = Date.Today.AddHours(10)

    ''' <summary>
    ''' Block A's order 201 of today waits for picking. Order 202 is taken by a slip, 203 is block
    ''' B's, 204 is older than the range, and 905 refunds part of 201 today; 906 refunded earlier.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        ' Both blocks must exist, since the unprocessed report's block list is expected to offer
        ' exactly A and then B.
        Db.Exec("INSERT INTO residencerooms (residencearea, residenceroom) VALUES ('A', 1); INSERT INTO residencerooms (residencearea, residenceroom) VALUES ('B', 1)")
        Db.Inmate(1, "A100", "Smith", "John", "A")
        Db.Inmate(2, "B200", "Jones", "Tom", "B")
        Db.Item("MILK", "Milk", "Dairy", "111")
        Db.Item("SOAP", "Soap", "Toiletries", Nothing)
        Db.Receipt(201, 1, m_today, Nothing, Nothing, "MILK", 2, 1.5D, "SOAP", 1, 2D)
        Db.Receipt(202, 1, m_today, Nothing, Db.Slip("S1", m_today, False), "MILK", 1, 1.5D)
        Db.Receipt(203, 2, m_today, Nothing, Nothing, "SOAP", 3, 2D)
        Db.Receipt(204, 1, m_today.AddDays(-10), Nothing, Nothing, "SOAP", 4, 2D)
        ' Stored as -1 against receipt 201. The refund report is expected to show it as 1, and the
        ' unprocessed report still lists Milk 2 for 201, so a refund does not lower the ordered
        ' quantity there.
        Db.Receipt(905, 1, m_today, 201, Nothing, "MILK", -1, 1.5D)
        Db.Receipt(906, 2, m_today.AddDays(-10), 204, Nothing, "SOAP", -2, 2D)
        ' With a start of 6:30:00 and an end of 22:00:00, both screens open with From at today
        ' minus 7 days, 06:30, and To at today, 22:00.
        g_AppSettings.DefaultLockDownStartHour = "6"
        g_AppSettings.DefaultLockDownStartMin = "30"
        g_AppSettings.DefaultLockDownStartSec = "0"
        g_AppSettings.DefaultLockDownEndHour = "22"
        g_AppSettings.DefaultLockDownEndMin = "0"
        g_AppSettings.DefaultLockDownEndSec = "0"
    End Sub

    ''' <summary>
    ''' Gives one string per grid row, in grid order, joining the named columns' values with single
    ''' spaces, so a row reads like "A Smith, John 201 Milk 2".
    ''' </summary>
    Private Shared Function Shown(ByVal grid As Infragistics.Win.UltraWinGrid.UltraGrid, ByVal ParamArray keys() As String) As List(Of String)
        Dim rows As New List(Of String)
        For i As Integer = 0 To grid.Rows.Count - 1
            Dim row = grid.Rows(i)
            rows.Add(String.Join(" ", keys.Select(Function(k) row.Cells(k).Value.ToString())))
        Next
        Return rows
    End Function

    ''' <summary>
    ''' Clicks Print Preview and returns what the report viewer shows.
    ''' </summary>
    Private Shared Function Preview(ByVal button As Button) As String
        Dim report As String = Nothing
        ' The viewer opens as a dialog, and its private crvReport control is read before
        ' WithDialogs closes it; report stays Nothing if no dialog appears.
        Ui.WithDialogs(Sub() button.PerformClick(),
                       Sub(f) report = Ui.Control(Of Control)(f, "crvReport").Text)
        Return report
    End Function

    <Fact>
    Public Sub UnprocessedReportListsTheBlocksOrdersThatNoSlipTookAndPreviewsThem()
        Ui.Run(Sub()
                   Using form As New frmUnprocessedReport
                       form.Show()
                       Assert.Equal(Date.Today.AddDays(-7).AddHours(6).AddMinutes(30), form.cboStartDate.Value)
                       Assert.Equal(Date.Today.AddHours(22), form.cboEndDate.Value)
                       ' In this 12-hour format 22:00 reads as 10:00 PM, so this checks the
                       ' displayed format as well as the value.
                       Assert.Equal(Date.Today.AddHours(22).ToString("dd/MM/yyyy hh:mm tt"), form.cboEndDate.Text)
                       Assert.Equal({"A", "B"}, CType(form.cboBlock.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) r(0)))
                       form.cboBlock.SelectedValue = "A"
                       form.btnSearch.PerformClick()
                       ' Only receipt 201 qualifies: 202 is taken by slip S1, 203 belongs to block
                       ' B, 204 is before the range, and refund 905 adds no row.
                       Assert.Equal({"A Smith, John 201 Milk 2", "A Smith, John 201 Soap 1"},
                                    Shown(form.gridReport, "Block", "Name", "Order No", "Item Name", "Ordered Qty"))
                       Dim report As String = Preview(form.btnPrintPreview)
                       Assert.Contains("Table UnprocessedOrder: 2 rows", report)
                       Assert.Contains("BlockName=A; PrisonerName=Smith, John; ReceiptNo=201; ItemName=Milk; OrderedQty=2; OrderedDate=" & m_today.ToString("dd/MM/yyyy hh:mm tt"), report)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub RefundReportListsTheRefundsOfTheRangeAndPreviewsThem()
        Ui.Run(Sub()
                   Using form As New frmRefundReport
                       form.Show()
                       Assert.Equal(Date.Today.AddDays(-7).AddHours(6).AddMinutes(30), form.cboStartDate.Value)
                       form.btnSearch.PerformClick()
                       ' No block is chosen, so both blocks count, yet only refund 905 falls in
                       ' range because 906 is ten days old.
                       Assert.Equal({"A Smith, John Milk 1"}, Shown(form.gridReport, "Block", "Name", "Item Description", "Refund Qty"))
                       Dim report As String = Preview(form.btnPrintPreview)
                       Assert.Contains("Parameter FromDate = " & form.cboStartDate.Value.ToString(), report)
                       Assert.Contains("Parameter ToDate = " & form.cboEndDate.Value.ToString(), report)
                       Assert.Contains("BlockName=A; PrisonerName=Smith, John; ItemName=Milk; RefundQty=1; RefundDate=" & m_today.ToString("dd/MM/yyyy hh:mm tt"), report)
                   End Using
               End Sub)
    End Sub

End Class
