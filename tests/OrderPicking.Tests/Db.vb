Imports System.Data.SqlClient

''' <summary>
''' The tests' own databases, served by the SQL Server stand-in that ./run test starts on port
''' 14330, and the rows each test stores in them.
''' </summary>
Friend Module Db

    Friend Const Cms As String = "Data Source=127.0.0.1,14330;Initial Catalog=SyrovanCMS;User ID=orderpicking;Password=orderpicking"
    Friend Const Picking As String = "Data Source=127.0.0.1,14330;Initial Catalog=ValtatiaOrderPicking;User ID=orderpicking;Password=orderpicking"

    ''' <summary>
    ''' Points the program at the test databases and empties the CMS tables, before a test
    ''' stores its rows.
    ''' </summary>
    Friend Sub Reset()
        gConnectionStringSyrovanCMS = Cms
        gConnectionStringValtatiaOrderPicking = Picking
        Exec("DELETE FROM inmate; DELETE FROM residencerooms; DELETE FROM item; DELETE FROM receiptheader; " &
             "DELETE FROM receiptdetails; DELETE FROM picking")
    End Sub

    Friend Sub Exec(ByVal strSQL As String, ByVal ParamArray aspParams() As SqlParameter)
        Using cn As New SqlConnection(Cms)
            cn.Open()
            Using cmd As New SqlCommand(strSQL, cn)
                cmd.Parameters.AddRange(aspParams)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Friend Sub Inmate(ByVal imsurn As Integer, ByVal prisonNumber As String, ByVal surname As String, ByVal forenames As String, ByVal block As String)
        Exec("INSERT INTO inmate (imsurn, prisonnumber, surname, forenames, residencearea) VALUES (@imsurn, @prisonnumber, @surname, @forenames, @block)",
             New SqlParameter("@imsurn", imsurn), New SqlParameter("@prisonnumber", prisonNumber), New SqlParameter("@surname", surname),
             New SqlParameter("@forenames", forenames), New SqlParameter("@block", block))
    End Sub

    Friend Sub Item(ByVal itemCode As String, ByVal description As String, ByVal category As String, ByVal barcode As String)
        Exec("INSERT INTO item (itemcode, description, itemcategory, barcode) VALUES (@itemcode, @description, @category, @barcode)",
             New SqlParameter("@itemcode", itemCode), New SqlParameter("@description", description),
             New SqlParameter("@category", category), New SqlParameter("@barcode", If(barcode, CObj(DBNull.Value))))
    End Sub

    ''' <summary>
    ''' A receipt and its lines, each line an item code, a quantity and a price. A refund names the
    ''' receipt it refunds; an order may name its picking slip.
    ''' </summary>
    Friend Sub Receipt(ByVal receiptNo As Integer, ByVal imsurn As Integer, ByVal receiptDate As Date, ByVal refundOf As Integer?, ByVal pickingID As Guid?, ByVal ParamArray lines() As Object)
        Exec("INSERT INTO receiptheader (receiptno, imsurn, receiptdate, refundreceiptno, pickingid) VALUES (@receiptno, @imsurn, @receiptdate, @refundof, @pickingid)",
             New SqlParameter("@receiptno", receiptNo), New SqlParameter("@imsurn", imsurn), New SqlParameter("@receiptdate", receiptDate),
             New SqlParameter("@refundof", If(refundOf.HasValue, CObj(refundOf.Value), DBNull.Value)),
             New SqlParameter("@pickingid", If(pickingID.HasValue, CObj(pickingID.Value), DBNull.Value)))
        For i As Integer = 0 To lines.Length - 1 Step 3
            Exec("INSERT INTO receiptdetails (receiptno, itemcode, quantity, price) VALUES (@receiptno, @itemcode, @quantity, @price)",
                 New SqlParameter("@receiptno", receiptNo), New SqlParameter("@itemcode", lines(i)),
                 New SqlParameter("@quantity", lines(i + 1)), New SqlParameter("@price", CDec(lines(i + 2))))
        Next
    End Sub

    Friend Function Slip(ByVal slipNo As String, ByVal pickingDate As Date, ByVal picked As Boolean) As Guid
        Dim pickingID As Guid = Guid.NewGuid()
        Exec("INSERT INTO picking (pickingid, slipno, pickingdate, picked) VALUES (@pickingid, @slipno, @pickingdate, @picked)",
             New SqlParameter("@pickingid", pickingID), New SqlParameter("@slipno", slipNo),
             New SqlParameter("@pickingdate", pickingDate), New SqlParameter("@picked", picked))
        Return pickingID
    End Function

End Module
