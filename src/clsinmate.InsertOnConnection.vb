Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsinmate

    ''' <summary>
    ''' Inserts one row into the inmate table and returns the identity value the server generated
    ''' for it. The connection must already be open; this method never opens or closes it and passes
    ''' no transaction, so the insert commits on its own once ExecuteNonQuery returns. Arguments are
    ''' positional and most are String, so passing two of them in swapped order still compiles and
    ''' silently stores each value in the other's column.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal strprisonnumber As String, ByVal strsurname As String, ByVal strforenames As String, ByVal strdob As String, ByVal straddressline1 As String, ByVal straddressline2 As String, ByVal straddresstown As String, ByVal straddresscounty As String, ByVal straddresspostcode As String, ByVal strliveinmate As String, ByVal dtcreateddate As Nullable(Of DateTime), ByVal strcreatedby As String, ByVal dtarriveddate As Nullable(Of DateTime), ByVal strethnicgroup As String, ByVal strsecuritywarnings As String, ByVal strregimeflag As String, ByVal strmedicalflag As String, ByVal strmedicaltext As String, ByVal strsecuritytext As String, ByVal strresidencearea As String, ByVal intresidenceroom As Nullable(Of Int32), ByVal strcredittype As String, ByVal strreceptionnotes As String, ByVal strdischargetype As String, ByVal strdischargereason As String, ByVal dtdischargedate As Nullable(Of DateTime), ByVal strdischargeby As String, ByVal strdischargeto As String, ByVal strdischargetext As String, ByVal strdischargeproperty As String, ByVal strdischargebalances As String, ByVal intpkdbno As Nullable(Of Int32), ByVal intpkscore1 As Nullable(Of Int32), ByVal intpkscore2 As Nullable(Of Int32), ByVal intage As Nullable(Of Int32), ByVal strconvremand As String, ByVal strpkdbname As String, ByVal strinductioncompleted As String, ByVal dtinductiondate As Nullable(Of DateTime), ByVal strchildrecord As String, ByVal strconfirmpregnant As String, ByVal dtconfirmdate As Nullable(Of DateTime), ByVal strchildcare As String, ByVal strsex As String, ByVal strdependencies As String, ByVal intdependenciesnum As Int32, ByVal strothernames1 As String, ByVal strothernames2 As String, ByVal strtitle As String, ByVal strcidperson As String, ByVal strportsref As String, ByVal decheight As Nullable(Of Decimal), ByVal decweight As Nullable(Of Decimal), ByVal streyecolour As String, ByVal strhaircolour As String, ByVal straddresscountry As String, ByVal strnationality As String, ByVal strreligion As String, ByVal stroffencecategory As String, ByVal strconvictremandstatus As String, ByVal strpagerno As String, ByVal strphoneno As String, ByVal deccashonarrival As Nullable(Of Decimal), ByVal strfamilystatus As String, ByVal strfamilyadmission As String, ByVal strnksurname As String, ByVal strnkforenames As String, ByVal strnkrelationship As String, ByVal strnkpostcode As String, ByVal strnkhouseno As String, ByVal strnkaddressline1 As String, ByVal strnkaddressline2 As String, ByVal strnkcounty As String, ByVal strnktown As String, ByVal strnkcountry As String, ByVal straddresshouseno As String, ByVal strlanguagespoken As String, ByVal strenglishspoken As String, ByVal strprisonhistory As String, ByVal stropensecurity As String, ByVal strfasttrack As String, ByVal dtdetaindate As Nullable(Of DateTime), ByVal strportenforcement As String, ByVal strdetentionplace As String, ByVal strdetainingangency As String, ByVal strescortofficer As String, ByVal strescortagency As String, ByVal strstayperiod As String, ByVal strmovementsheet As String, ByVal strmovementref As String, ByVal stridenttype1 As String, ByVal stridenttype2 As String, ByVal stridenttype3 As String, ByVal stridenttype4 As String, ByVal stridenttype5 As String, ByVal stridentdesc1 As String, ByVal stridentdesc2 As String, ByVal stridentdesc3 As String, ByVal stridentdesc4 As String, ByVal stridentdesc5 As String, ByVal stridentheld1 As String, ByVal stridentheld2 As String, ByVal stridentheld3 As String, ByVal stridentheld4 As String, ByVal stridentheld5 As String, ByVal stradvance1 As String, ByVal stradvance2 As String, ByVal strhoref As String, ByVal intpsimsref As Nullable(Of Int32), ByVal strcorelocation As String, ByVal intleadimsurn As Int32, ByVal strpersonalofficer As String, ByVal strcsra As String, ByVal strcsrmp As String, ByVal dtcsrmpdate As Nullable(Of DateTime), ByVal dtcsrmpgov As Nullable(Of DateTime), ByVal dtcsrmpmonthreview As Nullable(Of DateTime), ByVal dtcsrmp3monthreview As Nullable(Of DateTime), ByVal strcsranotes As String, ByVal strloansban As String, ByVal strbiolocation As String, ByVal stroldbookref As String, ByVal strcsrmpgovsignoff As String, ByVal dtvonextissuedate As Nullable(Of DateTime), ByVal dtpvonextissuedate As Nullable(Of DateTime), ByVal streyecolour2 As String, ByVal strsmartcardpin As String, ByVal dtsmartcardpindate As Nullable(Of DateTime), ByVal strsmartcardpinuser As String, ByVal strsmartcard As String, ByVal dtsmartcarddate As Nullable(Of DateTime), ByVal strsmartcarduser As String, ByVal strsmartcarddisabled As String, ByVal dtcsradate As Nullable(Of DateTime), ByVal dtcsrasignoffduedate As Nullable(Of DateTime), ByVal strcsrasinglecell As String, ByVal strcsrarisktype As String) As Integer

        ' strSQL holds the statement text only; every value travels as a named parameter added
        ' below, so no argument text is ever spliced into the SQL.
        Dim strSQL As String
        ' Holds the INSERT command, created once per call from strSQL and the caller's connection
        ' and disposed in the inner Finally, so the command object never outlives this call, even
        ' when a parameter or the execute fails. The connection it points at is left open for the
        ' caller to manage.
        Dim insertNewRecord As SqlCommand
        ' A second, separate command on the same connection that reads back the identity. It is
        ' created only after the insert command has executed and been disposed, so the two
        ' commands are never alive together on scConnection.
        Dim getIdentity As SqlCommand
        ' NewID is assigned only by the identity query, and every failure before that point
        ' throws, so the value returned is always the new row's identity.
        Dim NewID As Int32

        ' Every failure in building, executing or reading back the identity is caught by this
        ' block and rethrown as one ApplicationException, with the original exception kept as its
        ' InnerException.
        Try

            ' Each bracketed column pairs by position with the placeholder at the same position in
            ' VALUES. A new field needs an entry in both lists plus a matching Parameters.Add
            ' below: a column without a value makes the server reject the statement, and a
            ' placeholder with no added parameter fails because the variable is undeclared.
            strSQL = "INSERT INTO [inmate] ([prisonnumber], [surname], [forenames], [dob], [addressline1], " & _
            "[addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], " & _
            "[arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], " & _
            "[residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], " & _
            "[dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], " & _
            "[age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], " & _
            "[childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], " & _
            "[height], [weight], [eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], " & _
            "[convictremandstatus], [pagerno], [phoneno], [cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], " & _
            "[nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " & _
            "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], " & _
            "[portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], " & _
            "[movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], " & _
            "[identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], " & _
            "[horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], " & _
            "[csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype]) " & _
            "VALUES (@prisonnumber, @surname, @forenames, @dob, @addressline1, @addressline2, @addresstown, @addresscounty, " & _
            "@addresspostcode, @liveinmate, @createddate, @createdby, @arriveddate, @ethnicgroup, @securitywarnings, @regimeflag, " & _
            "@medicalflag, @medicaltext, @securitytext, @residencearea, @residenceroom, @credittype, @receptionnotes, @dischargetype, " & _
            "@dischargereason, @dischargedate, @dischargeby, @dischargeto, @dischargetext, @dischargeproperty, @dischargebalances, " & _
            "@pkdbno, @pkscore1, @pkscore2, @age, @convremand, @pkdbname, @inductioncompleted, @inductiondate, @childrecord, @confirmpregnant, " & _
            "@confirmdate, @childcare, @sex, @dependencies, @dependenciesnum, @othernames1, @othernames2, @title, @cidperson, @portsref, @height, " & _
            "@weight, @eyecolour, @haircolour, @addresscountry, @nationality, @religion, @offencecategory, @convictremandstatus, @pagerno, @phoneno, " & _
            "@cashonarrival, @familystatus, @familyadmission, @nksurname, @nkforenames, @nkrelationship, @nkpostcode, @nkhouseno, @nkaddressline1, " & _
            "@nkaddressline2, @nkcounty, @nktown, @nkcountry, @addresshouseno, @languagespoken, @englishspoken, @prisonhistory, @opensecurity, " & _
            "@fasttrack, @detaindate, @portenforcement, @detentionplace, @detainingangency, @escortofficer, @escortagency, @stayperiod, @movementsheet, " & _
            "@movementref, @identtype1, @identtype2, @identtype3, @identtype4, @identtype5, @identdesc1, @identdesc2, @identdesc3, @identdesc4, @identdesc5, " & _
            "@identheld1, @identheld2, @identheld3, @identheld4, @identheld5, @advance1, @advance2, @horef, @psimsref, @corelocation, @leadimsurn, " & _
            "@personalofficer, @csra, @csrmp, @csrmpdate, @csrmpgov, @csrmpmonthreview, @csrmp3monthreview, @csranotes, @loansban, @biolocation, @oldbookref, @csrmpgovsignoff, @vonextissuedate, @pvonextissuedate, @eyecolour2, @smartcardpin, @smartcardpindate, @smartcardpinuser, @smartcard, @smartcarddate, @smartcarduser, @smartcarddisabled, @csradate, @csrasignoffduedate, @csrasinglecell, @csrarisktype)"

            ' The command is bound to the caller's connection, and the identity query below must
            ' use that same connection for @@Identity to see this insert.
            insertNewRecord = New SqlCommand(strSQL, scConnection)

            ' The inner Try/Finally disposes the command whether a Parameters.Add or the execute
            ' throws; the exception still reaches the outer Catch afterwards.
            Try
                ' add parameter values

                ' if @strprisonnumber is null add null to parameter value
                ' otherwise add @strprisonnumber to parameter value
                If strprisonnumber Is Nothing Then
                    ' SqlClient treats a parameter whose Value is Nothing as not supplied and
                    ' fails the command, so Nothing is turned into DBNull.Value to store NULL. An
                    ' empty string is not Nothing and is stored as an empty string. Parameters
                    ' match placeholders by name, so the order of the Add calls does not matter.
                    insertNewRecord.Parameters.Add("@prisonnumber", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    ' Add(name, SqlDbType) fixes the parameter type up front and returns the new
                    ' SqlParameter, which is why Value can be set in the same statement. The
                    ' provider therefore never infers the type from the value, and a String here
                    ' is always sent as VarChar, whatever characters it holds.
                    insertNewRecord.Parameters.Add("@prisonnumber", SqlDbType.VarChar).Value = strprisonnumber
                End If

                ' Every nullable argument below follows this If/Else shape: exactly one branch
                ' runs, so each placeholder name is added to Parameters once, either with the
                ' value or with DBNull.Value. When adding a field, keep the name identical in both
                ' branches and in the VALUES list, because a mismatch in one branch only surfaces
                ' on calls that take that branch.
                If strsurname Is Nothing Then
                    ' The parameter keeps its VarChar type even when its value is DBNull.Value, so
                    ' the server receives a typed NULL for this column rather than an untyped one.
                    insertNewRecord.Parameters.Add("@surname", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    ' VarChar is a non-Unicode type with no size given, so the length is taken
                    ' from the string and the text is converted to the column's code page on the
                    ' way in.
                    insertNewRecord.Parameters.Add("@surname", SqlDbType.VarChar).Value = strsurname
                End If

                ' Forenames travel as one string. This method does not split, trim or change the
                ' case of the names, so leading, trailing or doubled spaces reach the server
                ' exactly as the caller passed them.
                If strforenames Is Nothing Then
                    insertNewRecord.Parameters.Add("@forenames", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    ' Surname and forenames are bound independently, so a row can be stored with a
                    ' surname and NULL forenames, or the reverse, without any check here.
                    insertNewRecord.Parameters.Add("@forenames", SqlDbType.VarChar).Value = strforenames
                End If

                ' Because dob is typed as String and not Nullable(Of DateTime), it takes the
                ' VarChar path like the name fields. The DateTime range failure that can arise for
                ' createddate and the other date arguments can never be raised by this argument.
                If strdob Is Nothing Then
                    insertNewRecord.Parameters.Add("@dob", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    ' The date of birth goes in as text exactly as the caller formatted it; this
                    ' method neither parses nor checks it as a date.
                    insertNewRecord.Parameters.Add("@dob", SqlDbType.VarChar).Value = strdob
                End If

                ' The two address lines, town, county and postcode are five independent arguments.
                ' Any subset may be Nothing, and each missing one becomes NULL in its own column
                ' without affecting the others. The house number and country for this address are
                ' bound further down, among the later fields.
                If straddressline1 Is Nothing Then
                    insertNewRecord.Parameters.Add("@addressline1", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@addressline1", SqlDbType.VarChar).Value = straddressline1
                End If

                If straddressline2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@addressline2", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@addressline2", SqlDbType.VarChar).Value = straddressline2
                End If

                If straddresstown Is Nothing Then
                    insertNewRecord.Parameters.Add("@addresstown", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@addresstown", SqlDbType.VarChar).Value = straddresstown
                End If

                If straddresscounty Is Nothing Then
                    insertNewRecord.Parameters.Add("@addresscounty", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@addresscounty", SqlDbType.VarChar).Value = straddresscounty
                End If

                ' The postcode is sent as given, with no change of case or spacing, so a
                ' lower-case and an upper-case spelling of the same code are stored as different
                ' strings.
                If straddresspostcode Is Nothing Then
                    insertNewRecord.Parameters.Add("@addresspostcode", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@addresspostcode", SqlDbType.VarChar).Value = straddresspostcode
                End If

                ' liveinmate is a String, not a Boolean, so whatever marker the caller passes is
                ' stored verbatim. Nothing here restricts it to a fixed set of values, and Nothing
                ' stores NULL rather than a default.
                If strliveinmate Is Nothing Then
                    insertNewRecord.Parameters.Add("@liveinmate", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@liveinmate", SqlDbType.VarChar).Value = strliveinmate
                End If

                If dtcreateddate Is Nothing Then
                    ' For a Nullable(Of DateTime) argument, Is Nothing is true when it has no
                    ' value. A present value is sent as the plain DateTime.
                    insertNewRecord.Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' SqlDbType.DateTime covers a narrower range than .NET DateTime, so a value
                    ' such as DateTime.MinValue makes the execute fail, and that failure surfaces
                    ' as the ApplicationException below.
                    insertNewRecord.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                End If

                ' Because every column is named in the INSERT list, a default defined on the table
                ' for this or any other column is not applied: passing Nothing writes an explicit
                ' NULL. createdby and createddate are also independent, and neither is filled in
                ' automatically by this method.
                If strcreatedby Is Nothing Then
                    insertNewRecord.Parameters.Add("@createdby", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@createdby", SqlDbType.VarChar).Value = strcreatedby
                End If

                ' When dtarriveddate has a value, it is boxed as a plain DateTime.
                ' SqlDbType.DateTime keeps time only in steps of about 1/300 second, so
                ' 09:00:00.001 is stored as 09:00:00.000. The DateTime's Kind is not sent, so no
                ' time-zone conversion happens on the way in.
                If dtarriveddate Is Nothing Then
                    insertNewRecord.Parameters.Add("@arriveddate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@arriveddate", SqlDbType.DateTime).Value = dtarriveddate
                End If

                ' ethnicgroup is free text. This method does no lookup or validation against a
                ' list, so any spelling the caller passes becomes the stored value.
                If strethnicgroup Is Nothing Then
                    insertNewRecord.Parameters.Add("@ethnicgroup", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@ethnicgroup", SqlDbType.VarChar).Value = strethnicgroup
                End If

                ' securitywarnings, and the medical and security texts that follow, go in as
                ' VarChar text. Whether a long text fits is decided by the column's declared
                ' length when the server stores the row, not by this method.
                If strsecuritywarnings Is Nothing Then
                    insertNewRecord.Parameters.Add("@securitywarnings", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@securitywarnings", SqlDbType.VarChar).Value = strsecuritywarnings
                End If

                ' regimeflag and medicalflag are stored as whatever text the caller chose. The two
                ' flags are not checked against each other, or against medicaltext and
                ' securitytext below, so a flag with no text, or text with no flag, is written as
                ' passed.
                If strregimeflag Is Nothing Then
                    insertNewRecord.Parameters.Add("@regimeflag", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@regimeflag", SqlDbType.VarChar).Value = strregimeflag
                End If

                If strmedicalflag Is Nothing Then
                    insertNewRecord.Parameters.Add("@medicalflag", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@medicalflag", SqlDbType.VarChar).Value = strmedicalflag
                End If

                If strmedicaltext Is Nothing Then
                    insertNewRecord.Parameters.Add("@medicaltext", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@medicaltext", SqlDbType.VarChar).Value = strmedicaltext
                End If

                If strsecuritytext Is Nothing Then
                    insertNewRecord.Parameters.Add("@securitytext", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@securitytext", SqlDbType.VarChar).Value = strsecuritytext
                End If

                ' residencearea is text while residenceroom below is a Nullable(Of Int32). An area
                ' can therefore be stored with a NULL room, but a room value must be a whole
                ' number, because the parameter type admits nothing else.
                If strresidencearea Is Nothing Then
                    insertNewRecord.Parameters.Add("@residencearea", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@residencearea", SqlDbType.VarChar).Value = strresidencearea
                End If

                If intresidenceroom Is Nothing Then
                    ' A missing room number stores NULL, which is distinct from a room number of
                    ' 0; 0 is sent as 0.
                    insertNewRecord.Parameters.Add("@residenceroom", SqlDbType.Int).Value = DBNull.Value
                Else
                    ' A present room number is boxed as an Int32 and sent unchanged. Negative
                    ' values are not rejected here, so -1 would be stored as -1.
                    insertNewRecord.Parameters.Add("@residenceroom", SqlDbType.Int).Value = intresidenceroom
                End If

                ' credittype and receptionnotes are optional text with no link to each other or to
                ' the fields around them. Each becomes NULL only when its own argument is Nothing.
                If strcredittype Is Nothing Then
                    insertNewRecord.Parameters.Add("@credittype", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@credittype", SqlDbType.VarChar).Value = strcredittype
                End If

                If strreceptionnotes Is Nothing Then
                    insertNewRecord.Parameters.Add("@receptionnotes", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@receptionnotes", SqlDbType.VarChar).Value = strreceptionnotes
                End If

                If strdischargetype Is Nothing Then
                    insertNewRecord.Parameters.Add("@dischargetype", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@dischargetype", SqlDbType.VarChar).Value = strdischargetype
                End If

                If strdischargereason Is Nothing Then
                    insertNewRecord.Parameters.Add("@dischargereason", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@dischargereason", SqlDbType.VarChar).Value = strdischargereason
                End If

                ' Discharge fields are written in the same row as the reception data. Any of them
                ' left as Nothing stores NULL, and the method does not require the discharge
                ' fields to be filled together.
                If dtdischargedate Is Nothing Then
                    ' Passing Nothing for every discharge argument leaves the whole discharge
                    ' group as NULL in the new row, because each one is bound separately.
                    insertNewRecord.Parameters.Add("@dischargedate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' A discharge date earlier than dtarriveddate is not rejected. The two dates
                    ' are bound as unrelated parameters, and the only date check anywhere in this
                    ' method is the server's range limit for SqlDbType.DateTime.
                    insertNewRecord.Parameters.Add("@dischargedate", SqlDbType.DateTime).Value = dtdischargedate
                End If

                If strdischargeby Is Nothing Then
                    insertNewRecord.Parameters.Add("@dischargeby", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@dischargeby", SqlDbType.VarChar).Value = strdischargeby
                End If

                If strdischargeto Is Nothing Then
                    insertNewRecord.Parameters.Add("@dischargeto", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@dischargeto", SqlDbType.VarChar).Value = strdischargeto
                End If

                If strdischargetext Is Nothing Then
                    insertNewRecord.Parameters.Add("@dischargetext", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@dischargetext", SqlDbType.VarChar).Value = strdischargetext
                End If

                If strdischargeproperty Is Nothing Then
                    insertNewRecord.Parameters.Add("@dischargeproperty", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    ' dischargeproperty and dischargebalances are Strings, so any amounts they
                    ' contain travel as text. This differs from cashonarrival further down, which
                    ' is bound as a Decimal.
                    insertNewRecord.Parameters.Add("@dischargeproperty", SqlDbType.VarChar).Value = strdischargeproperty
                End If

                If strdischargebalances Is Nothing Then
                    insertNewRecord.Parameters.Add("@dischargebalances", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@dischargebalances", SqlDbType.VarChar).Value = strdischargebalances
                End If

                ' The three Int32 values here are independent. Each one stores NULL only when its
                ' own argument has no value, and nothing here relates one score to another.
                If intpkdbno Is Nothing Then
                    ' pkdbno is an Int32, while pkdbname further down is a String. They go into
                    ' separate columns, and nothing here checks that one corresponds to the other.
                    insertNewRecord.Parameters.Add("@pkdbno", SqlDbType.Int).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@pkdbno", SqlDbType.Int).Value = intpkdbno
                End If

                If intpkscore1 Is Nothing Then
                    insertNewRecord.Parameters.Add("@pkscore1", SqlDbType.Int).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@pkscore1", SqlDbType.Int).Value = intpkscore1
                End If

                If intpkscore2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@pkscore2", SqlDbType.Int).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@pkscore2", SqlDbType.Int).Value = intpkscore2
                End If

                ' Age has no lower or upper bound here. 0 is stored as 0, a negative number is
                ' stored as given, and only an argument with no value becomes NULL.
                If intage Is Nothing Then
                    insertNewRecord.Parameters.Add("@age", SqlDbType.Int).Value = DBNull.Value
                Else
                    ' Age is taken as given and is not derived from the date of birth here, so the
                    ' two columns can disagree if the caller passes inconsistent values.
                    insertNewRecord.Parameters.Add("@age", SqlDbType.Int).Value = intage
                End If

                ' convremand here and convictremandstatus further down are two separate String
                ' arguments bound to two separate columns. This method copies neither into the
                ' other, so the caller must supply each one it wants stored.
                If strconvremand Is Nothing Then
                    insertNewRecord.Parameters.Add("@convremand", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@convremand", SqlDbType.VarChar).Value = strconvremand
                End If

                If strpkdbname Is Nothing Then
                    insertNewRecord.Parameters.Add("@pkdbname", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@pkdbname", SqlDbType.VarChar).Value = strpkdbname
                End If

                ' inductioncompleted and inductiondate are bound independently, so a completed
                ' marker with no date, or a date with no marker, is stored exactly as passed.
                If strinductioncompleted Is Nothing Then
                    insertNewRecord.Parameters.Add("@inductioncompleted", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@inductioncompleted", SqlDbType.VarChar).Value = strinductioncompleted
                End If

                If dtinductiondate Is Nothing Then
                    insertNewRecord.Parameters.Add("@inductiondate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@inductiondate", SqlDbType.DateTime).Value = dtinductiondate
                End If

                If strchildrecord Is Nothing Then
                    insertNewRecord.Parameters.Add("@childrecord", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@childrecord", SqlDbType.VarChar).Value = strchildrecord
                End If

                ' confirmpregnant and confirmdate are independent, like the induction pair above:
                ' the date is not required when the text is given, and the text is not required
                ' when the date is given.
                If strconfirmpregnant Is Nothing Then
                    insertNewRecord.Parameters.Add("@confirmpregnant", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@confirmpregnant", SqlDbType.VarChar).Value = strconfirmpregnant
                End If

                If dtconfirmdate Is Nothing Then
                    insertNewRecord.Parameters.Add("@confirmdate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@confirmdate", SqlDbType.DateTime).Value = dtconfirmdate
                End If

                If strchildcare Is Nothing Then
                    insertNewRecord.Parameters.Add("@childcare", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@childcare", SqlDbType.VarChar).Value = strchildcare
                End If

                ' sex is a free-text VarChar. No particular codes are enforced, and Nothing
                ' becomes NULL.
                If strsex Is Nothing Then
                    insertNewRecord.Parameters.Add("@sex", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@sex", SqlDbType.VarChar).Value = strsex
                End If

                ' The binary If returns strdependencies when it is not Nothing and DBNull.Value
                ' otherwise. CObj gives both operands the common type Object, so the result can be
                ' assigned to Value. The outcome matches the If/Else blocks used elsewhere:
                ' Nothing stores NULL, and any other string, empty or not, is stored as given.
                insertNewRecord.Parameters.Add("@dependencies", SqlDbType.VarChar).Value = If(strdependencies, CObj(DBNull.Value))
                ' intdependenciesnum is a plain Int32, so this column always receives a number; a
                ' caller with no count stores 0, never NULL.
                insertNewRecord.Parameters.Add("@dependenciesnum", SqlDbType.Int).Value = intdependenciesnum

                ' othernames1 and othernames2 are two fixed slots, and there is no parameter for a
                ' third. Filling slot 2 while leaving slot 1 as Nothing stores NULL in slot 1 and
                ' the value in slot 2; nothing moves a value between slots.
                If strothernames1 Is Nothing Then
                    insertNewRecord.Parameters.Add("@othernames1", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@othernames1", SqlDbType.VarChar).Value = strothernames1
                End If

                If strothernames2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@othernames2", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@othernames2", SqlDbType.VarChar).Value = strothernames2
                End If

                ' title is stored as given and is independent of sex above; nothing here derives
                ' one from the other.
                If strtitle Is Nothing Then
                    insertNewRecord.Parameters.Add("@title", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@title", SqlDbType.VarChar).Value = strtitle
                End If

                ' cidperson and portsref are passed through as opaque text references. This method
                ' neither formats nor checks them, so leading zeros or spaces the caller includes
                ' are kept.
                If strcidperson Is Nothing Then
                    insertNewRecord.Parameters.Add("@cidperson", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@cidperson", SqlDbType.VarChar).Value = strcidperson
                End If

                If strportsref Is Nothing Then
                    insertNewRecord.Parameters.Add("@portsref", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@portsref", SqlDbType.VarChar).Value = strportsref
                End If

                If decheight Is Nothing Then
                    ' Precision and scale are not set on this Decimal parameter, so SqlClient
                    ' takes them from the value itself. For example, 1.85 is sent with scale 2.
                    insertNewRecord.Parameters.Add("@height", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    ' A present height is boxed as a Decimal and sent unchanged. Any fitting to
                    ' the column's own precision and scale is done by the server when it stores
                    ' the value, not here.
                    insertNewRecord.Parameters.Add("@height", SqlDbType.Decimal).Value = decheight
                End If

                ' Height and weight carry no unit in this method, so whatever unit the caller uses
                ' is what the columns hold. Either one may be NULL without the other.
                If decweight Is Nothing Then
                    insertNewRecord.Parameters.Add("@weight", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@weight", SqlDbType.Decimal).Value = decweight
                End If

                ' eyecolour here and eyecolour2 further down are separate columns. Passing the
                ' same text to both is allowed, and nothing copies one into the other.
                If streyecolour Is Nothing Then
                    insertNewRecord.Parameters.Add("@eyecolour", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@eyecolour", SqlDbType.VarChar).Value = streyecolour
                End If

                If strhaircolour Is Nothing Then
                    insertNewRecord.Parameters.Add("@haircolour", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@haircolour", SqlDbType.VarChar).Value = strhaircolour
                End If

                ' addresscountry belongs with the address arguments near the top but is bound
                ' here. Its column and its placeholder sit at the same relative position in the
                ' two lists, which is what keeps the positional pairing correct.
                If straddresscountry Is Nothing Then
                    insertNewRecord.Parameters.Add("@addresscountry", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@addresscountry", SqlDbType.VarChar).Value = straddresscountry
                End If

                ' nationality and addresscountry are independent; a value in one does not fill the
                ' other.
                If strnationality Is Nothing Then
                    insertNewRecord.Parameters.Add("@nationality", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nationality", SqlDbType.VarChar).Value = strnationality
                End If

                If strreligion Is Nothing Then
                    insertNewRecord.Parameters.Add("@religion", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@religion", SqlDbType.VarChar).Value = strreligion
                End If

                ' offencecategory is stored as free text. No category list is consulted, and the
                ' value is not related to convictremandstatus, which is bound next.
                If stroffencecategory Is Nothing Then
                    insertNewRecord.Parameters.Add("@offencecategory", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@offencecategory", SqlDbType.VarChar).Value = stroffencecategory
                End If

                If strconvictremandstatus Is Nothing Then
                    insertNewRecord.Parameters.Add("@convictremandstatus", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@convictremandstatus", SqlDbType.VarChar).Value = strconvictremandstatus
                End If

                ' pagerno and phoneno are Strings, so leading zeros and symbols such as + or
                ' spaces survive, which an integer parameter would not keep.
                If strpagerno Is Nothing Then
                    insertNewRecord.Parameters.Add("@pagerno", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@pagerno", SqlDbType.VarChar).Value = strpagerno
                End If

                If strphoneno Is Nothing Then
                    insertNewRecord.Parameters.Add("@phoneno", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@phoneno", SqlDbType.VarChar).Value = strphoneno
                End If

                ' A missing amount stores NULL, while an amount of 0 is sent as 0, so the two
                ' cases stay distinguishable in the table.
                If deccashonarrival Is Nothing Then
                    ' cashonarrival is a Decimal rather than a Double, so an amount such as 0.10
                    ' is sent exactly, with no binary rounding. Negative amounts are not rejected
                    ' here.
                    insertNewRecord.Parameters.Add("@cashonarrival", SqlDbType.Decimal).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@cashonarrival", SqlDbType.Decimal).Value = deccashonarrival
                End If

                ' familystatus and familyadmission are independent text values; each becomes NULL
                ' only when its own argument is Nothing.
                If strfamilystatus Is Nothing Then
                    insertNewRecord.Parameters.Add("@familystatus", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@familystatus", SqlDbType.VarChar).Value = strfamilystatus
                End If

                If strfamilyadmission Is Nothing Then
                    insertNewRecord.Parameters.Add("@familyadmission", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@familyadmission", SqlDbType.VarChar).Value = strfamilyadmission
                End If

                ' The next-of-kin fields are each optional on their own. A surname without an
                ' address, or the reverse, is stored as given.
                If strnksurname Is Nothing Then
                    ' Each next-of-kin argument maps to its own nk column, and none is taken from
                    ' the inmate's address arguments. A next of kin at the same address therefore
                    ' has to be passed separately by the caller.
                    insertNewRecord.Parameters.Add("@nksurname", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nksurname", SqlDbType.VarChar).Value = strnksurname
                End If

                If strnkforenames Is Nothing Then
                    insertNewRecord.Parameters.Add("@nkforenames", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nkforenames", SqlDbType.VarChar).Value = strnkforenames
                End If

                If strnkrelationship Is Nothing Then
                    insertNewRecord.Parameters.Add("@nkrelationship", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nkrelationship", SqlDbType.VarChar).Value = strnkrelationship
                End If

                ' nkpostcode and nkhouseno are Strings, so a house number with a letter suffix
                ' keeps that letter.
                If strnkpostcode Is Nothing Then
                    insertNewRecord.Parameters.Add("@nkpostcode", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nkpostcode", SqlDbType.VarChar).Value = strnkpostcode
                End If

                If strnkhouseno Is Nothing Then
                    insertNewRecord.Parameters.Add("@nkhouseno", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nkhouseno", SqlDbType.VarChar).Value = strnkhouseno
                End If

                If strnkaddressline1 Is Nothing Then
                    insertNewRecord.Parameters.Add("@nkaddressline1", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nkaddressline1", SqlDbType.VarChar).Value = strnkaddressline1
                End If

                If strnkaddressline2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@nkaddressline2", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nkaddressline2", SqlDbType.VarChar).Value = strnkaddressline2
                End If

                If strnkcounty Is Nothing Then
                    insertNewRecord.Parameters.Add("@nkcounty", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nkcounty", SqlDbType.VarChar).Value = strnkcounty
                End If

                If strnktown Is Nothing Then
                    insertNewRecord.Parameters.Add("@nktown", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nktown", SqlDbType.VarChar).Value = strnktown
                End If

                If strnkcountry Is Nothing Then
                    insertNewRecord.Parameters.Add("@nkcountry", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@nkcountry", SqlDbType.VarChar).Value = strnkcountry
                End If

                ' addresshouseno, unlike nkhouseno above, goes to the column without the nk
                ' prefix. Its column and placeholder both come right after nkcountry in the two
                ' lists, so the positional pairing still holds.
                If straddresshouseno Is Nothing Then
                    insertNewRecord.Parameters.Add("@addresshouseno", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@addresshouseno", SqlDbType.VarChar).Value = straddresshouseno
                End If

                ' languagespoken and englishspoken are separate text columns, and nothing here
                ' derives the second from the first.
                If strlanguagespoken Is Nothing Then
                    insertNewRecord.Parameters.Add("@languagespoken", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@languagespoken", SqlDbType.VarChar).Value = strlanguagespoken
                End If

                If strenglishspoken Is Nothing Then
                    insertNewRecord.Parameters.Add("@englishspoken", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@englishspoken", SqlDbType.VarChar).Value = strenglishspoken
                End If

                ' prisonhistory, opensecurity and fasttrack are stored as the caller's text, with
                ' no relation enforced between them.
                If strprisonhistory Is Nothing Then
                    insertNewRecord.Parameters.Add("@prisonhistory", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@prisonhistory", SqlDbType.VarChar).Value = strprisonhistory
                End If

                If stropensecurity Is Nothing Then
                    insertNewRecord.Parameters.Add("@opensecurity", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@opensecurity", SqlDbType.VarChar).Value = stropensecurity
                End If

                If strfasttrack Is Nothing Then
                    insertNewRecord.Parameters.Add("@fasttrack", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@fasttrack", SqlDbType.VarChar).Value = strfasttrack
                End If

                ' detaindate is a Nullable(Of DateTime), while stayperiod below is a String. No
                ' period is computed from any dates here; each value is stored as passed.
                If dtdetaindate Is Nothing Then
                    insertNewRecord.Parameters.Add("@detaindate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@detaindate", SqlDbType.DateTime).Value = dtdetaindate
                End If

                If strportenforcement Is Nothing Then
                    insertNewRecord.Parameters.Add("@portenforcement", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@portenforcement", SqlDbType.VarChar).Value = strportenforcement
                End If

                If strdetentionplace Is Nothing Then
                    insertNewRecord.Parameters.Add("@detentionplace", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@detentionplace", SqlDbType.VarChar).Value = strdetentionplace
                End If

                ' The placeholder @detainingangency, the column [detainingangency] and the name
                ' given to Add are spelled identically. The Add call must use that exact spelling
                ' for the placeholder to find its value.
                If strdetainingangency Is Nothing Then
                    insertNewRecord.Parameters.Add("@detainingangency", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@detainingangency", SqlDbType.VarChar).Value = strdetainingangency
                End If

                ' escortofficer and escortagency are independent, so either may be NULL while the
                ' other holds text.
                If strescortofficer Is Nothing Then
                    insertNewRecord.Parameters.Add("@escortofficer", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@escortofficer", SqlDbType.VarChar).Value = strescortofficer
                End If

                If strescortagency Is Nothing Then
                    insertNewRecord.Parameters.Add("@escortagency", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@escortagency", SqlDbType.VarChar).Value = strescortagency
                End If

                If strstayperiod Is Nothing Then
                    insertNewRecord.Parameters.Add("@stayperiod", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@stayperiod", SqlDbType.VarChar).Value = strstayperiod
                End If

                ' movementsheet and movementref are separate text values; nothing links one to the
                ' other.
                If strmovementsheet Is Nothing Then
                    insertNewRecord.Parameters.Add("@movementsheet", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@movementsheet", SqlDbType.VarChar).Value = strmovementsheet
                End If

                If strmovementref Is Nothing Then
                    insertNewRecord.Parameters.Add("@movementref", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@movementref", SqlDbType.VarChar).Value = strmovementref
                End If

                ' Identification slots 1 to 5 for type, description and held are separate
                ' parameters. Nothing here requires a slot's type, description and held value to
                ' be filled together or in order.
                If stridenttype1 Is Nothing Then
                    ' An empty slot in the middle, such as type 2 left as Nothing while type 3 is
                    ' filled, stores NULL in slot 2 and the value in slot 3. Nothing shifts later
                    ' slots down to close the gap.
                    insertNewRecord.Parameters.Add("@identtype1", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identtype1", SqlDbType.VarChar).Value = stridenttype1
                End If

                If stridenttype2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identtype2", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identtype2", SqlDbType.VarChar).Value = stridenttype2
                End If

                If stridenttype3 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identtype3", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identtype3", SqlDbType.VarChar).Value = stridenttype3
                End If

                If stridenttype4 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identtype4", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identtype4", SqlDbType.VarChar).Value = stridenttype4
                End If

                If stridenttype5 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identtype5", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identtype5", SqlDbType.VarChar).Value = stridenttype5
                End If

                ' Each description goes to the column with the same slot number as its argument,
                ' so the caller's slot numbering is what pairs a description with its type.
                If stridentdesc1 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identdesc1", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identdesc1", SqlDbType.VarChar).Value = stridentdesc1
                End If

                If stridentdesc2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identdesc2", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identdesc2", SqlDbType.VarChar).Value = stridentdesc2
                End If

                If stridentdesc3 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identdesc3", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identdesc3", SqlDbType.VarChar).Value = stridentdesc3
                End If

                If stridentdesc4 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identdesc4", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identdesc4", SqlDbType.VarChar).Value = stridentdesc4
                End If

                If stridentdesc5 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identdesc5", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identdesc5", SqlDbType.VarChar).Value = stridentdesc5
                End If

                ' The held values are Strings too, so whatever marker the caller uses is stored
                ' verbatim for each slot.
                If stridentheld1 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identheld1", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identheld1", SqlDbType.VarChar).Value = stridentheld1
                End If

                If stridentheld2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identheld2", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identheld2", SqlDbType.VarChar).Value = stridentheld2
                End If

                If stridentheld3 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identheld3", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identheld3", SqlDbType.VarChar).Value = stridentheld3
                End If

                If stridentheld4 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identheld4", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identheld4", SqlDbType.VarChar).Value = stridentheld4
                End If

                If stridentheld5 Is Nothing Then
                    insertNewRecord.Parameters.Add("@identheld5", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@identheld5", SqlDbType.VarChar).Value = stridentheld5
                End If

                ' advance1 and advance2 are two fixed text slots. Any amount passed here travels
                ' as text, unlike the Decimal cash value above.
                If stradvance1 Is Nothing Then
                    insertNewRecord.Parameters.Add("@advance1", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@advance1", SqlDbType.VarChar).Value = stradvance1
                End If

                If stradvance2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@advance2", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@advance2", SqlDbType.VarChar).Value = stradvance2
                End If

                ' horef is an opaque text reference, stored as given.
                If strhoref Is Nothing Then
                    insertNewRecord.Parameters.Add("@horef", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@horef", SqlDbType.VarChar).Value = strhoref
                End If

                ' This reference is nullable and stores NULL when absent. The lead reference a few
                ' lines below is a plain Int32 and cannot be NULL.
                If intpsimsref Is Nothing Then
                    insertNewRecord.Parameters.Add("@psimsref", SqlDbType.Int).Value = DBNull.Value
                Else
                    ' A present value is boxed as an Int32. psimsref is not checked against
                    ' leadimsurn, and each goes to its own column.
                    insertNewRecord.Parameters.Add("@psimsref", SqlDbType.Int).Value = intpsimsref
                End If

                ' corelocation and residencearea are independent text columns, and nothing here
                ' derives one from the other.
                If strcorelocation Is Nothing Then
                    insertNewRecord.Parameters.Add("@corelocation", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@corelocation", SqlDbType.VarChar).Value = strcorelocation
                End If

                ' Always sent as a number because the argument is a non-nullable Int32; 0 is
                ' stored as 0.
                insertNewRecord.Parameters.Add("@leadimsurn", SqlDbType.Int).Value = intleadimsurn

                ' personalofficer is free text, stored as given.
                If strpersonalofficer Is Nothing Then
                    insertNewRecord.Parameters.Add("@personalofficer", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@personalofficer", SqlDbType.VarChar).Value = strpersonalofficer
                End If

                ' csra and csrmp are text values, while their dates below are DateTime parameters.
                ' A text value can be stored with no date, and the reverse.
                If strcsra Is Nothing Then
                    insertNewRecord.Parameters.Add("@csra", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csra", SqlDbType.VarChar).Value = strcsra
                End If

                If strcsrmp Is Nothing Then
                    insertNewRecord.Parameters.Add("@csrmp", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csrmp", SqlDbType.VarChar).Value = strcsrmp
                End If

                ' Each of the review and governance dates is stored independently. No ordering
                ' between them, such as review after plan date, is checked here.
                If dtcsrmpdate Is Nothing Then
                    ' Each of these DateTime values is subject to the same server range and
                    ' 1/300-second rounding as the other date parameters.
                    insertNewRecord.Parameters.Add("@csrmpdate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csrmpdate", SqlDbType.DateTime).Value = dtcsrmpdate
                End If

                If dtcsrmpgov Is Nothing Then
                    insertNewRecord.Parameters.Add("@csrmpgov", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csrmpgov", SqlDbType.DateTime).Value = dtcsrmpgov
                End If

                ' Both review dates are passed in by the caller. Neither is calculated from
                ' csrmpdate here, so the stored reviews are exactly the dates supplied, or NULL.
                If dtcsrmpmonthreview Is Nothing Then
                    insertNewRecord.Parameters.Add("@csrmpmonthreview", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csrmpmonthreview", SqlDbType.DateTime).Value = dtcsrmpmonthreview
                End If

                If dtcsrmp3monthreview Is Nothing Then
                    insertNewRecord.Parameters.Add("@csrmp3monthreview", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csrmp3monthreview", SqlDbType.DateTime).Value = dtcsrmp3monthreview
                End If

                ' csranotes is free text, bound separately from the csra value above.
                If strcsranotes Is Nothing Then
                    insertNewRecord.Parameters.Add("@csranotes", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csranotes", SqlDbType.VarChar).Value = strcsranotes
                End If

                ' loansban is a text marker, stored as passed and checked against nothing.
                If strloansban Is Nothing Then
                    insertNewRecord.Parameters.Add("@loansban", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@loansban", SqlDbType.VarChar).Value = strloansban
                End If

                If strbiolocation Is Nothing Then
                    insertNewRecord.Parameters.Add("@biolocation", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@biolocation", SqlDbType.VarChar).Value = strbiolocation
                End If

                ' oldbookref is an opaque text reference, stored as given.
                If stroldbookref Is Nothing Then
                    insertNewRecord.Parameters.Add("@oldbookref", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@oldbookref", SqlDbType.VarChar).Value = stroldbookref
                End If

                ' csrmpgovsignoff is text while csrmpgov above is a date. The two are bound
                ' independently, so a sign-off can be stored without its date.
                If strcsrmpgovsignoff Is Nothing Then
                    insertNewRecord.Parameters.Add("@csrmpgovsignoff", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csrmpgovsignoff", SqlDbType.VarChar).Value = strcsrmpgovsignoff
                End If

                ' vonextissuedate and pvonextissuedate are separate dates. Each is bound as given,
                ' and neither is computed from the other or from any earlier date.
                If dtvonextissuedate Is Nothing Then
                    insertNewRecord.Parameters.Add("@vonextissuedate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@vonextissuedate", SqlDbType.DateTime).Value = dtvonextissuedate
                End If

                If dtpvonextissuedate Is Nothing Then
                    insertNewRecord.Parameters.Add("@pvonextissuedate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@pvonextissuedate", SqlDbType.DateTime).Value = dtpvonextissuedate
                End If

                ' eyecolour2 is bound on its own; leaving it as Nothing stores NULL regardless of
                ' eyecolour.
                If streyecolour2 Is Nothing Then
                    insertNewRecord.Parameters.Add("@eyecolour2", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@eyecolour2", SqlDbType.VarChar).Value = streyecolour2
                End If

                ' The pin, pin date and pin user form one group, and the card, card date, card
                ' user and disabled marker another. Each of these seven arguments stores NULL on
                ' its own when Nothing, so partial groups are stored as given.
                If strsmartcardpin Is Nothing Then
                    insertNewRecord.Parameters.Add("@smartcardpin", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    ' The smartcard fields are written exactly as passed; this method applies no
                    ' transformation to any of them.
                    insertNewRecord.Parameters.Add("@smartcardpin", SqlDbType.VarChar).Value = strsmartcardpin
                End If

                If dtsmartcardpindate Is Nothing Then
                    insertNewRecord.Parameters.Add("@smartcardpindate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@smartcardpindate", SqlDbType.DateTime).Value = dtsmartcardpindate
                End If

                If strsmartcardpinuser Is Nothing Then
                    insertNewRecord.Parameters.Add("@smartcardpinuser", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@smartcardpinuser", SqlDbType.VarChar).Value = strsmartcardpinuser
                End If

                ' smartcard is text, bound independently of the pin arguments above.
                If strsmartcard Is Nothing Then
                    insertNewRecord.Parameters.Add("@smartcard", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@smartcard", SqlDbType.VarChar).Value = strsmartcard
                End If

                If dtsmartcarddate Is Nothing Then
                    insertNewRecord.Parameters.Add("@smartcarddate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@smartcarddate", SqlDbType.DateTime).Value = dtsmartcarddate
                End If

                If strsmartcarduser Is Nothing Then
                    insertNewRecord.Parameters.Add("@smartcarduser", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@smartcarduser", SqlDbType.VarChar).Value = strsmartcarduser
                End If

                ' smartcarddisabled is a String marker stored as passed. This method does not
                ' clear smartcard or smartcarddate when it is set.
                If strsmartcarddisabled Is Nothing Then
                    insertNewRecord.Parameters.Add("@smartcarddisabled", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@smartcarddisabled", SqlDbType.VarChar).Value = strsmartcarddisabled
                End If

                ' These two assessment dates are independent. Each stores NULL when its own
                ' argument has no value.
                If dtcsradate Is Nothing Then
                    insertNewRecord.Parameters.Add("@csradate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    ' A csradate later than csrasignoffduedate is not rejected; the two are bound
                    ' as unrelated values.
                    insertNewRecord.Parameters.Add("@csradate", SqlDbType.DateTime).Value = dtcsradate
                End If

                If dtcsrasignoffduedate Is Nothing Then
                    insertNewRecord.Parameters.Add("@csrasignoffduedate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    insertNewRecord.Parameters.Add("@csrasignoffduedate", SqlDbType.DateTime).Value = dtcsrasignoffduedate
                End If

                ' The last two optional strings use the same If(value, CObj(DBNull.Value)) form as
                ' @dependencies. A string that is not Nothing, empty or not, is sent as is, and
                ' Nothing becomes NULL.
                insertNewRecord.Parameters.Add("@csrasinglecell", SqlDbType.VarChar).Value = If(strcsrasinglecell, CObj(DBNull.Value))
                ' After this last Add, every placeholder in VALUES has a matching parameter, so
                ' the command is complete and ExecuteNonQuery runs next. Any field added to the
                ' INSERT needs its Add before this point.
                insertNewRecord.Parameters.Add("@csrarisktype", SqlDbType.VarChar).Value = If(strcsrarisktype, CObj(DBNull.Value))

                ' execute insert command
                insertNewRecord.ExecuteNonQuery()
            Finally
                ' If an object variable is assigned to insertNewRecord
                If Not (insertNewRecord Is Nothing) Then
                    ' Release resources used by insertNewRecord object
                    insertNewRecord.Dispose()
                End If
            End Try

            ' open identity command
            getIdentity = New SqlCommand("SELECT @@Identity", scConnection)

            ' @@Identity returns the last identity value generated on this connection. It is read
            ' immediately after the insert and before any other statement runs on scConnection.
            ' The server returns it as a numeric value, which CInt converts; a NULL result arrives
            ' as DBNull and makes CInt throw, and so does a value above 2147483647. Either failure
            ' is wrapped by the outer Catch. The inserted row stays committed even if this read
            ' fails, because no transaction spans the two commands.
            Try
                ' execute identity command and assign new ID to return value
                NewID = CInt(getIdentity.ExecuteScalar())
            Finally
                ' If an object variable is assigned to getIdentity
                If Not (getIdentity Is Nothing) Then
                    ' Release resources used by getIdentity object
                    getIdentity.Dispose()
                End If
            End Try

        Catch ex As Exception
            ' The original message is prefixed with the method name and table. For example, a
            ' server message "X" becomes: clsinmate.Insert: Error inserting record to table
            ' "inmate": X. The caught exception is passed as the inner exception, so its type and
            ' stack trace are kept.
            Throw New ApplicationException("clsinmate.Insert: " & "Error inserting record to table ""inmate"": " & _
                ex.Message, ex)
        End Try

        ' This line is reached only when both the insert and the identity read succeeded; every
        ' failure path throws instead.
        Return NewID

    End Function


End Class
