Partial Friend NotInheritable Class clsinmate

#Region "Methods"

    ''' <summary>
    ''' Inserts one row into [inmate] and returns the identity value the database gives that row.
    ''' Each String argument left as Nothing and each Nullable argument without a value is stored as
    ''' NULL. An empty string is not Nothing, so it is stored as an empty string rather than NULL.
    ''' Parameters are bound by name, so the order of the Add calls below does not have to match the
    ''' column order.
    ''' </summary>
    Friend Shared Function Insert(ByVal strprisonnumber As String, ByVal strsurname As String, ByVal strforenames As String, ByVal strdob As String, ByVal straddressline1 As String, ByVal straddressline2 As String, ByVal straddresstown As String, ByVal straddresscounty As String, ByVal straddresspostcode As String, ByVal strliveinmate As String, ByVal dtcreateddate As Nullable(Of Date), ByVal strcreatedby As String, ByVal dtarriveddate As Nullable(Of Date), ByVal strethnicgroup As String, ByVal strsecuritywarnings As String, ByVal strregimeflag As String, ByVal strmedicalflag As String, ByVal strmedicaltext As String, ByVal strsecuritytext As String, ByVal strresidencearea As String, ByVal intresidenceroom As Nullable(Of Integer), ByVal strcredittype As String, ByVal strreceptionnotes As String, ByVal strdischargetype As String, ByVal strdischargereason As String, ByVal dtdischargedate As Nullable(Of Date), ByVal strdischargeby As String, ByVal strdischargeto As String, ByVal strdischargetext As String, ByVal strdischargeproperty As String, ByVal strdischargebalances As String, ByVal intpkdbno As Nullable(Of Integer), ByVal intpkscore1 As Nullable(Of Integer), ByVal intpkscore2 As Nullable(Of Integer), ByVal intage As Nullable(Of Integer), ByVal strconvremand As String, ByVal strpkdbname As String, ByVal strinductioncompleted As String, ByVal dtinductiondate As Nullable(Of Date), ByVal strchildrecord As String, ByVal strconfirmpregnant As String, ByVal dtconfirmdate As Nullable(Of Date), ByVal strchildcare As String, ByVal strsex As String, ByVal strdependencies As String, ByVal intdependenciesnum As Integer, ByVal strothernames1 As String, ByVal strothernames2 As String, ByVal strtitle As String, ByVal strcidperson As String, ByVal strportsref As String, ByVal decheight As Nullable(Of Decimal), ByVal decweight As Nullable(Of Decimal), ByVal streyecolour As String, ByVal strhaircolour As String, ByVal straddresscountry As String, ByVal strnationality As String, ByVal strreligion As String, ByVal stroffencecategory As String, ByVal strconvictremandstatus As String, ByVal strpagerno As String, ByVal strphoneno As String, ByVal deccashonarrival As Nullable(Of Decimal), ByVal strfamilystatus As String, ByVal strfamilyadmission As String, ByVal strnksurname As String, ByVal strnkforenames As String, ByVal strnkrelationship As String, ByVal strnkpostcode As String, ByVal strnkhouseno As String, ByVal strnkaddressline1 As String, ByVal strnkaddressline2 As String, ByVal strnkcounty As String, ByVal strnktown As String, ByVal strnkcountry As String, ByVal straddresshouseno As String, ByVal strlanguagespoken As String, ByVal strenglishspoken As String, ByVal strprisonhistory As String, ByVal stropensecurity As String, ByVal strfasttrack As String, ByVal dtdetaindate As Nullable(Of Date), ByVal strportenforcement As String, ByVal strdetentionplace As String, ByVal strdetainingangency As String, ByVal strescortofficer As String, ByVal strescortagency As String, ByVal strstayperiod As String, ByVal strmovementsheet As String, ByVal strmovementref As String, ByVal stridenttype1 As String, ByVal stridenttype2 As String, ByVal stridenttype3 As String, ByVal stridenttype4 As String, ByVal stridenttype5 As String, ByVal stridentdesc1 As String, ByVal stridentdesc2 As String, ByVal stridentdesc3 As String, ByVal stridentdesc4 As String, ByVal stridentdesc5 As String, ByVal stridentheld1 As String, ByVal stridentheld2 As String, ByVal stridentheld3 As String, ByVal stridentheld4 As String, ByVal stridentheld5 As String, ByVal stradvance1 As String, ByVal stradvance2 As String, ByVal strhoref As String, ByVal intpsimsref As Nullable(Of Integer), ByVal strcorelocation As String, ByVal intleadimsurn As Integer, ByVal strpersonalofficer As String, ByVal strcsra As String, ByVal strcsrmp As String, ByVal dtcsrmpdate As Nullable(Of Date), ByVal dtcsrmpgov As Nullable(Of Date), ByVal dtcsrmpmonthreview As Nullable(Of Date), ByVal dtcsrmp3monthreview As Nullable(Of Date), ByVal strcsranotes As String, ByVal strloansban As String, ByVal strbiolocation As String, ByVal stroldbookref As String, ByVal strcsrmpgovsignoff As String, ByVal dtvonextissuedate As Nullable(Of Date), ByVal dtpvonextissuedate As Nullable(Of Date), ByVal streyecolour2 As String, ByVal strsmartcardpin As String, ByVal dtsmartcardpindate As Nullable(Of Date), ByVal strsmartcardpinuser As String, ByVal strsmartcard As String, ByVal dtsmartcarddate As Nullable(Of Date), ByVal strsmartcarduser As String, ByVal strsmartcarddisabled As String, ByVal dtcsradate As Nullable(Of Date), ByVal dtcsrasignoffduedate As Nullable(Of Date), ByVal strcsrasinglecell As String, ByVal strcsrarisktype As String) As Integer
        ' Holds the new row's identity once the second command has run. If any step fails the
        ' method throws before reaching the Return, so this default of 0 is never handed back.
        Dim intInmateIdentity As Integer

        ' Building the SQL text, opening the connection, binding every parameter, the insert and
        ' the identity read all run inside this one Try. Any exception from any of them leaves
        ' through the Using blocks, which dispose the command and the connection, and then reaches
        ' the single Catch at the end. There is only one failure path, and the caller always sees
        ' the same wrapped exception type.
        Try

            ' strSQL is assigned once below and read only when the insert command is built. The
            ' identity query further down has its own literal text, so editing this statement
            ' affects the insert alone.
            Dim strSQL As String

            ' The column list and the VALUES list pair up by position: the nth bracketed column
            ' receives the nth placeholder. A new column must go into both lists at the same
            ' position, and it needs a matching Parameters.Add below. A placeholder with no
            ' parameter of that name makes the insert fail when it runs.
            strSQL = "INSERT INTO [inmate] " & _
                     "([prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype]) " & _
                     "VALUES (@prisonnumber, @surname, @forenames, @dob, @addressline1, @addressline2, @addresstown, @addresscounty, @addresspostcode, @liveinmate, @createddate, @createdby, @arriveddate, @ethnicgroup, @securitywarnings, @regimeflag, @medicalflag, @medicaltext, @securitytext, @residencearea, @residenceroom, @credittype, @receptionnotes, @dischargetype, @dischargereason, @dischargedate, @dischargeby, @dischargeto, @dischargetext, @dischargeproperty, @dischargebalances, @pkdbno, @pkscore1, @pkscore2, @age, @convremand, @pkdbname, @inductioncompleted, @inductiondate, @childrecord, @confirmpregnant, @confirmdate, @childcare, @sex, @dependencies, @dependenciesnum, @othernames1, @othernames2, @title, @cidperson, @portsref, @height, @weight, @eyecolour, @haircolour, @addresscountry, @nationality, @religion, @offencecategory, @convictremandstatus, @pagerno, @phoneno, @cashonarrival, @familystatus, @familyadmission, @nksurname, @nkforenames, @nkrelationship, @nkpostcode, @nkhouseno, @nkaddressline1, @nkaddressline2, @nkcounty, @nktown, @nkcountry, @addresshouseno, @languagespoken, @englishspoken, @prisonhistory, @opensecurity, @fasttrack, @detaindate, @portenforcement, @detentionplace, @detainingangency, @escortofficer, @escortagency, @stayperiod, @movementsheet, @movementref, @identtype1, @identtype2, @identtype3, @identtype4, @identtype5, @identdesc1, @identdesc2, @identdesc3, @identdesc4, @identdesc5, @identheld1, @identheld2, @identheld3, @identheld4, @identheld5, @advance1, @advance2, @horef, @psimsref, @corelocation, @leadimsurn, @personalofficer, @csra, @csrmp, @csrmpdate, @csrmpgov, @csrmpmonthreview, @csrmp3monthreview, @csranotes, @loansban, @biolocation, @oldbookref, @csrmpgovsignoff, @vonextissuedate, @pvonextissuedate, @eyecolour2, @smartcardpin, @smartcardpindate, @smartcardpinuser, @smartcard, @smartcarddate, @smartcarduser, @smartcarddisabled, @csradate, @csrasignoffduedate, @csrasinglecell, @csrarisktype)"

            ' A new connection is opened for each call. The Using block disposes it on every path,
            ' including when an exception leaves the block early.
            Using sqlConnection As New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)

                ' Open runs before any parameter is bound. If the server cannot be reached or the
                ' connection string is refused, the exception is thrown here and none of the Add
                ' calls execute. The caller then gets the same ApplicationException prefix as for
                ' a failed insert, and only the inner message tells the two apart.
                sqlConnection.Open()

                ' The statement text never changes and every value travels as a parameter. Quotes
                ' or other characters in free-text fields such as notes are therefore stored as
                ' typed, not read as SQL.
                Using sqlCommand As New SqlClient.SqlCommand(strSQL, sqlConnection)

                    ' Every optional field below follows the same pattern: Nothing is replaced by
                    ' DBNull.Value. ADO.NET does not send a parameter whose Value is Nothing, and
                    ' SQL Server then rejects the statement for a missing parameter. No size is
                    ' given for the VarChar parameters, so each one takes its size from the length
                    ' of the value passed.
                    If strprisonnumber Is Nothing Then
                        ' Parameters.Add(name, type) creates the SqlParameter, adds it to the
                        ' collection and returns it, which is why Value can be set in the same
                        ' statement. Both branches add a parameter with the same name, so exactly
                        ' one @prisonnumber exists whichever branch runs; only its Value differs.
                        sqlCommand.Parameters.Add("@prisonnumber", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' The string goes in exactly as passed, because no trimming, case change
                        ' or format check happens anywhere in this method. A value such as " A123
                        ' " keeps its surrounding spaces when stored, so any normalising has to
                        ' happen in the caller before Insert is called.
                        sqlCommand.Parameters.Add("@prisonnumber", SqlDbType.VarChar).Value = strprisonnumber
                    End If
                    ' Nothing in this method requires a surname. A Nothing surname is sent as
                    ' NULL, and only a rule on the column itself could refuse it. Such a refusal
                    ' would come back from ExecuteNonQuery as the wrapped exception.
                    If strsurname Is Nothing Then
                        sqlCommand.Parameters.Add("@surname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' VarChar is a non-Unicode type, so SqlClient converts the string to a
                        ' non-Unicode code page before sending it. Characters that code page
                        ' cannot represent are not stored as typed, which matters for names
                        ' written in other scripts.
                        sqlCommand.Parameters.Add("@surname", SqlDbType.VarChar).Value = strsurname
                    End If
                    If strforenames Is Nothing Then
                        sqlCommand.Parameters.Add("@forenames", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' All forenames travel as one string into one column. Nothing splits them
                        ' or relates them to othernames1 and othernames2, which are bound from
                        ' their own arguments further down.
                        sqlCommand.Parameters.Add("@forenames", SqlDbType.VarChar).Value = strforenames
                    End If
                    ' Date of birth is bound as VarChar text, not as a date. Whatever format the
                    ' caller supplies is stored unchanged, and nothing here parses or checks it.
                    If strdob Is Nothing Then
                        sqlCommand.Parameters.Add("@dob", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@dob", SqlDbType.VarChar).Value = strdob
                    End If
                    If straddressline1 Is Nothing Then
                        sqlCommand.Parameters.Add("@addressline1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@addressline1", SqlDbType.VarChar).Value = straddressline1
                    End If
                    If straddressline2 Is Nothing Then
                        sqlCommand.Parameters.Add("@addressline2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' addressline2 has no link to the later address fields. addresscountry and
                        ' addresshouseno are bound much further down the list, but matching by
                        ' name means their distance from this line has no effect.
                        sqlCommand.Parameters.Add("@addressline2", SqlDbType.VarChar).Value = straddressline2
                    End If
                    If straddresstown Is Nothing Then
                        sqlCommand.Parameters.Add("@addresstown", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' Town and county are bound as given. No lookup or check against the
                        ' postcode takes place, so a town, county and postcode that do not belong
                        ' together are stored without complaint.
                        sqlCommand.Parameters.Add("@addresstown", SqlDbType.VarChar).Value = straddresstown
                    End If
                    If straddresscounty Is Nothing Then
                        sqlCommand.Parameters.Add("@addresscounty", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@addresscounty", SqlDbType.VarChar).Value = straddresscounty
                    End If
                    If straddresspostcode Is Nothing Then
                        sqlCommand.Parameters.Add("@addresspostcode", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' The postcode is stored with no upper-casing and no space inserted. For
                        ' example, "ab12cd" and "AB1 2CD" end up as two different strings, so any
                        ' later exact comparison treats them as different.
                        sqlCommand.Parameters.Add("@addresspostcode", SqlDbType.VarChar).Value = straddresspostcode
                    End If
                    If strliveinmate Is Nothing Then
                        sqlCommand.Parameters.Add("@liveinmate", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' This value is text, not a Boolean, so whatever string the caller uses is
                        ' stored unchanged. A Nothing argument gives NULL rather than any default,
                        ' and readers of this column must treat NULL as a state of its own beside
                        ' the caller's text values.
                        sqlCommand.Parameters.Add("@liveinmate", SqlDbType.VarChar).Value = strliveinmate
                    End If
                    ' DateTime parameters follow the same Nothing-to-NULL rule, using HasValue.
                    ' When a value is present, assigning the Nullable stores the boxed Date
                    ' itself. A date before 1753-01-01 is outside SQL Server's datetime range and
                    ' fails when the statement runs. Times are rounded to datetime's steps of
                    ' about 3 ms; for example, 12:00:00.001 is stored as 12:00:00.000.
                    If Not dtcreateddate.HasValue Then
                        ' Add fixes SqlDbType.DateTime on the parameter before Value is set.
                        ' Assigning DBNull afterwards leaves that type in place, so the NULL is
                        ' sent as a typed datetime NULL.
                        sqlCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' The Date's Kind is not consulted. Local, UTC and unspecified values are
                        ' all sent as their clock reading with no time-zone conversion. A caller
                        ' that passes Now on one call and UtcNow on another stores values hours
                        ' apart for the same moment.
                        sqlCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                    End If
                    If strcreatedby Is Nothing Then
                        sqlCommand.Parameters.Add("@createdby", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' createdby is not filled from any login or environment value. The column
                        ' gets only what the caller passes, and NULL when that is Nothing.
                        sqlCommand.Parameters.Add("@createdby", SqlDbType.VarChar).Value = strcreatedby
                    End If
                    If Not dtarriveddate.HasValue Then
                        sqlCommand.Parameters.Add("@arriveddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' arriveddate and createddate come from separate arguments and are never
                        ' compared. An arrival after the creation date, or before it, is stored as
                        ' given.
                        sqlCommand.Parameters.Add("@arriveddate", SqlDbType.DateTime).Value = dtarriveddate
                    End If
                    If strethnicgroup Is Nothing Then
                        sqlCommand.Parameters.Add("@ethnicgroup", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@ethnicgroup", SqlDbType.VarChar).Value = strethnicgroup
                    End If
                    If strsecuritywarnings Is Nothing Then
                        sqlCommand.Parameters.Add("@securitywarnings", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@securitywarnings", SqlDbType.VarChar).Value = strsecuritywarnings
                    End If
                    If strregimeflag Is Nothing Then
                        sqlCommand.Parameters.Add("@regimeflag", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' regimeflag and medicalflag are strings, not Booleans, so the caller
                        ' decides their spelling. A flag passed as Nothing is stored as NULL,
                        ' which differs from any text value the caller might use to mean not set.
                        sqlCommand.Parameters.Add("@regimeflag", SqlDbType.VarChar).Value = strregimeflag
                    End If
                    If strmedicalflag Is Nothing Then
                        sqlCommand.Parameters.Add("@medicalflag", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@medicalflag", SqlDbType.VarChar).Value = strmedicalflag
                    End If
                    If strmedicaltext Is Nothing Then
                        sqlCommand.Parameters.Add("@medicaltext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' Long free text is sent in one parameter whose size comes from its own
                        ' length. If the text is longer than the column allows, SQL Server with
                        ' SqlClient's default settings rejects the whole insert. No shortened row
                        ' is written, and the error reaches the Catch.
                        sqlCommand.Parameters.Add("@medicaltext", SqlDbType.VarChar).Value = strmedicaltext
                    End If
                    If strsecuritytext Is Nothing Then
                        sqlCommand.Parameters.Add("@securitytext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' securitytext and securitywarnings are separate columns bound from
                        ' separate arguments. Setting one has no effect on the other.
                        sqlCommand.Parameters.Add("@securitytext", SqlDbType.VarChar).Value = strsecuritytext
                    End If
                    If strresidencearea Is Nothing Then
                        sqlCommand.Parameters.Add("@residencearea", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' residencearea is text and residenceroom below is an Int. An area can
                        ' therefore be stored with no room, or a room with no area, because
                        ' nothing here checks that the pair is consistent.
                        sqlCommand.Parameters.Add("@residencearea", SqlDbType.VarChar).Value = strresidencearea
                    End If
                    ' Int parameters take NULL only when HasValue is False. A supplied 0 is a
                    ' value and is stored as 0, not as NULL.
                    If Not intresidenceroom.HasValue Then
                        sqlCommand.Parameters.Add("@residenceroom", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' Integer and SQL int share the range -2,147,483,648 to 2,147,483,647, so
                        ' any value the argument can hold fits the parameter. No range check is
                        ' made, so a room of -1 is stored as -1.
                        sqlCommand.Parameters.Add("@residenceroom", SqlDbType.Int).Value = intresidenceroom
                    End If
                    If strcredittype Is Nothing Then
                        sqlCommand.Parameters.Add("@credittype", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@credittype", SqlDbType.VarChar).Value = strcredittype
                    End If
                    If strreceptionnotes Is Nothing Then
                        sqlCommand.Parameters.Add("@receptionnotes", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@receptionnotes", SqlDbType.VarChar).Value = strreceptionnotes
                    End If
                    If strdischargetype Is Nothing Then
                        sqlCommand.Parameters.Add("@dischargetype", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' The discharge fields are bound on insert like any other field. Nothing
                        ' requires them to be empty for a new row or fills them as a group, so a
                        ' dischargetype can be stored with a NULL dischargedate and the reverse.
                        sqlCommand.Parameters.Add("@dischargetype", SqlDbType.VarChar).Value = strdischargetype
                    End If
                    If strdischargereason Is Nothing Then
                        sqlCommand.Parameters.Add("@dischargereason", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@dischargereason", SqlDbType.VarChar).Value = strdischargereason
                    End If
                    If Not dtdischargedate.HasValue Then
                        sqlCommand.Parameters.Add("@dischargedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' dischargedate is bound on its own and is not compared with arriveddate
                        ' or createddate. A discharge date earlier than the arrival date is stored
                        ' without complaint.
                        sqlCommand.Parameters.Add("@dischargedate", SqlDbType.DateTime).Value = dtdischargedate
                    End If
                    If strdischargeby Is Nothing Then
                        sqlCommand.Parameters.Add("@dischargeby", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@dischargeby", SqlDbType.VarChar).Value = strdischargeby
                    End If
                    If strdischargeto Is Nothing Then
                        sqlCommand.Parameters.Add("@dischargeto", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@dischargeto", SqlDbType.VarChar).Value = strdischargeto
                    End If
                    If strdischargetext Is Nothing Then
                        sqlCommand.Parameters.Add("@dischargetext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@dischargetext", SqlDbType.VarChar).Value = strdischargetext
                    End If
                    If strdischargeproperty Is Nothing Then
                        sqlCommand.Parameters.Add("@dischargeproperty", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@dischargeproperty", SqlDbType.VarChar).Value = strdischargeproperty
                    End If
                    If strdischargebalances Is Nothing Then
                        sqlCommand.Parameters.Add("@dischargebalances", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' dischargebalances is VarChar, unlike cashonarrival, which is Decimal.
                        ' Text such as "12.50" is stored as characters, so no numeric check or
                        ' rounding applies to it here.
                        sqlCommand.Parameters.Add("@dischargebalances", SqlDbType.VarChar).Value = strdischargebalances
                    End If
                    ' These three Int fields and age use the same HasValue rule, so an unknown
                    ' score should be passed as Nothing rather than 0 if it is to stay NULL.
                    If Not intpkdbno.HasValue Then
                        sqlCommand.Parameters.Add("@pkdbno", SqlDbType.Int).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@pkdbno", SqlDbType.Int).Value = intpkdbno
                    End If
                    If Not intpkscore1.HasValue Then
                        sqlCommand.Parameters.Add("@pkscore1", SqlDbType.Int).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@pkscore1", SqlDbType.Int).Value = intpkscore1
                    End If
                    If Not intpkscore2.HasValue Then
                        sqlCommand.Parameters.Add("@pkscore2", SqlDbType.Int).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@pkscore2", SqlDbType.Int).Value = intpkscore2
                    End If
                    If Not intage.HasValue Then
                        sqlCommand.Parameters.Add("@age", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' Age comes from intage alone and is not worked out from strdob. This
                        ' method never derives either value from the other, so the two can
                        ' disagree if the caller passes values that do not match.
                        sqlCommand.Parameters.Add("@age", SqlDbType.Int).Value = intage
                    End If
                    If strconvremand Is Nothing Then
                        sqlCommand.Parameters.Add("@convremand", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' convremand and convictremandstatus, bound much further down, are
                        ' separate columns filled from separate arguments. Neither is copied into
                        ' the other, so a caller must pass both if both are to hold a value.
                        sqlCommand.Parameters.Add("@convremand", SqlDbType.VarChar).Value = strconvremand
                    End If
                    If strpkdbname Is Nothing Then
                        sqlCommand.Parameters.Add("@pkdbname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' pkdbname is text and pkdbno above is an Int. They are stored
                        ' independently, so a name with a NULL number, or a number with a NULL
                        ' name, is possible.
                        sqlCommand.Parameters.Add("@pkdbname", SqlDbType.VarChar).Value = strpkdbname
                    End If
                    If strinductioncompleted Is Nothing Then
                        sqlCommand.Parameters.Add("@inductioncompleted", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@inductioncompleted", SqlDbType.VarChar).Value = strinductioncompleted
                    End If
                    If Not dtinductiondate.HasValue Then
                        sqlCommand.Parameters.Add("@inductiondate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' inductiondate is not tied to inductioncompleted. A date can be stored
                        ' while the completed field is NULL, and the reverse, because each comes
                        ' only from its own argument.
                        sqlCommand.Parameters.Add("@inductiondate", SqlDbType.DateTime).Value = dtinductiondate
                    End If
                    If strchildrecord Is Nothing Then
                        sqlCommand.Parameters.Add("@childrecord", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@childrecord", SqlDbType.VarChar).Value = strchildrecord
                    End If
                    If strconfirmpregnant Is Nothing Then
                        sqlCommand.Parameters.Add("@confirmpregnant", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@confirmpregnant", SqlDbType.VarChar).Value = strconfirmpregnant
                    End If
                    If Not dtconfirmdate.HasValue Then
                        sqlCommand.Parameters.Add("@confirmdate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' confirmdate is independent of confirmpregnant. Each one is NULL or set
                        ' purely from its own argument, and no check links them.
                        sqlCommand.Parameters.Add("@confirmdate", SqlDbType.DateTime).Value = dtconfirmdate
                    End If
                    If strchildcare Is Nothing Then
                        sqlCommand.Parameters.Add("@childcare", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@childcare", SqlDbType.VarChar).Value = strchildcare
                    End If
                    If strsex Is Nothing Then
                        sqlCommand.Parameters.Add("@sex", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' sex is stored as the caller's text with no mapping to a fixed set of
                        ' codes. Any string is accepted, and Nothing gives NULL.
                        sqlCommand.Parameters.Add("@sex", SqlDbType.VarChar).Value = strsex
                    End If
                    ' The two-argument If returns strdependencies when it is not Nothing and
                    ' DBNull.Value otherwise, which gives the same result as the If/Else blocks
                    ' around it. CObj gives both operands the type Object, so the result can be
                    ' either a String or DBNull. An empty string is not Nothing and still passes
                    ' through as an empty string.
                    sqlCommand.Parameters.Add("@dependencies", SqlDbType.VarChar).Value = If(strdependencies, CObj(DBNull.Value))
                    ' intdependenciesnum is a plain Integer, so a number is always stored, with 0
                    ' when the caller has no count.
                    sqlCommand.Parameters.Add("@dependenciesnum", SqlDbType.Int).Value = intdependenciesnum
                    If strothernames1 Is Nothing Then
                        sqlCommand.Parameters.Add("@othernames1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@othernames1", SqlDbType.VarChar).Value = strothernames1
                    End If
                    If strothernames2 Is Nothing Then
                        sqlCommand.Parameters.Add("@othernames2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' othernames1 and othernames2 fill their own columns in the order given.
                        ' Passing a name in othernames2 with Nothing in othernames1 stores NULL in
                        ' the first column, with no shifting.
                        sqlCommand.Parameters.Add("@othernames2", SqlDbType.VarChar).Value = strothernames2
                    End If
                    If strtitle Is Nothing Then
                        sqlCommand.Parameters.Add("@title", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@title", SqlDbType.VarChar).Value = strtitle
                    End If
                    If strcidperson Is Nothing Then
                        sqlCommand.Parameters.Add("@cidperson", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@cidperson", SqlDbType.VarChar).Value = strcidperson
                    End If
                    If strportsref Is Nothing Then
                        sqlCommand.Parameters.Add("@portsref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' portsref is a text reference stored as given, so any leading zeros or
                        ' letters it contains are kept.
                        sqlCommand.Parameters.Add("@portsref", SqlDbType.VarChar).Value = strportsref
                    End If
                    ' Height and weight are Decimal parameters with no precision or scale set, so
                    ' both are taken from the value passed. For example, 1.85 is sent with scale
                    ' 2. The column definition then decides how the value is stored.
                    If Not decheight.HasValue Then
                        ' As with the other types, the DBNull branch keeps SqlDbType.Decimal on
                        ' the parameter, so the NULL is sent typed as decimal.
                        sqlCommand.Parameters.Add("@height", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' If the column is decimal with a smaller scale than the value, SQL Server
                        ' rounds the value when it converts it. With a scale-2 column, 1.855 is
                        ' stored as 1.86, and the caller is not told about the rounding.
                        sqlCommand.Parameters.Add("@height", SqlDbType.Decimal).Value = decheight
                    End If
                    If Not decweight.HasValue Then
                        sqlCommand.Parameters.Add("@weight", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' No unit travels with height or weight. The number is stored as given, so
                        ' callers must agree among themselves on the units used.
                        sqlCommand.Parameters.Add("@weight", SqlDbType.Decimal).Value = decweight
                    End If
                    If streyecolour Is Nothing Then
                        sqlCommand.Parameters.Add("@eyecolour", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' eyecolour and eyecolour2, bound much later, are separate columns with no
                        ' link here. Either may be NULL while the other holds a value.
                        sqlCommand.Parameters.Add("@eyecolour", SqlDbType.VarChar).Value = streyecolour
                    End If
                    If strhaircolour Is Nothing Then
                        sqlCommand.Parameters.Add("@haircolour", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@haircolour", SqlDbType.VarChar).Value = strhaircolour
                    End If
                    If straddresscountry Is Nothing Then
                        sqlCommand.Parameters.Add("@addresscountry", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@addresscountry", SqlDbType.VarChar).Value = straddresscountry
                    End If
                    If strnationality Is Nothing Then
                        sqlCommand.Parameters.Add("@nationality", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' nationality and addresscountry are independent text fields. Nothing
                        ' checks one against the other.
                        sqlCommand.Parameters.Add("@nationality", SqlDbType.VarChar).Value = strnationality
                    End If
                    If strreligion Is Nothing Then
                        sqlCommand.Parameters.Add("@religion", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@religion", SqlDbType.VarChar).Value = strreligion
                    End If
                    If stroffencecategory Is Nothing Then
                        sqlCommand.Parameters.Add("@offencecategory", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@offencecategory", SqlDbType.VarChar).Value = stroffencecategory
                    End If
                    If strconvictremandstatus Is Nothing Then
                        sqlCommand.Parameters.Add("@convictremandstatus", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@convictremandstatus", SqlDbType.VarChar).Value = strconvictremandstatus
                    End If
                    If strpagerno Is Nothing Then
                        sqlCommand.Parameters.Add("@pagerno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' Phone and pager numbers are text, so a number such as "01234 567890"
                        ' keeps its leading zero and its space. An Int parameter would drop the
                        ' zero and could not hold the space at all.
                        sqlCommand.Parameters.Add("@pagerno", SqlDbType.VarChar).Value = strpagerno
                    End If
                    If strphoneno Is Nothing Then
                        sqlCommand.Parameters.Add("@phoneno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' phoneno is stored with no formatting or digit check. Any characters the
                        ' caller passes, including letters, reach the column.
                        sqlCommand.Parameters.Add("@phoneno", SqlDbType.VarChar).Value = strphoneno
                    End If
                    ' Cash on arrival follows the same Decimal rule as height and weight. NULL
                    ' means no amount was given, which is distinct from a stored 0.
                    If Not deccashonarrival.HasValue Then
                        sqlCommand.Parameters.Add("@cashonarrival", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' No sign or range check is made on the amount. A value such as -5.00 is
                        ' stored as given, and only the column definition decides whether it fits.
                        sqlCommand.Parameters.Add("@cashonarrival", SqlDbType.Decimal).Value = deccashonarrival
                    End If
                    If strfamilystatus Is Nothing Then
                        sqlCommand.Parameters.Add("@familystatus", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@familystatus", SqlDbType.VarChar).Value = strfamilystatus
                    End If
                    If strfamilyadmission Is Nothing Then
                        sqlCommand.Parameters.Add("@familyadmission", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' familystatus and familyadmission are separate text fields. Each becomes
                        ' NULL only when its own argument is Nothing.
                        sqlCommand.Parameters.Add("@familyadmission", SqlDbType.VarChar).Value = strfamilyadmission
                    End If
                    ' The next-of-kin fields are independent: any subset may be Nothing. A record
                    ' can therefore hold, for example, a next-of-kin surname with no address.
                    If strnksurname Is Nothing Then
                        sqlCommand.Parameters.Add("@nksurname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' The nk fields are bound one by one in the same way as the main name
                        ' fields. No nk field is copied from the prisoner's own surname or address
                        ' when it is missing.
                        sqlCommand.Parameters.Add("@nksurname", SqlDbType.VarChar).Value = strnksurname
                    End If
                    If strnkforenames Is Nothing Then
                        sqlCommand.Parameters.Add("@nkforenames", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nkforenames", SqlDbType.VarChar).Value = strnkforenames
                    End If
                    If strnkrelationship Is Nothing Then
                        sqlCommand.Parameters.Add("@nkrelationship", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nkrelationship", SqlDbType.VarChar).Value = strnkrelationship
                    End If
                    If strnkpostcode Is Nothing Then
                        sqlCommand.Parameters.Add("@nkpostcode", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nkpostcode", SqlDbType.VarChar).Value = strnkpostcode
                    End If
                    ' nkhouseno is VarChar, so values such as "12A" are accepted as typed.
                    If strnkhouseno Is Nothing Then
                        sqlCommand.Parameters.Add("@nkhouseno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nkhouseno", SqlDbType.VarChar).Value = strnkhouseno
                    End If
                    If strnkaddressline1 Is Nothing Then
                        sqlCommand.Parameters.Add("@nkaddressline1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nkaddressline1", SqlDbType.VarChar).Value = strnkaddressline1
                    End If
                    If strnkaddressline2 Is Nothing Then
                        sqlCommand.Parameters.Add("@nkaddressline2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nkaddressline2", SqlDbType.VarChar).Value = strnkaddressline2
                    End If
                    If strnkcounty Is Nothing Then
                        sqlCommand.Parameters.Add("@nkcounty", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nkcounty", SqlDbType.VarChar).Value = strnkcounty
                    End If
                    If strnktown Is Nothing Then
                        sqlCommand.Parameters.Add("@nktown", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nktown", SqlDbType.VarChar).Value = strnktown
                    End If
                    If strnkcountry Is Nothing Then
                        sqlCommand.Parameters.Add("@nkcountry", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@nkcountry", SqlDbType.VarChar).Value = strnkcountry
                    End If
                    If straddresshouseno Is Nothing Then
                        sqlCommand.Parameters.Add("@addresshouseno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' The main house number is VarChar, so a value such as "12A" or "Flat 3"
                        ' is accepted. It is bound far from addressline1, but it is matched by
                        ' name, so its position here has no effect.
                        sqlCommand.Parameters.Add("@addresshouseno", SqlDbType.VarChar).Value = straddresshouseno
                    End If
                    If strlanguagespoken Is Nothing Then
                        sqlCommand.Parameters.Add("@languagespoken", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@languagespoken", SqlDbType.VarChar).Value = strlanguagespoken
                    End If
                    If strenglishspoken Is Nothing Then
                        sqlCommand.Parameters.Add("@englishspoken", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' englishspoken and languagespoken are separate text fields, and neither
                        ' is inferred from the other.
                        sqlCommand.Parameters.Add("@englishspoken", SqlDbType.VarChar).Value = strenglishspoken
                    End If
                    If strprisonhistory Is Nothing Then
                        sqlCommand.Parameters.Add("@prisonhistory", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' prisonhistory is free text passed through unchanged, so its length is
                        ' limited only by the column, as with the other long text fields.
                        sqlCommand.Parameters.Add("@prisonhistory", SqlDbType.VarChar).Value = strprisonhistory
                    End If
                    If stropensecurity Is Nothing Then
                        sqlCommand.Parameters.Add("@opensecurity", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@opensecurity", SqlDbType.VarChar).Value = stropensecurity
                    End If
                    If strfasttrack Is Nothing Then
                        sqlCommand.Parameters.Add("@fasttrack", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@fasttrack", SqlDbType.VarChar).Value = strfasttrack
                    End If
                    If Not dtdetaindate.HasValue Then
                        sqlCommand.Parameters.Add("@detaindate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' detaindate is independent of arriveddate and createddate. Nothing checks
                        ' the order of the three dates.
                        sqlCommand.Parameters.Add("@detaindate", SqlDbType.DateTime).Value = dtdetaindate
                    End If
                    If strportenforcement Is Nothing Then
                        sqlCommand.Parameters.Add("@portenforcement", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@portenforcement", SqlDbType.VarChar).Value = strportenforcement
                    End If
                    If strdetentionplace Is Nothing Then
                        sqlCommand.Parameters.Add("@detentionplace", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@detentionplace", SqlDbType.VarChar).Value = strdetentionplace
                    End If
                    If strdetainingangency Is Nothing Then
                        sqlCommand.Parameters.Add("@detainingangency", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' This name is spelled the same way in the column list, the VALUES list
                        ' and here. If the column is ever renamed, all three places must change
                        ' together.
                        sqlCommand.Parameters.Add("@detainingangency", SqlDbType.VarChar).Value = strdetainingangency
                    End If
                    If strescortofficer Is Nothing Then
                        sqlCommand.Parameters.Add("@escortofficer", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@escortofficer", SqlDbType.VarChar).Value = strescortofficer
                    End If
                    If strescortagency Is Nothing Then
                        sqlCommand.Parameters.Add("@escortagency", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@escortagency", SqlDbType.VarChar).Value = strescortagency
                    End If
                    If strstayperiod Is Nothing Then
                        sqlCommand.Parameters.Add("@stayperiod", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' stayperiod is text, so a value such as "6 months" or "180" is stored as
                        ' characters. No duration is parsed here or computed from any of the
                        ' dates.
                        sqlCommand.Parameters.Add("@stayperiod", SqlDbType.VarChar).Value = strstayperiod
                    End If
                    If strmovementsheet Is Nothing Then
                        sqlCommand.Parameters.Add("@movementsheet", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@movementsheet", SqlDbType.VarChar).Value = strmovementsheet
                    End If
                    If strmovementref Is Nothing Then
                        sqlCommand.Parameters.Add("@movementref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' movementref and movementsheet are separate text fields with no check
                        ' between them.
                        sqlCommand.Parameters.Add("@movementref", SqlDbType.VarChar).Value = strmovementref
                    End If
                    ' The identtype, identdesc and identheld groups each hold five slots, and each
                    ' slot is bound to the column with the same number. All fifteen are VarChar,
                    ' so arguments passed into the wrong slot are not detected here.
                    If stridenttype1 Is Nothing Then
                        sqlCommand.Parameters.Add("@identtype1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' The numbered slots need not be filled in order. identtype3 can hold a
                        ' value while identtype1 is Nothing, and each slot is stored exactly as
                        ' passed.
                        sqlCommand.Parameters.Add("@identtype1", SqlDbType.VarChar).Value = stridenttype1
                    End If
                    If stridenttype2 Is Nothing Then
                        sqlCommand.Parameters.Add("@identtype2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identtype2", SqlDbType.VarChar).Value = stridenttype2
                    End If
                    If stridenttype3 Is Nothing Then
                        sqlCommand.Parameters.Add("@identtype3", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' A type, description and held value that share a number are not checked
                        ' against each other. identtype3 can be set while identdesc3 is Nothing.
                        sqlCommand.Parameters.Add("@identtype3", SqlDbType.VarChar).Value = stridenttype3
                    End If
                    If stridenttype4 Is Nothing Then
                        sqlCommand.Parameters.Add("@identtype4", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identtype4", SqlDbType.VarChar).Value = stridenttype4
                    End If
                    If stridenttype5 Is Nothing Then
                        sqlCommand.Parameters.Add("@identtype5", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identtype5", SqlDbType.VarChar).Value = stridenttype5
                    End If
                    If stridentdesc1 Is Nothing Then
                        sqlCommand.Parameters.Add("@identdesc1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identdesc1", SqlDbType.VarChar).Value = stridentdesc1
                    End If
                    If stridentdesc2 Is Nothing Then
                        sqlCommand.Parameters.Add("@identdesc2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identdesc2", SqlDbType.VarChar).Value = stridentdesc2
                    End If
                    If stridentdesc3 Is Nothing Then
                        sqlCommand.Parameters.Add("@identdesc3", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identdesc3", SqlDbType.VarChar).Value = stridentdesc3
                    End If
                    If stridentdesc4 Is Nothing Then
                        sqlCommand.Parameters.Add("@identdesc4", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' identdesc4 follows the same rule as the other slots: NULL only when its
                        ' own argument is Nothing.
                        sqlCommand.Parameters.Add("@identdesc4", SqlDbType.VarChar).Value = stridentdesc4
                    End If
                    If stridentdesc5 Is Nothing Then
                        sqlCommand.Parameters.Add("@identdesc5", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identdesc5", SqlDbType.VarChar).Value = stridentdesc5
                    End If
                    If stridentheld1 Is Nothing Then
                        sqlCommand.Parameters.Add("@identheld1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identheld1", SqlDbType.VarChar).Value = stridentheld1
                    End If
                    If stridentheld2 Is Nothing Then
                        sqlCommand.Parameters.Add("@identheld2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identheld2", SqlDbType.VarChar).Value = stridentheld2
                    End If
                    If stridentheld3 Is Nothing Then
                        sqlCommand.Parameters.Add("@identheld3", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identheld3", SqlDbType.VarChar).Value = stridentheld3
                    End If
                    If stridentheld4 Is Nothing Then
                        sqlCommand.Parameters.Add("@identheld4", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@identheld4", SqlDbType.VarChar).Value = stridentheld4
                    End If
                    If stridentheld5 Is Nothing Then
                        sqlCommand.Parameters.Add("@identheld5", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' identheld5 is the last of the fifteen numbered slots. Adding a sixth
                        ' would need a new argument, a column and placeholder pair in strSQL, and
                        ' a new block here.
                        sqlCommand.Parameters.Add("@identheld5", SqlDbType.VarChar).Value = stridentheld5
                    End If
                    If stradvance1 Is Nothing Then
                        sqlCommand.Parameters.Add("@advance1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@advance1", SqlDbType.VarChar).Value = stradvance1
                    End If
                    If stradvance2 Is Nothing Then
                        sqlCommand.Parameters.Add("@advance2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' advance1 and advance2 are text and are not added together or parsed.
                        ' Each is stored as its own string.
                        sqlCommand.Parameters.Add("@advance2", SqlDbType.VarChar).Value = stradvance2
                    End If
                    If strhoref Is Nothing Then
                        sqlCommand.Parameters.Add("@horef", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' horef is a text reference, so leading zeros and letters survive, unlike
                        ' psimsref just below.
                        sqlCommand.Parameters.Add("@horef", SqlDbType.VarChar).Value = strhoref
                    End If
                    ' psimsref is an Int column. Unlike the other reference fields, which are
                    ' text, it takes NULL only when HasValue is False.
                    If Not intpsimsref.HasValue Then
                        sqlCommand.Parameters.Add("@psimsref", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' The argument is already an Integer, so a reference typed as 00123
                        ' reaches this method as 123. Any leading zeros are gone before this line
                        ' runs.
                        sqlCommand.Parameters.Add("@psimsref", SqlDbType.Int).Value = intpsimsref
                    End If
                    If strcorelocation Is Nothing Then
                        sqlCommand.Parameters.Add("@corelocation", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@corelocation", SqlDbType.VarChar).Value = strcorelocation
                    End If
                    ' intleadimsurn is a plain Integer with no Nullable wrapper, so this column
                    ' always receives a number, with 0 when the caller has none.
                    sqlCommand.Parameters.Add("@leadimsurn", SqlDbType.Int).Value = intleadimsurn
                    If strpersonalofficer Is Nothing Then
                        sqlCommand.Parameters.Add("@personalofficer", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' personalofficer is stored as the caller's text and is not looked up or
                        ' checked against any other table.
                        sqlCommand.Parameters.Add("@personalofficer", SqlDbType.VarChar).Value = strpersonalofficer
                    End If
                    If strcsra Is Nothing Then
                        sqlCommand.Parameters.Add("@csra", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@csra", SqlDbType.VarChar).Value = strcsra
                    End If
                    If strcsrmp Is Nothing Then
                        sqlCommand.Parameters.Add("@csrmp", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' csra and csrmp are separate text fields. Setting one does not fill or
                        ' clear the other.
                        sqlCommand.Parameters.Add("@csrmp", SqlDbType.VarChar).Value = strcsrmp
                    End If
                    ' The CSRMP dates follow the DateTime rule above. Each one is NULL
                    ' independently, so a review date can be stored without the plan date.
                    If Not dtcsrmpdate.HasValue Then
                        sqlCommand.Parameters.Add("@csrmpdate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' No date here is computed from another. For example, the review dates are
                        ' not derived by adding months to csrmpdate; each comes only from its own
                        ' argument.
                        sqlCommand.Parameters.Add("@csrmpdate", SqlDbType.DateTime).Value = dtcsrmpdate
                    End If
                    If Not dtcsrmpgov.HasValue Then
                        sqlCommand.Parameters.Add("@csrmpgov", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@csrmpgov", SqlDbType.DateTime).Value = dtcsrmpgov
                    End If
                    If Not dtcsrmpmonthreview.HasValue Then
                        sqlCommand.Parameters.Add("@csrmpmonthreview", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@csrmpmonthreview", SqlDbType.DateTime).Value = dtcsrmpmonthreview
                    End If
                    If Not dtcsrmp3monthreview.HasValue Then
                        sqlCommand.Parameters.Add("@csrmp3monthreview", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' csrmp3monthreview and csrmpmonthreview are independent. Either may be
                        ' set while the other is NULL, and their order is not checked.
                        sqlCommand.Parameters.Add("@csrmp3monthreview", SqlDbType.DateTime).Value = dtcsrmp3monthreview
                    End If
                    If strcsranotes Is Nothing Then
                        sqlCommand.Parameters.Add("@csranotes", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' csranotes is free text passed through unchanged, under the same length
                        ' limit from the column as the other note fields.
                        sqlCommand.Parameters.Add("@csranotes", SqlDbType.VarChar).Value = strcsranotes
                    End If
                    If strloansban Is Nothing Then
                        sqlCommand.Parameters.Add("@loansban", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@loansban", SqlDbType.VarChar).Value = strloansban
                    End If
                    If strbiolocation Is Nothing Then
                        sqlCommand.Parameters.Add("@biolocation", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@biolocation", SqlDbType.VarChar).Value = strbiolocation
                    End If
                    If stroldbookref Is Nothing Then
                        sqlCommand.Parameters.Add("@oldbookref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@oldbookref", SqlDbType.VarChar).Value = stroldbookref
                    End If
                    If strcsrmpgovsignoff Is Nothing Then
                        sqlCommand.Parameters.Add("@csrmpgovsignoff", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' csrmpgovsignoff is text while csrmpgov above is a date. They are
                        ' separate columns, so a sign-off can be stored with no date, or a date
                        ' with no sign-off.
                        sqlCommand.Parameters.Add("@csrmpgovsignoff", SqlDbType.VarChar).Value = strcsrmpgovsignoff
                    End If
                    If Not dtvonextissuedate.HasValue Then
                        sqlCommand.Parameters.Add("@vonextissuedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@vonextissuedate", SqlDbType.DateTime).Value = dtvonextissuedate
                    End If
                    If Not dtpvonextissuedate.HasValue Then
                        sqlCommand.Parameters.Add("@pvonextissuedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' vonextissuedate and pvonextissuedate are independent. Nothing calculates
                        ' a next issue date here, and both are taken as given.
                        sqlCommand.Parameters.Add("@pvonextissuedate", SqlDbType.DateTime).Value = dtpvonextissuedate
                    End If
                    If streyecolour2 Is Nothing Then
                        sqlCommand.Parameters.Add("@eyecolour2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@eyecolour2", SqlDbType.VarChar).Value = streyecolour2
                    End If
                    ' The smartcard fields are bound in the same way as the other fields, with no
                    ' change to the values on the way in.
                    If strsmartcardpin Is Nothing Then
                        sqlCommand.Parameters.Add("@smartcardpin", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' Being VarChar, a value such as "0042" keeps its leading zeros, which an
                        ' Int parameter would drop.
                        sqlCommand.Parameters.Add("@smartcardpin", SqlDbType.VarChar).Value = strsmartcardpin
                    End If
                    If Not dtsmartcardpindate.HasValue Then
                        sqlCommand.Parameters.Add("@smartcardpindate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@smartcardpindate", SqlDbType.DateTime).Value = dtsmartcardpindate
                    End If
                    If strsmartcardpinuser Is Nothing Then
                        sqlCommand.Parameters.Add("@smartcardpinuser", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' The user and date for the pin come only from arguments. Nothing here
                        ' stamps the current time or the current user.
                        sqlCommand.Parameters.Add("@smartcardpinuser", SqlDbType.VarChar).Value = strsmartcardpinuser
                    End If
                    If strsmartcard Is Nothing Then
                        sqlCommand.Parameters.Add("@smartcard", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@smartcard", SqlDbType.VarChar).Value = strsmartcard
                    End If
                    If Not dtsmartcarddate.HasValue Then
                        sqlCommand.Parameters.Add("@smartcarddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' smartcarddate follows the same rule as smartcardpindate: NULL only when
                        ' HasValue is False, with no link to the pin date.
                        sqlCommand.Parameters.Add("@smartcarddate", SqlDbType.DateTime).Value = dtsmartcarddate
                    End If
                    If strsmartcarduser Is Nothing Then
                        sqlCommand.Parameters.Add("@smartcarduser", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@smartcarduser", SqlDbType.VarChar).Value = strsmartcarduser
                    End If
                    If strsmartcarddisabled Is Nothing Then
                        sqlCommand.Parameters.Add("@smartcarddisabled", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' smartcarddisabled is text rather than a Boolean, so any string the
                        ' caller chooses is stored, and Nothing gives NULL.
                        sqlCommand.Parameters.Add("@smartcarddisabled", SqlDbType.VarChar).Value = strsmartcarddisabled
                    End If
                    If Not dtcsradate.HasValue Then
                        sqlCommand.Parameters.Add("@csradate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        sqlCommand.Parameters.Add("@csradate", SqlDbType.DateTime).Value = dtcsradate
                    End If
                    If Not dtcsrasignoffduedate.HasValue Then
                        sqlCommand.Parameters.Add("@csrasignoffduedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' No due date is computed from csradate. Both come from arguments, and
                        ' nothing checks that the due date falls after csradate.
                        sqlCommand.Parameters.Add("@csrasignoffduedate", SqlDbType.DateTime).Value = dtcsrasignoffduedate
                    End If
                    ' This line and the next use the compact If form seen for @dependencies. The
                    ' effect matches the If/Else blocks above: Nothing gives NULL, and every other
                    ' string, empty ones included, is sent as it is.
                    sqlCommand.Parameters.Add("@csrasinglecell", SqlDbType.VarChar).Value = If(strcsrasinglecell, CObj(DBNull.Value))
                    ' @csrarisktype is the last parameter added. The Add calls follow the same
                    ' sequence as the VALUES list, which makes it easy to check the two side by
                    ' side, even though binding is by name.
                    sqlCommand.Parameters.Add("@csrarisktype", SqlDbType.VarChar).Value = If(strcsrarisktype, CObj(DBNull.Value))

                    ' The affected-row count is not read. Any rejection by the database, such as a
                    ' constraint violation or a NULL sent to a NOT NULL column, throws here and is
                    ' handled by the Catch below.
                    sqlCommand.ExecuteNonQuery()

                End Using

                ' @@Identity belongs to the session, so it must be read on this same open
                ' connection and after the insert above. On a newly opened connection it would
                ' return NULL.
                Using sqlCommand As New SqlClient.SqlCommand("SELECT @@Identity", sqlConnection)

                    ' @@Identity comes back as numeric(38,0), so ExecuteScalar returns a Decimal.
                    ' CInt converts it, and throws an overflow for any value above 2,147,483,647.
                    intInmateIdentity = CInt(sqlCommand.ExecuteScalar)

                End Using

                ' When an exception is thrown, this Close is skipped and disposing the Using block
                ' closes the connection instead.
                sqlConnection.Close()

            End Using

        Catch ex As Exception
            ' Every failure is rethrown as an ApplicationException whose message begins with the
            ' method and table name, followed by the original message. This covers opening the
            ' connection, binding, the insert and the identity read. The original exception is
            ' kept as InnerException, so SqlException details and the stack trace stay available.
            ' No transaction surrounds the two commands: if the insert succeeds but reading the
            ' identity fails, the row stays in the table even though the caller gets an exception.
            Throw New ApplicationException("clsinmate.Insert: Error inserting record to table ""inmate"": " & ex.Message, ex)
        End Try

        ' Reached only when the insert and the identity read have both succeeded.
        Return intInmateIdentity

    End Function

#End Region

End Class
