' Reads and updates rows of the [inmate] table through ADO.NET, every method sending the same
' explicit column list to SQL Server. Update works inside a connection and transaction supplied by
' the caller: it loads the one row with the given key, writes each supplied parameter value into
' the column of the same name, and lets a SqlCommandBuilder generate the UPDATE. The read methods
' open their own connection from the shared connection string and return the first row, a
' DataTable or a DataSet. Their filtered overloads turn each SqlParameter into an equality test,
' and the tests are joined with AND. Every method wraps any failure in an ApplicationException
' that carries the method name and keeps the original exception.
Partial Friend NotInheritable Class clsinmate

#Region " Update Method "

    ''' <summary>
    ''' Update method for table inmate.
    ''' </summary>
    ''' <param name="scConnection">A valid SqlConnection object.</param>
    ''' <param name="stTransaction">A valid SqlTransaction object.</param>
    ''' <param name="intimsurn">An int containing the imsurn of the record to update.</param>
    ''' <param name="aspParams">An array of SqlParameter containing the SqlParameter objects to use in the Update.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intimsurn As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim dtTable As DataTable
            Dim spParam As SqlClient.SqlParameter
            ' This SELECT fetches the one row to change, and its column list decides which names
            ' the parameters may target. A parameter naming a column that is missing from this
            ' list cannot be set on the filled row. The same list is repeated in all seven queries
            ' of this class, so adding or removing a column means editing each copy.
            Const strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], " & _
                "[addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], " & _
                "[createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
                "[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], " & _
                "[receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], " & _
                "[dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], " & _
                "[convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], " & _
                "[confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], " & _
                "[title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], " & _
                "[nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], " & _
                "[cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], " & _
                "[nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " & _
                "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], " & _
                "[detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], " & _
                "[escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], " & _
                "[identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], " & _
                "[identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], " & _
                "[advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], " & _
                "[csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], " & _
                "[biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], " & _
                "[smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], " & _
                "[smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] " & _
                "FROM [inmate] WHERE [imsurn] = @imsurn"

            ' The command is bound to the caller's connection and transaction, so both the read
            ' and the later UPDATE take part in that transaction. Committing or rolling back is
            ' left to the caller, and this method neither opens nor closes the connection.
            Using cmdUpdate As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The key is sent as a parameter rather than being joined into the SQL text, so a
                ' key of 42 selects only the row whose [imsurn] is 42.
                cmdUpdate.Parameters.AddWithValue("@imsurn", intimsurn)
                Using daAdapter As New SqlClient.SqlDataAdapter(cmdUpdate)
                    ' Creating the builder against the adapter is all that is needed. When Update
                    ' runs, the builder derives the UPDATE statement from this SELECT's result
                    ' schema, and it needs key information from the selected columns to form the
                    ' WHERE clause. By default the generated WHERE also compares the values read
                    ' here, so if another session changes the row between Fill and Update, the
                    ' update fails with a concurrency exception that the Catch wraps.
                    Using cbCommands As New SqlClient.SqlCommandBuilder(daAdapter)
                        dtTable = New DataTable("inmate")
                        ' Fill stores the row's current values as its original version, so each
                        ' later assignment marks the row Modified against those originals.
                        daAdapter.Fill(dtTable)
                        ' Because [imsurn] is the only filter, zero rows means the key does not
                        ' exist. Only row 0 is written, so if several rows shared the key, the
                        ' others would be left as they are.
                        If dtTable.Rows.Count > 0 Then
                            ' Populate the datatable.
                            For Each spParam In aspParams
                                ' A parameter whose Value is Nothing sets the column to SQL NULL
                                ' through DBNull.Value. A parameter already holding DBNull.Value
                                ' takes the Else branch and has the same effect.
                                If spParam.Value Is Nothing Then
                                    ' The column is found by the parameter name with leading and
                                    ' trailing '@' removed, so "@surname" writes [surname]. A name
                                    ' that matches no column makes the row indexer throw, and the
                                    ' loop stops before any UPDATE is sent.
                                    dtTable.Rows(0)(spParam.ParameterName.Trim("@"c)) = DBNull.Value
                                Else
                                    ' The value is stored as given, and the DataTable converts it
                                    ' to the column's type. A value that cannot be converted
                                    ' throws here, before any statement reaches the database.
                                    dtTable.Rows(0)(spParam.ParameterName.Trim("@"c)) = spParam.Value
                                End If
                            Next
                            ' Only rows whose state has changed are sent. With no parameters
                            ' nothing is assigned, the row stays Unchanged and no UPDATE is
                            ' issued.
                            daAdapter.Update(dtTable)
                        Else
                            ' This is thrown inside the Try, so the Catch wraps it again. The
                            ' caller sees "clsinmate.Update: Error updating record in table
                            ' "inmate": Record not found in table "inmate".", with this exception
                            ' as the InnerException.
                            Throw New ApplicationException("Record not found in table ""inmate"".")
                        End If
                    End Using
                End Using
            End Using
        Catch excError As Exception
            ' Every failure, whether a SQL error, an unknown column name or a missing record,
            ' reaches callers as an ApplicationException. Its message puts the method name before
            ' the original message, and its InnerException keeps the original exception's type and
            ' stack trace.
            Throw New ApplicationException("clsinmate.Update: Error updating record in table ""inmate"": " & excError.Message, excError)
        End Try
    End Sub

#End Region

#Region " GetDataRow Methods "

    ''' <summary>
    ''' GetDataRow method for table inmate.
    ''' </summary>
    ''' <returns>A Datarow object if a record is found, otherwise Nothing.</returns>
    Friend Shared Function GetDataRow() As DataRow
        ' Stays Nothing unless the query returns at least one row; this is how an empty table is
        ' reported to the caller.
        Dim drTableRow As DataRow = Nothing
        Try
            ' There is no WHERE and no ORDER BY, so every row is read and SQL Server decides which
            ' one comes first.
            Const strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], " & _
                "[addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], " & _
                "[createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
                "[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], " & _
                "[receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], " & _
                "[dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], " & _
                "[convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], " & _
                "[confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], " & _
                "[title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], " & _
                "[nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], " & _
                "[cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], " & _
                "[nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " & _
                "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], " & _
                "[detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], " & _
                "[escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], " & _
                "[identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], " & _
                "[identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], " & _
                "[advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], " & _
                "[csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], " & _
                "[biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], " & _
                "[smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], " & _
                "[smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] " & _
                "FROM [inmate]"

            ' Unlike Update, the read methods own their connection: they open it from the shared
            ' connection string and dispose of it on exit. They therefore run outside any
            ' transaction the caller may hold.
            Using scConnection As New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
                ' The adapter would open and close a closed connection by itself. Opening it here
                ' first means Fill leaves it open until the Using block ends.
                scConnection.Open()
                Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                        Using dtTable As New DataTable("inmate")
                            daAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' Only the first row is kept, and any further rows the query
                                ' returned are discarded.
                                drTableRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Exception
            ' The message starts with "clsinmate.GetDataRow:" and the original exception becomes
            ' the InnerException. Both overloads use this same prefix, so the message alone does
            ' not show which overload failed.
            Throw New ApplicationException("clsinmate.GetDataRow: Error retrieving data from table ""inmate"": " & excError.Message, excError)
        End Try
        ' Returns Nothing when the table had no rows; otherwise returns the first row read.
        Return drTableRow
    End Function

    ''' <summary>
    ''' GetDataRow method for table inmate.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter containing the SqlParameter objects to search for.</param>
    ''' <returns>A DataRow object if a record is found, otherwise Nothing.</returns>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataRow
        ' Stays Nothing unless at least one row passes every filter built below.
        Dim drTableRow As DataRow = Nothing
        Try
            Dim spParam As SqlClient.SqlParameter
            Dim lstParts As New List(Of String)
            ' Declared as a variable rather than a Const because the WHERE clause is appended to
            ' it below.
            Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], " & _
                "[addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], " & _
                "[createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
                "[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], " & _
                "[receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], " & _
                "[dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], " & _
                "[convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], " & _
                "[confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], " & _
                "[title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], " & _
                "[nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], " & _
                "[cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], " & _
                "[nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " & _
                "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], " & _
                "[detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], " & _
                "[escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], " & _
                "[identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], " & _
                "[identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], " & _
                "[advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], " & _
                "[csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], " & _
                "[biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], " & _
                "[smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], " & _
                "[smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] " & _
                "FROM [inmate]"

            ' Build WHERE clause
            For Each spParam In aspParams
                ' Each parameter name is used twice: trimmed of '@' it becomes the bracketed
                ' column, and unchanged it is the placeholder. For "@surname" and "@dob" the parts
                ' are "[surname] = @surname" and "[dob] = @dob", so parameter names must match
                ' column names.
                lstParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters nothing is appended, and the query reads the whole table, giving
            ' the same result as the parameterless overload.
            If lstParts.Count > 0 Then
                ' Joining the parts gives " WHERE [surname] = @surname AND [dob] = @dob", so a row
                ' must pass every test. A parameter holding DBNull.Value produces a comparison
                ' with NULL, which matches no row under SQL Server's default ANSI_NULLS setting.
                strSQL &= " WHERE " & Join(lstParts.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
                scConnection.Open()
                Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The caller's SqlParameter objects are attached to this command as they are,
                    ' so their values and types decide what is compared. The placeholders in the
                    ' text agree with the collection because both come from the same
                    ' ParameterName. A SqlParameter can belong to only one command's collection at
                    ' a time.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                        Using dtTable As New DataTable("inmate")
                            daAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                ' Only the first matching row is kept. Without an ORDER BY, SQL
                                ' Server decides which row that is when several match.
                                drTableRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Exception
            ' Wrapped with the same "clsinmate.GetDataRow:" prefix as the parameterless overload,
            ' with the original exception kept as the InnerException.
            Throw New ApplicationException("clsinmate.GetDataRow: Error retrieving data from table ""inmate"": " & excError.Message, excError)
        End Try
        ' Returns Nothing when no row passed the filters.
        Return drTableRow
    End Function

#End Region

#Region " GetDataTable Methods "

    ''' <summary>
    ''' GetDataTable method for table inmate.
    ''' </summary>
    ''' <returns>A DataTable containing the resulting records.</returns>
    Friend Shared Function GetDataTable() As DataTable
        ' This variable is assigned only inside the Try, and the Catch always throws, so the
        ' Return below is reached only after Fill has succeeded.
        Dim dtTable As DataTable
        Try
            ' Reads the whole table with the shared column list, in whatever order SQL Server
            ' returns.
            Const strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], " & _
                "[addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], " & _
                "[createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
                "[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], " & _
                "[receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], " & _
                "[dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], " & _
                "[convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], " & _
                "[confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], " & _
                "[title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], " & _
                "[nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], " & _
                "[cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], " & _
                "[nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " & _
                "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], " & _
                "[detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], " & _
                "[escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], " & _
                "[identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], " & _
                "[identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], " & _
                "[advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], " & _
                "[csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], " & _
                "[biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], " & _
                "[smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], " & _
                "[smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] " & _
                "FROM [inmate]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
                scConnection.Open()
                Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                        ' The table is created outside any Using block because it is handed back
                        ' to the caller, who then owns it. It is named "inmate" so that it keeps
                        ' that name if added to a DataSet.
                        dtTable = New DataTable("inmate")
                        ' Fill adds one DataRow per record. An empty [inmate] table yields a
                        ' DataTable with no rows rather than Nothing.
                        daAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Exception
            ' The message starts with "clsinmate.GetDataTable:" for both overloads, and the
            ' original exception is kept as the InnerException.
            Throw New ApplicationException("clsinmate.GetDataTable: Error retrieving data from table ""inmate"": " & excError.Message, excError)
        End Try
        ' Returns every row read, possibly none.
        Return dtTable
    End Function

    ''' <summary>
    ''' GetDataTable method for table inmate.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter containing the SqlParameter objects to search for.</param>
    ''' <returns>A DataTable containing the resulting records.</returns>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataTable
        ' As in the parameterless overload, this is assigned only after the query has been built,
        ' and the Catch rethrows, so an unassigned table is never returned.
        Dim dtTable As DataTable
        Try
            Dim spParam As SqlClient.SqlParameter
            Dim lstParts As New List(Of String)
            ' A String variable rather than a Const, so that the WHERE clause built from the
            ' parameters can be appended.
            Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], " & _
                "[addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], " & _
                "[createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
                "[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], " & _
                "[receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], " & _
                "[dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], " & _
                "[convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], " & _
                "[confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], " & _
                "[title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], " & _
                "[nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], " & _
                "[cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], " & _
                "[nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " & _
                "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], " & _
                "[detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], " & _
                "[escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], " & _
                "[identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], " & _
                "[identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], " & _
                "[advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], " & _
                "[csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], " & _
                "[biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], " & _
                "[smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], " & _
                "[smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] " & _
                "FROM [inmate]"

            ' Build WHERE clause
            For Each spParam In aspParams
                ' Follows the same rule as GetDataRow's filter: "@csra" becomes "[csra] = @csra",
                ' and the column must appear in [inmate].
                lstParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With an empty parameter array the query stays unfiltered and returns the whole
            ' table.
            If lstParts.Count > 0 Then
                ' Three parameters give three tests joined by two ANDs, so each returned row
                ' satisfies all of them.
                strSQL &= " WHERE " & Join(lstParts.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
                scConnection.Open()
                Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The parameters are attached as they are, so the type and size set on each
                    ' one decide how SQL Server compares its value.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                        dtTable = New DataTable("inmate")
                        ' Unlike GetDataRow, every matching row is kept, not only the first.
                        daAdapter.Fill(dtTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Exception
            ' Same prefix as the other GetDataTable overload; the InnerException holds the
            ' original error.
            Throw New ApplicationException("clsinmate.GetDataTable: Error retrieving data from table ""inmate"": " & excError.Message, excError)
        End Try
        ' Returns the matching rows, or an empty table when none match.
        Return dtTable
    End Function

#End Region

#Region " GetDataSet Methods "

    ''' <summary>
    ''' GetDataSet method for table inmate.
    ''' </summary>
    ''' <returns>A DataSet containing the resulting records.</returns>
    Friend Shared Function GetDataSet() As DataSet
        ' This variable is assigned only inside the Try, so the Return below is reached only after
        ' a successful Fill.
        Dim dsSet As DataSet
        Try
            ' Reads the full table, the same query as GetDataTable, but the result is returned
            ' inside a DataSet.
            Const strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], " & _
                "[addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], " & _
                "[createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
                "[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], " & _
                "[receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], " & _
                "[dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], " & _
                "[convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], " & _
                "[confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], " & _
                "[title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], " & _
                "[nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], " & _
                "[cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], " & _
                "[nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " & _
                "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], " & _
                "[detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], " & _
                "[escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], " & _
                "[identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], " & _
                "[identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], " & _
                "[advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], " & _
                "[csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], " & _
                "[biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], " & _
                "[smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], " & _
                "[smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] " & _
                "FROM [inmate]"

            Using scConnection As New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
                scConnection.Open()
                Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                    Using daAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                        ' The DataSet starts empty, and Fill adds the table to it.
                        dsSet = New DataSet()
                        ' Without a table mapping, Fill names the new table "Table" rather than
                        ' "inmate", so callers reach the rows through Tables(0) or
                        ' Tables("Table").
                        daAdapter.Fill(dsSet)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Exception
            ' The message starts with "clsinmate.GetDataSet:" and keeps the original exception as
            ' the InnerException.
            Throw New ApplicationException("clsinmate.GetDataSet: Error retrieving data from table ""inmate"": " & excError.Message, excError)
        End Try
        ' Holds one table, possibly with no rows.
        Return dsSet
    End Function

    ''' <summary>
    ''' GetDataSet method for table inmate.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter containing the SqlParameter objects to search for.</param>
    ''' <returns>A DataSet containing the resulting records.</returns>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As DataSet
        ' As above, this is assigned only after the connection has opened and Fill has succeeded.
        Dim dsSet As DataSet
        Try
            Dim spParam As SqlClient.SqlParameter
            Dim lstParts As New List(Of String)
            ' A String variable rather than a Const, so that the filter can be appended.
            Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], " & _
                "[addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], " & _
                "[createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
                "[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], " & _
                "[receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], " & _
                "[dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], " & _
                "[convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], " & _
                "[confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], " & _
                "[title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], " & _
                "[nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], " & _
                "[cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], " & _
                "[nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " & _
                "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], " & _
                "[detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], " & _
                "[escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], " & _
                "[identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], " & _
                "[identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], " & _
                "[advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], " & _
                "[csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], " & _
                "[biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], " & _
                "[smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], " & _
                "[smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] " & _
                "FROM [inmate]"

            ' Build WHERE clause
            For Each spParam In aspParams
                ' Builds one "[column] = @column" test per parameter, using the same naming rule
                ' as the other filtered overloads.
                lstParts.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters, the whole table is returned, as from the parameterless
            ' GetDataSet.
            If lstParts.Count > 0 Then
                ' The tests are joined with AND, so a row is returned only if it passes every
                ' test.
                strSQL &= " WHERE " & Join(lstParts.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
                scConnection.Open()
                Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Attaching the parameters gives each placeholder in the text its value; the
                    ' names agree because both come from the same ParameterName.
                    cmdSelect.Parameters.AddRange(aspParams)
                    Using daAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                        dsSet = New DataSet()
                        ' As in the unfiltered overload, the single table is named "Table" and
                        ' holds every matching row.
                        daAdapter.Fill(dsSet)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch excError As Exception
            ' Same "clsinmate.GetDataSet:" prefix as the other overload, with the original
            ' exception as the InnerException.
            Throw New ApplicationException("clsinmate.GetDataSet: Error retrieving data from table ""inmate"": " & excError.Message, excError)
        End Try
        ' Returns the DataSet, whose one table may have no rows.
        Return dsSet
    End Function

#End Region

End Class
