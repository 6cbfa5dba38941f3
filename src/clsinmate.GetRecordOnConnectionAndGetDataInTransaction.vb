' Reads rows from the SQL Server table [inmate] through ADO.NET and returns them as a DataSet, a
' DataTable or a single DataRow. Every method selects the same fixed column list. The ParamArray
' overloads add a WHERE clause built from the names of the SqlParameters passed in, pairing each
' name with the column of the same name and joining the pairs with AND; the other overloads either
' filter on [imsurn] or read the whole table. GetRecord runs its command with no transaction,
' while GetDataRow, GetDataTable and GetDataSet attach the caller's SqlTransaction so they can
' read inside work the caller has already begun. The caller owns the connection, and
' SqlDataAdapter.Fill opens it if it is closed and puts it back in that state afterwards.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsinmate

#Region "GetRecord Method"
	''' <summary>
	''' Selects a single record from the table "inmate" and returns it in a DataSet.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal intimsurn As Integer) As DataSet
		'Build SQL Select Statement
		Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], " & _
			"[addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
			"[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " & _
			"[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
			"[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], " & _
			"[dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], " & _
			"[haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
			"[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], " & _
			"[nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
			"[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " & _
			"[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " & _
			"[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], " & _
			"[personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], " & _
			"[oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], " & _
			"[smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate] " & _
			"WHERE [imsurn] = @imsurn"

		'Define the SqlCommand object
		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)
			'Add SqlParameter to SqlCommand
			cmdToExecute.Parameters.AddWithValue("@imsurn", intimsurn)

			'Define the SqlDataAdapter
			Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
				'Fill the DataSet.
				Dim dsToReturn As New DataSet()

				' Only the fill is guarded, because that is where the query reaches the server; an
				' unknown column, a timeout or a connection that cannot open all surface here. The
				' command carries no transaction, so if the connection has a pending local
				' transaction SqlCommand refuses to run it. In that case, use GetDataSet and pass
				' the transaction.
				Try
					daToExecute.Fill(dsToReturn)
				Catch ex As Exception
					' The method and table are prefixed to the server's message, and the original
					' exception is kept as InnerException, so the SqlException and its error
					' number can still be inspected.
					Throw New ApplicationException("clsinmate.GetRecord: Error retrieving data from table ""inmate"": " & ex.Message, ex)
				End Try

				' The DataSet holds one table with the default name "Table", which has one row per
				' row whose [imsurn] equals the argument. When nothing matches, the table is empty
				' rather than Nothing, so callers should check Tables(0).Rows.Count.
				Return dsToReturn
			End Using
		End Using
	End Function

	''' <summary>
	''' Selects records from the table "inmate" based on the SqlParameters passed in.
	''' </summary>
	Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		'Build SQL Select Statement including WHERE clause
		Dim lstWhereClause As New List(Of String)
		' This column list is repeated word for word in every method of this file, so a column
		' added to or removed from [inmate] has to be changed in each copy for all the methods to
		' return the same shape.
		Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], " & _
			"[addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
			"[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " & _
			"[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
			"[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], " & _
			"[dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], " & _
			"[haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
			"[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], " & _
			"[nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
			"[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " & _
			"[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " & _
			"[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], " & _
			"[personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], " & _
			"[oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], " & _
			"[smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate]"

		' Each parameter's name serves as both the column name and the placeholder. For example, a
		' parameter named "@surname" yields "[surname] = @surname". Names must therefore start
		' with '@' and, once that is removed, match a column of [inmate]; otherwise the server
		' rejects the statement when Fill runs.
		For Each spParam As SqlParameter In aspParams
			' Trim removes '@' from both ends of the name, and the square brackets let a column
			' name that is a reserved word still be used.
			lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
		Next

		' With "@surname" and "@dob" passed, this appends " WHERE [surname] = @surname AND [dob] =
		' @dob". With no parameters the list is empty, no WHERE is added, and every row of
		' [inmate] is returned. Only equality is generated, so a parameter whose Value is DBNull
		' matches no rows under SQL Server's default ANSI_NULLS setting.
		If lstWhereClause.Count > 0 Then strSQL &= " WHERE " & Join(lstWhereClause.ToArray(), " AND ")

		'Define the SqlCommand object
		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection)
			'Add the SqlParameters to the SqlCommand
			cmdToExecute.Parameters.AddRange(aspParams)

			'Define the SqlDataAdapter
			Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
				'Fill the DataSet.
				Dim dsToReturn As New DataSet()

				' AddRange has already put the caller's own SqlParameter objects into this
				' command. A SqlParameter can belong to only one SqlParameterCollection at a time,
				' so instances still held by another command's collection make AddRange throw
				' ArgumentException before this point is reached.
				Try
					daToExecute.Fill(dsToReturn)
				Catch ex As Exception
					' Only the fill is wrapped; an exception from AddRange or from building the
					' command reaches the caller unwrapped.
					Throw New ApplicationException("clsinmate.GetRecord: Error retrieving data from table ""inmate"": " & ex.Message, ex)
				End Try

				' The result is one table named "Table" that holds all rows meeting every
				' condition. It is empty, not Nothing, when none do.
				Return dsToReturn
			End Using
		End Using
	End Function
#End Region

#Region "GetDataRow Method"
	''' <summary>
	''' Reads the whole [inmate] table inside the caller's transaction and returns only its first
	''' row, or Nothing when the table is empty. The statement has no ORDER BY, so the server
	''' decides which row comes first, and every row is fetched into memory before the first one is
	''' picked. stTransaction may be Nothing when the connection has no pending transaction;
	''' otherwise it must be that connection's transaction, or SqlCommand refuses to execute.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
		'Initialise
		Dim drReturn As DataRow = Nothing

		' Unlike GetRecord, this Try also covers creating the command and adapter, so any failure
		' in the method comes out as an ApplicationException.
		Try
			'Build SQL Select Statement
			Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], " & _
				"[addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
				"[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " & _
				"[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
				"[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], " & _
				"[dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], " & _
				"[haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
				"[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], " & _
				"[nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
				"[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " & _
				"[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " & _
				"[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], " & _
				"[personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], " & _
				"[oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], " & _
				"[smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate]"

			'Acquire the SqlCommand object
			Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				'Define the SqlDataAdapter
				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					'Create a DataTable in which to put the records
					Using datToFill As New DataTable("inmate")
						'Fill the DataTable with any records retrieved
						daToExecute.Fill(datToFill)

						' Rows(0) is taken only after checking the count, because indexing an
						' empty Rows collection would throw. An empty result leaves drReturn as
						' Nothing, and callers must test for it. The returned row's Table is the
						' "inmate" DataTable created here.
						If datToFill.Rows.Count > 0 Then drReturn = datToFill.Rows(0)
					End Using
				End Using
			End Using
		Catch ex As Exception
			' The message names GetDataRow so that it can be told apart from failures in the other
			' readers of the same table, and the inner exception keeps the cause.
			Throw New ApplicationException("clsinmate.GetDataRow: Error retrieving data from table ""inmate"": " & ex.Message, ex)
		End Try

		'Return the resulting DataRow
		Return drReturn
	End Function

	''' <summary>
	''' Selects records from the table "inmate" based on the SqlParameters passed in.
	''' </summary>
	Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
		'Initialise
		Dim drReturn As DataRow = Nothing

		' Filters by the SqlParameters passed in, in the same way as GetRecord, but runs inside
		' the caller's transaction and returns just the first matching row. If several rows match,
		' the others are read but discarded, and without an ORDER BY their order is the server's
		' choice. No parameters means no WHERE, so the first row of the whole table is returned.
		Try
			'Build SQL Select Statement
			Dim lstWhereClause As New List(Of String)
			' This is the same fixed column list as the other methods; keep all the copies in
			' step.
			Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], " & _
				"[addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
				"[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " & _
				"[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
				"[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], " & _
				"[dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], " & _
				"[haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
				"[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], " & _
				"[nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
				"[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " & _
				"[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " & _
				"[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], " & _
				"[personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], " & _
				"[oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], " & _
				"[smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate]"

			' Each parameter adds one equality condition on the column named like the parameter,
			' so the parameter names must begin with '@' and match a column of [inmate].
			For Each spParam As SqlParameter In aspParams
				' For a parameter named "@imsurn", this adds "[imsurn] = @imsurn".
				lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next

			' The conditions are joined with AND, so a row is returned only if it satisfies all of
			' them. An empty array adds nothing.
			If lstWhereClause.Count > 0 Then strSQL &= " WHERE " & Join(lstWhereClause.ToArray(), " AND ")

			'Define the SqlCommand object
			Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				'Add the SqlParameters to the SqlCommand
				cmdToExecute.Parameters.AddRange(aspParams)

				'Define the SqlDataAdapter
				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					'Create a DataTable in which to put the records
					Using datToFill As New DataTable("inmate")
						'Fill the DataTable with any records retrieved
						daToExecute.Fill(datToFill)

						' Nothing is returned when no row meets the conditions, so a Nothing
						' result means no match rather than an error.
						If datToFill.Rows.Count > 0 Then drReturn = datToFill.Rows(0)
					End Using
				End Using
			End Using
		Catch ex As Exception
			' Because the Try spans the whole body, a rejected AddRange is also reported here with
			' the original exception as the cause.
			Throw New ApplicationException("clsinmate.GetDataRow: Error retrieving data from table ""inmate"": " & ex.Message, ex)
		End Try

		'Return the resulting DataRow
		Return drReturn
	End Function
