Imports System.Data.SqlClient

''' <summary>
''' Refunded items of the CMS database: the lines of refund receipts, whose quantities are
''' negative.
''' </summary>
Friend NotInheritable Class clsrefunddetail

    ''' <summary>
    ''' Returns each line of every refund receipt, meaning a header with refundreceiptno set, dated
    ''' from dtFrom to dtTo inclusive and listed oldest first. The quantity is negated, so a line
    ''' stored as -2 shows a Refund Qty of 2.
    ''' </summary>
    Friend Shared Function GetRefundData(ByVal dtFrom As DateTime, ByVal dtTo As DateTime) As DataTable
        Try
            ' The two dates go in as parameters, not as text in the query.
            Return FillDataTable(gConnectionStringSyrovanCMS,
                                 "SELECT inm.residencearea AS Block, CONCAT(inm.surname, ', ', inm.forenames) AS Name, " &
                                 "i.description AS [Item Description], -rd.quantity AS [Refund Qty], rh.receiptdate AS [Date] " &
                                 "FROM [receiptheader] rh INNER JOIN [receiptdetails] rd ON rd.receiptno = rh.receiptno " &
                                 "INNER JOIN [item] i ON i.itemcode = rd.itemcode INNER JOIN [inmate] inm ON inm.imsurn = rh.imsurn " &
                                 "WHERE rh.refundreceiptno IS NOT NULL AND rh.receiptdate >= @fromdate AND rh.receiptdate <= @todate " &
                                 "ORDER BY rh.receiptdate",
                                 New SqlParameter("@fromdate", dtFrom), New SqlParameter("@todate", dtTo))
        Catch ex As Exception
            ' The caught exception is kept as the inner exception, under this method's name.
            Throw New ApplicationException("clsrefunddetail.GetRefundData: Error retrieving refunds: " & ex.Message, ex)
        End Try
    End Function

End Class
