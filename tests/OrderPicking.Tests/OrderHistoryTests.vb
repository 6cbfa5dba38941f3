Imports System.Reflection

''' <summary>
''' Drives the order history screen. Most tests open the screen, search block A by picking status
''' and read the grid rows back as text. They then print or open slips and check the text Spool
''' holds under each printer name. The constructor stores the same slips into freshly emptied tables
''' before every test, so each expected spend and total traces back to it.
''' </summary>
Public Class OrderHistoryTests

    Private ReadOnly m_today As Date = Date.Today.AddHours(12)

    ''' <summary>
    ''' Block A: slip S1, picked today, takes orders 101 and 102, and refund 901 takes back one milk
    ''' and the chocolate; slip S2 is being picked today. Block B's slip S3 and block A's slip S4 of
    ''' yesterday stay out of a search of block A today.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        Spool.Reset()
        ' Spool.Printed later finds the pick slips and the delivery report under these printer
        ' names.
        g_AppSettings.PickslipPrinter = "PickSlip"
        g_AppSettings.DeliveryPrintReportPrinter = "DeliveryReport"
        Db.Exec("INSERT INTO residencerooms (residencearea, residenceroom) VALUES ('A', 1); INSERT INTO residencerooms (residencearea, residenceroom) VALUES ('B', 1)")
        Db.Inmate(1, "A100", "Smith", "John", "A")
        Db.Inmate(2, "B200", "Jones", "Tom", "B")
        Db.Item("MILK", "Milk", "Dairy", "111")
        Db.Item("CHOC", "Chocolate", "Sweets", "222")
        Db.Item("NEWS", "Weekly News", "Magazines/ Papers - Weekly", "333")
        Db.Item("SOAP", "Soap", "Toiletries", Nothing)
        Dim s1 As Guid = Db.Slip("S1", m_today, True)
        ' S1's spend comes from three receipts: 101 is 3 + 2 × 1.5 + 0.8 = 6.80 and 102 is 2.00,
        ' while refund 901 takes back 1.5 + 0.8 = 2.30, giving 6.50.
        Db.Receipt(101, 1, m_today.AddDays(-1), Nothing, s1, "NEWS", 1, 3D, "MILK", 2, 1.5D, "CHOC", 1, 0.8D)
        Db.Receipt(102, 1, m_today.AddDays(-1), Nothing, s1, "SOAP", 1, 2D)
        Db.Receipt(901, 1, m_today, 101, Nothing, "MILK", -1, 1.5D, "CHOC", -1, 0.8D)
        ' S2 is unpicked, and its 2 soap at 2 each give a spend of 4.00. Its receipt is dated
        ' yesterday, but its slip is dated today, and the search goes by the slip's date.
        Db.Receipt(103, 1, m_today.AddDays(-1), Nothing, Db.Slip("S2", m_today, False), "SOAP", 2, 2D)
        ' S3 is inmate 2's slip, and that inmate lives in block B.
        Db.Receipt(104, 2, m_today.AddDays(-1), Nothing, Db.Slip("S3", m_today, True), "SOAP", 1, 2D)
        ' S4's slip is dated yesterday, so today's search leaves it out.
        Db.Receipt(105, 1, m_today.AddDays(-2), Nothing, Db.Slip("S4", m_today.AddDays(-1), True), "SOAP", 1, 2D)
    End Sub

    ''' <summary>
    ''' Searches block A with the status index given. Each grid row is flattened into "slip receipts
    ''' surname spend", with spend to two decimals, so tests can compare whole rows as strings.
    ''' </summary>
    Private Shared Function Search(ByVal form As frmOrderHistory, ByVal status As Integer) As List(Of String)
        form.cboBlock.SelectedValue = "A"
        form.cboPickingStatus.SelectedIndex = status
        form.btnSearch.PerformClick()
        Dim slips As New List(Of String)
        For i As Integer = 0 To Grid(form).Rows.Count - 1
            Dim cells = Grid(form).Rows(i).Cells
            slips.Add(cells("Slip No").Value & " " & cells("receiptno").Value & " " & cells("Surname").Value & " " & CDec(cells("Spend").Value).ToString("0.00"))
        Next
        Return slips
    End Function

    Private Shared Function Grid(ByVal form As frmOrderHistory) As Infragistics.Win.UltraWinGrid.UltraGrid
        ' The grid is looked up by its control name.
        Return Ui.Control(Of Infragistics.Win.UltraWinGrid.UltraGrid)(form, "dgView")
    End Function

    Private Shared Sub ClickItem(ByVal form As frmOrderHistory, ByVal text As String)
        ' Clicks the explorer-bar button with the given text; First throws if no button has that
        ' text.
        Ui.Control(Of Control)(form, "UltraExplorerBar1").Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Sub

    <Fact>
    Public Sub TheMenuOpensOrderHistoryInAFrameWhoseCloseBoxLeadsBack()
        Ui.Run(Sub()
                   Using menu As New frmMenu
                       menu.Show()
                       Dim framed As Boolean
                       ' The handler checks that the opened form has a border and a control box.
                       ' After that form closes, the menu must be enabled again.
                       Ui.WithDialogs(Sub() menu.btnOrderHistory.PerformClick(),
                                      Sub(f) framed = f.FormBorderStyle <> FormBorderStyle.None AndAlso f.ControlBox)
                       Assert.True(framed)
                       Assert.True(menu.Enabled)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchShowsEachSlipOfTheBlockWithItsSpendLessRefunds()
        Ui.Run(Sub()
                   Using form As New frmOrderHistory
                       form.Show()
                       ' The start date defaults to today.
                       Assert.Equal(Date.Today, form.cboStartDate.Value.Date)
                       ' S1 lists its two orders comma-joined. S3 (block B) and S4 (yesterday) are
                       ' absent.
                       Assert.Equal({"S1 101,102 Smith 6.50", "S2 103 Smith 4.00"}, Search(form, 0))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub StatusChoosesSlipsBeingPickedOrPicked()
        Ui.Run(Sub()
                   Using form As New frmOrderHistory
                       form.Show()
                       ' Status 1 keeps only the unpicked S2; status 2 keeps only the picked S1.
                       Assert.Equal({"S2 103 Smith 4.00"}, Search(form, 1))
                       Assert.Equal({"S1 101,102 Smith 6.50"}, Search(form, 2))
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub DeliveryReportPrintsTheSlipsFoundAndTheirTotal()
        Ui.Run(Sub()
                   Using form As New frmOrderHistory
                       form.Show()
                       Search(form, 0)
                       ClickItem(form, "Delivery Print Report History")
                   End Using
               End Sub)
        Dim printed As String = Spool.Printed("DeliveryReport")
        ' The total of 10.50 is S1's 6.50 plus S2's 4.00. Row spends are unformatted, so they
        ' print as 6.5 and 4.
        Assert.Contains("Parameter BlockName = A", printed)
        Assert.Contains("Parameter TotalSpend = $10.50", printed)
        Assert.Contains("Row: Block=A; Surname=Smith; InmateNumber=A100; Spend=6.5; SlipNo=S1", printed)
        Assert.Contains("Row: Block=A; Surname=Smith; InmateNumber=A100; Spend=4; SlipNo=S2", printed)
    End Sub

    <Fact>
    Public Sub PrintReceiptPrintsAPickSlipForEachSelectedRow()
        Ui.Run(Sub()
                   Using form As New frmOrderHistory
                       form.Show()
                       Search(form, 0)
                       ' Select all marks both S1 and S2 for printing.
                       form.chkSelectAll.Checked = True
                       Dim dialogs = Ui.WithDialogs(Sub() ClickItem(form, "Print Receipt"), leaveOpen:=True)
                       ' The wait form is the only dialog that appears while both slips print.
                       Assert.Equal({"Please wait"}, dialogs)
                       ' The screen is usable again once the dialog has gone.
                       ClickItem(form, "Delivery Print Report History")
                   End Using
               End Sub)
        Dim printed As String = Spool.Printed("PickSlip")
        ' Text up to the first end-of-job marker belongs to S1, the first row.
        Dim slipOne As String = printed.Substring(0, printed.IndexOf("END PRINT JOB"))
        Assert.Contains("Parameter Total = $6.50", slipOne)
        Assert.Contains("Parameter ReceiptNos = 101", slipOne)
        ' The receipt numbers are split over two parameters: 101 on the first line and 102 on the
        ' second.
        Assert.Contains("Parameter ReceiptsNosLine2 = 102", slipOne)
        ' The refunded chocolate is dropped and the weekly paper comes last.
        Dim items = slipOne.Split({vbLf}, StringSplitOptions.None).Where(Function(l) l.StartsWith("Row:")).ToArray()
        ' Milk nets 2 − 1 = 1 after refund 901. Price is the line amount, quantity times unit
        ' price, so soap is 1 × 2 = 2.
        Assert.Equal({"Row: ItemDesc=Milk; Quantity=1; Price=1.5",
                      "Row: ItemDesc=Soap; Quantity=1; Price=2",
                      "Row: ItemDesc=Weekly News; Quantity=1; Price=3"}, items)
        ' The second slip printed is S2's.
        Assert.Contains("Parameter SlipNo = S2", printed)
        ' The delivery report click made after the wait dialog printed the same 10.50 total.
        Assert.Contains("Parameter TotalSpend = $10.50", Spool.Printed("DeliveryReport"))
    End Sub

    <Fact>
    Public Sub PrintReceiptNamesASlipThatFailedAndPrintsTheOthers()
        Dim dialogs As List(Of String) = Nothing
        Ui.Run(Sub()
                   Using form As New frmOrderHistory
                       form.Show()
                       Search(form, 0)
                       form.chkSelectAll.Checked = True
                       ' Slip S2's order loses its lines after the search.
                       Db.Exec("DELETE FROM receiptdetails WHERE receiptno = 103")
                       dialogs = Ui.WithDialogs(Sub() ClickItem(form, "Print Receipt"),
                                                Sub(f)
                                                    ' The wait form is left alone. Any other dialog,
                                                    ' here the failure message, is closed so the click
                                                    ' can return.
                                                    If Not TypeOf f Is frmWatingStatus Then f.Close()
                                                End Sub, leaveOpen:=True)
                   End Using
               End Sub)
        ' Two dialogs appear: the wait form, and one message whose text starts with the failed
        ' slip's number. S1 still prints.
        Assert.Equal(2, dialogs.Count)
        Assert.StartsWith("S2: ", dialogs(1))
        Assert.Contains("Parameter SlipNo = S1", Spool.Printed("PickSlip"))
        Assert.DoesNotContain("Parameter SlipNo = S2", Spool.Printed("PickSlip"))
    End Sub

    <Fact>
    Public Sub ASearchThatFailsShowsTheErrorAndLeavesNoRowsToPrint()
        Ui.Run(Sub()
                   Using form As New frmOrderHistory
                       form.Show()
                       Search(form, 0)
                       ' Order 103 losing its lines makes the second search fail.
                       Db.Exec("DELETE FROM receiptdetails WHERE receiptno = 103")
                       Dim messages = Ui.WithDialogs(Sub() Search(form, 0))
                       ' The failed search shows exactly one message and empties the grid, so no
                       ' rows from the first search remain to print.
                       Assert.Single(messages)
                       Assert.Equal(0, Grid(form).Rows.Count)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ClickingARowAfterSelectAllLeavesOnlyThatRowToPrint()
        Ui.Run(Sub()
                   Using form As New frmOrderHistory
                       form.Show()
                       Search(form, 0)
                       form.chkSelectAll.Checked = True
                       ' OnCellClick is protected, so it is called through reflection to act as a
                       ' user clicking a cell.
                       Dim click As MethodInfo = GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                       ' Column 3 of row 1, the second row, which holds S2.
                       click.Invoke(Grid(form), {New DataGridViewCellEventArgs(3, 1)})
                       ' Clicking a row clears select all, which leaves only that row marked.
                       Assert.False(form.chkSelectAll.Checked)
                       Ui.WithDialogs(Sub() ClickItem(form, "Print Receipt"), leaveOpen:=True)
                   End Using
               End Sub)
        Dim printed As String = Spool.Printed("PickSlip")
        Assert.Contains("Parameter SlipNo = S2", printed)
        Assert.DoesNotContain("Parameter SlipNo = S1", printed)
    End Sub

    <Fact>
    Public Sub DoubleClickingARowShowsItsSlipWhosePrintReceiptPrintsIt()
        Dim shown As String = Nothing
        Ui.Run(Sub()
                   Using form As New frmOrderHistory
                       form.Show()
                       Search(form, 0)
                       ' The same reflection acts as a double-click on S2's row. The handler
                       ' receives the pick slip viewer that the double-click opens.
                       Dim doubleClick As MethodInfo = GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                       Ui.WithDialogs(Sub() doubleClick.Invoke(Grid(form), {New DataGridViewCellEventArgs(3, 1)}),
                                      Sub(f)
                                          Dim viewer = DirectCast(f, frmCMSPickSlipReportViewer)
                                          shown = viewer.crvReport.Text
                                          viewer.btnPrintReceipt.PerformClick()
                                          ' Each click prints again, so S2 is printed twice, as
                                          ' counted below.
                                          viewer.btnPrintReceipt.PerformClick()
                                          viewer.btnClose.PerformClick()
                                      End Sub)
                   End Using
               End Sub)
        Assert.Contains("Parameter SlipNo = S2", shown)
        ' The Price of 4 is 2 soap at 2 each.
        Assert.Contains("Row: ItemDesc=Soap; Quantity=2; Price=4", shown)
        ' Splitting on the marker gives one more piece than there are occurrences, so this asserts
        ' exactly two prints.
        Assert.Equal(2, Spool.Printed("PickSlip").Split({"Parameter SlipNo = S2"}, StringSplitOptions.None).Length - 1)
    End Sub

End Class