#End Region

#Region "GetDataTable Method"
	''' <summary>
	''' Reads every row of [inmate] inside the caller's transaction into a new DataTable named
	''' "inmate". Unlike GetDataRow, the table is not placed in a Using block, so it outlives the
	''' method and belongs to the caller. stTransaction follows the same rule as in GetDataRow:
	''' Nothing only when the connection has no pending transaction.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
		' The Try covers the whole body, so failures in building the command are wrapped just like
		' failures in the fill.
		Try
			'Build SQL Select Statement
			Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], " & _
				"[addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
				"[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " & _
				"[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
				"[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], " & _
				"[dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], " & _
				"[haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
				"[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], " & _
				"[nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
				"[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " & _
				"[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " & _
				"[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], " & _
				"[personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], " & _
				"[oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], " & _
				"[smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate]"

			'Create the SqlCommand object
			Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				'Create the SqlDataAdapter
				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					'Create the table and fill it with the data from the DataAdapter
					Dim datToFill As DataTable = New DataTable("inmate")
					' Fill adds the result's columns to the empty table and then its rows; a table
					' with no rows yields an empty DataTable rather than Nothing.
					daToExecute.Fill(datToFill)

					'Return the table to the calling code
					Return datToFill
				End Using
			End Using
		Catch ex As Exception
			' The wrapper names GetDataTable and the table, and keeps the original exception as
			' InnerException.
			Throw New ApplicationException("clsinmate.GetDataTable: Error retrieving data from table ""inmate"": " & ex.Message, ex)
		End Try
	End Function

	''' <summary>
	''' Selects records from the table "inmate" based on the SqlParameters passed in.
	''' </summary>
	Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
		' Filters [inmate] by the SqlParameters passed in and returns every matching row, within
		' the caller's transaction, in a DataTable named "inmate" that the caller owns.
		Try
			'Build SQL Select Statement including WHERE clause
			Dim lstWhereClause As New List(Of String)
			' This is the same column list again; a change to the table's columns has to be
			' repeated here.
			Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], " & _
				"[addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
				"[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " & _
				"[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
				"[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], " & _
				"[dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], " & _
				"[haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
				"[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], " & _
				"[nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
				"[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " & _
				"[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " & _
				"[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], " & _
				"[personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], " & _
				"[oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], " & _
				"[smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate]"

			' Each parameter contributes "[name] = @name", which is built from its ParameterName
			' alone. The parameter's Value is sent separately, once AddRange has attached it.
			For Each spParam As SqlParameter In aspParams
				' Trim("@"c) turns "@dob" into "dob", which is then bracketed as the column name.
				lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
			Next

			' For example, "@surname" and "@forenames" give " WHERE [surname] = @surname AND
			' [forenames] = @forenames". An empty ParamArray leaves the statement unfiltered.
			If lstWhereClause.Count > 0 Then strSQL &= " WHERE " & Join(lstWhereClause.ToArray(), " AND ")

			'Create the SqlCommand object
			Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
				'Add the select parameters to the SqlCommand
				cmdToExecute.Parameters.AddRange(aspParams)

				'Create the SqlDataAdapter
				Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
					'Create the table and fill it with the data from the DataAdapter
					Dim datToFill As DataTable = New DataTable("inmate")
					' When no row meets the conditions, the DataTable is returned with no rows,
					' not as Nothing.
					daToExecute.Fill(datToFill)

					'Return the table to the calling code
					Return datToFill
				End Using
			End Using
		Catch ex As Exception
			' Errors from AddRange, such as a parameter that already belongs to another command,
			' are also wrapped here, because the Try spans the whole method.
			Throw New ApplicationException("clsinmate.GetDataTable: Error retrieving data from table ""inmate"": " & ex.Message, ex)
		End Try
	End Function
