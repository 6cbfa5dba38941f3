''' <summary>
''' Returns the distinct residence areas from the residencerooms table in ascending order as a
''' one-column DataTable, and wraps any failure in an ApplicationException that keeps the original
''' as inner exception.
''' </summary>
Friend NotInheritable Class clsresidencerooms
	Public Sub New()
	End Sub

	Friend Shared Function GetDataTable() As DataTable
		Dim dt As DataTable
		Dim strSQL As String

		Try
			strSQL = "SELECT DISTINCT(residencearea) FROM [residencerooms] ORDER BY residencearea ASC"
			Using cn As New System.Data.SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
				cn.Open()
				Using cmd As New System.Data.SqlClient.SqlCommand(strSQL, cn)
					Using da As New System.Data.SqlClient.SqlDataAdapter(cmd)
						dt = New DataTable("residencerooms")
						da.Fill(dt)
					End Using 'da
				End Using 'cmd
				cn.Close()
			End Using 'cn
		Catch ex As Exception
			Throw New ApplicationException("clsresidencerooms.GetDataTable: Error retrieving data from table ""residencerooms"": " & ex.Message, ex)
		End Try

		' Reached only after Fill succeeds, since every failure leaves through the Throw.
		Return dt
	End Function 'GetDataTable

End Class 'clsresidencerooms
