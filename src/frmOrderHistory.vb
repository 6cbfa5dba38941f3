' Shows one day's orders for a block in a grid, works out each order's spend again from its
' picking slip lines, and prints either a delivery list of the grid or one picking slip per order.
' btnSearch_Click fills m_dtDeliveryPrintReport and binds it to dgView. The explorer bar then
' prints the list through GetMasterListReport, or runs bgwPrintReceipt, which calls ProcessReport
' for each selected row. A double-click previews one slip through ProcessReport. The search must
' run first, because the reports read the date, block and table that it stores in the fields.
Imports CmsPickSlip.Common.Functions
Imports CmsPickSlip.Common.Database
Imports CMSPickSlip.Common.Forms
Imports CMSPickSlip.Common.ProcessManager
Imports CMSPickSlip.Common.Utils


Public Class frmOrderHistory

#Region "Declaration"
    ''' <summary>
    ''' Result of the last search, with each Spend overwritten by the recalculated total; the grid
    ''' and the delivery list both read this same table.
    ''' </summary>
    Private m_dtDeliveryPrintReport As New DataTable
    ''' <summary>
    ''' Both dates come from cboStartDate, so they always hold the same day; m_dateFrom also becomes
    ''' the date printed on each picking slip.
    ''' </summary>
    Private m_dateFrom As Date
    Private m_dateTo As Date
    ''' <summary>
    ''' Block of the last search; the reports use it and not the combo's current value, so changing
    ''' the combo without searching again has no effect on them.
    ''' </summary>
    Private m_strBlock As String
    ''' <summary>
    ''' Created anew for each Print Receipt run and closed and disposed in RunWorkerCompleted.
    ''' </summary>
    Private m_WatingStatus As frmWatingStatus
    ''' <summary>
    ''' The slips that Print Receipt could not print, each with its error, shown once it is done.
    ''' </summary>
    Private m_strPrintFailures As String
#End Region

