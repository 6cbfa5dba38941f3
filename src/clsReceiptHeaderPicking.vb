Imports System.Data.SqlClient

''' <summary>
''' Orders of the CMS database as picking sees them.
''' </summary>
Friend NotInheritable Class clsReceiptHeaderPicking

    ''' <summary>
    ''' The lines of the block's orders placed in the range that no picking slip has taken yet.
    ''' </summary>
    Friend Shared Function GetDataTableDetail(ByVal dtStart As DateTime, ByVal dtEnd As DateTime, ByVal strBlock As String) As DataTable
        ' Any failure, including one raised from FillDataTable, is rethrown below with the
        ' original exception kept as InnerException.
        Try
            ' Only orders with no picking id and no refund receipt number are returned, and both
            ' date bounds are inclusive. The inner joins drop any line whose item or inmate row is
            ' missing. Sorting by receipt number keeps each order's lines next to each other, and
            ' prisonnumber comes back under its own column name.
            Return FillDataTable(gConnectionStringSyrovanCMS,
                                 "SELECT inm.residencearea AS Block, CONCAT(inm.surname, ', ', inm.forenames) AS Name, " &
                                 "rh.receiptno AS [Order No], i.description AS [Item Name], rd.quantity AS [Ordered Qty], " &
                                 "rh.receiptdate AS [Ordered Date], inm.prisonnumber " &
                                 "FROM [receiptheader] rh INNER JOIN [receiptdetails] rd ON rd.receiptno = rh.receiptno " &
                                 "INNER JOIN [item] i ON i.itemcode = rd.itemcode INNER JOIN [inmate] inm ON inm.imsurn = rh.imsurn " &
                                 "WHERE rh.pickingid IS NULL AND rh.refundreceiptno IS NULL AND inm.residencearea = @block " &
                                 "AND rh.receiptdate >= @startdate AND rh.receiptdate <= @enddate ORDER BY rh.receiptno",
                                 New SqlParameter("@block", strBlock), New SqlParameter("@startdate", dtStart), New SqlParameter("@enddate", dtEnd))
        Catch ex As Exception
            ' Callers that need the SqlException must read InnerException, and the message starts
            ' with this method's name.
            Throw New ApplicationException("clsReceiptHeaderPicking.GetDataTableDetail: Error retrieving unprocessed orders: " & ex.Message, ex)
        End Try
    End Function

End Class
