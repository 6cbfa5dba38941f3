' Shows and prints a pick slip for the orders held in shared globals. On load, the order numbers
' in gOrderNos1 become an OR filter on receipt numbers, which fetches the slip rows and the
' receipt list, and the rows are bound to the grid. Print then reads that bound table back, so
' load must run before print. Load also resets gPickedOrderIDs1 and gPickedOrderIDs2 and writes
' gOrderNos1IgnoredRefundedItem.
Imports System.IO

Public Class frmPrintPickSlip

    ''' <summary>
    ''' Deletes each file, then each directory, in TEMP whose full path contains "rpt" anywhere;
    ''' errors are swallowed, and Directory.Delete without recursion only removes empty directories.
    ''' </summary>
    Private Sub DeleteCrystalTempFiles()
        Dim Item As String
        Const FILE_MATCH As String = "rpt"
        Dim files() As String = Directory.GetFiles(Environment.GetEnvironmentVariable("TEMP"))
        For Each Item In files
            Try
                If InStr(Item, FILE_MATCH) > 0 Then File.Delete(Item)
            Catch
            End Try
        Next Item
        Dim dirs() As String = Directory.GetDirectories(Environment.GetEnvironmentVariable("TEMP"))
        For Each Item In dirs
            Try
                If InStr(Item, FILE_MATCH) > 0 Then Directory.Delete(Item)
            Catch
            End Try
        Next Item
    End Sub

    Private Sub frmPrintPickSlip_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            ' Each order number adds one OR term, so numbers 12 and 15 give "Where (
            ' rd.receiptno=12 Or rd.receiptno=15".
            Dim OrderNosWhere As String = "Where ( "
            Dim strOrderNos As String = ""
            gPickedOrderIDs1 = New Specialized.StringCollection
            gPickedOrderIDs2 = New Specialized.StringCollection
            Me.lblPrisonerName.Text = gOrderPrisonerName1
            Me.lblBlock.Text = gOrderBlockName1
            For indx As Integer = 0 To gOrderNos1.Count - 1
                Dim OrderNo As String = gOrderNos1(indx)
                ' Round-tripping through Long puts only plain integers into the SQL text, so "007"
                ' becomes "7"; a non-numeric entry throws and is shown by the catch.
                Dim OrderNoValue As String = Long.Parse(OrderNo, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
                ' Only the last entry gets no separator; an empty gOrderNos1 leaves the filter at
                ' "Where ( ".
                If indx = gOrderNos1.Count - 1 Then
                    OrderNosWhere += "rd.receiptno=" & OrderNoValue
                    strOrderNos += OrderNo
                Else
                    OrderNosWhere += "rd.receiptno=" & OrderNoValue & " Or "
                    strOrderNos += OrderNo & ", "
                End If
            Next
            Me.rtbOrderNo.Text = strOrderNos
            Dim dtPickSlip As DataTable = clsreceiptdetails.GetPickSlipData(OrderNosWhere)
            Dim dtReceiptNos As DataTable = clsreceiptdetails.GetReceiptNoList(OrderNosWhere)
            ' Receipt numbers returned by the database replace the typed list in the box, joined
            ' by ", ".
            If dtReceiptNos.Rows.Count > 0 Then
                Me.rtbOrderNo.Text = ""
                Dim CNT As Integer = dtReceiptNos.Rows.Count
                For indx As Integer = 0 To CNT - 1
                    Dim rw As DataRow = dtReceiptNos.Rows(indx)
                    If indx = CNT - 1 Then
                        Me.rtbOrderNo.AppendText(rw("receiptno"))
                    Else
                        Me.rtbOrderNo.AppendText(rw("receiptno") & ", ")
                    End If
                Next
            End If
            ' Whichever list the box ends up with is what gets stored in the shared global.
            gOrderNos1IgnoredRefundedItem = Me.rtbOrderNo.Text
            Dim BarCodeCNT As Integer = 0
            ' Blank or null barcodes get numbered placeholders in row order, Temp0001, Temp0002
            ' and so on, with no padding, so the tenth is Temp00010.
            For Each r As DataRow In dtPickSlip.Rows
                If r.Item("Item Barcode") & "" = "" Then
                    BarCodeCNT += 1
                    r.Item("Item Barcode") = "Temp000" & BarCodeCNT
                End If
            Next
            gridDetail.DataSource = dtPickSlip
            gridDetail.DisplayLayout.Bands(0).Columns("Item Code").Hidden = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the slip's items to the pick-slip printer with the prisoner, block, order numbers
    ''' and total of items that the screen shows.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Try
            Dim dsReport As New dsPickSlipReport
            Dim intTotalItem As Integer = 0
            ' The total sums Quantity over the bound rows, so quantities 2 and 3 print "5".
            For Each r As DataRow In CType(gridDetail.DataSource, DataTable).Rows
                Dim row As dsPickSlipReport.OrderDetailRow = dsReport.OrderDetail.NewOrderDetailRow
                row.ProductName = r("Description")
                row.Qty = r("Quantity")
                dsReport.OrderDetail.AddOrderDetailRow(row)
                intTotalItem += row.Qty
            Next
            Using frmReport As New frmReportViewer("PickSlip.rpt", dsReport, g_AppSettings.PickslipPrinter, "", lblBlock.Text, "", _
                                                   lblPrisonerName.Text, "", rtbOrderNo.Text, intTotalItem.ToString)
                frmReport.PrintReport()
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Back closes the window that shows this screen.
    ''' </summary>
    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' This screen must be hosted in a parent form, since ParentForm is Nothing otherwise.
        Me.ParentForm.Close()
    End Sub

End Class
