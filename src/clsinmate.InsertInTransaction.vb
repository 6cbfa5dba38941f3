Option Strict On
Option Explicit On

Imports OrderPicking.SharedFunctions
Imports Infragistics.Win.UltraWinGrid
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsinmate

#Region " Insert method "

    ' *********************************************************************************
    '  Insert
    '   New information is inserted in table "inmate".
    ' *********************************************************************************
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal strprisonnumber As String, ByVal strsurname As String, ByVal strforenames As String, ByVal strdob As String, ByVal straddressline1 As String, ByVal straddressline2 As String, ByVal straddresstown As String, ByVal straddresscounty As String, ByVal straddresspostcode As String, ByVal strliveinmate As String, ByVal dtcreateddate As Date?, ByVal strcreatedby As String, ByVal dtarriveddate As Date?, ByVal strethnicgroup As String, ByVal strsecuritywarnings As String, ByVal strregimeflag As String, ByVal strmedicalflag As String, ByVal strmedicaltext As String, ByVal strsecuritytext As String, ByVal strresidencearea As String, ByVal intresidenceroom As Integer?, ByVal strcredittype As String, ByVal strreceptionnotes As String, ByVal strdischargetype As String, ByVal strdischargereason As String, ByVal dtdischargedate As Date?, ByVal strdischargeby As String, ByVal strdischargeto As String, ByVal strdischargetext As String, ByVal strdischargeproperty As String, ByVal strdischargebalances As String, ByVal intpkdbno As Integer?, ByVal intpkscore1 As Integer?, ByVal intpkscore2 As Integer?, ByVal intage As Integer?, ByVal strconvremand As String, ByVal strpkdbname As String, ByVal strinductioncompleted As String, ByVal dtinductiondate As Date?, ByVal strchildrecord As String, ByVal strconfirmpregnant As String, ByVal dtconfirmdate As Date?, ByVal strchildcare As String, ByVal strsex As String, ByVal strdependencies As String, ByVal intdependenciesnum As Integer, ByVal strothernames1 As String, ByVal strothernames2 As String, ByVal strtitle As String, ByVal strcidperson As String, ByVal strportsref As String, ByVal decheight As Decimal?, ByVal decweight As Decimal?, ByVal streyecolour As String, ByVal strhaircolour As String, ByVal straddresscountry As String, ByVal strnationality As String, ByVal strreligion As String, ByVal stroffencecategory As String, ByVal strconvictremandstatus As String, ByVal strpagerno As String, ByVal strphoneno As String, ByVal deccashonarrival As Decimal?, ByVal strfamilystatus As String, ByVal strfamilyadmission As String, ByVal strnksurname As String, ByVal strnkforenames As String, ByVal strnkrelationship As String, ByVal strnkpostcode As String, ByVal strnkhouseno As String, ByVal strnkaddressline1 As String, ByVal strnkaddressline2 As String, ByVal strnkcounty As String, ByVal strnktown As String, ByVal strnkcountry As String, ByVal straddresshouseno As String, ByVal strlanguagespoken As String, ByVal strenglishspoken As String, ByVal strprisonhistory As String, ByVal stropensecurity As String, ByVal strfasttrack As String, ByVal dtdetaindate As Date?, ByVal strportenforcement As String, ByVal strdetentionplace As String, ByVal strdetainingangency As String, ByVal strescortofficer As String, ByVal strescortagency As String, ByVal strstayperiod As String, ByVal strmovementsheet As String, ByVal strmovementref As String, ByVal stridenttype1 As String, ByVal stridenttype2 As String, ByVal stridenttype3 As String, ByVal stridenttype4 As String, ByVal stridenttype5 As String, ByVal stridentdesc1 As String, ByVal stridentdesc2 As String, ByVal stridentdesc3 As String, ByVal stridentdesc4 As String, ByVal stridentdesc5 As String, ByVal stridentheld1 As String, ByVal stridentheld2 As String, ByVal stridentheld3 As String, ByVal stridentheld4 As String, ByVal stridentheld5 As String, ByVal stradvance1 As String, ByVal stradvance2 As String, ByVal strhoref As String, ByVal intpsimsref As Integer?, ByVal strcorelocation As String, ByVal intleadimsurn As Integer, ByVal strpersonalofficer As String, ByVal strcsra As String, ByVal strcsrmp As String, ByVal dtcsrmpdate As Date?, ByVal dtcsrmpgov As Date?, ByVal dtcsrmpmonthreview As Date?, ByVal dtcsrmp3monthreview As Date?, ByVal strcsranotes As String, ByVal strloansban As String, ByVal strbiolocation As String, ByVal stroldbookref As String, ByVal strcsrmpgovsignoff As String, ByVal dtvonextissuedate As Date?, ByVal dtpvonextissuedate As Date?, ByVal streyecolour2 As String, ByVal strsmartcardpin As String, ByVal dtsmartcardpindate As Date?, ByVal strsmartcardpinuser As String, ByVal strsmartcard As String, ByVal dtsmartcarddate As Date?, ByVal strsmartcarduser As String, ByVal strsmartcarddisabled As String, ByVal dtcsradate As Date?, ByVal dtcsrasignoffduedate As Date?, ByVal strcsrasinglecell As String, ByVal strcsrarisktype As String) As Integer

        ' Insert adds one row to table "inmate" and returns the identity value the database
        ' generated for it. It never opens, commits or rolls back anything. The connection must
        ' already be open, and the transaction belongs to the caller, who decides whether this row
        ' and any related writes are kept. Each argument feeds the column whose name it carries
        ' after its type prefix.
        Dim sql As String

        ' Any failure inside this block is rethrown as one wrapped exception, including a failure
        ' while reading the identity. By then the row may already be written, so the caller has to
        ' roll back its transaction to undo a partial insert.
        Try
            ' SQL to insert a new Inmate.
            sql = "INSERT INTO [inmate] ([prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype]) VALUES (@prisonnumber, @surname, @forenames, @dob, @addressline1, @addressline2, @addresstown, @addresscounty, @addresspostcode, @liveinmate, @createddate, @createdby, @arriveddate, @ethnicgroup, @securitywarnings, @regimeflag, @medicalflag, @medicaltext, @securitytext, @residencearea, @residenceroom, @credittype, @receptionnotes, @dischargetype, @dischargereason, @dischargedate, @dischargeby, @dischargeto, @dischargetext, @dischargeproperty, @dischargebalances, @pkdbno, @pkscore1, @pkscore2, @age, @convremand, @pkdbname, @inductioncompleted, @inductiondate, @childrecord, @confirmpregnant, @confirmdate, @childcare, @sex, @dependencies, @dependenciesnum, @othernames1, @othernames2, @title, @cidperson, @portsref, @height, @weight, @eyecolour, @haircolour, @addresscountry, @nationality, @religion, @offencecategory, @convictremandstatus, @pagerno, @phoneno, @cashonarrival, @familystatus, @familyadmission, @nksurname, @nkforenames, @nkrelationship, @nkpostcode, @nkhouseno, @nkaddressline1, @nkaddressline2, @nkcounty, @nktown, @nkcountry, @addresshouseno, @languagespoken, @englishspoken, @prisonhistory, @opensecurity, @fasttrack, @detaindate, @portenforcement, @detentionplace, @detainingangency, @escortofficer, @escortagency, @stayperiod, @movementsheet, @movementref, @identtype1, @identtype2, @identtype3, @identtype4, @identtype5, @identdesc1, @identdesc2, @identdesc3, @identdesc4, @identdesc5, @identheld1, @identheld2, @identheld3, @identheld4, @identheld5, @advance1, @advance2, @horef, @psimsref, @corelocation, @leadimsurn, @personalofficer, @csra, @csrmp, @csrmpdate, @csrmpgov, @csrmpmonthreview, @csrmp3monthreview, @csranotes, @loansban, @biolocation, @oldbookref, @csrmpgovsignoff, @vonextissuedate, @pvonextissuedate, @eyecolour2, @smartcardpin, @smartcardpindate, @smartcardpinuser, @smartcard, @smartcarddate, @smartcarduser, @smartcarddisabled, @csradate, @csrasignoffduedate, @csrasinglecell, @csrarisktype)"
            ' The column list and the VALUES list in the SQL are paired by position. A new column
            ' must go in the same place in both lists and needs a matching parameter below.
            ' Parameters are matched to placeholders by name, so the order of the Add calls does
            ' not matter, but every placeholder needs exactly one Add. The transaction must be
            ' passed to the command whenever the connection has a pending local transaction,
            ' because SqlClient refuses to run a command on that connection without it.
            Using cmd As New SqlCommand(sql, scConnection, stTransaction)
                ' Inside this block each call that starts with a dot goes to cmd, so every
                ' parameter lands on the same command that ExecuteNonQuery runs at the end. The
                ' block closes before End Using disposes cmd, so the row is written before the
                ' identity query starts on the same connection.
                With cmd

                    ' Add parameters.
                    If strprisonnumber Is Nothing Then
                        ' Every nullable string follows this pattern: Nothing is stored as NULL.
                        ' An empty string is not Nothing, so "" is stored as an empty string
                        ' rather than NULL. A caller that wants NULL for a blank field must pass
                        ' Nothing. No size is given for VarChar, so SqlClient takes the length
                        ' from the value itself.
                        .Parameters.Add("@prisonnumber", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' Nothing here checks that the prison number is present or unique. A
                        ' duplicate is either inserted or rejected only by the table's own
                        ' constraints.
                        .Parameters.Add("@prisonnumber", SqlDbType.VarChar).Value = strprisonnumber
                    End If
                    ' No trimming, case change or length cut is applied to any name here. A
                    ' surname passed as " Smith " keeps both spaces in the row, and any width
                    ' limit is enforced by the server against the column definition, not in this
                    ' method.
                    If strsurname Is Nothing Then
                        .Parameters.Add("@surname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' Surname and forenames are bound as two independent values. Nothing here
                        ' builds a full name or checks that at least one of them is given, so a
                        ' row with both set to NULL reaches the table unless a column constraint
                        ' stops it.
                        .Parameters.Add("@surname", SqlDbType.VarChar).Value = strsurname
                    End If
                    ' Forenames are stored as one text value, so several given names separated by
                    ' spaces stay together in a single column. They are not split across the
                    ' othernames1 and othernames2 slots further down.
                    If strforenames Is Nothing Then
                        .Parameters.Add("@forenames", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@forenames", SqlDbType.VarChar).Value = strforenames
                    End If
                    If strdob Is Nothing Then
                        ' dob is bound as VarChar, not DateTime. The text is stored exactly as the
                        ' caller formatted it, and no date check takes place here.
                        .Parameters.Add("@dob", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        ' The dob text goes through unchanged. If the column itself is a date
                        ' type, the server converts this text using its own language and
                        ' date-format settings. In that case "01/02/1990" can be read as either
                        ' day-first or month-first, so the result depends on the caller's
                        ' formatting.
                        .Parameters.Add("@dob", SqlDbType.VarChar).Value = strdob
                    End If
                    ' The address lines, town, county, postcode, house number and country each go
                    ' to their own column. Nothing here joins them or checks that a postcode fits
                    ' the town. The house number and country are bound much further down, which
                    ' works because placeholders are matched by name.
                    If straddressline1 Is Nothing Then
                        .Parameters.Add("@addressline1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addressline1", SqlDbType.VarChar).Value = straddressline1
                    End If
                    If straddressline2 Is Nothing Then
                        .Parameters.Add("@addressline2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addressline2", SqlDbType.VarChar).Value = straddressline2
                    End If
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
                    If straddresspostcode Is Nothing Then
                        .Parameters.Add("@addresspostcode", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addresspostcode", SqlDbType.VarChar).Value = straddresspostcode
                    End If
                    ' The liveinmate value is sent as text, not as a Boolean. Whatever marker text
                    ' the caller uses is stored exactly as given, so code that later filters on
                    ' this column has to use the same spelling and case.
                    If strliveinmate Is Nothing Then
                        .Parameters.Add("@liveinmate", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@liveinmate", SqlDbType.VarChar).Value = strliveinmate
                    End If
                    If dtcreateddate Is Nothing Then
                        ' Every Date? argument follows this pattern: Nothing becomes NULL. A Date
                        ' that has a value is sent as SQL datetime. A default, unset Date is not
                        ' Nothing, and its value lies outside the datetime range, so it makes the
                        ' insert fail instead of storing NULL.
                        .Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' Assigning the Date? boxes its inner Date, because a Nullable that has a
                        ' value boxes to its underlying type.
                        .Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                    End If
                    ' The createdby value comes from the caller. This method reads no current user
                    ' and no clock, so both createddate and createdby end up NULL when the caller
                    ' passes Nothing for them.
                    If strcreatedby Is Nothing Then
                        .Parameters.Add("@createdby", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@createdby", SqlDbType.VarChar).Value = strcreatedby
                    End If
                    ' The arrival date is independent of the created date. Nothing here compares
                    ' the two, so an arrival before or after creation is stored exactly as passed.
                    If dtarriveddate Is Nothing Then
                        .Parameters.Add("@arriveddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@arriveddate", SqlDbType.DateTime).Value = dtarriveddate
                    End If
                    If strethnicgroup Is Nothing Then
                        .Parameters.Add("@ethnicgroup", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@ethnicgroup", SqlDbType.VarChar).Value = strethnicgroup
                    End If
                    ' The securitywarnings and securitytext values are separate arguments with no
                    ' rule tying them together here. A warning can be stored with NULL text, or
                    ' text can be stored with no warning.
                    If strsecuritywarnings Is Nothing Then
                        .Parameters.Add("@securitywarnings", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@securitywarnings", SqlDbType.VarChar).Value = strsecuritywarnings
                    End If
                    If strregimeflag Is Nothing Then
                        .Parameters.Add("@regimeflag", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@regimeflag", SqlDbType.VarChar).Value = strregimeflag
                    End If
                    ' The medicalflag and medicaltext values are also independent. Setting the
                    ' flag does not require the text, and passing text does not set the flag. Each
                    ' becomes NULL on its own when the caller passes Nothing for it.
                    If strmedicalflag Is Nothing Then
                        .Parameters.Add("@medicalflag", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@medicalflag", SqlDbType.VarChar).Value = strmedicalflag
                    End If
                    If strmedicaltext Is Nothing Then
                        .Parameters.Add("@medicaltext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@medicaltext", SqlDbType.VarChar).Value = strmedicaltext
                    End If
                    If strsecuritytext Is Nothing Then
                        .Parameters.Add("@securitytext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@securitytext", SqlDbType.VarChar).Value = strsecuritytext
                    End If
                    ' The residence area is text while the room is an Integer?, so a room label
                    ' that contains letters cannot be passed here and has to be converted by the
                    ' caller. A room of Nothing becomes NULL, which is different from room 0.
                    If strresidencearea Is Nothing Then
                        .Parameters.Add("@residencearea", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@residencearea", SqlDbType.VarChar).Value = strresidencearea
                    End If
                    If intresidenceroom Is Nothing Then
                        ' Integer? arguments follow the same pattern: Nothing becomes NULL,
                        ' otherwise the number is sent as SQL int.
                        .Parameters.Add("@residenceroom", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' The Integer? value boxes to its inner Integer, the same way the Date?
                        ' arguments box to Date. A room of 12 therefore reaches SqlClient as an
                        ' ordinary Int32 12.
                        .Parameters.Add("@residenceroom", SqlDbType.Int).Value = intresidenceroom
                    End If
                    If strcredittype Is Nothing Then
                        .Parameters.Add("@credittype", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@credittype", SqlDbType.VarChar).Value = strcredittype
                    End If
                    If strreceptionnotes Is Nothing Then
                        .Parameters.Add("@receptionnotes", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@receptionnotes", SqlDbType.VarChar).Value = strreceptionnotes
                    End If
                    ' All eight discharge values are accepted on insert. Nothing here requires
                    ' them to be empty for a new record, so a caller that passes Nothing for each
                    ' of them gets NULL in every discharge column.
                    If strdischargetype Is Nothing Then
                        .Parameters.Add("@dischargetype", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargetype", SqlDbType.VarChar).Value = strdischargetype
                    End If
                    If strdischargereason Is Nothing Then
                        .Parameters.Add("@dischargereason", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargereason", SqlDbType.VarChar).Value = strdischargereason
                    End If
                    ' Of the eight discharge values, dischargedate is the only one that is typed.
                    ' The other seven are bound as text.
                    If dtdischargedate Is Nothing Then
                        .Parameters.Add("@dischargedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargedate", SqlDbType.DateTime).Value = dtdischargedate
                    End If
                    If strdischargeby Is Nothing Then
                        .Parameters.Add("@dischargeby", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargeby", SqlDbType.VarChar).Value = strdischargeby
                    End If
                    If strdischargeto Is Nothing Then
                        .Parameters.Add("@dischargeto", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargeto", SqlDbType.VarChar).Value = strdischargeto
                    End If
                    If strdischargetext Is Nothing Then
                        .Parameters.Add("@dischargetext", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargetext", SqlDbType.VarChar).Value = strdischargetext
                    End If
                    If strdischargeproperty Is Nothing Then
                        .Parameters.Add("@dischargeproperty", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargeproperty", SqlDbType.VarChar).Value = strdischargeproperty
                    End If
                    ' The discharge balances are bound as text, unlike cashonarrival, which is
                    ' Decimal. An amount such as "12.50" is stored as written, with no numeric
                    ' check and no rounding in this method.
                    If strdischargebalances Is Nothing Then
                        .Parameters.Add("@dischargebalances", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@dischargebalances", SqlDbType.VarChar).Value = strdischargebalances
                    End If
                    ' The pkdbno, pkscore1 and pkscore2 values get no range check here, so zero or
                    ' negative numbers are stored as given. Nothing becomes NULL, which a later
                    ' query can tell apart from 0.
                    If intpkdbno Is Nothing Then
                        .Parameters.Add("@pkdbno", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pkdbno", SqlDbType.Int).Value = intpkdbno
                    End If
                    If intpkscore1 Is Nothing Then
                        .Parameters.Add("@pkscore1", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pkscore1", SqlDbType.Int).Value = intpkscore1
                    End If
                    If intpkscore2 Is Nothing Then
                        .Parameters.Add("@pkscore2", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pkscore2", SqlDbType.Int).Value = intpkscore2
                    End If
                    ' The age is stored as passed and is not worked out from dob here. The two can
                    ' disagree: if dob puts someone at 30 and the caller passes 29, the row holds
                    ' both values.
                    If intage Is Nothing Then
                        .Parameters.Add("@age", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@age", SqlDbType.Int).Value = intage
                    End If
                    ' The convremand value and convictremandstatus, bound further down, are two
                    ' separate text arguments that go to two columns. Nothing here keeps them
                    ' consistent with each other.
                    If strconvremand Is Nothing Then
                        .Parameters.Add("@convremand", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@convremand", SqlDbType.VarChar).Value = strconvremand
                    End If
                    If strpkdbname Is Nothing Then
                        .Parameters.Add("@pkdbname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pkdbname", SqlDbType.VarChar).Value = strpkdbname
                    End If
                    ' The inductioncompleted text and inductiondate are bound independently. A
                    ' completed marker with a NULL date, or a date with no marker, is accepted.
                    If strinductioncompleted Is Nothing Then
                        .Parameters.Add("@inductioncompleted", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@inductioncompleted", SqlDbType.VarChar).Value = strinductioncompleted
                    End If
                    If dtinductiondate Is Nothing Then
                        .Parameters.Add("@inductiondate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@inductiondate", SqlDbType.DateTime).Value = dtinductiondate
                    End If
                    If strchildrecord Is Nothing Then
                        .Parameters.Add("@childrecord", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@childrecord", SqlDbType.VarChar).Value = strchildrecord
                    End If
                    ' The confirmpregnant text and confirmdate are independent in the same way. A
                    ' date of Nothing gives NULL whatever the text says.
                    If strconfirmpregnant Is Nothing Then
                        .Parameters.Add("@confirmpregnant", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@confirmpregnant", SqlDbType.VarChar).Value = strconfirmpregnant
                    End If
                    If dtconfirmdate Is Nothing Then
                        .Parameters.Add("@confirmdate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@confirmdate", SqlDbType.DateTime).Value = dtconfirmdate
                    End If
                    If strchildcare Is Nothing Then
                        .Parameters.Add("@childcare", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@childcare", SqlDbType.VarChar).Value = strchildcare
                    End If
                    ' The sex value is free text stored exactly as passed. No list of allowed
                    ' values is checked in this method.
                    If strsex Is Nothing Then
                        .Parameters.Add("@sex", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@sex", SqlDbType.VarChar).Value = strsex
                    End If
                    ' The If(x, y) form returns strdependencies when it is not Nothing and
                    ' DBNull.Value otherwise, so it behaves like the If...Else blocks above. CObj
                    ' gives the second operand the type Object, which gives the expression a
                    ' common type under Option Strict On. The text can become NULL, but the count
                    ' bound next cannot.
                    .Parameters.Add("@dependencies", SqlDbType.VarChar).Value = If(strdependencies, CObj(DBNull.Value))
                    ' intdependenciesnum is a plain Integer, so this column always receives a
                    ' number and never NULL. A caller with nothing to report passes 0, and 0 is
                    ' what gets stored.
                    .Parameters.Add("@dependenciesnum", SqlDbType.Int).Value = intdependenciesnum
                    ' The othernames1 and othernames2 slots are bound separately. Filling slot 2
                    ' while slot 1 is Nothing stores NULL in the first and text in the second.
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
                    If strtitle Is Nothing Then
                        .Parameters.Add("@title", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@title", SqlDbType.VarChar).Value = strtitle
                    End If
                    ' The cidperson and portsref values are stored as plain text. This method does
                    ' no lookup to confirm that they refer to anything that already exists.
                    If strcidperson Is Nothing Then
                        .Parameters.Add("@cidperson", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@cidperson", SqlDbType.VarChar).Value = strcidperson
                    End If
                    If strportsref Is Nothing Then
                        .Parameters.Add("@portsref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@portsref", SqlDbType.VarChar).Value = strportsref
                    End If
                    If decheight Is Nothing Then
                        ' Decimal values are bound without precision or scale. Any rounding or
                        ' range check happens on the server against the column's own definition,
                        ' not here.
                        .Parameters.Add("@height", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        ' The Decimal? boxes to Decimal, so a height of 1.75 reaches SqlClient as
                        ' an exact decimal and not as a binary floating-point value.
                        .Parameters.Add("@height", SqlDbType.Decimal).Value = decheight
                    End If
                    ' No unit conversion happens here. The weight is stored in whatever unit the
                    ' caller used, so mixed units would end up side by side in the column.
                    If decweight Is Nothing Then
                        .Parameters.Add("@weight", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        .Parameters.Add("@weight", SqlDbType.Decimal).Value = decweight
                    End If
                    ' The eyecolour value is one of two eye-colour arguments; eyecolour2 is bound
                    ' much later to its own column. The two are not compared or merged.
                    If streyecolour Is Nothing Then
                        .Parameters.Add("@eyecolour", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@eyecolour", SqlDbType.VarChar).Value = streyecolour
                    End If
                    If strhaircolour Is Nothing Then
                        .Parameters.Add("@haircolour", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@haircolour", SqlDbType.VarChar).Value = strhaircolour
                    End If
                    If straddresscountry Is Nothing Then
                        .Parameters.Add("@addresscountry", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addresscountry", SqlDbType.VarChar).Value = straddresscountry
                    End If
                    ' The nationality and religion values are free text stored as given. Nothing
                    ' here checks them against a list.
                    If strnationality Is Nothing Then
                        .Parameters.Add("@nationality", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nationality", SqlDbType.VarChar).Value = strnationality
                    End If
                    If strreligion Is Nothing Then
                        .Parameters.Add("@religion", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@religion", SqlDbType.VarChar).Value = strreligion
                    End If
                    If stroffencecategory Is Nothing Then
                        .Parameters.Add("@offencecategory", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@offencecategory", SqlDbType.VarChar).Value = stroffencecategory
                    End If
                    If strconvictremandstatus Is Nothing Then
                        .Parameters.Add("@convictremandstatus", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@convictremandstatus", SqlDbType.VarChar).Value = strconvictremandstatus
                    End If
                    ' The pager and phone numbers are bound as text. A leading zero, as in "01234
                    ' 567890", is kept, along with spaces or symbols. A numeric type would drop
                    ' the zero.
                    If strpagerno Is Nothing Then
                        .Parameters.Add("@pagerno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pagerno", SqlDbType.VarChar).Value = strpagerno
                    End If
                    If strphoneno Is Nothing Then
                        .Parameters.Add("@phoneno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@phoneno", SqlDbType.VarChar).Value = strphoneno
                    End If
                    ' The Decimal? for cash on arrival keeps NULL separate from zero. Nothing
                    ' means no value was recorded, and 0.00 is stored as a real amount of zero.
                    If deccashonarrival Is Nothing Then
                        .Parameters.Add("@cashonarrival", SqlDbType.Decimal).Value = DBNull.Value
                    Else
                        .Parameters.Add("@cashonarrival", SqlDbType.Decimal).Value = deccashonarrival
                    End If
                    ' The familystatus and familyadmission values are independent text arguments.
                    ' Nothing here requires one when the other is given.
                    If strfamilystatus Is Nothing Then
                        .Parameters.Add("@familystatus", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@familystatus", SqlDbType.VarChar).Value = strfamilystatus
                    End If
                    If strfamilyadmission Is Nothing Then
                        .Parameters.Add("@familyadmission", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@familyadmission", SqlDbType.VarChar).Value = strfamilyadmission
                    End If
                    ' The ten nk values form a second block of name and address fields next to the
                    ' inmate's own. Each is bound separately, so a partial set, such as a surname
                    ' alone, is stored with NULL in the other nine columns.
                    If strnksurname Is Nothing Then
                        .Parameters.Add("@nksurname", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nksurname", SqlDbType.VarChar).Value = strnksurname
                    End If
                    If strnkforenames Is Nothing Then
                        .Parameters.Add("@nkforenames", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkforenames", SqlDbType.VarChar).Value = strnkforenames
                    End If
                    If strnkrelationship Is Nothing Then
                        .Parameters.Add("@nkrelationship", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkrelationship", SqlDbType.VarChar).Value = strnkrelationship
                    End If
                    ' The nk postcode is bound like the inmate's own postcode, as text with no
                    ' format check. Any spacing or case the caller used is kept.
                    If strnkpostcode Is Nothing Then
                        .Parameters.Add("@nkpostcode", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkpostcode", SqlDbType.VarChar).Value = strnkpostcode
                    End If
                    If strnkhouseno Is Nothing Then
                        .Parameters.Add("@nkhouseno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkhouseno", SqlDbType.VarChar).Value = strnkhouseno
                    End If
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
                    If strnkcountry Is Nothing Then
                        .Parameters.Add("@nkcountry", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@nkcountry", SqlDbType.VarChar).Value = strnkcountry
                    End If
                    ' In both SQL lists, addresshouseno comes after the nk columns rather than
                    ' beside the other address columns. Its position in the column and VALUES
                    ' lists must stay paired, while the position of this Add call does not matter.
                    If straddresshouseno Is Nothing Then
                        .Parameters.Add("@addresshouseno", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@addresshouseno", SqlDbType.VarChar).Value = straddresshouseno
                    End If
                    ' The languagespoken and englishspoken values are separate text arguments.
                    ' Nothing here derives one from the other.
                    If strlanguagespoken Is Nothing Then
                        .Parameters.Add("@languagespoken", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@languagespoken", SqlDbType.VarChar).Value = strlanguagespoken
                    End If
                    If strenglishspoken Is Nothing Then
                        .Parameters.Add("@englishspoken", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@englishspoken", SqlDbType.VarChar).Value = strenglishspoken
                    End If
                    If strprisonhistory Is Nothing Then
                        .Parameters.Add("@prisonhistory", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@prisonhistory", SqlDbType.VarChar).Value = strprisonhistory
                    End If
                    If stropensecurity Is Nothing Then
                        .Parameters.Add("@opensecurity", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@opensecurity", SqlDbType.VarChar).Value = stropensecurity
                    End If
                    If strfasttrack Is Nothing Then
                        .Parameters.Add("@fasttrack", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@fasttrack", SqlDbType.VarChar).Value = strfasttrack
                    End If
                    ' The detention date is independent of arriveddate and createddate. This
                    ' method applies no ordering rule among the three dates.
                    If dtdetaindate Is Nothing Then
                        .Parameters.Add("@detaindate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@detaindate", SqlDbType.DateTime).Value = dtdetaindate
                    End If
                    If strportenforcement Is Nothing Then
                        .Parameters.Add("@portenforcement", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@portenforcement", SqlDbType.VarChar).Value = strportenforcement
                    End If
                    If strdetentionplace Is Nothing Then
                        .Parameters.Add("@detentionplace", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@detentionplace", SqlDbType.VarChar).Value = strdetentionplace
                    End If
                    ' The spelling detainingangency is used the same way in the column name, the
                    ' placeholder and this Add call. Renaming it in only one of those places makes
                    ' the insert fail, either on an unknown column or on an undeclared
                    ' placeholder.
                    If strdetainingangency Is Nothing Then
                        .Parameters.Add("@detainingangency", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@detainingangency", SqlDbType.VarChar).Value = strdetainingangency
                    End If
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
                    ' The stay period is text, not a number or a date range. Whatever the caller
                    ' writes is stored, and nothing here interprets it.
                    If strstayperiod Is Nothing Then
                        .Parameters.Add("@stayperiod", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@stayperiod", SqlDbType.VarChar).Value = strstayperiod
                    End If
                    ' The movementsheet and movementref values are two independent text values
                    ' bound to two columns.
                    If strmovementsheet Is Nothing Then
                        .Parameters.Add("@movementsheet", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@movementsheet", SqlDbType.VarChar).Value = strmovementsheet
                    End If
                    If strmovementref Is Nothing Then
                        .Parameters.Add("@movementref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@movementref", SqlDbType.VarChar).Value = strmovementref
                    End If
                    If stridenttype1 Is Nothing Then
                        ' The five identtype, identdesc and identheld slots are bound
                        ' independently. Any one of them can be NULL, and nothing here requires
                        ' slot 1 to be filled before slot 2.
                        .Parameters.Add("@identtype1", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@identtype1", SqlDbType.VarChar).Value = stridenttype1
                    End If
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
                    ' The link between slot n of identtype, identdesc and identheld is only the
                    ' shared number. Nothing here checks that a description has a matching type,
                    ' or that held is filled when a type is given.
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
                    ' The identheld slots are text like the others, so any marker the caller uses
                    ' is stored as is.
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
                    ' The advance1 and advance2 values are bound as text even if they hold
                    ' amounts. No numeric parsing or rounding happens here.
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
                    ' The horef value is text, while psimsref, bound next, is an Integer?. A
                    ' reference held as text must be converted by the caller before it can be
                    ' passed as psimsref.
                    If strhoref Is Nothing Then
                        .Parameters.Add("@horef", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@horef", SqlDbType.VarChar).Value = strhoref
                    End If
                    ' A psimsref of Nothing gives NULL. A number is sent as SQL int, with no check
                    ' that it exists elsewhere.
                    If intpsimsref Is Nothing Then
                        .Parameters.Add("@psimsref", SqlDbType.Int).Value = DBNull.Value
                    Else
                        .Parameters.Add("@psimsref", SqlDbType.Int).Value = intpsimsref
                    End If
                    ' The corelocation value is free text, stored independently of residencearea
                    ' and residenceroom.
                    If strcorelocation Is Nothing Then
                        .Parameters.Add("@corelocation", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@corelocation", SqlDbType.VarChar).Value = strcorelocation
                    End If
                    ' leadimsurn is a plain Integer with no NULL path. The column always receives
                    ' a number, 0 when the caller passes the default.
                    .Parameters.Add("@leadimsurn", SqlDbType.Int).Value = intleadimsurn
                    ' The personal officer is stored as text. This method does no lookup of that
                    ' value.
                    If strpersonalofficer Is Nothing Then
                        .Parameters.Add("@personalofficer", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@personalofficer", SqlDbType.VarChar).Value = strpersonalofficer
                    End If
                    ' The csra and csrmp values are text bound to their own columns. Their related
                    ' dates and notes further down are separate arguments, and nothing links them
                    ' here.
                    If strcsra Is Nothing Then
                        .Parameters.Add("@csra", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csra", SqlDbType.VarChar).Value = strcsra
                    End If
                    If strcsrmp Is Nothing Then
                        .Parameters.Add("@csrmp", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmp", SqlDbType.VarChar).Value = strcsrmp
                    End If
                    ' The csrmpdate, csrmpgov, csrmpmonthreview and csrmp3monthreview values are
                    ' four independent Date? values. None of them is computed from another here,
                    ' so a review date is stored only if the caller works it out and passes it.
                    If dtcsrmpdate Is Nothing Then
                        .Parameters.Add("@csrmpdate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmpdate", SqlDbType.DateTime).Value = dtcsrmpdate
                    End If
                    If dtcsrmpgov Is Nothing Then
                        .Parameters.Add("@csrmpgov", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmpgov", SqlDbType.DateTime).Value = dtcsrmpgov
                    End If
                    If dtcsrmpmonthreview Is Nothing Then
                        .Parameters.Add("@csrmpmonthreview", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmpmonthreview", SqlDbType.DateTime).Value = dtcsrmpmonthreview
                    End If
                    If dtcsrmp3monthreview Is Nothing Then
                        .Parameters.Add("@csrmp3monthreview", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmp3monthreview", SqlDbType.DateTime).Value = dtcsrmp3monthreview
                    End If
                    ' The csranotes value is free text, and NULL when Nothing is passed.
                    If strcsranotes Is Nothing Then
                        .Parameters.Add("@csranotes", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csranotes", SqlDbType.VarChar).Value = strcsranotes
                    End If
                    ' The loansban value is text, not a Boolean. The stored marker is whatever the
                    ' caller sends.
                    If strloansban Is Nothing Then
                        .Parameters.Add("@loansban", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@loansban", SqlDbType.VarChar).Value = strloansban
                    End If
                    If strbiolocation Is Nothing Then
                        .Parameters.Add("@biolocation", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@biolocation", SqlDbType.VarChar).Value = strbiolocation
                    End If
                    ' The oldbookref value is stored as text with no lookup.
                    If stroldbookref Is Nothing Then
                        .Parameters.Add("@oldbookref", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@oldbookref", SqlDbType.VarChar).Value = stroldbookref
                    End If
                    ' The csrmpgovsignoff value is text, while csrmpgov above is a Date?. The two
                    ' go to separate columns and nothing keeps them consistent.
                    If strcsrmpgovsignoff Is Nothing Then
                        .Parameters.Add("@csrmpgovsignoff", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrmpgovsignoff", SqlDbType.VarChar).Value = strcsrmpgovsignoff
                    End If
                    ' The vonextissuedate and pvonextissuedate values are separate Date? values,
                    ' and neither is derived from the other here.
                    If dtvonextissuedate Is Nothing Then
                        .Parameters.Add("@vonextissuedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@vonextissuedate", SqlDbType.DateTime).Value = dtvonextissuedate
                    End If
                    If dtpvonextissuedate Is Nothing Then
                        .Parameters.Add("@pvonextissuedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@pvonextissuedate", SqlDbType.DateTime).Value = dtpvonextissuedate
                    End If
                    ' The eyecolour2 value is bound independently of eyecolour. Either one can be
                    ' NULL while the other holds text.
                    If streyecolour2 Is Nothing Then
                        .Parameters.Add("@eyecolour2", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@eyecolour2", SqlDbType.VarChar).Value = streyecolour2
                    End If
                    ' The smartcard PIN is bound as VarChar like any other text. The PIN, its date
                    ' and its user are three separate arguments, and nothing here fills in the
                    ' date or user when the PIN is given.
                    If strsmartcardpin Is Nothing Then
                        .Parameters.Add("@smartcardpin", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcardpin", SqlDbType.VarChar).Value = strsmartcardpin
                    End If
                    If dtsmartcardpindate Is Nothing Then
                        .Parameters.Add("@smartcardpindate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcardpindate", SqlDbType.DateTime).Value = dtsmartcardpindate
                    End If
                    If strsmartcardpinuser Is Nothing Then
                        .Parameters.Add("@smartcardpinuser", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcardpinuser", SqlDbType.VarChar).Value = strsmartcardpinuser
                    End If
                    ' The smartcard value, its date and its user follow the same pattern as the
                    ' PIN group. Each is bound independently, and each is NULL when the caller
                    ' passes Nothing.
                    If strsmartcard Is Nothing Then
                        .Parameters.Add("@smartcard", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcard", SqlDbType.VarChar).Value = strsmartcard
                    End If
                    If dtsmartcarddate Is Nothing Then
                        .Parameters.Add("@smartcarddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcarddate", SqlDbType.DateTime).Value = dtsmartcarddate
                    End If
                    If strsmartcarduser Is Nothing Then
                        .Parameters.Add("@smartcarduser", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcarduser", SqlDbType.VarChar).Value = strsmartcarduser
                    End If
                    ' The smartcarddisabled value is text. A new row gets whatever marker the
                    ' caller passes, or NULL for Nothing, with no default applied here.
                    If strsmartcarddisabled Is Nothing Then
                        .Parameters.Add("@smartcarddisabled", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        .Parameters.Add("@smartcarddisabled", SqlDbType.VarChar).Value = strsmartcarddisabled
                    End If
                    ' The csradate value is independent of the csrmp dates above. Nothing here
                    ' checks its order against them.
                    If dtcsradate Is Nothing Then
                        .Parameters.Add("@csradate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csradate", SqlDbType.DateTime).Value = dtcsradate
                    End If
                    ' The sign-off due date is stored as passed and is not calculated from
                    ' csradate in this method.
                    If dtcsrasignoffduedate Is Nothing Then
                        .Parameters.Add("@csrasignoffduedate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        .Parameters.Add("@csrasignoffduedate", SqlDbType.DateTime).Value = dtcsrasignoffduedate
                    End If
                    ' The last two values use the same If(x, CObj(DBNull.Value)) form. Nothing
                    ' becomes NULL, while an empty string is still stored as "".
                    .Parameters.Add("@csrasinglecell", SqlDbType.VarChar).Value = If(strcsrasinglecell, CObj(DBNull.Value))
                    ' This is the last Add, so cmd now holds one parameter for each placeholder in
                    ' the SQL. The row count from ExecuteNonQuery is discarded, so the insert
                    ' counts as successful as long as no exception is raised.
                    .Parameters.Add("@csrarisktype", SqlDbType.VarChar).Value = If(strcsrarisktype, CObj(DBNull.Value))

                    ' Insert the record.
                    .ExecuteNonQuery()
                End With
            End Using
            ' @@Identity returns the last identity value generated in this session. It must
            ' therefore run on the same connection and transaction, straight after the INSERT,
            ' with no other insert in between. The result comes back as a numeric value and is
            ' converted with CInt. A value above 2,147,483,647 raises an overflow, and a DBNull
            ' result makes CInt throw. The Catch below wraps both cases.
            Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                ' Retrieve the "id" of the record being inserted.
                Insert = CInt(cmdIdentity.ExecuteScalar)
            End Using
        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is appended after
            ' the method name. A caller that catches SqlException directly will not see it,
            ' because the type becomes ApplicationException; such a caller must inspect
            ' InnerException. The Using blocks have already disposed both commands by the time
            ' this line runs, and no rollback is attempted here.
            Throw New System.ApplicationException("clsinmate.Insert: Error inserting record to table ""inmate"": " & ex.Message, ex)
        End Try
    End Function

#End Region

End Class
