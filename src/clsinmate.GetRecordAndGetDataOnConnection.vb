Partial Friend NotInheritable Class clsinmate
#Region " Select "

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Returns a DataSet filled with the contents of the Inmate table, based on 
    ''' the values of the parameters supplied
    ''' </summary>
    ''' <param name="intimsurn">Value of type Integer (Int32) for the parameter</param>
    ''' <returns>DataSet containing a single table, inmate</returns>
    ''' <remarks>This version of the Select method will return all 
    ''' rows from table Inmate where one field equals the one supplied. 
    ''' If no records are found, then the resultant DataSet 
    ''' will be empty.</remarks>
    '''-----------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal intimsurn As Int32) As DataSet

        ' Looks up rows by [imsurn] alone. It opens and disposes its own connection within the
        ' call, so the caller supplies no connection. When nothing matches, the DataSet still
        ' holds one table with no rows rather than being Nothing.
        Dim dsData As DataSet
        ' The column list is repeated in every method of this region. A column added to or dropped
        ' from the query must be changed in each copy, or the overloads will return tables of
        ' different shapes.
        Dim strSql As String
        Dim conData As SqlClient.SqlConnection
        Dim sdaData As SqlClient.SqlDataAdapter
        Dim cmdSelect As SqlClient.SqlCommand

        ' Any failure is rethrown as ApplicationException naming this method, with the original
        ' exception as InnerException. This covers a failed Open, an unknown column or a timeout.
        ' Callers that need a SqlException must look at InnerException.
        Try
            ' SQL statement 
            strSql = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], " & _
                "[addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
                "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " & _
                    "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " & _
                    "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], " & _
                    "[sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], " & _
                    "[eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
                    "[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], " & _
                    "[nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " & _
                    "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], " & _
                    "[identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], " & _
                    "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], " & _
                    "[vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], " & _
                    "[csrarisktype] " & _
                "FROM [inmate] " & _
                "WHERE [imsurn] = @imsurn"

            ' The Using disposes the connection even when Fill throws, so the explicit Close below
            ' is reached only on success.
            conData = New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
            Using (conData)

                ' Open the connection
                conData.Open()

                ' Get a SqlCommand for the query
                cmdSelect = New SqlClient.SqlCommand(strSql, conData)
                ' AddWithValue takes the SQL type from the Int32 argument, so @imsurn is sent as
                ' an int.
                Using (cmdSelect)

                    ' Set the parameter values
                    cmdSelect.Parameters.AddWithValue("@imsurn", intimsurn)

                    ' Get a SqlDataAdapter for the inmate
                    sdaData = New SqlClient.SqlDataAdapter(cmdSelect)
                    ' Fill into a DataSet with no source table name adds the rows as a table named
                    ' "Table", so callers should reach it as Tables(0).
                    Using (sdaData)

                        ' Create the DataSet
                        dsData = New DataSet

                        ' Fill the DataSet
                        sdaData.Fill(dsData)

                    End Using

                End Using

                ' Close the connection
                conData.Close()

            End Using

        Catch exError As Exception

            ' Pass the error back to the calling function
            Throw New ApplicationException("clsinmate.GetRecord: Error retrieving data from table ""inmate"": " & exError.Message, exError)

        End Try

        ' Return the dataset
        Return dsData

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Returns a DataSet filled with the contents of the Inmate table, based on 
    ''' the values of the parameters supplied
    ''' </summary>
    ''' <param name="aspParams">Array of type SqlClient.SqlParameter </param>
    ''' <returns>DataSet containing a single table, inmate</returns>
    ''' <remarks>This version of the Select method will return all 
    ''' rows from table inmate where all fields equal the ones supplied. 
    ''' If no records are found, then the resultant DataSet 
    ''' will be empty.</remarks>
    '''-----------------------------------------------------------------------------
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' Filters on every parameter supplied, joined with AND, and owns its connection like the
        ' Int32 overload. Each parameter name must be "@" followed by a column name of inmate,
        ' because the WHERE clause takes the column from that name. With no parameters there is no
        ' WHERE, and the whole table is returned.
        Dim dsData As DataSet
        Dim lstWhereClause As List(Of String)
        Dim prmCurrent As SqlClient.SqlParameter
        Dim strSql As String
        Dim conData As SqlClient.SqlConnection
        Dim sdaData As SqlClient.SqlDataAdapter
        Dim cmdSelect As SqlClient.SqlCommand

        ' For example, parameters named @surname and @liveinmate give " WHERE [surname] = @surname
        ' AND [liveinmate] = @liveinmate". Trim strips "@" from both ends of the name, and the
        ' right-hand side is the name as given. So only a name with a leading "@" binds to the
        ' parameter value. Passing Nothing in place of the array makes the loop throw, and that
        ' surfaces as the ApplicationException below.
        Try
            ' Initialise the list for the SQL parameters
            lstWhereClause = New List(Of String)

            ' SQL statement 
            strSql = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], " & _
                "[addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
                "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " & _
                    "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " & _
                    "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], " & _
                    "[sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], " & _
                    "[eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
                    "[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], " & _
                    "[nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " & _
                    "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], " & _
                    "[identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], " & _
                    "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], " & _
                    "[vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], " & _
                    "[csrarisktype] " & _
                "FROM [inmate]"

            ' Loop thru' the parameters adding to the SQL and parameter list
            For Each prmCurrent In aspParams

                ' Add to the list
                lstWhereClause.Add("[" & prmCurrent.ParameterName.Trim("@"c) & "] = " & prmCurrent.ParameterName)

            Next prmCurrent

            ' Any parameters?
            If lstWhereClause.Count > 0 Then

                ' Add the WHERE to the statement including the parameters and values
                strSql &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")

            End If

            ' As in the Int32 overload, the Using releases the connection even if Fill throws.
            conData = New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
            Using (conData)

                ' Open the connection
                conData.Open()

                ' Get a SqlCommand for the query
                cmdSelect = New SqlClient.SqlCommand(strSql, conData)
                ' AddRange adds the caller's own SqlParameter objects, and they stay in this
                ' command's collection after the call. A SqlParameter can belong to only one
                ' collection at a time. So each call needs newly built parameters rather than ones
                ' already passed to an earlier call.
                Using (cmdSelect)

                    ' Set the parameter values
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Get a SqlDataAdapter for the inmate
                    sdaData = New SqlClient.SqlDataAdapter(cmdSelect)
                    ' With no table name given, Fill names the result table "Table" here as well.
                    Using (sdaData)

                        ' Create the DataSet
                        dsData = New DataSet

                        ' Fill the DataSet
                        sdaData.Fill(dsData)

                    End Using

                End Using

                ' Close the connection
                conData.Close()

            End Using

        Catch exError As Exception

            ' Pass the error back to the calling function
            Throw New ApplicationException("clsinmate.GetRecord: Error retrieving data from table ""inmate"": " & exError.Message, exError)

        End Try

        ' Return the dataset
        Return dsData

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Returns the first DataRow of the Inmate table 
    ''' </summary>
    ''' <returns>DataRow from table inmate, or Nothing if the table is empty</returns>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As DataRow

        ' The caller owns scConnection, and it is neither opened nor closed here. Fill opens a
        ' closed connection for the read and closes it again, but leaves an already open
        ' connection open. So either state is accepted. There is neither a WHERE nor an ORDER BY,
        ' so which row comes back as the first is left to the server. The result is Nothing when
        ' the table is empty.
        Dim drData As DataRow
        Dim strSql As String
        Dim cmdSelect As SqlClient.SqlCommand
        Dim sdaData As SqlClient.SqlDataAdapter
        Dim dtbData As DataTable

        ' Set the initial return value
        drData = Nothing

        ' Failures are rethrown as ApplicationException naming this method, with the original as
        ' InnerException. drData is then never returned.
        Try
            ' SQL statement 
            strSql = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], " & _
                "[addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
                "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " & _
                    "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " & _
                    "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], " & _
                    "[sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], " & _
                    "[eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
                    "[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], " & _
                    "[nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " & _
                    "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], " & _
                    "[identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], " & _
                    "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], " & _
                    "[vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], " & _
                    "[csrarisktype] " & _
                "FROM [inmate]"

            ' Get a SqlCommand for the query
            cmdSelect = New SqlClient.SqlCommand(strSql, scConnection)
            ' If the caller's connection has a pending local transaction, this command has no
            ' Transaction set, so Fill throws. That surfaces as the ApplicationException below.
            Using (cmdSelect)

                ' Get a SqlDataAdapter for the inmate
                sdaData = New SqlClient.SqlDataAdapter(cmdSelect)
                Using (sdaData)

                    ' Create the DataTable
                    dtbData = New DataTable("inmate")
                    ' Only rows(0) is handed back, and any further rows are read from the server
                    ' but dropped.
                    Using (dtbData)

                        ' Fill the DataTable
                        sdaData.Fill(dtbData)

                        ' Are we returning the DataRow
                        If dtbData.Rows.Count > 0 Then

                            ' Set the DataRow to the first row
                            drData = dtbData.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch exError As Exception

            ' Pass the error back to the calling function
            Throw New ApplicationException("clsinmate.GetDataRow: Error retrieving data from table ""inmate"": " & exError.Message, exError)

        End Try

        ' Return the datarow
        Return drData

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Returns a DataRow filled with the contents of the Inmate table, based on 
    ''' the values of the parameters supplied 
    ''' </summary>
    ''' <param name="aspParams">Array of type SqlClient.SqlParameter </param>
    ''' <returns>DataRow from table inmate, or Nothing if no row matches</returns>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow

        ' Applies the same filter rules as the ParamArray overload of GetRecord, but on the
        ' caller's connection, which is left in the state it was given in. When several rows
        ' match, only one is returned, and with no ORDER BY which one is not fixed. The result is
        ' Nothing when none match or when the table is empty.
        Dim drData As DataRow
        Dim lstWhereClause As List(Of String)
        Dim prmCurrent As SqlClient.SqlParameter
        Dim strSql As String
        Dim cmdSelect As SqlClient.SqlCommand
        Dim sdaData As SqlClient.SqlDataAdapter
        Dim dtbData As DataTable

        ' Set the initial return value
        drData = Nothing

        ' The WHERE clause is built exactly as in GetRecord, so parameter names must be "@" plus
        ' an inmate column name. An empty array reads the whole table and returns its first row.
        Try
            ' Initialise the list for the SQL parameters
            lstWhereClause = New List(Of String)

            ' Initialise the SQL statement 
            strSql = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], " & _
                "[addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
                "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " & _
                    "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " & _
                    "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], " & _
                    "[sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], " & _
                    "[eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
                    "[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], " & _
                    "[nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " & _
                    "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], " & _
                    "[identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], " & _
                    "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], " & _
                    "[vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], " & _
                    "[csrarisktype] " & _
                "FROM [inmate]"

            ' Loop through the parameters adding to the SQL and parameter list
            For Each prmCurrent In aspParams

                ' Add to the List
                lstWhereClause.Add("[" & prmCurrent.ParameterName.Trim("@"c) & "] = " & prmCurrent.ParameterName)

            Next prmCurrent

            ' Any parameters?
            If lstWhereClause.Count > 0 Then

                ' Add the WHERE to the statement including the parameters and values
                strSql &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")

            End If

            ' Get a SqlCommand for the query
            cmdSelect = New SqlClient.SqlCommand(strSql, scConnection)
            ' The caller's parameters join this command's collection and cannot be passed again to
            ' another call. As with the other overloads taking scConnection, a pending transaction
            ' on the connection makes Fill throw.
            Using (cmdSelect)

                ' Set the parameter values
                cmdSelect.Parameters.AddRange(aspParams)

                ' Get a SqlDataAdapter for the SQL statement
                sdaData = New SqlClient.SqlDataAdapter(cmdSelect)
                ' Rows are matched with "=", so a parameter holding DBNull does not select rows
                ' whose column is NULL under the default ANSI_NULLS setting.
                Using (sdaData)

                    ' Create the DataTable
                    dtbData = New DataTable("inmate")
                    Using (dtbData)

                        ' Fill the DataTable
                        sdaData.Fill(dtbData)

                        ' Are we returning the DataRow
                        If dtbData.Rows.Count > 0 Then

                            ' Set the DataRow to the first row
                            drData = dtbData.Rows(0)

                        End If

                    End Using

                End Using

            End Using

        Catch exError As Exception

            ' Pass the error back to the calling function
            Throw New ApplicationException("clsinmate.GetDataRow: Error retrieving data from table ""inmate"": " & exError.Message, exError)

        End Try

        ' Return the datarow
        Return drData

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Returns a DataTable filled with the contents of the Inmate table
    ''' </summary>
    ''' <returns>DataTable containing a single table, inmate</returns>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As DataTable

        ' Returns every row of inmate, using the caller's connection, which is opened only for the
        ' read if it was closed. The table is named "inmate" here, unlike the DataSet overloads.
        ' When the table is empty, the result is a DataTable with its columns and no rows, not
        ' Nothing.
        Dim dtbData As DataTable
        Dim strSql As String
        Dim cmdSelect As SqlClient.SqlCommand
        Dim sdaData As SqlClient.SqlDataAdapter

        ' Any failure comes back as ApplicationException naming this method, with the original
        ' exception kept as InnerException.
        Try
            ' SQL statement 
            strSql = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], " & _
                "[addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
                "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " & _
                    "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " & _
                    "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], " & _
                    "[sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], " & _
                    "[eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
                    "[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], " & _
                    "[nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " & _
                    "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], " & _
                    "[identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], " & _
                    "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], " & _
                    "[vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], " & _
                    "[csrarisktype] " & _
                "FROM [inmate]"

            ' Get a SqlCommand for the query
            cmdSelect = New SqlClient.SqlCommand(strSql, scConnection)
            ' A pending local transaction on scConnection makes Fill throw, because this command
            ' has no Transaction assigned.
            Using (cmdSelect)

                ' Get a SqlDataAdapter for the inmate
                sdaData = New SqlClient.SqlDataAdapter(cmdSelect)
                ' The returned DataTable is not disposed here, and the caller owns it from this
                ' point.
                Using (sdaData)

                    ' Create the DataTable
                    dtbData = New DataTable("inmate")

                    ' Fill the DataTable
                    sdaData.Fill(dtbData)

                End Using

            End Using

        Catch exError As Exception

            ' Pass the error back to the calling function
            Throw New ApplicationException("clsinmate.GetDataTable: Error retrieving data from table ""inmate"": " & exError.Message, exError)

        End Try

        ' Return the datatable
        Return dtbData

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Returns a DataTable filled with the contents of the Inmate table, based on 
    ''' the values of the parameters supplied
    ''' </summary>
    ''' <param name="aspParams">Array of type SqlClient.SqlParameter </param>
    ''' <returns>DataTable containing a single table, inmate</returns>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable

        ' Filters inmate on every parameter supplied, joined with AND, using the caller's
        ' connection. The result table is named "inmate". No parameters gives the whole table. No
        ' match gives an empty table with its columns, never Nothing.
        Dim dtbData As DataTable
        Dim lstWhereClause As List(Of String)
        Dim prmCurrent As SqlClient.SqlParameter
        Dim strSql As String
        Dim cmdSelect As SqlClient.SqlCommand
        Dim sdaData As SqlClient.SqlDataAdapter

        ' The WHERE clause is built from the parameter names as in GetRecord. For example, a
        ' single parameter @prisonnumber gives " WHERE [prisonnumber] = @prisonnumber". Every
        ' parameter name must therefore start with "@" and name an inmate column.
        Try
            ' Initialise the list for the SQL parameters
            lstWhereClause = New List(Of String)

            ' SQL statement 
            strSql = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], " & _
                "[addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
                "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " & _
                    "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " & _
                    "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], " & _
                    "[sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], " & _
                    "[eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
                    "[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], " & _
                    "[nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " & _
                    "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], " & _
                    "[identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], " & _
                    "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], " & _
                    "[vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], " & _
                    "[csrarisktype] " & _
                "FROM [inmate]"

            ' Loop thru' the parameters adding to the SQL and parameter list
            For Each prmCurrent In aspParams

                ' Add to the list
                lstWhereClause.Add("[" & prmCurrent.ParameterName.Trim("@"c) & "] = " & prmCurrent.ParameterName)

            Next prmCurrent

            ' Any parameters?
            If lstWhereClause.Count > 0 Then

                ' Add the WHERE to the statement including the parameters and values
                strSql &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")

            End If

            ' Get a SqlCommand for the query
            cmdSelect = New SqlClient.SqlCommand(strSql, scConnection)
            ' The parameter objects are attached to this command and remain there after it is
            ' disposed. So the caller must build new ones for any later call.
            Using (cmdSelect)

                ' Set the parameter values
                cmdSelect.Parameters.AddRange(aspParams)

                ' Get a SqlDataAdapter for the inmate
                sdaData = New SqlClient.SqlDataAdapter(cmdSelect)
                Using (sdaData)

                    ' Create the DataTable
                    dtbData = New DataTable("inmate")

                    ' Fill the DataTable
                    sdaData.Fill(dtbData)

                End Using

            End Using

        Catch exError As Exception

            ' Pass the error back to the calling function
            Throw New ApplicationException("clsinmate.GetDataTable: Error retrieving data from table ""inmate"": " & exError.Message, exError)

        End Try

        ' Return the datatable
        Return dtbData

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Returns a DataSet filled with the contents of the Inmate table
    ''' </summary>
    ''' <returns>DataSet containing a single table, inmate</returns>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As DataSet

        ' Returns every row of inmate inside a DataSet, using the caller's connection. Fill leaves
        ' that connection in the state it found it. The single table is named "Table", so callers
        ' should use Tables(0).
        Dim dsData As DataSet
        Dim strSql As String
        Dim cmdSelect As SqlClient.SqlCommand
        Dim sdaData As SqlClient.SqlDataAdapter

        ' Errors are rethrown as ApplicationException naming this method, with the original as
        ' InnerException.
        Try
            ' SQL statement 
            strSql = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], " & _
                "[addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
                "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " & _
                    "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " & _
                    "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], " & _
                    "[sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], " & _
                    "[eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
                    "[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], " & _
                    "[nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " & _
                    "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], " & _
                    "[identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], " & _
                    "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], " & _
                    "[vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], " & _
                    "[csrarisktype] " & _
                "FROM [inmate]"

            ' Get a SqlCommand for the query
            cmdSelect = New SqlClient.SqlCommand(strSql, scConnection)
            ' As with the other overloads taking scConnection, a pending transaction on the
            ' connection makes Fill throw.
            Using (cmdSelect)

                ' Get a SqlDataAdapter for the inmate
                sdaData = New SqlClient.SqlDataAdapter(cmdSelect)
                Using (sdaData)

                    ' Create the DataSet
                    dsData = New DataSet

                    ' Fill the DataSet
                    sdaData.Fill(dsData)

                End Using

            End Using

        Catch exError As Exception

            ' Pass the error back to the calling function
            Throw New ApplicationException("clsinmate.GetDataSet: Error retrieving data from table ""inmate"": " & exError.Message, exError)

        End Try

        ' Return the dataset
        Return dsData

    End Function

    ''' -----------------------------------------------------------------------------
    ''' <summary>
    ''' 	Returns a DataSet filled with the contents of the Inmate table, based on 
    ''' the values of the parameters supplied
    ''' </summary>
    ''' <param name="aspParams">Array of type SqlClient.SqlParameter </param>
    ''' <returns>DataSet containing a single table, inmate</returns>
    ''' <remarks></remarks>
    '''-----------------------------------------------------------------------------
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet

        ' This is the filtered DataSet form on the caller's connection. Parameter names must be
        ' "@" plus an inmate column name, and all are joined with AND. An empty array returns the
        ' whole table. The one table in the result is named "Table".
        Dim dsData As DataSet
        Dim lstWhereClause As List(Of String)
        Dim prmCurrent As SqlClient.SqlParameter
        Dim strSql As String
        Dim cmdSelect As SqlClient.SqlCommand
        Dim sdaData As SqlClient.SqlDataAdapter

        ' The WHERE clause is built as in GetRecord. For example, @surname and @forenames give "
        ' WHERE [surname] = @surname AND [forenames] = @forenames". Passing Nothing in place of
        ' the array ends in the ApplicationException below.
        Try
            ' Initialise the list for the SQL parameters
            lstWhereClause = New List(Of String)

            ' SQL statement 
            strSql = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], " & _
                "[addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
                "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " & _
                    "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " & _
                    "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], " & _
                    "[sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], " & _
                    "[eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
                    "[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], " & _
                    "[nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " & _
                    "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], " & _
                    "[identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], " & _
                    "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], " & _
                    "[vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], " & _
                    "[csrarisktype] " & _
                "FROM [inmate]"

            ' Loop thru' the parameters adding to the SQL and parameter list
            For Each prmCurrent In aspParams

                ' Add to the list
                lstWhereClause.Add("[" & prmCurrent.ParameterName.Trim("@"c) & "] = " & prmCurrent.ParameterName)

            Next prmCurrent

            ' Any parameters?
            If lstWhereClause.Count > 0 Then

                ' Add the WHERE to the statement including the parameters and values
                strSql &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")

            End If

            ' Get a SqlCommand for the query
            cmdSelect = New SqlClient.SqlCommand(strSql, scConnection)
            ' The caller's SqlParameter objects are added to this command and stay there. Reusing
            ' them in another call fails, so fresh ones are needed each time.
            Using (cmdSelect)

                ' Set the parameter values
                cmdSelect.Parameters.AddRange(aspParams)

                ' Get a SqlDataAdapter for the inmate
                sdaData = New SqlClient.SqlDataAdapter(cmdSelect)
                ' Fill with no table name adds the rows as "Table", the same as the unfiltered
                ' DataSet overload.
                Using (sdaData)

                    ' Create the DataSet
                    dsData = New DataSet

                    ' Fill the DataSet
                    sdaData.Fill(dsData)

                End Using

            End Using

        Catch exError As Exception

            ' Pass the error back to the calling function
            Throw New ApplicationException("clsinmate.GetDataSet: Error retrieving data from table ""inmate"": " & exError.Message, exError)

        End Try

        ' Return the dataset
        Return dsData

    End Function

#End Region

End Class