#Region "Private Function"

    ''' <summary>
    ''' Get the dataset that use to generate report
    ''' </summary>
    Private Function GetMasterListReport(ByVal dtSource As DataTable) As dsDeliveryPrintReport
        ' Copies each search row into the report dataset under its report column name, for example
        ' "House Block" to Block and Toms_ID to InmateNumber; a Nothing or empty table gives an
        ' empty dataset.
        Dim rDetailsInfos As dsDeliveryPrintReport = New dsDeliveryPrintReport
        Dim dr As dsDeliveryPrintReport.DeliveryPrintReportRow
        If (Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0) Then
            For Each row As DataRow In dtSource.Rows
                dr = rDetailsInfos.DeliveryPrintReport.NewDeliveryPrintReportRow
                dr("Block") = row("House Block")
                dr("Surname") = row("Surname")
                dr("InmateNumber") = row("Toms_ID")
                dr("Spend") = row("Spend")
                dr("SlipNo") = row("Slip No")
                rDetailsInfos.DeliveryPrintReport.AddDeliveryPrintReportRow(dr)
            Next
        End If

        Return rDetailsInfos
    End Function

    ''' <summary>
    ''' Builds the picking slip lines and drops any row whose Total Ordered Qty is zero or less.
    ''' Rows in the weekly magazines and papers category are held in tbSpecial and added after all
    ''' the others, so they print last. For example, A (qty 2), a weekly paper P (qty 1), B (qty 0)
    ''' and C (qty 1) come out as A, C, P. Each row must have a non-null itemcategory and quantity,
    ''' or CStr or CInt throws.
    ''' </summary>
    Private Function GetCMSPickSlipReport(ByVal dtSource As DataTable) As dsCMSPickingSlip
        Dim rDetailsInfos As dsCMSPickingSlip = New dsCMSPickingSlip
        Dim dr As dsCMSPickingSlip.CMSPickingSlipRow
        Dim drSpecial As DataRow

        Dim tbSpecial As DataTable = New DataTable("tbSpecial")
        tbSpecial.Columns.Add("ItemDesc", GetType(String))
        tbSpecial.Columns.Add("Quantity", GetType(String))
        tbSpecial.Columns.Add("Price", GetType(String))


        If (Not dtSource Is Nothing AndAlso dtSource.Rows.Count > 0) Then

            For Each row As DataRow In dtSource.Rows
                Dim strItem As String = CStr(row("itemcategory"))

                Dim intQuantity As Integer
                intQuantity = CInt(row("Total Ordered Qty"))

                If (intQuantity > 0) Then
                    'This is for special items: Magazine, Newspapers, Broadsheet etc.
                    If (strItem = "Magazines/ Papers - Weekly") Then

                        drSpecial = tbSpecial.NewRow
                        drSpecial("ItemDesc") = row("Description")
                        drSpecial("Quantity") = intQuantity
                        drSpecial("Price") = row("Spend")
                        tbSpecial.Rows.Add(drSpecial)

                    Else 'Fix for incorrect picking slip when there are two records on same item but different item category
                        dr = rDetailsInfos.CMSPickingSlip.NewCMSPickingSlipRow
                        dr("ItemDesc") = row("Description")
                        dr("Quantity") = intQuantity
                        dr("Price") = row("Spend")
                        rDetailsInfos.CMSPickingSlip.AddCMSPickingSlipRow(dr)
                    End If
                End If

            Next

        End If

        ' tbSpecial is created above, so only its row count decides whether anything is appended.
        If (Not tbSpecial Is Nothing AndAlso tbSpecial.Rows.Count > 0) Then
            For Each row As DataRow In tbSpecial.Rows
                dr = rDetailsInfos.CMSPickingSlip.NewCMSPickingSlipRow
                dr("ItemDesc") = row("ItemDesc")
                dr("Quantity") = row("Quantity")
                dr("Price") = row("Price")
                rDetailsInfos.CMSPickingSlip.AddCMSPickingSlipRow(dr)
            Next
        End If

        Return rDetailsInfos


    End Function

    ''' <summary>
    ''' Trims the text, parses it as a whole Long with the invariant culture and returns its plain
    ''' digits, so only a number is joined into the where clause. For example, " 0042" gives "42".
    ''' Empty or non-numeric text throws FormatException, and a value too large for a Long throws
    ''' OverflowException.
    ''' </summary>
    Private Shared Function ToReceiptNoLiteral(ByVal value As Object) As String
        Return Long.Parse(CStr(value).Trim(), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Prints or previews the picking slip for one grid row. strReceiptNos is a comma-separated
    ''' list. The method queries its detail lines together with those of one refund receipt, sums
    ''' their Spend and hands both to the slip viewer.
    ''' </summary>
    Private Sub ProcessReport(ByVal strReceiptNos As String, ByVal intInmateID As Integer, ByVal strInmateNumber As String, ByVal strInmateName As String, ByVal strSlipNo As String, ByVal blnViewOnly As Boolean)

        Dim arrReceiptNos() As String = strReceiptNos.Split(",")

        Dim strWhere1 As String = "Where ( "
        Dim strPartial As String

        ' For "12,15" this builds "Where ( rd.receiptno=12 Or rd.receiptno=15", with Or only
        ' between terms.
        For i As Integer = 0 To arrReceiptNos.Count - 1
            Dim str As String = ToReceiptNoLiteral(arrReceiptNos(i))
            If (i = arrReceiptNos.Count - 1) Then
                strWhere1 = strWhere1 & "rd.receiptno=" & str
            Else
                strWhere1 = strWhere1 & "rd.receiptno=" & str & " Or "
            End If
        Next


        Dim dtSource As DataTable
        If (arrReceiptNos.Count > 0) Then
            Dim dtExtractSource As DataTable = clsreceiptheader.GetCMSRefundPickSlip(strWhere1)
            ' Each refund value is parsed, but only the last row's refund is added to the clause.
            ' With refunds 20 and 21 the clause gains " Or rd.receiptno=21".
            For j As Integer = 0 To dtExtractSource.Rows.Count - 1
                strPartial = ToReceiptNoLiteral(dtExtractSource.Rows(j)("refund"))
                If (j = dtExtractSource.Rows.Count - 1) Then
                    strWhere1 = strWhere1 & " Or rd.receiptno=" & strPartial
                End If
            Next
        End If

        dtSource = clsreceiptdetails.GetCMSPickSlipDetail(strWhere1)
        ' The total covers the refund lines too, since they were added to the same clause.
        Dim decSpend As Decimal = dtSource.Compute("Sum(Spend)", "")
        ' The slip date is the searched day formatted as dd/MM/yyyy, and the spend is formatted
        ' with two decimals.
        Dim frmReport As frmCMSPickSlipReportViewer = New frmCMSPickSlipReportViewer("CMSPickSlip.rpt", GetCMSPickSlipReport(dtSource), g_AppSettings.PickslipPrinter, strInmateNumber, strInmateName, m_strBlock, strReceiptNos, decSpend.ToString("N2"), strSlipNo, m_dateFrom.ToString("dd/MM/yyyy"))

        ' A view-only call shows the viewer modally; any other call prints straight to the pick
        ' slip printer. The viewer is disposed either way.
        Try
            If (blnViewOnly) Then
                frmReport.ShowDialog()
            Else
                frmReport.PrintReport()
            End If

        Finally
            If Not frmReport Is Nothing Then
                frmReport.Dispose()
            End If
        End Try


    End Sub


#End Region

#Region "Form Events"
    Private Sub btnSearch_Click(sender As System.Object, e As System.EventArgs) Handles btnSearch.Click
        Try
            Dim strblock As String
            Dim dtStartDate As Date
            Dim dtEndDate As Date
            Dim strReceiptNo() As String
            Dim strWhere1 As String
            Dim strPartial As String
            Dim dtSource As DataTable
            Dim decSpend As Decimal

            ' Any failure in this block ends the search with its message and an empty grid, so no
            ' rows of an earlier search are left to print. The outer Finally still restores the
            ' cursor.
            Try
                Cursor = Cursors.WaitCursor
                ' Only the one picker is read, so a search always covers a single day.
                m_dateFrom = cboStartDate.Value
                m_dateTo = cboStartDate.Value

                ' The day's bounds are rebuilt by parsing the short date string with the current
                ' culture, giving midnight and 23:59:59.
                dtStartDate = Date.Parse(cboStartDate.Value.ToShortDateString & " 00:00:00")
                dtEndDate = Date.Parse(cboStartDate.Value.ToShortDateString & " 23:59:59")

                strblock = cboBlock.SelectedValue.ToString


                m_strBlock = strblock

                If (dtStartDate = dtEndDate) Then
                    dtEndDate = dtEndDate.AddDays(1)
                End If

                ' The picking status combo's index is passed as the status filter, so the combo's
                ' item order matters.
                m_dtDeliveryPrintReport = clsreceiptheader.GetMasterHistoryOrdersByBlock(dtStartDate, dtEndDate, strblock, cboPickingStatus.SelectedIndex)

                ' Spend is recalculated for each order exactly as ProcessReport does, refund
                ' receipt included, so the grid shows the same total the slip will print.
                For Each row As DataRow In m_dtDeliveryPrintReport.Rows

                    strReceiptNo = CStr(row("receiptno")).Split(",")

                    strWhere1 = "Where ( "

                    For i As Integer = 0 To strReceiptNo.Count - 1
                        Dim str As String = ToReceiptNoLiteral(strReceiptNo(i))
                        If (i = strReceiptNo.Count - 1) Then
                            strWhere1 = strWhere1 & "rd.receiptno=" & str
                        Else
                            strWhere1 = strWhere1 & "rd.receiptno=" & str & " Or "
                        End If
                    Next

                    If (strReceiptNo.Count > 0) Then
                        Dim dtExtractSource As DataTable = clsreceiptheader.GetCMSRefundPickSlip(strWhere1)
                        For j As Integer = 0 To dtExtractSource.Rows.Count - 1
                            strPartial = ToReceiptNoLiteral(dtExtractSource.Rows(j)("refund"))
                            If (j = dtExtractSource.Rows.Count - 1) Then
                                strWhere1 = strWhere1 & " Or rd.receiptno=" & strPartial
                            End If
                        Next

                        'get the modified spend
                        dtSource = clsreceiptdetails.GetCMSPickSlipDetail(strWhere1)
                        decSpend = dtSource.Compute("Sum(Spend)", "")
                        ' The row is changed in the bound table, so the delivery list total read
                        ' from the grid's table uses these values.
                        row("Spend") = decSpend
                    End If


                Next

                ' Set the dataset
                dgView.DataSource = m_dtDeliveryPrintReport

                'Hide unwanted columns
                dgView.DisplayLayout.Bands(0).Columns("imsurn").Hidden = True
                ' These columns stay in the table because printing and double-clicking read them
                ' from the row cells.
                dgView.DisplayLayout.Bands(0).Columns("receiptno").Hidden = True
                dgView.DisplayLayout.Bands(0).Columns("pickingid").Hidden = True

                ' Rows(0) exists only when the search found rows, hence the guard before resizing.
                If dgView.Rows.Count > 0 Then

                    'Auto resize the header
                    dgView.Rows(0).Cells("Surname").Column.PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, Infragistics.Win.UltraWinGrid.AutoResizeColumnWidthOptions.All)
                    dgView.Rows(0).Cells("Forenames").Column.PerformAutoResize(Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows, Infragistics.Win.UltraWinGrid.AutoResizeColumnWidthOptions.All)

                End If

            Catch ex As Exception
                ' Clearing the grid stops a later print from using rows of an earlier search.
                dgView.DataSource = Nothing
                MessageBox.Show(ex.Message)
            End Try
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub frmOrderHistory_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try

            ' The block list's display and value are both residencearea, so the selected value is
            ' the block name passed to the search.
            cboBlock.DataSource = clsresidencerooms.GetDataTable
            cboBlock.DisplayMember = "residencearea"
            cboBlock.ValueMember = "residencearea"
            cboStartDate.Value = Date.Now
            cboPickingStatus.SelectedIndex = 0
        Catch ex As Exception
            Throw ex
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Dispatches on the explorer bar item's key, so the keys must match the item keys exactly.
    ''' </summary>
    Private Sub UltraExplorerBar1_ItemClick(sender As Object, e As Infragistics.Win.UltraWinExplorerBar.ItemEventArgs) Handles UltraExplorerBar1.ItemClick
        Dim strKey As String = e.Item.Key
        Select Case strKey
            Case "Delivery Print Report History"
                ' The grid is empty until a search has returned rows.
                If (dgView.Rows.Count = 0) Then
                    MessageBox.Show("There is no records on the grid, please perform search orders", "Information")
                    Exit Sub
                End If

                Try
                    Cursor = Cursors.WaitCursor
                    ' Totals the recalculated Spend values stored in the table by the search.
                    Dim decSpend As Decimal = m_dtDeliveryPrintReport.Compute("Sum(Spend)", "")
                    ' The dates are passed with the default ToString, so the delivery list
                    ' receives date and time text and not the dd/MM/yyyy form used on the slips.
                    Using frmReport As frmDeliveryPrintReportViewer = New frmDeliveryPrintReportViewer("DeliveryPrintReportHistory.rpt", GetMasterListReport(m_dtDeliveryPrintReport), g_AppSettings.DeliveryPrintReportPrinter, m_dateFrom.ToString(), m_dateTo.ToString(), m_strBlock, decSpend.ToString("N2"))
                        frmReport.PrintReport()
                    End Using
                Catch ex As Exception
                    MessageBox.Show(ex.Message)
                End Try
                ' Runs after both the success and the error path, since the Catch does not leave
                ' the method.
                Cursor = Cursors.Default
            Case "Print Receipt"
                ' An active row is required, but the worker prints every selected row, not just
                ' the active one.
                If (dgView.ActiveRow IsNot Nothing) Then
                    Cursor = Cursors.WaitCursor

                    m_WatingStatus = New frmWatingStatus("Printing CMS Picking Slip", bgwPrintReceipt)
                    bgwPrintReceipt.RunWorkerAsync()

                    ' ShowDialog blocks until RunWorkerCompleted closes the dialog, so the failure
                    ' list below is complete when it is shown.
                    m_WatingStatus.ShowDialog()
                    If m_strPrintFailures <> "" Then MessageBox.Show(m_strPrintFailures)
                End If
        End Select
    End Sub

#Region "Background Worker Events"
    ''' <summary>
    ''' Prints one slip per selected row, reporting progress after each one. m_strPrintFailures is
    ''' cleared first so that only this run's failures are shown.
    ''' </summary>
    Private Sub bgwPrintReceipt_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgwPrintReceipt.DoWork
        Dim intCount As Integer = 0
        Dim intRecordCount As Integer = dgView.Selected.Rows.Count
        m_strPrintFailures = ""

        For Each rowSelected As Infragistics.Win.UltraWinGrid.UltraGridRow In dgView.Selected.Rows

            ' Cancellation is checked before each row, so a slip already being printed is finished
            ' first.
            If (bgwPrintReceipt.CancellationPending) Then
                e.Cancel = True
                Exit For
            Else

                Dim strInmateName As String
                Dim intInmateID As Integer
                Dim strInmateNumber As String
                Dim strSlipNo As String
                Dim strReceiptNo As String
                ' A slip that fails is skipped and named once all are done, and the loop moves on
                ' to the next selected row.
                Try
                    intInmateID = rowSelected.Cells("imsurn").Value
                    strReceiptNo = rowSelected.Cells("receiptno").Value
                    strSlipNo = rowSelected.Cells("Slip No").Value
                    strInmateNumber = rowSelected.Cells("Toms_ID").Value
                    strInmateName = rowSelected.Cells("Surname").Value & ", " & rowSelected.Cells("Forenames").Value

                    ' False makes ProcessReport print the slip rather than show it.
                    ProcessReport(strReceiptNo, intInmateID, strInmateNumber, strInmateName, strSlipNo, False)

                Catch ex As Exception
                    ' A row that failed before its slip number was read adds an entry with an
                    ' empty name.
                    m_strPrintFailures &= strSlipNo & ": " & ex.Message & vbCrLf
                End Try
            End If
            ' Failed rows count too, so the bar still reaches 100.
            intCount = intCount + 1
            ' The division is floating point and is rounded into the Integer argument; with 3 rows
            ' this gives 33, 67 and 100. When no row is selected the loop never runs, so there is
            ' no division by zero.
            bgwPrintReceipt.ReportProgress(intCount * 100 / intRecordCount)
        Next
    End Sub

    Private Sub bgwPrintReceipt_ProgressChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ProgressChangedEventArgs) Handles bgwPrintReceipt.ProgressChanged
        If Not (m_WatingStatus Is Nothing) Then
            ' Runs on the UI thread, so setting the bar here is where progress from DoWork reaches
            ' the dialog.
            m_WatingStatus.progressBar.Value = e.ProgressPercentage
        End If
    End Sub

    Private Sub bgwPrintReceipt_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgwPrintReceipt.RunWorkerCompleted
        Cursor = Cursors.Default

        If Not (m_WatingStatus Is Nothing) Then
            ' Closing the dialog releases ShowDialog in the Print Receipt handler.
            m_WatingStatus.Close()
            m_WatingStatus.Dispose()
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Selects every grid row for Print Receipt, or clears the selection when unchecked.
    ''' </summary>
    Private Sub chkSelectAll_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkSelectAll.CheckedChanged
        If (chkSelectAll.Checked) Then
            dgView.Selected.Rows.AddRange(dgView.Rows.All)
        Else
            dgView.Selected.Rows.Clear()
        End If
    End Sub

    Private Sub dgView_ClickCell(sender As Object, e As Infragistics.Win.UltraWinGrid.ClickCellEventArgs) Handles dgView.ClickCell
        ' If the box was checked, unchecking it fires CheckedChanged, which clears the selection
        ' before the clicked row is selected.
        chkSelectAll.Checked = False
        dgView.ActiveRow.Selected = True
    End Sub

    ''' <summary>
    ''' Previews the double-clicked row's slip without printing; any error here is not caught by
    ''' this handler.
    ''' </summary>
    Private Sub dgView_DoubleClickRow(sender As Object, e As Infragistics.Win.UltraWinGrid.DoubleClickRowEventArgs) Handles dgView.DoubleClickRow
        Dim strInmateName As String
        Dim intInmateID As Integer
        Dim strInmateNumber As String
        Dim strReceiptNos As String
        Dim strSlipNo As String

        chkSelectAll.Checked = False
        With dgView.ActiveRow
            intInmateID = .Cells("imsurn").Value
            strInmateNumber = .Cells("Toms_ID").Value
            strReceiptNos = .Cells("receiptno").Value
            strSlipNo = .Cells("Slip No").Value
            strInmateName = .Cells("Surname").Value & ", " & .Cells("Forenames").Value

            ProcessReport(strReceiptNos, intInmateID, strInmateNumber, strInmateName, strSlipNo, True)
        End With
    End Sub
End Class
