Module mdlGeneralFunction

    Friend Sub SetOrderStatus(ByVal receiptNo As Integer, ByVal isAccessed As Boolean)
        Dim statusTable As DataTable
        Dim parameters(0) As SqlClient.SqlParameter
        parameters(0) = New SqlClient.SqlParameter("@receiptno", receiptNo)
        statusTable = clsreceiptaccessstatus.GetDataTable(parameters)

        ' Inserts on the receipt's first status change; later changes update its existing row.
        If statusTable.Rows.Count > 0 Then
            Dim updateParameters(1) As SqlClient.SqlParameter
            updateParameters(0) = New SqlClient.SqlParameter("@isaccessed", isAccessed)
            ' Created date is reset to now on every update.
            updateParameters(1) = New SqlClient.SqlParameter("@createddate", DateTime.Now)
            clsreceiptaccessstatus.Update(receiptNo, updateParameters)
        Else
            clsreceiptaccessstatus.Insert(receiptNo, isAccessed, DateTime.Now)
        End If
    End Sub

End Module
