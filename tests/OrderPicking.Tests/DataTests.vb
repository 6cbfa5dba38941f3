Imports System.Data.SqlClient

''' <summary>
''' Checks that residence rooms come back as one row per area, sorted, and that a failed login
''' reaches the caller as an ApplicationException wrapping the SqlException.
''' </summary>
Public Class DataTests

    <Fact>
    Public Sub ResidenceAreasComeOnceEachAndSorted()
        Db.Reset()
        ' A and C have two rooms each and are stored out of order, yet the result must be exactly
        ' A, B, C.
        For Each room In {"C|1", "A|2", "C|2", "B|1", "A|1"}
            Db.Exec("INSERT INTO residencerooms (residencearea, residenceroom) VALUES (@area, @room)",
                    New SqlParameter("@area", room.Split("|"c)(0)), New SqlParameter("@room", CInt(room.Split("|"c)(1))))
        Next
        Dim areas = clsresidencerooms.GetDataTable().Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("residencearea")))
        Assert.Equal({"A", "B", "C"}, areas)
    End Sub

    <Fact>
    Public Sub AWrongPasswordReachesTheCallerAsApplicationException()
        Db.Reset()
        ' Reset restores the right password at the start of every test, so this change stays in
        ' this test.
        gConnectionStringSyrovanCMS = Db.Cms.Replace("Password=orderpicking", "Password=wrong")
        Dim ex = Assert.Throws(Of ApplicationException)(Sub() clsresidencerooms.GetDataTable())
        Assert.Contains("Login failed for user 'orderpicking'", ex.Message)
        Assert.IsType(Of SqlException)(ex.InnerException)
    End Sub

End Class
