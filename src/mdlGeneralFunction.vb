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

    ''' <summary>
    ''' The program's folder; the report viewers find their reports under its Reports folder.
    ''' </summary>
    Friend Function GetAppPath() As String
        Return Application.StartupPath
    End Function

    ''' <summary>
    ''' Runs a query with its parameters on the given database and returns the rows it reads.
    ''' </summary>
    Friend Function FillDataTable(ByVal strConnection As String, ByVal strSQL As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        Dim dt As New DataTable
        Using cn As New SqlClient.SqlConnection(strConnection)
            Using cmd As New SqlClient.SqlCommand(strSQL, cn)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    da.Fill(dt)
                End Using 'da
            End Using 'cmd
        End Using 'cn
        Return dt
    End Function

End Module