#End Region

#Region "GetDataSet Method"
	''' <summary>
	''' Reads the whole [inmate] table inside the caller's transaction and returns it in a DataSet.
	''' This is GetRecord's shape without the [imsurn] filter, but run under the transaction.
	''' stTransaction may be Nothing only when the connection has no pending transaction.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
		'Build SQL Select Statement
		Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], " & _
			"[addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
			"[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " & _
			"[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
			"[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], " & _
			"[dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], " & _
			"[haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
			"[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], " & _
			"[nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
			"[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " & _
			"[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " & _
			"[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], " & _
			"[personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], " & _
			"[oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], " & _
			"[smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate]"

		'Acquire the SqlCommand object
		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
			'Fill the DataSet.
			Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
				' Fill is given no table name, so the DataSet's single table receives the default
				' name "Table" rather than "inmate", and callers reach it through Tables(0).
				Dim dsToFill As New DataSet()

				' Only the fill is guarded here; errors in creating the command or adapter reach
				' the caller unwrapped.
				Try
					daToExecute.Fill(dsToFill)
				Catch ex As Exception
					' The original exception is kept as InnerException, so SqlException details
					' such as the error number remain available.
					Throw New ApplicationException("clsinmate.GetDataSet: Error retrieving data from table ""inmate"": " & ex.Message, ex)
				End Try

				'Return the DataSet to the calling code
				Return dsToFill
			End Using
		End Using
	End Function

	''' <summary>
	''' Selects records from the table "inmate" based on the SqlParameters passed in.
	''' </summary>
	Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
		'Build SQL Select Statement including WHERE clause
		Dim lstWhereClause As New List(Of String)
		' This is the last copy of the shared column list; all of the copies must list the same
		' columns for the overloads to agree.
		Dim strSQL As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], " & _
			"[addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], " & _
			"[medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " & _
			"[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
			"[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], " & _
			"[dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], " & _
			"[haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], " & _
			"[familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], " & _
			"[nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
			"[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " & _
			"[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " & _
			"[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], " & _
			"[personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], " & _
			"[oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], " & _
			"[smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate]"

		' Every SqlParameter adds one equality condition on the column whose name is the parameter
		' name without its '@'.
		For Each spParam As SqlParameter In aspParams
			' For example, "@prisonnumber" becomes "[prisonnumber] = @prisonnumber".
			lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
		Next

		' The conditions are joined with AND, and nothing is added when no parameters are passed,
		' so every row is returned.
		If lstWhereClause.Count > 0 Then strSQL &= " WHERE " & Join(lstWhereClause.ToArray(), " AND ")

		'Acquire the SqlCommand object
		Using cmdToExecute As SqlCommand = New SqlCommand(strSQL, scConnection, stTransaction)
			'Add the select parameters to the SqlCommand
			cmdToExecute.Parameters.AddRange(aspParams)

			'Fill the DataSet.
			Using daToExecute As SqlDataAdapter = New SqlDataAdapter(cmdToExecute)
				' As in the unfiltered overload, the DataSet gets one table named "Table" that
				' holds the matching rows. It is empty when nothing matches.
				Dim dsToFill As New DataSet()

				' The caller's SqlParameters are already attached by now, so a value of the wrong
				' type for its column fails here, during the fill.
				Try
					daToExecute.Fill(dsToFill)
				Catch ex As Exception
					' Failures in the fill come back as an ApplicationException naming GetDataSet,
					' with the cause kept as its inner exception.
					Throw New ApplicationException("clsinmate.GetDataSet: Error retrieving data from table ""inmate"": " & ex.Message, ex)
				End Try

				'Return the DataSet to the calling code
				Return dsToFill
			End Using
		End Using
	End Function
#End Region

End Class
