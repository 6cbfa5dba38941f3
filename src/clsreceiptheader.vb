Imports System.Data.SqlClient

''' <summary>
''' Receipt headers of the CMS database: orders, the refund receipts that refund them, and the
''' picking slips that take them.
''' </summary>
Friend NotInheritable Class clsreceiptheader

    ''' <summary>
    ''' One row per picking slip of the block picked in the range, its receipt numbers joined by
    ''' commas and its spend summed. intStatus follows the status combo: 0 All, 1 Being picked,
    ''' 2 Picked.
    ''' </summary>
    Friend Shared Function GetMasterHistoryOrdersByBlock(ByVal dtStart As Date, ByVal dtEnd As Date, ByVal strBlock As String, ByVal intStatus As Integer) As DataTable
        Dim strSQL As String = "SELECT rh.imsurn, rh.receiptno, p.pickingid, p.slipno AS [Slip No], i.prisonnumber AS Toms_ID, " &
                               "i.surname AS Surname, i.forenames AS Forenames, i.residencearea AS [House Block], " &
                               "(SELECT SUM(rd.quantity * rd.price) FROM [receiptdetails] rd WHERE rd.receiptno = rh.receiptno) AS Spend " &
                               "FROM [picking] p INNER JOIN [receiptheader] rh ON rh.pickingid = p.pickingid " &
                               "INNER JOIN [inmate] i ON i.imsurn = rh.imsurn " &
                               "WHERE i.residencearea = @block AND p.pickingdate >= @startdate AND p.pickingdate <= @enddate"
        If intStatus = 1 Then strSQL &= " AND p.picked = 0"
        If intStatus = 2 Then strSQL &= " AND p.picked = 1"
        strSQL &= " ORDER BY p.slipno, rh.receiptno"

        Try
            Dim dtReceipts As DataTable = FillDataTable(gConnectionStringSyrovanCMS, strSQL,
                                                        New SqlParameter("@block", strBlock),
                                                        New SqlParameter("@startdate", dtStart),
                                                        New SqlParameter("@enddate", dtEnd))
            Dim dtSlips As DataTable = dtReceipts.Clone()
            dtSlips.Columns("receiptno").DataType = GetType(String)
            Dim slips As New Dictionary(Of Object, DataRow)
            For Each row As DataRow In dtReceipts.Rows
                If slips.ContainsKey(row("pickingid")) Then
                    Dim slip As DataRow = slips(row("pickingid"))
                    slip("receiptno") = slip("receiptno") & "," & row("receiptno")
                    slip("Spend") = slip("Spend") + row("Spend")
                Else
                    dtSlips.ImportRow(row)
                    slips.Add(row("pickingid"), dtSlips.Rows(dtSlips.Rows.Count - 1))
                End If
            Next
            Return dtSlips
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptheader.GetMasterHistoryOrdersByBlock: Error retrieving picking history: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Column refund: the refund receipts that refund the receipts of strWhere, a fragment such
    ''' as "Where ( rd.receiptno=1 Or rd.receiptno=2" whose group this closes.
    ''' </summary>
    Friend Shared Function GetCMSRefundPickSlip(ByVal strWhere As String) As DataTable
        Try
            Return FillDataTable(gConnectionStringSyrovanCMS,
                                 "SELECT DISTINCT rh.receiptno AS refund FROM [receiptheader] rh " &
                                 "INNER JOIN [receiptdetails] rd ON rd.receiptno = rh.refundreceiptno " &
                                 strWhere & " ) ORDER BY rh.receiptno")
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptheader.GetCMSRefundPickSlip: Error retrieving refund receipts: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The orders that the picking slip takes, with their prisoner and block.
    ''' </summary>
    Friend Shared Function GetPickingSlipOrders(ByVal strSlipNo As String) As DataTable
        Try
            Return FillDataTable(gConnectionStringSyrovanCMS,
                                 "SELECT rh.receiptno, i.surname, i.forenames, i.residencearea FROM [picking] p " &
                                 "INNER JOIN [receiptheader] rh ON rh.pickingid = p.pickingid " &
                                 "INNER JOIN [inmate] i ON i.imsurn = rh.imsurn " &
                                 "WHERE p.slipno = @slipno ORDER BY rh.receiptno",
                                 New SqlParameter("@slipno", strSlipNo))
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptheader.GetPickingSlipOrders: Error retrieving the slip's orders: " & ex.Message, ex)
        End Try
    End Function

End Class
