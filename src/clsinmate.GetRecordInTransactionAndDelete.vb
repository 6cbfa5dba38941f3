' Reads and deletes rows of the [inmate] table through ADO.NET SqlClient, with every method
' Shared, so no state is kept between calls. The two GetRecord overloads run on a connection and
' transaction the caller supplies: one filters on a single imsurn value, and the other builds an
' AND-joined WHERE clause from whatever SqlParameter objects it is given. Both return the same
' column list in a DataSet. The three Delete overloads differ only in who owns the connection and
' transaction: the first opens and disposes its own, and the other two run on the caller's. Every
' method catches any exception and rethrows it as an ApplicationException carrying the method
' name, the table name and the original exception as InnerException.
Partial Friend NotInheritable Class clsinmate

#Region "GetRecord - Used to return matching records for Select"
    ''' <summary>
    ''' This method uses primary key fields to create a select returning all columns in the inmate table
    ''' Used to retrieve data for a dataview
    ''' </summary>
    ''' <param name="scConnection">SqlConnection Object</param> 
    ''' <param name="stTransaction">SqlTransaction Object</param> 
    ''' <param name="intimsurn">imsurn - Int32 primary key field</param>
    ''' <returns>DataSet containing inmate records</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intimsurn As Int32) As DataSet

        ' Any failure, whether in the SQL, the connection or the Fill, is caught below and
        ' rethrown wrapped, so callers only ever see ApplicationException from this method.
        Try

            ' The SELECT is built one column at a time, and the list matches the other GetRecord
            ' overload exactly, so both return DataTables with the same shape; a new column has to
            ' be added to both lists to keep them alike.
            Dim strSQL As String = ""
            strSQL = "SELECT [imsurn], "
            strSQL = strSQL & "[prisonnumber], "
            strSQL = strSQL & "[surname], "
            strSQL = strSQL & "[forenames], "
            strSQL = strSQL & "[dob], "
            strSQL = strSQL & "[addressline1], "
            strSQL = strSQL & "[addressline2], "
            strSQL = strSQL & "[addresstown], "
            strSQL = strSQL & "[addresscounty], "
            strSQL = strSQL & "[addresspostcode], "
            strSQL = strSQL & "[liveinmate], "
            strSQL = strSQL & "[createddate], "
            strSQL = strSQL & "[createdby], "
            strSQL = strSQL & "[arriveddate], "
            strSQL = strSQL & "[ethnicgroup], "
            strSQL = strSQL & "[securitywarnings], "
            strSQL = strSQL & "[regimeflag], "
            strSQL = strSQL & "[medicalflag], "
            strSQL = strSQL & "[medicaltext], "
            strSQL = strSQL & "[securitytext], "
            strSQL = strSQL & "[residencearea], "
            strSQL = strSQL & "[residenceroom], "
            strSQL = strSQL & "[credittype], "
            strSQL = strSQL & "[receptionnotes], "
            strSQL = strSQL & "[dischargetype], "
            strSQL = strSQL & "[dischargereason], "
            strSQL = strSQL & "[dischargedate], "
            strSQL = strSQL & "[dischargeby], "
            strSQL = strSQL & "[dischargeto], "
            strSQL = strSQL & "[dischargetext], "
            strSQL = strSQL & "[dischargeproperty], "
            strSQL = strSQL & "[dischargebalances], "
            strSQL = strSQL & "[pkdbno], "
            strSQL = strSQL & "[pkscore1], "
            strSQL = strSQL & "[pkscore2], "
            strSQL = strSQL & "[age], "
            strSQL = strSQL & "[convremand], "
            strSQL = strSQL & "[pkdbname], "
            strSQL = strSQL & "[inductioncompleted], "
            strSQL = strSQL & "[inductiondate], "
            strSQL = strSQL & "[childrecord], "
            strSQL = strSQL & "[confirmpregnant], "
            strSQL = strSQL & "[confirmdate], "
            strSQL = strSQL & "[childcare], "
            strSQL = strSQL & "[sex], "
            strSQL = strSQL & "[dependencies], "
            strSQL = strSQL & "[dependenciesnum], "
            strSQL = strSQL & "[othernames1], "
            strSQL = strSQL & "[othernames2], "
            strSQL = strSQL & "[title], "
            strSQL = strSQL & "[cidperson], "
            strSQL = strSQL & "[portsref], "
            strSQL = strSQL & "[height], "
            strSQL = strSQL & "[weight], "
            strSQL = strSQL & "[eyecolour], "
            strSQL = strSQL & "[haircolour], "
            strSQL = strSQL & "[addresscountry], "
            strSQL = strSQL & "[nationality], "
            strSQL = strSQL & "[religion], "
            strSQL = strSQL & "[offencecategory], "
            strSQL = strSQL & "[convictremandstatus], "
            strSQL = strSQL & "[pagerno], "
            strSQL = strSQL & "[phoneno], "
            strSQL = strSQL & "[cashonarrival], "
            strSQL = strSQL & "[familystatus], "
            strSQL = strSQL & "[familyadmission], "
            strSQL = strSQL & "[nksurname], "
            strSQL = strSQL & "[nkforenames], "
            strSQL = strSQL & "[nkrelationship], "
            strSQL = strSQL & "[nkpostcode], "
            strSQL = strSQL & "[nkhouseno], "
            strSQL = strSQL & "[nkaddressline1], "
            strSQL = strSQL & "[nkaddressline2], "
            strSQL = strSQL & "[nkcounty], "
            strSQL = strSQL & "[nktown], "
            strSQL = strSQL & "[nkcountry], "
            strSQL = strSQL & "[addresshouseno], "
            strSQL = strSQL & "[languagespoken], "
            strSQL = strSQL & "[englishspoken], "
            strSQL = strSQL & "[prisonhistory], "
            strSQL = strSQL & "[opensecurity], "
            strSQL = strSQL & "[fasttrack], "
            strSQL = strSQL & "[detaindate], "
            strSQL = strSQL & "[portenforcement], "
            strSQL = strSQL & "[detentionplace], "
            strSQL = strSQL & "[detainingangency], "
            strSQL = strSQL & "[escortofficer], "
            strSQL = strSQL & "[escortagency], "
            strSQL = strSQL & "[stayperiod], "
            strSQL = strSQL & "[movementsheet], "
            strSQL = strSQL & "[movementref], "
            strSQL = strSQL & "[identtype1], "
            strSQL = strSQL & "[identtype2], "
            strSQL = strSQL & "[identtype3], "
            strSQL = strSQL & "[identtype4], "
            strSQL = strSQL & "[identtype5], "
            strSQL = strSQL & "[identdesc1], "
            strSQL = strSQL & "[identdesc2], "
            strSQL = strSQL & "[identdesc3], "
            strSQL = strSQL & "[identdesc4], "
            strSQL = strSQL & "[identdesc5], "
            strSQL = strSQL & "[identheld1], "
            strSQL = strSQL & "[identheld2], "
            strSQL = strSQL & "[identheld3], "
            strSQL = strSQL & "[identheld4], "
            strSQL = strSQL & "[identheld5], "
            strSQL = strSQL & "[advance1], "
            strSQL = strSQL & "[advance2], "
            strSQL = strSQL & "[horef], "
            strSQL = strSQL & "[psimsref], "
            strSQL = strSQL & "[corelocation], "
            strSQL = strSQL & "[leadimsurn], "
            strSQL = strSQL & "[personalofficer], "
            strSQL = strSQL & "[csra], "
            strSQL = strSQL & "[csrmp], "
            strSQL = strSQL & "[csrmpdate], "
            strSQL = strSQL & "[csrmpgov], "
            strSQL = strSQL & "[csrmpmonthreview], "
            strSQL = strSQL & "[csrmp3monthreview], "
            strSQL = strSQL & "[csranotes], "
            strSQL = strSQL & "[loansban], "
            strSQL = strSQL & "[biolocation], "
            strSQL = strSQL & "[oldbookref], "
            strSQL = strSQL & "[csrmpgovsignoff], "
            strSQL = strSQL & "[vonextissuedate], "
            strSQL = strSQL & "[pvonextissuedate], "
            strSQL = strSQL & "[eyecolour2], "
            strSQL = strSQL & "[smartcardpin], "
            strSQL = strSQL & "[smartcardpindate], "
            strSQL = strSQL & "[smartcardpinuser], "
            strSQL = strSQL & "[smartcard], "
            strSQL = strSQL & "[smartcarddate], "
            strSQL = strSQL & "[smartcarduser], "
            strSQL = strSQL & "[smartcarddisabled], "
            strSQL = strSQL & "[csradate], "
            strSQL = strSQL & "[csrasignoffduedate], "
            strSQL = strSQL & "[csrasinglecell], "
            ' This is the last column, so it has no trailing comma; a column added after it needs
            ' a comma added here, or the statement fails at run time against the FROM keyword.
            strSQL = strSQL & "[csrarisktype] "
            strSQL = strSQL & "FROM [inmate] "
            ' The imsurn value is sent as a parameter rather than joined into the text; the
            ' summary names imsurn as the primary key, which would make this match at most one
            ' row.
            strSQL = strSQL & "WHERE [imsurn] = @imsurn"

            ' The command is bound to the caller's connection and transaction; when the connection
            ' has a pending transaction, SqlClient refuses a command whose Transaction is not that
            ' one, so stTransaction must be the open transaction on scConnection, or Nothing if
            ' there is none.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Int32 argument, so the parameter is
                ' sent as an int.
                scCommand.Parameters.AddWithValue("@imsurn", intimsurn)
                Using sdaAdaptor As New SqlClient.SqlDataAdapter(scCommand)
                    ' Assigning to the function name sets the return value; Fill then adds one
                    ' table, named "Table" by default, to this DataSet, and opens and closes
                    ' scConnection itself only if it was closed.
                    GetRecord = New DataSet
                    ' When no row has the given imsurn, the DataSet still comes back (not
                    ' Nothing), with a table holding zero rows.
                    sdaAdaptor.Fill(GetRecord)
                End Using
            End Using

        Catch ex As Exception
            ' The original exception is kept as InnerException, so its stack trace and
            ' SqlException details are still there for logging.
            Throw New ApplicationException("clsinmate.GetRecord: Error retrieving data from table ""inmate"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "GetRecord - Used to return dataView contents"
    ''' <summary>
    ''' This method retrieves data based upon a list of Parameters
    ''' Used to retrieve data for a dataview
    ''' </summary>
    ''' <param name="scConnection">SqlConnection Object</param> 
    ''' <param name="stTransaction">SqlTransaction Object</param> 
    ''' <param name="aspParams">List of SqlParameter objects to be added to the Select</param>
    ''' <returns>DataSet containing the matching record(s)</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Same wrapping as the single-key overload, including failures caused by a parameter name
        ' that does not match a column.
        Try

            ' Holds one "[column] = @name" condition per supplied parameter; they are joined into
            ' the WHERE clause further down.
            Dim lstWhereClause As New List(Of String)
            Dim strSQL As String = ""
            ' The column list here must stay identical to the first GetRecord overload so callers
            ' can treat both results the same way.
            strSQL = "SELECT [imsurn], "
            strSQL = strSQL & "[prisonnumber], "
            strSQL = strSQL & "[surname], "
            strSQL = strSQL & "[forenames], "
            strSQL = strSQL & "[dob], "
            strSQL = strSQL & "[addressline1], "
            strSQL = strSQL & "[addressline2], "
            strSQL = strSQL & "[addresstown], "
            strSQL = strSQL & "[addresscounty], "
            strSQL = strSQL & "[addresspostcode], "
            strSQL = strSQL & "[liveinmate], "
            strSQL = strSQL & "[createddate], "
            strSQL = strSQL & "[createdby], "
            strSQL = strSQL & "[arriveddate], "
            strSQL = strSQL & "[ethnicgroup], "
            strSQL = strSQL & "[securitywarnings], "
            strSQL = strSQL & "[regimeflag], "
            strSQL = strSQL & "[medicalflag], "
            strSQL = strSQL & "[medicaltext], "
            strSQL = strSQL & "[securitytext], "
            strSQL = strSQL & "[residencearea], "
            strSQL = strSQL & "[residenceroom], "
            strSQL = strSQL & "[credittype], "
            strSQL = strSQL & "[receptionnotes], "
            strSQL = strSQL & "[dischargetype], "
            strSQL = strSQL & "[dischargereason], "
            strSQL = strSQL & "[dischargedate], "
            strSQL = strSQL & "[dischargeby], "
            strSQL = strSQL & "[dischargeto], "
            strSQL = strSQL & "[dischargetext], "
            strSQL = strSQL & "[dischargeproperty], "
            strSQL = strSQL & "[dischargebalances], "
            strSQL = strSQL & "[pkdbno], "
            strSQL = strSQL & "[pkscore1], "
            strSQL = strSQL & "[pkscore2], "
            strSQL = strSQL & "[age], "
            strSQL = strSQL & "[convremand], "
            strSQL = strSQL & "[pkdbname], "
            strSQL = strSQL & "[inductioncompleted], "
            strSQL = strSQL & "[inductiondate], "
            strSQL = strSQL & "[childrecord], "
            strSQL = strSQL & "[confirmpregnant], "
            strSQL = strSQL & "[confirmdate], "
            strSQL = strSQL & "[childcare], "
            strSQL = strSQL & "[sex], "
            strSQL = strSQL & "[dependencies], "
            strSQL = strSQL & "[dependenciesnum], "
            strSQL = strSQL & "[othernames1], "
            strSQL = strSQL & "[othernames2], "
            strSQL = strSQL & "[title], "
            strSQL = strSQL & "[cidperson], "
            strSQL = strSQL & "[portsref], "
            strSQL = strSQL & "[height], "
            strSQL = strSQL & "[weight], "
            strSQL = strSQL & "[eyecolour], "
            strSQL = strSQL & "[haircolour], "
            strSQL = strSQL & "[addresscountry], "
            strSQL = strSQL & "[nationality], "
            strSQL = strSQL & "[religion], "
            strSQL = strSQL & "[offencecategory], "
            strSQL = strSQL & "[convictremandstatus], "
            strSQL = strSQL & "[pagerno], "
            strSQL = strSQL & "[phoneno], "
            strSQL = strSQL & "[cashonarrival], "
            strSQL = strSQL & "[familystatus], "
            strSQL = strSQL & "[familyadmission], "
            strSQL = strSQL & "[nksurname], "
            strSQL = strSQL & "[nkforenames], "
            strSQL = strSQL & "[nkrelationship], "
            strSQL = strSQL & "[nkpostcode], "
            strSQL = strSQL & "[nkhouseno], "
            strSQL = strSQL & "[nkaddressline1], "
            strSQL = strSQL & "[nkaddressline2], "
            strSQL = strSQL & "[nkcounty], "
            strSQL = strSQL & "[nktown], "
            strSQL = strSQL & "[nkcountry], "
            strSQL = strSQL & "[addresshouseno], "
            strSQL = strSQL & "[languagespoken], "
            strSQL = strSQL & "[englishspoken], "
            strSQL = strSQL & "[prisonhistory], "
            strSQL = strSQL & "[opensecurity], "
            strSQL = strSQL & "[fasttrack], "
            strSQL = strSQL & "[detaindate], "
            strSQL = strSQL & "[portenforcement], "
            strSQL = strSQL & "[detentionplace], "
            strSQL = strSQL & "[detainingangency], "
            strSQL = strSQL & "[escortofficer], "
            strSQL = strSQL & "[escortagency], "
            strSQL = strSQL & "[stayperiod], "
            strSQL = strSQL & "[movementsheet], "
            strSQL = strSQL & "[movementref], "
            strSQL = strSQL & "[identtype1], "
            strSQL = strSQL & "[identtype2], "
            strSQL = strSQL & "[identtype3], "
            strSQL = strSQL & "[identtype4], "
            strSQL = strSQL & "[identtype5], "
            strSQL = strSQL & "[identdesc1], "
            strSQL = strSQL & "[identdesc2], "
            strSQL = strSQL & "[identdesc3], "
            strSQL = strSQL & "[identdesc4], "
            strSQL = strSQL & "[identdesc5], "
            strSQL = strSQL & "[identheld1], "
            strSQL = strSQL & "[identheld2], "
            strSQL = strSQL & "[identheld3], "
            strSQL = strSQL & "[identheld4], "
            strSQL = strSQL & "[identheld5], "
            strSQL = strSQL & "[advance1], "
            strSQL = strSQL & "[advance2], "
            strSQL = strSQL & "[horef], "
            strSQL = strSQL & "[psimsref], "
            strSQL = strSQL & "[corelocation], "
            strSQL = strSQL & "[leadimsurn], "
            strSQL = strSQL & "[personalofficer], "
            strSQL = strSQL & "[csra], "
            strSQL = strSQL & "[csrmp], "
            strSQL = strSQL & "[csrmpdate], "
            strSQL = strSQL & "[csrmpgov], "
            strSQL = strSQL & "[csrmpmonthreview], "
            strSQL = strSQL & "[csrmp3monthreview], "
            strSQL = strSQL & "[csranotes], "
            strSQL = strSQL & "[loansban], "
            strSQL = strSQL & "[biolocation], "
            strSQL = strSQL & "[oldbookref], "
            strSQL = strSQL & "[csrmpgovsignoff], "
            strSQL = strSQL & "[vonextissuedate], "
            strSQL = strSQL & "[pvonextissuedate], "
            strSQL = strSQL & "[eyecolour2], "
            strSQL = strSQL & "[smartcardpin], "
            strSQL = strSQL & "[smartcardpindate], "
            strSQL = strSQL & "[smartcardpinuser], "
            strSQL = strSQL & "[smartcard], "
            strSQL = strSQL & "[smartcarddate], "
            strSQL = strSQL & "[smartcarduser], "
            strSQL = strSQL & "[smartcarddisabled], "
            strSQL = strSQL & "[csradate], "
            strSQL = strSQL & "[csrasignoffduedate], "
            strSQL = strSQL & "[csrasinglecell], "
            strSQL = strSQL & "[csrarisktype] "
            ' No trailing space after the table name, because the WHERE text appended below starts
            ' with its own leading space.
            strSQL = strSQL & "FROM [inmate]"

            ' Each parameter's name, with any '@' trimmed from both ends, is used as the column
            ' name; for example a parameter named "@surname" produces "[surname] = @surname". A
            ' parameter's name must therefore equal an inmate column name, and only equality tests
            ' are possible.
            For Each spParam As SqlClient.SqlParameter In aspParams
                lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters passed, no WHERE is added and every row of [inmate] is returned.
            If lstWhereClause.Count > 0 Then
                ' Conditions are joined with AND, so all must hold; parameters "@surname" and
                ' "@sex" give " WHERE [surname] = @surname AND [sex] = @sex".
                strSQL = strSQL & " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            ' The caller's connection and transaction are used here as in the single-key overload,
            ' with the same rule that stTransaction must be the connection's pending transaction,
            ' if it has one.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The caller's own SqlParameter objects are added, so the SqlDbType, size and
                ' Value they set are sent unchanged, and the names in the SQL text line up with
                ' them because both come from the same ParameterName.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdaptor As New SqlClient.SqlDataAdapter(scCommand)
                    ' The result is a new DataSet filled with one table of matching rows, empty
                    ' when nothing matches.
                    GetRecord = New DataSet
                    sdaAdaptor.Fill(GetRecord)
                End Using
            End Using

        Catch ex As Exception
            ' The message names GetRecord without saying which overload failed; the inner
            ' exception gives the detail.
            Throw New ApplicationException("clsinmate.GetRecord: Error retrieving data from table ""inmate"": " & ex.Message, ex)
        End Try

    End Function
#End Region

#Region "Delete - Used to delete record from inmate"
    ''' <summary>
    ''' This method uses primary key fields to delete a record from inmate
    ''' </summary>
    ''' <param name="intimsurn">imsurn - Int32 primary key field</param>
    Friend Shared Sub Delete(ByVal intimsurn As Int32)
        ' This overload opens and closes its own connection and passes no transaction, so the
        ' delete commits on its own at once and cannot join or be rolled back with any work the
        ' caller is doing.
        Try

            ' The key is bound as @imsurn below, just as in the GetRecord overloads.
            Dim strSQL As String = "DELETE FROM [inmate] WHERE [imsurn] = @imsurn"

            ' The connection is created from the global connection string and owned by this
            ' method; the Using block disposes it even when the delete throws.
            Using scConnection As New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@imsurn", intimsurn)
                    ' The rows-affected count that ExecuteNonQuery returns is discarded, so
                    ' deleting an imsurn that does not exist affects zero rows and raises no
                    ' error.
                    scCommand.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch ex As Exception
            ' Connection failures (bad connection string, server unreachable) land here as well as
            ' SQL errors, all wrapped the same way.
            Throw New ApplicationException("clsinmate.Delete: Error deleting data from table ""inmate"": " & ex.Message, ex)
        End Try

    End Sub
#End Region

#Region "Delete - Used to delete from inmate, with SqlConnection"
    ''' <summary>
    ''' This method uses primary key fields to delete a record from inmate
    ''' </summary>
    ''' <param name="scConnection">SqlConnection Object</param> 
    ''' <param name="intimsurn">imsurn - Int32 primary key field</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal intimsurn As Int32)
        ' The caller owns scConnection and must have opened it already, because ExecuteNonQuery
        ' does not open a closed connection; this method also leaves it open afterwards.
        Try

            ' Same statement as the other Delete overloads; only the connection and transaction
            ' handling differs.
            Dim strSQL As String = "DELETE FROM [inmate] WHERE [imsurn] = @imsurn"

            ' No transaction is given to the command, so it only works on a connection with no
            ' pending transaction; on a connection that has one, the overload taking stTransaction
            ' is the one to use.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@imsurn", intimsurn)
                ' As with the other overloads, zero rows affected is not treated as an error.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            ' The wrapped message is the same for all three Delete overloads.
            Throw New ApplicationException("clsinmate.Delete: Error deleting data from table ""inmate"": " & ex.Message, ex)
        End Try

    End Sub
#End Region

#Region "Delete - Used to delete from inmate, with SqlConnection and SqlTransaction"
    ''' <summary>
    ''' This method uses primary key fields to delete a record from inmate
    ''' </summary>
    ''' <param name="scConnection">SqlConnection Object</param> 
    ''' <param name="stTransaction">SqlTransaction Object</param>  
    ''' <param name="intimsurn">imsurn - Int32 primary key field</param>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intimsurn As Int32)
        ' The delete runs inside the caller's transaction, so it only becomes permanent when the
        ' caller commits and is undone if the caller rolls back; the caller also decides when to
        ' close the connection.
        Try

            Dim strSQL As String = "DELETE FROM [inmate] WHERE [imsurn] = @imsurn"

            ' Passing stTransaction is required when the connection has a pending transaction;
            ' SqlClient rejects a command that runs on it without one.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@imsurn", intimsurn)
                ' The row count is ignored here too, so the caller cannot tell from this method
                ' whether a row was actually removed.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As Exception
            ' The exception is rethrown without rolling back; leaving the transaction open lets
            ' the caller roll back or handle it.
            Throw New ApplicationException("clsinmate.Delete: Error deleting data from table ""inmate"": " & ex.Message, ex)
        End Try

    End Sub
#End Region

End Class
