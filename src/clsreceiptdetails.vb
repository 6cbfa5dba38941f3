''' <summary>
''' Receipt lines of the CMS database. Each strWhere is a fragment such as
''' "Where ( rd.receiptno=1 Or rd.receiptno=2" naming receiptdetails as rd; the query closes its
''' group.
''' </summary>
Friend NotInheritable Class clsreceiptdetails

    ''' <summary>
    ''' The receipts' items by category, with their quantity and spend summed, refund lines
    ''' counting against them.
    ''' </summary>
    Friend Shared Function GetCMSPickSlipDetail(ByVal strWhere As String) As DataTable
        Try
            Return FillDataTable(gConnectionStringSyrovanCMS,
                                 "SELECT i.itemcategory, i.description AS Description, SUM(rd.quantity) AS [Total Ordered Qty], " &
                                 "SUM(rd.quantity * rd.price) AS Spend FROM [receiptdetails] rd " &
                                 "INNER JOIN [item] i ON i.itemcode = rd.itemcode " & strWhere & " ) " &
                                 "GROUP BY i.itemcategory, i.description ORDER BY i.itemcategory, i.description")
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptdetails.GetCMSPickSlipDetail: Error retrieving receipt details: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' The receipts' items to pick, each with its code, barcode, description and quantity.
    ''' </summary>
    Friend Shared Function GetPickSlipData(ByVal strWhere As String) As DataTable
        Try
            Return FillDataTable(gConnectionStringSyrovanCMS,
                                 "SELECT rd.itemcode AS [Item Code], i.barcode AS [Item Barcode], i.description AS Description, " &
                                 "SUM(rd.quantity) AS Quantity FROM [receiptdetails] rd " &
                                 "INNER JOIN [item] i ON i.itemcode = rd.itemcode " & strWhere & " ) " &
                                 "GROUP BY rd.itemcode, i.barcode, i.description ORDER BY i.description")
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptdetails.GetPickSlipData: Error retrieving receipt details: " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Column receiptno: each receipt that has lines, once.
    ''' </summary>
    Friend Shared Function GetReceiptNoList(ByVal strWhere As String) As DataTable
        Try
            Return FillDataTable(gConnectionStringSyrovanCMS,
                                 "SELECT DISTINCT rd.receiptno FROM [receiptdetails] rd " & strWhere & " ) ORDER BY rd.receiptno")
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptdetails.GetReceiptNoList: Error retrieving receipt numbers: " & ex.Message, ex)
        End Try
    End Function

End Class
