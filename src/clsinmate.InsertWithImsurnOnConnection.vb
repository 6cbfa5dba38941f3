Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsinmate

    ''' <summary>
    ''' Insert a record
    ''' </summary>
    ''' <param name="scConnection">Must be a valid and open SqlConnection object</param>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection,
                             ByVal intimsurn As Integer,
                             ByVal strprisonnumber As String,
                             ByVal strsurname As String,
                             ByVal strforenames As String,
                             ByVal strdob As String,
                             ByVal straddressline1 As String,
                             ByVal straddressline2 As String,
                             ByVal straddresstown As String,
                             ByVal straddresscounty As String,
                             ByVal straddresspostcode As String,
                             ByVal strliveinmate As String,
                             ByVal dtcreateddate As Nullable(Of DateTime),
                             ByVal strcreatedby As String,
                             ByVal dtarriveddate As Nullable(Of DateTime),
                             ByVal strethnicgroup As String,
                             ByVal strsecuritywarnings As String,
                             ByVal strregimeflag As String,
                             ByVal strmedicalflag As String,
                             ByVal strmedicaltext As String,
                             ByVal strsecuritytext As String,
                             ByVal strresidencearea As String,
                             ByVal intresidenceroom As Nullable(Of Integer),
                             ByVal strcredittype As String,
                             ByVal strreceptionnotes As String,
                             ByVal strdischargetype As String,
                             ByVal strdischargereason As String,
                             ByVal dtdischargedate As Nullable(Of DateTime),
                             ByVal strdischargeby As String,
                             ByVal strdischargeto As String,
                             ByVal strdischargetext As String,
                             ByVal strdischargeproperty As String,
                             ByVal strdischargebalances As String,
                             ByVal intpkdbno As Nullable(Of Integer),
                             ByVal intpkscore1 As Nullable(Of Integer),
                             ByVal intpkscore2 As Nullable(Of Integer),
                             ByVal intage As Nullable(Of Integer),
                             ByVal strconvremand As String,
                             ByVal strpkdbname As String,
                             ByVal strinductioncompleted As String,
                             ByVal dtinductiondate As Nullable(Of DateTime),
                             ByVal strchildrecord As String,
                             ByVal strconfirmpregnant As String,
                             ByVal dtconfirmdate As Nullable(Of DateTime),
                             ByVal strchildcare As String,
                             ByVal strsex As String,
                             ByVal strdependencies As String,
                             ByVal intdependenciesnum As Integer,
                             ByVal strothernames1 As String,
                             ByVal strothernames2 As String,
                             ByVal strtitle As String,
                             ByVal strcidperson As String,
                             ByVal strportsref As String,
                             ByVal decheight As Nullable(Of Decimal),
                             ByVal decweight As Nullable(Of Decimal),
                             ByVal streyecolour As String,
                             ByVal strhaircolour As String,
                             ByVal straddresscountry As String,
                             ByVal strnationality As String,
                             ByVal strreligion As String,
                             ByVal stroffencecategory As String,
                             ByVal strconvictremandstatus As String,
                             ByVal strpagerno As String,
                             ByVal strphoneno As String,
                             ByVal deccashonarrival As Nullable(Of Decimal),
                             ByVal strfamilystatus As String,
                             ByVal strfamilyadmission As String,
                             ByVal strnksurname As String,
                             ByVal strnkforenames As String,
                             ByVal strnkrelationship As String,
                             ByVal strnkpostcode As String,
                             ByVal strnkhouseno As String,
                             ByVal strnkaddressline1 As String,
                             ByVal strnkaddressline2 As String,
                             ByVal strnkcounty As String,
                             ByVal strnktown As String,
                             ByVal strnkcountry As String,
                             ByVal straddresshouseno As String,
                             ByVal strlanguagespoken As String,
                             ByVal strenglishspoken As String,
                             ByVal strprisonhistory As String,
                             ByVal stropensecurity As String,
                             ByVal strfasttrack As String,
                             ByVal dtdetaindate As Nullable(Of DateTime),
                             ByVal strportenforcement As String,
                             ByVal strdetentionplace As String,
                             ByVal strdetainingangency As String,
                             ByVal strescortofficer As String,
                             ByVal strescortagency As String,
                             ByVal strstayperiod As String,
                             ByVal strmovementsheet As String,
                             ByVal strmovementref As String,
                             ByVal stridenttype1 As String,
                             ByVal stridenttype2 As String,
                             ByVal stridenttype3 As String,
                             ByVal stridenttype4 As String,
                             ByVal stridenttype5 As String,
                             ByVal stridentdesc1 As String,
                             ByVal stridentdesc2 As String,
                             ByVal stridentdesc3 As String,
                             ByVal stridentdesc4 As String,
                             ByVal stridentdesc5 As String,
                             ByVal stridentheld1 As String,
                             ByVal stridentheld2 As String,
                             ByVal stridentheld3 As String,
                             ByVal stridentheld4 As String,
                             ByVal stridentheld5 As String,
                             ByVal stradvance1 As String,
                             ByVal stradvance2 As String,
                             ByVal strhoref As String,
                             ByVal intpsimsref As Nullable(Of Integer),
                             ByVal strcorelocation As String,
                             ByVal intleadimsurn As Integer,
                             ByVal strpersonalofficer As String,
                             ByVal strcsra As String,
                             ByVal strcsrmp As String,
                             ByVal dtcsrmpdate As Nullable(Of DateTime),
                             ByVal dtcsrmpgov As Nullable(Of DateTime),
                             ByVal dtcsrmpmonthreview As Nullable(Of DateTime),
                             ByVal dtcsrmp3monthreview As Nullable(Of DateTime),
                             ByVal strcsranotes As String,
                             ByVal strloansban As String,
                             ByVal strbiolocation As String,
                             ByVal stroldbookref As String,
                             ByVal strcsrmpgovsignoff As String,
                             ByVal dtvonextissuedate As Nullable(Of DateTime),
                             ByVal dtpvonextissuedate As Nullable(Of DateTime),
                             ByVal streyecolour2 As String,
                             ByVal strsmartcardpin As String,
                             ByVal dtsmartcardpindate As Nullable(Of DateTime),
                             ByVal strsmartcardpinuser As String,
                             ByVal strsmartcard As String,
                             ByVal dtsmartcarddate As Nullable(Of DateTime),
                             ByVal strsmartcarduser As String,
                             ByVal strsmartcarddisabled As String,
                             ByVal dtcsradate As Nullable(Of DateTime),
                             ByVal dtcsrasignoffduedate As Nullable(Of DateTime),
                             ByVal strcsrasinglecell As String,
                             ByVal strcsrarisktype As String)

        ' Writes exactly one row into [inmate], naming every column explicitly. No value is
        ' computed or derived here: each argument goes into its own column as given. The
        ' connection belongs to the caller and stays open afterwards; only the command created
        ' here is disposed.
        Dim sqlstring As String
        ' Declared before the Try and assigned inside it, so a failure while building the
        ' statement or constructing the command reaches the same Catch as a failure during
        ' execution. The variable is handed to Using rather than declared by it, which still
        ' disposes the instance at End Using; after that point it refers to a disposed command and
        ' must not be reused.
        Dim sqlcommand As SqlClient.SqlCommand

        ' The Try covers building, binding and executing. Any failure at any of those stages
        ' leaves this method as an ApplicationException, never as the original exception type.
        Try
            ' SQL Server pairs the column list with the VALUES list by position, so the nth column
            ' takes the nth value. Adding, removing or moving a column needs the same change at
            ' the same place in both lists. Otherwise later values land in the wrong columns, or
            ' the server rejects the statement when the two counts differ. The brackets quote each
            ' name, so a column name that is also a T-SQL keyword still parses. Every column is
            ' listed explicitly, so passing Nothing writes an explicit NULL and any column default
            ' is not applied. A column declared NOT NULL that receives Nothing makes the whole
            ' insert fail.
            sqlstring = "INSERT INTO [inmate] " &
                        "(" &
                        "[imsurn], " &
                        "[prisonnumber], " &
                        "[surname], " &
                        "[forenames], " &
                        "[dob], " &
                        "[addressline1], " &
                        "[addressline2], " &
                        "[addresstown], " &
                        "[addresscounty], " &
                        "[addresspostcode], " &
                        "[liveinmate], " &
                        "[createddate], " &
                        "[createdby], " &
                        "[arriveddate], " &
                        "[ethnicgroup], " &
                        "[securitywarnings], " &
                        "[regimeflag], " &
                        "[medicalflag], " &
                        "[medicaltext], " &
                        "[securitytext], " &
                        "[residencearea], " &
                        "[residenceroom], " &
                        "[credittype], " &
                        "[receptionnotes], " &
                        "[dischargetype], " &
                        "[dischargereason], " &
                        "[dischargedate], " &
                        "[dischargeby], " &
                        "[dischargeto], " &
                        "[dischargetext], " &
                        "[dischargeproperty], " &
                        "[dischargebalances], " &
                        "[pkdbno], " &
                        "[pkscore1], " &
                        "[pkscore2], " &
                        "[age], " &
                        "[convremand], " &
                        "[pkdbname], " &
                        "[inductioncompleted], " &
                        "[inductiondate], " &
                        "[childrecord], " &
                        "[confirmpregnant], " &
                        "[confirmdate], " &
                        "[childcare], " &
                        "[sex], " &
                        "[dependencies], " &
                        "[dependenciesnum], " &
                        "[othernames1], " &
                        "[othernames2], " &
                        "[title], " &
                        "[cidperson], " &
                        "[portsref], " &
                        "[height], " &
                        "[weight], " &
                        "[eyecolour], " &
                        "[haircolour], " &
                        "[addresscountry], " &
                        "[nationality], " &
                        "[religion], " &
                        "[offencecategory], " &
                        "[convictremandstatus], " &
                        "[pagerno], " &
                        "[phoneno], " &
                        "[cashonarrival], " &
                        "[familystatus], " &
                        "[familyadmission], " &
                        "[nksurname], " &
                        "[nkforenames], " &
                        "[nkrelationship], " &
                        "[nkpostcode], " &
                        "[nkhouseno], " &
                        "[nkaddressline1], " &
                        "[nkaddressline2], " &
                        "[nkcounty], " &
                        "[nktown], " &
                        "[nkcountry], " &
                        "[addresshouseno], " &
                        "[languagespoken], " &
                        "[englishspoken], " &
                        "[prisonhistory], " &
                        "[opensecurity], " &
                        "[fasttrack], " &
                        "[detaindate], " &
                        "[portenforcement], " &
                        "[detentionplace], " &
                        "[detainingangency], " &
                        "[escortofficer], " &
                        "[escortagency], " &
                        "[stayperiod], " &
                        "[movementsheet], " &
                        "[movementref], " &
                        "[identtype1], " &
                        "[identtype2], " &
                        "[identtype3], " &
                        "[identtype4], " &
                        "[identtype5], " &
                        "[identdesc1], " &
                        "[identdesc2], " &
                        "[identdesc3], " &
                        "[identdesc4], " &
                        "[identdesc5], " &
                        "[identheld1], " &
                        "[identheld2], " &
                        "[identheld3], " &
                        "[identheld4], " &
                        "[identheld5], " &
                        "[advance1], " &
                        "[advance2], " &
                        "[horef], " &
                        "[psimsref], " &
                        "[corelocation], " &
                        "[leadimsurn], " &
                        "[personalofficer], " &
                        "[csra], " &
                        "[csrmp], " &
                        "[csrmpdate], " &
                        "[csrmpgov], " &
                        "[csrmpmonthreview], " &
                        "[csrmp3monthreview], " &
                        "[csranotes], " &
                        "[loansban], " &
                        "[biolocation], " &
                        "[oldbookref], " &
                        "[csrmpgovsignoff], " &
                        "[vonextissuedate], " &
                        "[pvonextissuedate], " &
                        "[eyecolour2], " &
                        "[smartcardpin], " &
                        "[smartcardpindate], " &
                        "[smartcardpinuser], " &
                        "[smartcard], " &
                        "[smartcarddate], " &
                        "[smartcarduser], " &
                        "[smartcarddisabled], " &
                        "[csradate], " &
                        "[csrasignoffduedate], " &
                        "[csrasinglecell], " &
                        "[csrarisktype]" &
                        ") " &
                        "VALUES " &
                        "(" &
                        "@imsurn, " &
                        "@prisonnumber, " &
                        "@surname, " &
                        "@forenames, " &
                        "@dob, " &
                        "@addressline1, " &
                        "@addressline2, " &
                        "@addresstown, " &
                        "@addresscounty, " &
                        "@addresspostcode, " &
                        "@liveinmate, " &
                        "@createddate, " &
                        "@createdby, " &
                        "@arriveddate, " &
                        "@ethnicgroup, " &
                        "@securitywarnings, " &
                        "@regimeflag, " &
                        "@medicalflag, " &
                        "@medicaltext, " &
                        "@securitytext, " &
                        "@residencearea, " &
                        "@residenceroom, " &
                        "@credittype, " &
                        "@receptionnotes, " &
                        "@dischargetype, " &
                        "@dischargereason, " &
                        "@dischargedate, " &
                        "@dischargeby, " &
                        "@dischargeto, " &
                        "@dischargetext, " &
                        "@dischargeproperty, " &
                        "@dischargebalances, " &
                        "@pkdbno, " &
                        "@pkscore1, " &
                        "@pkscore2, " &
                        "@age, " &
                        "@convremand, " &
                        "@pkdbname, " &
                        "@inductioncompleted, " &
                        "@inductiondate, " &
                        "@childrecord, " &
                        "@confirmpregnant, " &
                        "@confirmdate, " &
                        "@childcare, " &
                        "@sex, " &
                        "@dependencies, " &
                        "@dependenciesnum, " &
                        "@othernames1, " &
                        "@othernames2, " &
                        "@title, " &
                        "@cidperson, " &
                        "@portsref, " &
                        "@height, " &
                        "@weight, " &
                        "@eyecolour, " &
                        "@haircolour, " &
                        "@addresscountry, " &
                        "@nationality, " &
                        "@religion, " &
                        "@offencecategory, " &
                        "@convictremandstatus, " &
                        "@pagerno, " &
                        "@phoneno, " &
                        "@cashonarrival, " &
                        "@familystatus, " &
                        "@familyadmission, " &
                        "@nksurname, " &
                        "@nkforenames, " &
                        "@nkrelationship, " &
                        "@nkpostcode, " &
                        "@nkhouseno, " &
                        "@nkaddressline1, " &
                        "@nkaddressline2, " &
                        "@nkcounty, " &
                        "@nktown, " &
                        "@nkcountry, " &
                        "@addresshouseno, " &
                        "@languagespoken, " &
                        "@englishspoken, " &
                        "@prisonhistory, " &
                        "@opensecurity, " &
                        "@fasttrack, " &
                        "@detaindate, " &
                        "@portenforcement, " &
                        "@detentionplace, " &
                        "@detainingangency, " &
                        "@escortofficer, " &
                        "@escortagency, " &
                        "@stayperiod, " &
                        "@movementsheet, " &
                        "@movementref, " &
                        "@identtype1, " &
                        "@identtype2, " &
                        "@identtype3, " &
                        "@identtype4, " &
                        "@identtype5, " &
                        "@identdesc1, " &
                        "@identdesc2, " &
                        "@identdesc3, " &
                        "@identdesc4, " &
                        "@identdesc5, " &
                        "@identheld1, " &
                        "@identheld2, " &
                        "@identheld3, " &
                        "@identheld4, " &
                        "@identheld5, " &
                        "@advance1, " &
                        "@advance2, " &
                        "@horef, " &
                        "@psimsref, " &
                        "@corelocation, " &
                        "@leadimsurn, " &
                        "@personalofficer, " &
                        "@csra, " &
                        "@csrmp, " &
                        "@csrmpdate, " &
                        "@csrmpgov, " &
                        "@csrmpmonthreview, " &
                        "@csrmp3monthreview, " &
                        "@csranotes, " &
                        "@loansban, " &
                        "@biolocation, " &
                        "@oldbookref, " &
                        "@csrmpgovsignoff, " &
                        "@vonextissuedate, " &
                        "@pvonextissuedate, " &
                        "@eyecolour2, " &
                        "@smartcardpin, " &
                        "@smartcardpindate, " &
                        "@smartcardpinuser, " &
                        "@smartcard, " &
                        "@smartcarddate, " &
                        "@smartcarduser, " &
                        "@smartcarddisabled, " &
                        "@csradate, " &
                        "@csrasignoffduedate, " &
                        "@csrasinglecell, " &
                        "@csrarisktype" &
                        ")"

            ' The command is given no transaction. If the caller has started a SqlTransaction on
            ' this connection with BeginTransaction, ExecuteNonQuery throws
            ' InvalidOperationException because the command's Transaction is unset. A Nothing
            ' connection is not rejected at construction either; it fails only at execute, and the
            ' Catch wraps it.
            sqlcommand = New SqlClient.SqlCommand(sqlstring, scConnection)
            ' Using disposes the command on both success and failure, and the disposal happens
            ' before the Catch runs. The connection itself is not closed or disposed here.
            Using sqlcommand
                ' With holds one reference to the command for the whole binding block. Every
                ' leading-dot call below therefore goes to this same instance and its Parameters
                ' collection. The block closes before End Using, so nothing touches the command
                ' after it has been disposed.
                With sqlcommand
                    ' SqlClient binds parameters by name, so the order of these Add calls does not
                    ' have to follow the column order. Every @name in the VALUES list must still
                    ' be added here, or the server reports that parameter as not supplied. imsurn
                    ' is a plain Integer, so it is always bound and can never be NULL; 0 is
                    ' written as 0.
                    .Parameters.Add("@imsurn", SqlDbType.Int).Value = intimsurn
                    ' Only Nothing becomes NULL. An empty string "" is stored as an empty string,
                    ' not as NULL. The DBNull substitution is needed because SqlClient treats a
                    ' parameter whose Value is Nothing as not supplied, and the server then
                    ' rejects the statement. DBNull.Value is what sends SQL NULL.
                    If strprisonnumber Is Nothing Then
                        ' Parameters.Add with a name and a SqlDbType creates the parameter, adds
                        ' it to the collection and returns it, which is what allows Value to be
                        ' set in the same statement. Both branches add the same name, so exactly
                        ' one @prisonnumber exists whichever branch runs; adding it in both would
                        ' give a duplicate name that the server rejects.
                        .Parameters.Add("@prisonnumber", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' No Size is set on VarChar parameters, so SqlClient takes the size from
                        ' each string's length. VarChar sends non-Unicode text, so characters
                        ' outside the server's code page may not survive the conversion.
                        .Parameters.Add("@prisonnumber", SqlDbType.VarChar).Value = strprisonnumber
                    End If
                    ' surname takes the same Nothing-to-NULL rule as prisonnumber. Any other
                    ' string, including one made only of spaces, is sent unchanged, because
                    ' nothing here trims it or changes its case; a value with a leading space
                    ' keeps that space in the row.
                    If strsurname Is Nothing Then
                        ' Setting Value to DBNull.Value does not change the parameter's declared
                        ' type, so the server sees a varchar parameter here just as it does in the
                        ' Else branch, only with no value.
                        .Parameters.Add("@surname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' Without a Size, a five-character surname goes to the server as a
                        ' five-character varchar. Under default server settings, a string longer
                        ' than the column's declared length makes the whole insert fail with a
                        ' truncation error rather than being cut short, and the Catch wraps that
                        ' error.
                        .Parameters.Add("@surname", SqlDbType.VarChar).Value = strsurname
                    End If
                    ' forenames is a single column, so several forenames arrive as one string and
                    ' are written as one value; nothing here splits the string on spaces or keeps
                    ' only the first name.
                    If strforenames Is Nothing Then
                        .Parameters.Add("@forenames", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' Only a non-Nothing string reaches this branch, so an empty forenames
                        ' value lands here and is stored as an empty string, which an IS NULL test
                        ' will not match.
                        .Parameters.Add("@forenames", SqlDbType.VarChar).Value = strforenames
                    End If
                    ' The date of birth is bound as text, not as a date. Nothing here parses it or
                    ' checks its format, so whatever string the caller passes is what gets stored.
                    If strdob Is Nothing Then
                        ' Because dob is a text column, NULL here means only that the caller
                        ' passed Nothing; an empty string or a string that is not a date at all
                        ' still produces a non-NULL value in the row.
                        .Parameters.Add("@dob", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' A date formatted two different ways by two callers is stored as two
                        ' different strings, and ordering by this column orders text character by
                        ' character, not by calendar date.
                        .Parameters.Add("@dob", SqlDbType.VarChar).Value = strdob
                    End If
                    ' The address lines are separate nullable columns. addressline2 can hold text
                    ' while addressline1 is NULL, because nothing here moves a later line up to
                    ' fill an empty earlier one.
                    If straddressline1 Is Nothing Then
                        .Parameters.Add("@addressline1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addressline1", SqlDbType.VarChar).Value = straddressline1
                    End If
                    ' A one-line address passed with Nothing for the second line stores NULL here,
                    ' but passed with an empty string it stores an empty string; a query testing
                    ' IS NULL sees only the first case.
                    If straddressline2 Is Nothing Then
                        .Parameters.Add("@addressline2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addressline2", SqlDbType.VarChar).Value = straddressline2
                    End If
                    ' Town, county and postcode are bound independently. None of them is looked up
                    ' from or checked against another, so a postcode can be stored with no town
                    ' and a town with no county.
                    If straddresstown Is Nothing Then
                        .Parameters.Add("@addresstown", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addresstown", SqlDbType.VarChar).Value = straddresstown
                    End If
                    If straddresscounty Is Nothing Then
                        .Parameters.Add("@addresscounty", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addresscounty", SqlDbType.VarChar).Value = straddresscounty
                    End If
                    ' The postcode goes in exactly as given, with its own spacing and case, so the
                    ' same postcode written with and without its inner space becomes two different
                    ' stored values.
                    If straddresspostcode Is Nothing Then
                        .Parameters.Add("@addresspostcode", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addresspostcode", SqlDbType.VarChar).Value = straddresspostcode
                    End If
                    ' The flag is stored exactly as passed. No set of allowed values is enforced
                    ' here, so "Y", "y" and "Yes" would all be written as different values.
                    If strliveinmate Is Nothing Then
                        ' A Nothing flag is stored as NULL, which is a third state alongside
                        ' whatever text values the caller uses for yes and no.
                        .Parameters.Add("@liveinmate", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@liveinmate", SqlDbType.VarChar).Value = strliveinmate
                    End If
                    ' For a Nullable with a value, boxing gives the plain DateTime, so the
                    ' parameter receives an ordinary date. SqlDbType.DateTime cannot hold
                    ' DateTime.MinValue or anything before its lower bound. An unset DateTime
                    ' passed instead of Nothing therefore makes the command fail with an
                    ' out-of-range error, which the Catch wraps. Times are kept in steps of 1/300
                    ' second: 12:00:00.001 is stored as 12:00:00.000, and 12:00:00.009 as
                    ' 12:00:00.010.
                    If dtcreateddate Is Nothing Then
                        ' A Nullable(Of DateTime) that has no value tests true for Is Nothing in
                        ' Visual Basic, so HasValue being False and a plain Nothing argument are
                        ' the same case here and both produce NULL.
                        .Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' Value receives the boxed Nullable. If this branch ever ran with an empty
                        ' Nullable, boxing would give Nothing and the server would report
                        ' @createddate as not supplied, which is why the Is Nothing test above
                        ' must stay in front of this assignment.
                        .Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                    End If
                    ' createdby comes only from the argument; nothing here fills it from the
                    ' current login, the connection or the machine, so a Nothing argument writes
                    ' NULL even though the row is being created.
                    If strcreatedby Is Nothing Then
                        .Parameters.Add("@createdby", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@createdby", SqlDbType.VarChar).Value = strcreatedby
                    End If
                    ' The arrival date is stored independently of the creation date. No ordering
                    ' between them is checked here, and either one may be NULL while the other is
                    ' set.
                    If dtarriveddate Is Nothing Then
                        ' The arrival date is checked only for Nothing. A value with a time of
                        ' 23:59:59.999 rounds up to 00:00:00.000 on the following day when stored
                        ' as SqlDbType.DateTime, so an end-of-day time can move the stored date
                        ' forward by one.
                        .Parameters.Add("@arriveddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@arriveddate", SqlDbType.DateTime).Value = dtarriveddate
                    End If
                    ' The ethnic group is free text at this level. Any list of allowed codes lives
                    ' outside this method, and a value outside such a list is written without
                    ' complaint.
                    If strethnicgroup Is Nothing Then
                        .Parameters.Add("@ethnicgroup", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@ethnicgroup", SqlDbType.VarChar).Value = strethnicgroup
                    End If
                    ' securitywarnings is a separate column from securitytext further down. Each
                    ' one is bound from its own argument, so a warning can be stored with no text
                    ' and the reverse.
                    If strsecuritywarnings Is Nothing Then
                        .Parameters.Add("@securitywarnings", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@securitywarnings", SqlDbType.VarChar).Value = strsecuritywarnings
                    End If
                    ' The regime flag follows the same Nothing-to-NULL rule as the other VarChar
                    ' flags; an empty string here is a stored value, not an absent one.
                    If strregimeflag Is Nothing Then
                        .Parameters.Add("@regimeflag", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@regimeflag", SqlDbType.VarChar).Value = strregimeflag
                    End If
                    ' medicalflag and medicaltext are bound in separate steps, so a flag with no
                    ' text, or text alongside a NULL flag, is written exactly as given.
                    If strmedicalflag Is Nothing Then
                        .Parameters.Add("@medicalflag", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@medicalflag", SqlDbType.VarChar).Value = strmedicalflag
                    End If
                    ' Medical text is sent at its own length because no Size is set. A long note
                    ' is only accepted if the column's declared length can hold it; otherwise the
                    ' whole row fails, not just this column.
                    If strmedicaltext Is Nothing Then
                        .Parameters.Add("@medicaltext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@medicaltext", SqlDbType.VarChar).Value = strmedicaltext
                    End If
                    ' securitytext, like medicaltext, is stored verbatim, including any line
                    ' breaks the caller includes, since nothing here normalises whitespace.
                    If strsecuritytext Is Nothing Then
                        .Parameters.Add("@securitytext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@securitytext", SqlDbType.VarChar).Value = strsecuritytext
                    End If
                    ' residencearea is text while residenceroom below is an Int, so area and room
                    ' stay in two columns and are never joined into one location string here.
                    If strresidencearea Is Nothing Then
                        .Parameters.Add("@residencearea", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@residencearea", SqlDbType.VarChar).Value = strresidencearea
                    End If
                    ' For nullable Int parameters, Nothing is stored as NULL and 0 is stored as 0.
                    ' A caller that wants "no room" must pass Nothing, not 0. Visual Basic Integer
                    ' and SqlDbType.Int have the same range, so binding cannot overflow here.
                    If intresidenceroom Is Nothing Then
                        .Parameters.Add("@residenceroom", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' Boxing a Nullable(Of Integer) that holds 12 gives the Integer 12, so the
                        ' server receives an ordinary int value rather than any wrapper type.
                        .Parameters.Add("@residenceroom", SqlDbType.Int).Value = intresidenceroom
                    End If
                    ' credittype is stored as passed. It does not affect any other value bound in
                    ' this method, such as cashonarrival.
                    If strcredittype Is Nothing Then
                        .Parameters.Add("@credittype", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@credittype", SqlDbType.VarChar).Value = strcredittype
                    End If
                    ' Reception notes take their length from the string. A note of 3,000
                    ' characters is sent at that length, and the column's declared length alone
                    ' decides whether the server accepts it.
                    If strreceptionnotes Is Nothing Then
                        .Parameters.Add("@receptionnotes", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@receptionnotes", SqlDbType.VarChar).Value = strreceptionnotes
                    End If
                    ' The discharge type and reason are bound from separate arguments and nothing
                    ' checks one against the other, so a reason can be stored with no type.
                    If strdischargetype Is Nothing Then
                        .Parameters.Add("@dischargetype", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargetype", SqlDbType.VarChar).Value = strdischargetype
                    End If
                    ' An empty reason string is stored as an empty string; only Nothing leaves the
                    ' column NULL.
                    If strdischargereason Is Nothing Then
                        .Parameters.Add("@dischargereason", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargereason", SqlDbType.VarChar).Value = strdischargereason
                    End If
                    ' The discharge columns are written on the same insert as the reception
                    ' columns. A record created before discharge simply has Nothing in these
                    ' arguments, which leaves these columns NULL.
                    If dtdischargedate Is Nothing Then
                        ' A NULL discharge date is the only way this method records that no
                        ' discharge date is known; nothing here substitutes a default date.
                        .Parameters.Add("@dischargedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' The discharge date is not compared with the arrival or creation dates,
                        ' so an earlier discharge than arrival is written as given.
                        .Parameters.Add("@dischargedate", SqlDbType.DateTime).Value = dtdischargedate
                    End If
                    ' dischargeby is whatever string the caller passes. It is not filled from
                    ' createdby or from the connection's login.
                    If strdischargeby Is Nothing Then
                        .Parameters.Add("@dischargeby", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargeby", SqlDbType.VarChar).Value = strdischargeby
                    End If
                    ' dischargeto is free text; it is not linked here to any of the address or
                    ' next-of-kin columns.
                    If strdischargeto Is Nothing Then
                        .Parameters.Add("@dischargeto", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargeto", SqlDbType.VarChar).Value = strdischargeto
                    End If
                    ' Discharge text is stored verbatim, following the same length rule as the
                    ' other long text columns.
                    If strdischargetext Is Nothing Then
                        .Parameters.Add("@dischargetext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargetext", SqlDbType.VarChar).Value = strdischargetext
                    End If
                    ' The property column is text, so any list or description the caller builds is
                    ' stored as one string.
                    If strdischargeproperty Is Nothing Then
                        .Parameters.Add("@dischargeproperty", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargeproperty", SqlDbType.VarChar).Value = strdischargeproperty
                    End If
                    ' dischargebalances is VarChar, not Decimal, so balances are stored as
                    ' whatever text the caller formats. cashonarrival further down is numeric, so
                    ' the two cannot be compared directly in SQL without a conversion.
                    If strdischargebalances Is Nothing Then
                        .Parameters.Add("@dischargebalances", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargebalances", SqlDbType.VarChar).Value = strdischargebalances
                    End If
                    ' pkdbno, pkscore1 and pkscore2 are stored as passed. No relationship between
                    ' them, or with pkdbname, is checked here.
                    If intpkdbno Is Nothing Then
                        ' pkdbno takes the usual nullable Int rule: Nothing gives NULL, and any
                        ' Integer, including 0 or a negative number, is written unchanged.
                        .Parameters.Add("@pkdbno", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pkdbno", SqlDbType.Int).Value = intpkdbno
                    End If
                    ' pkscore1 is stored as passed; no range of allowed scores is checked here.
                    If intpkscore1 Is Nothing Then
                        .Parameters.Add("@pkscore1", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pkscore1", SqlDbType.Int).Value = intpkscore1
                    End If
                    ' pkscore2 is independent of pkscore1, so either can be NULL while the other
                    ' holds a number.
                    If intpkscore2 Is Nothing Then
                        .Parameters.Add("@pkscore2", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pkscore2", SqlDbType.Int).Value = intpkscore2
                    End If
                    ' Age is stored as passed. It is not derived from dob here, so the two can
                    ' disagree if the caller sends inconsistent values.
                    If intage Is Nothing Then
                        ' An age of Nothing gives NULL. Negative values are not rejected here, so
                        ' -1 would be written as -1.
                        .Parameters.Add("@age", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@age", SqlDbType.Int).Value = intage
                    End If
                    ' convremand here and convictremandstatus further down are two separate
                    ' columns fed from two arguments; nothing copies one into the other or checks
                    ' that they agree.
                    If strconvremand Is Nothing Then
                        .Parameters.Add("@convremand", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@convremand", SqlDbType.VarChar).Value = strconvremand
                    End If
                    ' pkdbname is text bound alongside the numeric pkdbno; the two are written
                    ' side by side but nothing here looks one up from the other.
                    If strpkdbname Is Nothing Then
                        .Parameters.Add("@pkdbname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pkdbname", SqlDbType.VarChar).Value = strpkdbname
                    End If
                    ' inductioncompleted is free text, so the stored value is whatever marker the
                    ' caller uses, with its case preserved.
                    If strinductioncompleted Is Nothing Then
                        .Parameters.Add("@inductioncompleted", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@inductioncompleted", SqlDbType.VarChar).Value = strinductioncompleted
                    End If
                    ' The induction date is independent of the inductioncompleted flag. A
                    ' completed flag with a NULL date, or a date with no flag, is written just as
                    ' given.
                    If dtinductiondate Is Nothing Then
                        .Parameters.Add("@inductiondate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@inductiondate", SqlDbType.DateTime).Value = dtinductiondate
                    End If
                    ' childrecord is stored as passed and is not checked against childcare or
                    ' confirmpregnant.
                    If strchildrecord Is Nothing Then
                        .Parameters.Add("@childrecord", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@childrecord", SqlDbType.VarChar).Value = strchildrecord
                    End If
                    ' confirmpregnant is a text flag; an empty string and NULL are stored as two
                    ' different states.
                    If strconfirmpregnant Is Nothing Then
                        .Parameters.Add("@confirmpregnant", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@confirmpregnant", SqlDbType.VarChar).Value = strconfirmpregnant
                    End If
                    ' The confirmation date is independent of confirmpregnant. Neither one is
                    ' checked against the other, or against sex.
                    If dtconfirmdate Is Nothing Then
                        .Parameters.Add("@confirmdate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@confirmdate", SqlDbType.DateTime).Value = dtconfirmdate
                    End If
                    ' childcare is free text and independent of childrecord.
                    If strchildcare Is Nothing Then
                        .Parameters.Add("@childcare", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@childcare", SqlDbType.VarChar).Value = strchildcare
                    End If
                    ' sex takes whatever string is given, with case preserved; no set of values is
                    ' enforced here.
                    If strsex Is Nothing Then
                        .Parameters.Add("@sex", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@sex", SqlDbType.VarChar).Value = strsex
                    End If
                    ' The two-argument If returns the string when it is not Nothing and
                    ' DBNull.Value otherwise, giving the same result as the If/Else blocks above.
                    ' CObj gives both operands the type Object; a String and a DBNull have no
                    ' common type, so without it the line would not compile.
                    .Parameters.Add("@dependencies", SqlDbType.VarChar).Value = If(strdependencies, CObj(DBNull.Value))
                    ' dependenciesnum is a plain Integer, so it is always bound and never NULL. A
                    ' count of 0 is written as 0, and nothing here checks it against the
                    ' dependencies text.
                    .Parameters.Add("@dependenciesnum", SqlDbType.Int).Value = intdependenciesnum
                    ' There are two alias columns, othernames1 and othernames2. They are bound
                    ' independently, so the second can hold a value while the first is NULL.
                    If strothernames1 Is Nothing Then
                        .Parameters.Add("@othernames1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@othernames1", SqlDbType.VarChar).Value = strothernames1
                    End If
                    If strothernames2 Is Nothing Then
                        .Parameters.Add("@othernames2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@othernames2", SqlDbType.VarChar).Value = strothernames2
                    End If
                    ' title is stored as passed; it is not combined with surname or forenames
                    ' here.
                    If strtitle Is Nothing Then
                        .Parameters.Add("@title", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@title", SqlDbType.VarChar).Value = strtitle
                    End If
                    ' cidperson is bound as text, so any leading zeros in the reference are kept.
                    If strcidperson Is Nothing Then
                        .Parameters.Add("@cidperson", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@cidperson", SqlDbType.VarChar).Value = strcidperson
                    End If
                    ' portsref is a text reference; an empty string is stored as empty, not NULL.
                    If strportsref Is Nothing Then
                        .Parameters.Add("@portsref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@portsref", SqlDbType.VarChar).Value = strportsref
                    End If
                    ' No Precision or Scale is set on Decimal parameters, so SqlClient infers them
                    ' from each value. For example, 1.75 is sent with precision 3 and scale 2. If
                    ' the column's declared precision cannot hold the integer part, the server
                    ' raises an arithmetic overflow. Digits beyond the column's scale are rounded
                    ' by the server.
                    If decheight Is Nothing Then
                        .Parameters.Add("@height", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' Assigning the boxed Decimal keeps the scale the caller's value carries,
                        ' so 1.750 is sent with scale 3 and 1.75 with scale 2; the server then
                        ' fits either to the column's own scale.
                        .Parameters.Add("@height", SqlDbType.Decimal).Value = decheight
                    End If
                    If decweight Is Nothing Then
                        ' Weight follows the same rule: Nothing gives NULL and 0 is stored as 0.
                        .Parameters.Add("@weight", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' 82.5 is sent as precision 3 and scale 1. Into a column with two digits
                        ' after the point it is stored as 82.50; into a column too narrow for the
                        ' integer part, the insert fails with an arithmetic overflow.
                        .Parameters.Add("@weight", SqlDbType.Decimal).Value = decweight
                    End If
                    ' eyecolour and eyecolour2 further down are separate columns from separate
                    ' arguments, and neither is copied into the other.
                    If streyecolour Is Nothing Then
                        .Parameters.Add("@eyecolour", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@eyecolour", SqlDbType.VarChar).Value = streyecolour
                    End If
                    ' Hair colour is free text, bound with the usual Nothing-to-NULL rule.
                    If strhaircolour Is Nothing Then
                        .Parameters.Add("@haircolour", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@haircolour", SqlDbType.VarChar).Value = strhaircolour
                    End If
                    ' addresscountry belongs to the inmate's own address; the next-of-kin country
                    ' has its own column, nkcountry.
                    If straddresscountry Is Nothing Then
                        .Parameters.Add("@addresscountry", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addresscountry", SqlDbType.VarChar).Value = straddresscountry
                    End If
                    ' nationality is separate from addresscountry and is not derived from it.
                    If strnationality Is Nothing Then
                        .Parameters.Add("@nationality", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nationality", SqlDbType.VarChar).Value = strnationality
                    End If
                    ' religion is stored as passed, with no list of values checked here.
                    If strreligion Is Nothing Then
                        .Parameters.Add("@religion", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@religion", SqlDbType.VarChar).Value = strreligion
                    End If
                    ' offencecategory is free text; any codes it holds are not validated in this
                    ' method.
                    If stroffencecategory Is Nothing Then
                        .Parameters.Add("@offencecategory", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@offencecategory", SqlDbType.VarChar).Value = stroffencecategory
                    End If
                    ' convictremandstatus is stored independently of convremand above, even though
                    ' both are text.
                    If strconvictremandstatus Is Nothing Then
                        .Parameters.Add("@convictremandstatus", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@convictremandstatus", SqlDbType.VarChar).Value = strconvictremandstatus
                    End If
                    ' The pager number is text, so leading zeros, spaces and punctuation are kept
                    ' exactly as typed.
                    If strpagerno Is Nothing Then
                        .Parameters.Add("@pagerno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pagerno", SqlDbType.VarChar).Value = strpagerno
                    End If
                    ' phoneno is also text rather than a number, which keeps a leading zero that
                    ' numeric storage would drop.
                    If strphoneno Is Nothing Then
                        .Parameters.Add("@phoneno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@phoneno", SqlDbType.VarChar).Value = strphoneno
                    End If
                    ' Cash on arrival follows the same Decimal rule. An amount of 0 is stored as
                    ' 0, which is distinct from the NULL that Nothing produces.
                    If deccashonarrival Is Nothing Then
                        .Parameters.Add("@cashonarrival", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' With a column scale of 2, a cashonarrival value of 12.345 is stored as
                        ' 12.35 after server rounding, while 12.3 is stored as 12.30.
                        .Parameters.Add("@cashonarrival", SqlDbType.Decimal).Value = deccashonarrival
                    End If
                    ' familystatus and familyadmission are two independent text columns.
                    If strfamilystatus Is Nothing Then
                        .Parameters.Add("@familystatus", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@familystatus", SqlDbType.VarChar).Value = strfamilystatus
                    End If
                    ' familyadmission is stored as passed; it is not checked against familystatus.
                    If strfamilyadmission Is Nothing Then
                        .Parameters.Add("@familyadmission", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@familyadmission", SqlDbType.VarChar).Value = strfamilyadmission
                    End If
                    ' Each next-of-kin column is nullable on its own. A partial entry, such as a
                    ' surname with no address, is stored as given, with the missing parts left
                    ' NULL.
                    If strnksurname Is Nothing Then
                        .Parameters.Add("@nksurname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' A non-Nothing next-of-kin surname is stored even if every other
                        ' next-of-kin argument is Nothing.
                        .Parameters.Add("@nksurname", SqlDbType.VarChar).Value = strnksurname
                    End If
                    ' nkforenames follows the same rule as the inmate's own forenames: one string,
                    ' stored unsplit.
                    If strnkforenames Is Nothing Then
                        .Parameters.Add("@nkforenames", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkforenames", SqlDbType.VarChar).Value = strnkforenames
                    End If
                    ' The relationship is free text and is stored even when no next-of-kin name is
                    ' given.
                    If strnkrelationship Is Nothing Then
                        .Parameters.Add("@nkrelationship", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkrelationship", SqlDbType.VarChar).Value = strnkrelationship
                    End If
                    ' The next-of-kin postcode is kept as typed, with its spacing and case, just
                    ' like the inmate's postcode.
                    If strnkpostcode Is Nothing Then
                        .Parameters.Add("@nkpostcode", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkpostcode", SqlDbType.VarChar).Value = strnkpostcode
                    End If
                    ' nkhouseno has its own column, separate from nkaddressline1, in the same way
                    ' as the inmate's addresshouseno.
                    If strnkhouseno Is Nothing Then
                        .Parameters.Add("@nkhouseno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkhouseno", SqlDbType.VarChar).Value = strnkhouseno
                    End If
                    ' nkaddressline1 and nkaddressline2 are independent, so the second line can be
                    ' filled while the first is NULL.
                    If strnkaddressline1 Is Nothing Then
                        .Parameters.Add("@nkaddressline1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkaddressline1", SqlDbType.VarChar).Value = strnkaddressline1
                    End If
                    If strnkaddressline2 Is Nothing Then
                        .Parameters.Add("@nkaddressline2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkaddressline2", SqlDbType.VarChar).Value = strnkaddressline2
                    End If
                    ' County, town and country for the next of kin are bound in that order, but
                    ' binding is by name, so the order here has no effect on which column each
                    ' value reaches.
                    If strnkcounty Is Nothing Then
                        .Parameters.Add("@nkcounty", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkcounty", SqlDbType.VarChar).Value = strnkcounty
                    End If
                    If strnktown Is Nothing Then
                        .Parameters.Add("@nktown", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nktown", SqlDbType.VarChar).Value = strnktown
                    End If
                    ' nkcountry is not defaulted from addresscountry; Nothing gives NULL.
                    If strnkcountry Is Nothing Then
                        .Parameters.Add("@nkcountry", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkcountry", SqlDbType.VarChar).Value = strnkcountry
                    End If
                    ' The house number has its own column, separate from addressline1, so nothing
                    ' here combines them or splits one into the other.
                    If straddresshouseno Is Nothing Then
                        .Parameters.Add("@addresshouseno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' addresshouseno sits far from the other address columns in both the
                        ' column list and the VALUES list. Moving it in one list without the other
                        ' would shift every later value by one position.
                        .Parameters.Add("@addresshouseno", SqlDbType.VarChar).Value = straddresshouseno
                    End If
                    ' languagespoken is free text; several languages arrive as one string and are
                    ' stored as one value.
                    If strlanguagespoken Is Nothing Then
                        .Parameters.Add("@languagespoken", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@languagespoken", SqlDbType.VarChar).Value = strlanguagespoken
                    End If
                    ' englishspoken is a separate text column and is not checked against
                    ' languagespoken.
                    If strenglishspoken Is Nothing Then
                        .Parameters.Add("@englishspoken", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@englishspoken", SqlDbType.VarChar).Value = strenglishspoken
                    End If
                    ' prisonhistory is stored as passed, whatever its length, subject to the
                    ' column's declared size.
                    If strprisonhistory Is Nothing Then
                        .Parameters.Add("@prisonhistory", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@prisonhistory", SqlDbType.VarChar).Value = strprisonhistory
                    End If
                    ' opensecurity is a text flag with no enforced values; Nothing gives NULL.
                    If stropensecurity Is Nothing Then
                        .Parameters.Add("@opensecurity", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@opensecurity", SqlDbType.VarChar).Value = stropensecurity
                    End If
                    ' fasttrack follows the same free-text flag pattern.
                    If strfasttrack Is Nothing Then
                        .Parameters.Add("@fasttrack", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@fasttrack", SqlDbType.VarChar).Value = strfasttrack
                    End If
                    ' The detention date follows the same DateTime range and rounding rules as the
                    ' other dates. It is not compared with the arrival date.
                    If dtdetaindate Is Nothing Then
                        .Parameters.Add("@detaindate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' The detention date uses SqlDbType.DateTime, so a time of 23:59:59.999 is
                        ' stored as midnight on the following day.
                        .Parameters.Add("@detaindate", SqlDbType.DateTime).Value = dtdetaindate
                    End If
                    ' portenforcement is free text and is not linked here to portsref.
                    If strportenforcement Is Nothing Then
                        .Parameters.Add("@portenforcement", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@portenforcement", SqlDbType.VarChar).Value = strportenforcement
                    End If
                    ' detentionplace is stored as passed and is not compared with any address
                    ' column.
                    If strdetentionplace Is Nothing Then
                        .Parameters.Add("@detentionplace", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@detentionplace", SqlDbType.VarChar).Value = strdetentionplace
                    End If
                    ' The parameter and column are both spelled detainingangency. A rename must
                    ' change the column list, the VALUES list and this Add call together, or the
                    ' server reports either a missing parameter or an unknown column.
                    If strdetainingangency Is Nothing Then
                        .Parameters.Add("@detainingangency", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@detainingangency", SqlDbType.VarChar).Value = strdetainingangency
                    End If
                    ' escortofficer and escortagency are independent text columns; an officer can
                    ' be stored with no agency.
                    If strescortofficer Is Nothing Then
                        .Parameters.Add("@escortofficer", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@escortofficer", SqlDbType.VarChar).Value = strescortofficer
                    End If
                    If strescortagency Is Nothing Then
                        .Parameters.Add("@escortagency", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@escortagency", SqlDbType.VarChar).Value = strescortagency
                    End If
                    ' stayperiod is text, so a period is stored as the caller writes it and is not
                    ' converted to a number of days or a date.
                    If strstayperiod Is Nothing Then
                        .Parameters.Add("@stayperiod", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@stayperiod", SqlDbType.VarChar).Value = strstayperiod
                    End If
                    ' movementsheet and movementref are two text columns bound from separate
                    ' arguments.
                    If strmovementsheet Is Nothing Then
                        .Parameters.Add("@movementsheet", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@movementsheet", SqlDbType.VarChar).Value = strmovementsheet
                    End If
                    ' movementref keeps any leading zeros because it is bound as VarChar.
                    If strmovementref Is Nothing Then
                        .Parameters.Add("@movementref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@movementref", SqlDbType.VarChar).Value = strmovementref
                    End If
                    ' The five identification slots are stored as fifteen independent columns.
                    ' Slots are not packed: Nothing in slot 2 with a value in slot 3 is written
                    ' exactly like that. Type, description and held for the same slot are not
                    ' checked against each other.
                    If stridenttype1 Is Nothing Then
                        ' identtype1 pairs with identdesc1 and identheld1 only by the number in
                        ' the name. All five types are bound first, then all five descriptions,
                        ' then all five held values.
                        .Parameters.Add("@identtype1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identtype1", SqlDbType.VarChar).Value = stridenttype1
                    End If
                    ' Slot 2 is bound whether or not slot 1 held a value.
                    If stridenttype2 Is Nothing Then
                        .Parameters.Add("@identtype2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identtype2", SqlDbType.VarChar).Value = stridenttype2
                    End If
                    If stridenttype3 Is Nothing Then
                        .Parameters.Add("@identtype3", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identtype3", SqlDbType.VarChar).Value = stridenttype3
                    End If
                    If stridenttype4 Is Nothing Then
                        .Parameters.Add("@identtype4", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identtype4", SqlDbType.VarChar).Value = stridenttype4
                    End If
                    If stridenttype5 Is Nothing Then
                        .Parameters.Add("@identtype5", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identtype5", SqlDbType.VarChar).Value = stridenttype5
                    End If
                    ' The descriptions follow the same Nothing-to-NULL rule as the types, one
                    ' column per slot.
                    If stridentdesc1 Is Nothing Then
                        .Parameters.Add("@identdesc1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identdesc1", SqlDbType.VarChar).Value = stridentdesc1
                    End If
                    If stridentdesc2 Is Nothing Then
                        .Parameters.Add("@identdesc2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identdesc2", SqlDbType.VarChar).Value = stridentdesc2
                    End If
                    If stridentdesc3 Is Nothing Then
                        .Parameters.Add("@identdesc3", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identdesc3", SqlDbType.VarChar).Value = stridentdesc3
                    End If
                    If stridentdesc4 Is Nothing Then
                        .Parameters.Add("@identdesc4", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identdesc4", SqlDbType.VarChar).Value = stridentdesc4
                    End If
                    If stridentdesc5 Is Nothing Then
                        .Parameters.Add("@identdesc5", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identdesc5", SqlDbType.VarChar).Value = stridentdesc5
                    End If
                    ' The held values for slots 1 to 5 are text, so any marker the caller uses is
                    ' stored verbatim.
                    If stridentheld1 Is Nothing Then
                        .Parameters.Add("@identheld1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identheld1", SqlDbType.VarChar).Value = stridentheld1
                    End If
                    If stridentheld2 Is Nothing Then
                        .Parameters.Add("@identheld2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identheld2", SqlDbType.VarChar).Value = stridentheld2
                    End If
                    If stridentheld3 Is Nothing Then
                        .Parameters.Add("@identheld3", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identheld3", SqlDbType.VarChar).Value = stridentheld3
                    End If
                    If stridentheld4 Is Nothing Then
                        .Parameters.Add("@identheld4", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identheld4", SqlDbType.VarChar).Value = stridentheld4
                    End If
                    If stridentheld5 Is Nothing Then
                        .Parameters.Add("@identheld5", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identheld5", SqlDbType.VarChar).Value = stridentheld5
                    End If
                    ' advance1 and advance2 are text columns, not amounts; they are not converted
                    ' to numbers here.
                    If stradvance1 Is Nothing Then
                        .Parameters.Add("@advance1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@advance1", SqlDbType.VarChar).Value = stradvance1
                    End If
                    If stradvance2 Is Nothing Then
                        .Parameters.Add("@advance2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@advance2", SqlDbType.VarChar).Value = stradvance2
                    End If
                    ' horef is bound as text, so leading zeros and letters in the reference are
                    ' kept.
                    If strhoref Is Nothing Then
                        .Parameters.Add("@horef", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@horef", SqlDbType.VarChar).Value = strhoref
                    End If
                    ' psimsref is a nullable Integer, unlike imsurn and leadimsurn, so only this
                    ' reference can be stored as NULL.
                    If intpsimsref Is Nothing Then
                        .Parameters.Add("@psimsref", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' A psimsref of 0 is stored as 0; only Nothing stores NULL.
                        .Parameters.Add("@psimsref", SqlDbType.Int).Value = intpsimsref
                    End If
                    ' corelocation is free text and is not checked against residencearea or
                    ' residenceroom.
                    If strcorelocation Is Nothing Then
                        .Parameters.Add("@corelocation", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@corelocation", SqlDbType.VarChar).Value = strcorelocation
                    End If
                    ' leadimsurn is a plain Integer, so it is always bound and never NULL. A 0 is
                    ' written as 0. Nothing here checks it against imsurn or against any other
                    ' row.
                    .Parameters.Add("@leadimsurn", SqlDbType.Int).Value = intleadimsurn
                    ' personalofficer is stored as passed; nothing here looks the name up
                    ' elsewhere.
                    If strpersonalofficer Is Nothing Then
                        .Parameters.Add("@personalofficer", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@personalofficer", SqlDbType.VarChar).Value = strpersonalofficer
                    End If
                    ' csra is a text value bound independently of the CSRA date, notes,
                    ' single-cell and risk-type columns further down.
                    If strcsra Is Nothing Then
                        .Parameters.Add("@csra", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csra", SqlDbType.VarChar).Value = strcsra
                    End If
                    ' csrmp is text, separate from the four CSRMP date columns that follow.
                    If strcsrmp Is Nothing Then
                        .Parameters.Add("@csrmp", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmp", SqlDbType.VarChar).Value = strcsrmp
                    End If
                    ' The CSRMP dates are each nullable on their own. No order between csrmpdate,
                    ' csrmpgov and the two review dates is enforced here.
                    If dtcsrmpdate Is Nothing Then
                        .Parameters.Add("@csrmpdate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmpdate", SqlDbType.DateTime).Value = dtcsrmpdate
                    End If
                    ' csrmpgov is a date column, while csrmpgovsignoff further down is text; the
                    ' two are bound from separate arguments.
                    If dtcsrmpgov Is Nothing Then
                        .Parameters.Add("@csrmpgov", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmpgov", SqlDbType.DateTime).Value = dtcsrmpgov
                    End If
                    ' The one-month review date is stored as passed; it is not calculated from
                    ' csrmpdate here.
                    If dtcsrmpmonthreview Is Nothing Then
                        .Parameters.Add("@csrmpmonthreview", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmpmonthreview", SqlDbType.DateTime).Value = dtcsrmpmonthreview
                    End If
                    ' The three-month review date is likewise taken as given rather than derived.
                    If dtcsrmp3monthreview Is Nothing Then
                        .Parameters.Add("@csrmp3monthreview", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmp3monthreview", SqlDbType.DateTime).Value = dtcsrmp3monthreview
                    End If
                    ' CSRA notes are long free text following the usual VarChar length rule.
                    If strcsranotes Is Nothing Then
                        .Parameters.Add("@csranotes", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csranotes", SqlDbType.VarChar).Value = strcsranotes
                    End If
                    ' loansban is a text flag; Nothing gives NULL, and any string is stored as is.
                    If strloansban Is Nothing Then
                        .Parameters.Add("@loansban", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@loansban", SqlDbType.VarChar).Value = strloansban
                    End If
                    ' biolocation is free text, not linked here to corelocation.
                    If strbiolocation Is Nothing Then
                        .Parameters.Add("@biolocation", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@biolocation", SqlDbType.VarChar).Value = strbiolocation
                    End If
                    ' oldbookref is bound as text, keeping any leading zeros.
                    If stroldbookref Is Nothing Then
                        .Parameters.Add("@oldbookref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@oldbookref", SqlDbType.VarChar).Value = stroldbookref
                    End If
                    ' csrmpgovsignoff is text, stored independently of the csrmpgov date.
                    If strcsrmpgovsignoff Is Nothing Then
                        .Parameters.Add("@csrmpgovsignoff", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmpgovsignoff", SqlDbType.VarChar).Value = strcsrmpgovsignoff
                    End If
                    ' The two next-issue dates are stored as passed. Nothing here works them out
                    ' from another date.
                    If dtvonextissuedate Is Nothing Then
                        ' vonextissuedate follows the DateTime range and rounding rules, and
                        ' Nothing leaves it NULL.
                        .Parameters.Add("@vonextissuedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@vonextissuedate", SqlDbType.DateTime).Value = dtvonextissuedate
                    End If
                    ' pvonextissuedate is independent of vonextissuedate; either can be NULL while
                    ' the other is set.
                    If dtpvonextissuedate Is Nothing Then
                        .Parameters.Add("@pvonextissuedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pvonextissuedate", SqlDbType.DateTime).Value = dtpvonextissuedate
                    End If
                    ' eyecolour2 is not defaulted from eyecolour; Nothing gives NULL.
                    If streyecolour2 Is Nothing Then
                        .Parameters.Add("@eyecolour2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@eyecolour2", SqlDbType.VarChar).Value = streyecolour2
                    End If
                    ' The smart card PIN, the card and their dates, users and disabled flag are
                    ' each nullable on their own. A PIN can be stored with no card, and the
                    ' reverse is also possible.
                    If strsmartcardpin Is Nothing Then
                        .Parameters.Add("@smartcardpin", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcardpin", SqlDbType.VarChar).Value = strsmartcardpin
                    End If
                    ' The PIN date is taken from the argument; nothing here sets it to the current
                    ' time.
                    If dtsmartcardpindate Is Nothing Then
                        .Parameters.Add("@smartcardpindate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcardpindate", SqlDbType.DateTime).Value = dtsmartcardpindate
                    End If
                    ' smartcardpinuser is stored as passed and is not filled from the connection's
                    ' login.
                    If strsmartcardpinuser Is Nothing Then
                        .Parameters.Add("@smartcardpinuser", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcardpinuser", SqlDbType.VarChar).Value = strsmartcardpinuser
                    End If
                    ' The card value is text, separate from the PIN and its date.
                    If strsmartcard Is Nothing Then
                        .Parameters.Add("@smartcard", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcard", SqlDbType.VarChar).Value = strsmartcard
                    End If
                    ' smartcarddate follows the same date rules and is not set automatically.
                    If dtsmartcarddate Is Nothing Then
                        .Parameters.Add("@smartcarddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcarddate", SqlDbType.DateTime).Value = dtsmartcarddate
                    End If
                    ' smartcarduser is independent of smartcardpinuser.
                    If strsmartcarduser Is Nothing Then
                        .Parameters.Add("@smartcarduser", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcarduser", SqlDbType.VarChar).Value = strsmartcarduser
                    End If
                    ' smartcarddisabled is a text flag with no enforced values.
                    If strsmartcarddisabled Is Nothing Then
                        .Parameters.Add("@smartcarddisabled", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcarddisabled", SqlDbType.VarChar).Value = strsmartcarddisabled
                    End If
                    ' The CSRA date and its sign-off due date are independent. The due date is not
                    ' derived from csradate here, and either may be NULL.
                    If dtcsradate Is Nothing Then
                        ' csradate is stored as passed; Nothing gives NULL.
                        .Parameters.Add("@csradate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csradate", SqlDbType.DateTime).Value = dtcsradate
                    End If
                    ' The sign-off due date may be earlier than csradate; no ordering is checked
                    ' here.
                    If dtcsrasignoffduedate Is Nothing Then
                        .Parameters.Add("@csrasignoffduedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrasignoffduedate", SqlDbType.DateTime).Value = dtcsrasignoffduedate
                    End If
                    ' The same If form as @dependencies: the string when it is not Nothing,
                    ' otherwise DBNull.Value, with CObj giving both operands a common type.
                    .Parameters.Add("@csrasinglecell", SqlDbType.VarChar).Value = If(strcsrasinglecell, CObj(DBNull.Value))
                    ' This is the last parameter, and it must match the final name in the VALUES
                    ' list; a parameter missing here is reported by the server only at
                    ' ExecuteNonQuery.
                    .Parameters.Add("@csrarisktype", SqlDbType.VarChar).Value = If(strcsrarisktype, CObj(DBNull.Value))

                    ' The row count that ExecuteNonQuery returns is discarded. Success means only
                    ' that the statement ran without error. A duplicate key or another constraint
                    ' violation arrives here as a SqlException and is wrapped below.
                    .ExecuteNonQuery()
                End With
            End Using

        Catch ex As Exception
            ' Every exception type is wrapped, including binding errors and a closed or missing
            ' connection. The original is kept as InnerException, so callers that need
            ' SqlException details such as Number must look there. For example, an inner message
            ' "Timeout expired." produces: clsinmate.Insert: Error inserting record to table
            ' "inmate": Timeout expired.
            Throw New ApplicationException("clsinmate.Insert: Error inserting record to table ""inmate"": " & ex.Message, ex)
        End Try
    End Sub

End Class
