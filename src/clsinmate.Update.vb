Option Strict On
Option Explicit On

Imports System.Data.SqlTypes

Partial Friend Class clsinmate

    ''' <summary>
    ''' Update a row in the inmate table.
    ''' </summary>
    ''' <param name="intimsurn">imsurn of the record to update.</param>
    ''' <param name="strprisonnumber">New value for the prisonnumber column.  Can be NULL.</param>
    ''' <param name="strsurname">New value for the surname column.  Can be NULL.</param>
    ''' <param name="strforenames">New value for the forenames column.  Can be NULL.</param>
    ''' <param name="strdob">New value for the dob column.  Can be NULL.</param>
    ''' <param name="straddressline1">New value for the addressline1 column.  Can be NULL.</param>
    ''' <param name="straddressline2">New value for the addressline2 column.  Can be NULL.</param>
    ''' <param name="straddresstown">New value for the addresstown column.  Can be NULL.</param>
    ''' <param name="straddresscounty">New value for the addresscounty column.  Can be NULL.</param>
    ''' <param name="straddresspostcode">New value for the addresspostcode column.  Can be NULL.</param>
    ''' <param name="strliveinmate">New value for the liveinmate column.  Can be NULL.</param>
    ''' <param name="dtcreateddate">New value for the createddate column.  Can be NULL.</param>
    ''' <param name="strcreatedby">New value for the createdby column.  Can be NULL.</param>
    ''' <param name="dtarriveddate">New value for the arriveddate column.  Can be NULL.</param>
    ''' <param name="strethnicgroup">New value for the ethnicgroup column.  Can be NULL.</param>
    ''' <param name="strsecuritywarnings">New value for the securitywarnings column.  Can be NULL.</param>
    ''' <param name="strregimeflag">New value for the regimeflag column.  Can be NULL.</param>
    ''' <param name="strmedicalflag">New value for the medicalflag column.  Can be NULL.</param>
    ''' <param name="strmedicaltext">New value for the medicaltext column.  Can be NULL.</param>
    ''' <param name="strsecuritytext">New value for the securitytext column.  Can be NULL.</param>
    ''' <param name="strresidencearea">New value for the residencearea column.  Can be NULL.</param>
    ''' <param name="intresidenceroom">New value for the residenceroom column.  Can be NULL.</param>
    ''' <param name="strcredittype">New value for the credittype column.  Can be NULL.</param>
    ''' <param name="strreceptionnotes">New value for the receptionnotes column.  Can be NULL.</param>
    ''' <param name="strdischargetype">New value for the dischargetype column.  Can be NULL.</param>
    ''' <param name="strdischargereason">New value for the dischargereason column.  Can be NULL.</param>
    ''' <param name="dtdischargedate">New value for the dischargedate column.  Can be NULL.</param>
    ''' <param name="strdischargeby">New value for the dischargeby column.  Can be NULL.</param>
    ''' <param name="strdischargeto">New value for the dischargeto column.  Can be NULL.</param>
    ''' <param name="strdischargetext">New value for the dischargetext column.  Can be NULL.</param>
    ''' <param name="strdischargeproperty">New value for the dischargeproperty column.  Can be NULL.</param>
    ''' <param name="strdischargebalances">New value for the dischargebalances column.  Can be NULL.</param>
    ''' <param name="intpkdbno">New value for the pkdbno column.  Can be NULL.</param>
    ''' <param name="intpkscore1">New value for the pkscore1 column.  Can be NULL.</param>
    ''' <param name="intpkscore2">New value for the pkscore2 column.  Can be NULL.</param>
    ''' <param name="intage">New value for the age column.  Can be NULL.</param>
    ''' <param name="strconvremand">New value for the convremand column.  Can be NULL.</param>
    ''' <param name="strpkdbname">New value for the pkdbname column.  Can be NULL.</param>
    ''' <param name="strinductioncompleted">New value for the inductioncompleted column.  Can be NULL.</param>
    ''' <param name="dtinductiondate">New value for the inductiondate column.  Can be NULL.</param>
    ''' <param name="strchildrecord">New value for the childrecord column.  Can be NULL.</param>
    ''' <param name="strconfirmpregnant">New value for the confirmpregnant column.  Can be NULL.</param>
    ''' <param name="dtconfirmdate">New value for the confirmdate column.  Can be NULL.</param>
    ''' <param name="strchildcare">New value for the childcare column.  Can be NULL.</param>
    ''' <param name="strsex">New value for the sex column.  Can be NULL.</param>
    ''' <param name="strdependencies">New value for the dependencies column.  Can be NULL.</param>
    ''' <param name="intdependenciesnum">New value for the dependenciesnum column.</param>
    ''' <param name="strothernames1">New value for the othernames1 column.  Can be NULL.</param>
    ''' <param name="strothernames2">New value for the othernames2 column.  Can be NULL.</param>
    ''' <param name="strtitle">New value for the title column.  Can be NULL.</param>
    ''' <param name="strcidperson">New value for the cidperson column.  Can be NULL.</param>
    ''' <param name="strportsref">New value for the portsref column.  Can be NULL.</param>
    ''' <param name="decheight">New value for the height column.  Can be NULL.</param>
    ''' <param name="decweight">New value for the weight column.  Can be NULL.</param>
    ''' <param name="streyecolour">New value for the eyecolour column.  Can be NULL.</param>
    ''' <param name="strhaircolour">New value for the haircolour column.  Can be NULL.</param>
    ''' <param name="straddresscountry">New value for the addresscountry column.  Can be NULL.</param>
    ''' <param name="strnationality">New value for the nationality column.  Can be NULL.</param>
    ''' <param name="strreligion">New value for the religion column.  Can be NULL.</param>
    ''' <param name="stroffencecategory">New value for the offencecategory column.  Can be NULL.</param>
    ''' <param name="strconvictremandstatus">New value for the convictremandstatus column.  Can be NULL.</param>
    ''' <param name="strpagerno">New value for the pagerno column.  Can be NULL.</param>
    ''' <param name="strphoneno">New value for the phoneno column.  Can be NULL.</param>
    ''' <param name="deccashonarrival">New value for the cashonarrival column.  Can be NULL.</param>
    ''' <param name="strfamilystatus">New value for the familystatus column.  Can be NULL.</param>
    ''' <param name="strfamilyadmission">New value for the familyadmission column.  Can be NULL.</param>
    ''' <param name="strnksurname">New value for the nksurname column.  Can be NULL.</param>
    ''' <param name="strnkforenames">New value for the nkforenames column.  Can be NULL.</param>
    ''' <param name="strnkrelationship">New value for the nkrelationship column.  Can be NULL.</param>
    ''' <param name="strnkpostcode">New value for the nkpostcode column.  Can be NULL.</param>
    ''' <param name="strnkhouseno">New value for the nkhouseno column.  Can be NULL.</param>
    ''' <param name="strnkaddressline1">New value for the nkaddressline1 column.  Can be NULL.</param>
    ''' <param name="strnkaddressline2">New value for the nkaddressline2 column.  Can be NULL.</param>
    ''' <param name="strnkcounty">New value for the nkcounty column.  Can be NULL.</param>
    ''' <param name="strnktown">New value for the nktown column.  Can be NULL.</param>
    ''' <param name="strnkcountry">New value for the nkcountry column.  Can be NULL.</param>
    ''' <param name="straddresshouseno">New value for the addresshouseno column.  Can be NULL.</param>
    ''' <param name="strlanguagespoken">New value for the languagespoken column.  Can be NULL.</param>
    ''' <param name="strenglishspoken">New value for the englishspoken column.  Can be NULL.</param>
    ''' <param name="strprisonhistory">New value for the prisonhistory column.  Can be NULL.</param>
    ''' <param name="stropensecurity">New value for the opensecurity column.  Can be NULL.</param>
    ''' <param name="strfasttrack">New value for the fasttrack column.  Can be NULL.</param>
    ''' <param name="dtdetaindate">New value for the detaindate column.  Can be NULL.</param>
    ''' <param name="strportenforcement">New value for the portenforcement column.  Can be NULL.</param>
    ''' <param name="strdetentionplace">New value for the detentionplace column.  Can be NULL.</param>
    ''' <param name="strdetainingangency">New value for the detainingangency column.  Can be NULL.</param>
    ''' <param name="strescortofficer">New value for the escortofficer column.  Can be NULL.</param>
    ''' <param name="strescortagency">New value for the escortagency column.  Can be NULL.</param>
    ''' <param name="strstayperiod">New value for the stayperiod column.  Can be NULL.</param>
    ''' <param name="strmovementsheet">New value for the movementsheet column.  Can be NULL.</param>
    ''' <param name="strmovementref">New value for the movementref column.  Can be NULL.</param>
    ''' <param name="stridenttype1">New value for the identtype1 column.  Can be NULL.</param>
    ''' <param name="stridenttype2">New value for the identtype2 column.  Can be NULL.</param>
    ''' <param name="stridenttype3">New value for the identtype3 column.  Can be NULL.</param>
    ''' <param name="stridenttype4">New value for the identtype4 column.  Can be NULL.</param>
    ''' <param name="stridenttype5">New value for the identtype5 column.  Can be NULL.</param>
    ''' <param name="stridentdesc1">New value for the identdesc1 column.  Can be NULL.</param>
    ''' <param name="stridentdesc2">New value for the identdesc2 column.  Can be NULL.</param>
    ''' <param name="stridentdesc3">New value for the identdesc3 column.  Can be NULL.</param>
    ''' <param name="stridentdesc4">New value for the identdesc4 column.  Can be NULL.</param>
    ''' <param name="stridentdesc5">New value for the identdesc5 column.  Can be NULL.</param>
    ''' <param name="stridentheld1">New value for the identheld1 column.  Can be NULL.</param>
    ''' <param name="stridentheld2">New value for the identheld2 column.  Can be NULL.</param>
    ''' <param name="stridentheld3">New value for the identheld3 column.  Can be NULL.</param>
    ''' <param name="stridentheld4">New value for the identheld4 column.  Can be NULL.</param>
    ''' <param name="stridentheld5">New value for the identheld5 column.  Can be NULL.</param>
    ''' <param name="stradvance1">New value for the advance1 column.  Can be NULL.</param>
    ''' <param name="stradvance2">New value for the advance2 column.  Can be NULL.</param>
    ''' <param name="strhoref">New value for the horef column.  Can be NULL.</param>
    ''' <param name="intpsimsref">New value for the psimsref column.  Can be NULL.</param>
    ''' <param name="strcorelocation">New value for the corelocation column.  Can be NULL.</param>
    ''' <param name="intleadimsurn">New value for the leadimsurn column.</param>
    ''' <param name="strpersonalofficer">New value for the personalofficer column.  Can be NULL.</param>
    ''' <param name="strcsra">New value for the csra column.  Can be NULL.</param>
    ''' <param name="strcsrmp">New value for the csrmp column.  Can be NULL.</param>
    ''' <param name="dtcsrmpdate">New value for the csrmpdate column.  Can be NULL.</param>
    ''' <param name="dtcsrmpgov">New value for the csrmpgov column.  Can be NULL.</param>
    ''' <param name="dtcsrmpmonthreview">New value for the csrmpmonthreview column.  Can be NULL.</param>
    ''' <param name="dtcsrmp3monthreview">New value for the csrmp3monthreview column.  Can be NULL.</param>
    ''' <param name="strcsranotes">New value for the csranotes column.  Can be NULL.</param>
    ''' <param name="strloansban">New value for the loansban column.  Can be NULL.</param>
    ''' <param name="strbiolocation">New value for the biolocation column.  Can be NULL.</param>
    ''' <param name="stroldbookref">New value for the oldbookref column.  Can be NULL.</param>
    ''' <param name="strcsrmpgovsignoff">New value for the csrmpgovsignoff column.  Can be NULL.</param>
    ''' <param name="dtvonextissuedate">New value for the vonextissuedate column.  Can be NULL.</param>
    ''' <param name="dtpvonextissuedate">New value for the pvonextissuedate column.  Can be NULL.</param>
    ''' <param name="streyecolour2">New value for the eyecolour2 column.  Can be NULL.</param>
    ''' <param name="strsmartcardpin">New value for the smartcardpin column.  Can be NULL.</param>
    ''' <param name="dtsmartcardpindate">New value for the smartcardpindate column.  Can be NULL.</param>
    ''' <param name="strsmartcardpinuser">New value for the smartcardpinuser column.  Can be NULL.</param>
    ''' <param name="strsmartcard">New value for the smartcard column.  Can be NULL.</param>
    ''' <param name="dtsmartcarddate">New value for the smartcarddate column.  Can be NULL.</param>
    ''' <param name="strsmartcarduser">New value for the smartcarduser column.  Can be NULL.</param>
    ''' <param name="strsmartcarddisabled">New value for the smartcarddisabled column.  Can be NULL.</param>
    ''' <param name="dtcsradate">New value for the csradate column.  Can be NULL.</param>
    ''' <param name="dtcsrasignoffduedate">New value for the csrasignoffduedate column.  Can be NULL.</param>
    ''' <param name="strcsrasinglecell">New value for the csrasinglecell column.  Can be NULL.</param>
    ''' <param name="strcsrarisktype">New value for the csrarisktype column.  Can be NULL.</param>
    Friend Shared Sub Update( _
            ByVal intimsurn As Integer, _
            ByVal strprisonnumber As String, _
            ByVal strsurname As String, _
            ByVal strforenames As String, _
            ByVal strdob As String, _
            ByVal straddressline1 As String, _
            ByVal straddressline2 As String, _
            ByVal straddresstown As String, _
            ByVal straddresscounty As String, _
            ByVal straddresspostcode As String, _
            ByVal strliveinmate As String, _
            ByVal dtcreateddate As Date?, _
            ByVal strcreatedby As String, _
            ByVal dtarriveddate As Date?, _
            ByVal strethnicgroup As String, _
            ByVal strsecuritywarnings As String, _
            ByVal strregimeflag As String, _
            ByVal strmedicalflag As String, _
            ByVal strmedicaltext As String, _
            ByVal strsecuritytext As String, _
            ByVal strresidencearea As String, _
            ByVal intresidenceroom As Integer?, _
            ByVal strcredittype As String, _
            ByVal strreceptionnotes As String, _
            ByVal strdischargetype As String, _
            ByVal strdischargereason As String, _
            ByVal dtdischargedate As Date?, _
            ByVal strdischargeby As String, _
            ByVal strdischargeto As String, _
            ByVal strdischargetext As String, _
            ByVal strdischargeproperty As String, _
            ByVal strdischargebalances As String, _
            ByVal intpkdbno As Integer?, _
            ByVal intpkscore1 As Integer?, _
            ByVal intpkscore2 As Integer?, _
            ByVal intage As Integer?, _
            ByVal strconvremand As String, _
            ByVal strpkdbname As String, _
            ByVal strinductioncompleted As String, _
            ByVal dtinductiondate As Date?, _
            ByVal strchildrecord As String, _
            ByVal strconfirmpregnant As String, _
            ByVal dtconfirmdate As Date?, _
            ByVal strchildcare As String, _
            ByVal strsex As String, _
            ByVal strdependencies As String, _
            ByVal intdependenciesnum As Integer, _
            ByVal strothernames1 As String, _
            ByVal strothernames2 As String, _
            ByVal strtitle As String, _
            ByVal strcidperson As String, _
            ByVal strportsref As String, _
            ByVal decheight As Decimal?, _
            ByVal decweight As Decimal?, _
            ByVal streyecolour As String, _
            ByVal strhaircolour As String, _
            ByVal straddresscountry As String, _
            ByVal strnationality As String, _
            ByVal strreligion As String, _
            ByVal stroffencecategory As String, _
            ByVal strconvictremandstatus As String, _
            ByVal strpagerno As String, _
            ByVal strphoneno As String, _
            ByVal deccashonarrival As Decimal?, _
            ByVal strfamilystatus As String, _
            ByVal strfamilyadmission As String, _
            ByVal strnksurname As String, _
            ByVal strnkforenames As String, _
            ByVal strnkrelationship As String, _
            ByVal strnkpostcode As String, _
            ByVal strnkhouseno As String, _
            ByVal strnkaddressline1 As String, _
            ByVal strnkaddressline2 As String, _
            ByVal strnkcounty As String, _
            ByVal strnktown As String, _
            ByVal strnkcountry As String, _
            ByVal straddresshouseno As String, _
            ByVal strlanguagespoken As String, _
            ByVal strenglishspoken As String, _
            ByVal strprisonhistory As String, _
            ByVal stropensecurity As String, _
            ByVal strfasttrack As String, _
            ByVal dtdetaindate As Date?, _
            ByVal strportenforcement As String, _
            ByVal strdetentionplace As String, _
            ByVal strdetainingangency As String, _
            ByVal strescortofficer As String, _
            ByVal strescortagency As String, _
            ByVal strstayperiod As String, _
            ByVal strmovementsheet As String, _
            ByVal strmovementref As String, _
            ByVal stridenttype1 As String, _
            ByVal stridenttype2 As String, _
            ByVal stridenttype3 As String, _
            ByVal stridenttype4 As String, _
            ByVal stridenttype5 As String, _
            ByVal stridentdesc1 As String, _
            ByVal stridentdesc2 As String, _
            ByVal stridentdesc3 As String, _
            ByVal stridentdesc4 As String, _
            ByVal stridentdesc5 As String, _
            ByVal stridentheld1 As String, _
            ByVal stridentheld2 As String, _
            ByVal stridentheld3 As String, _
            ByVal stridentheld4 As String, _
            ByVal stridentheld5 As String, _
            ByVal stradvance1 As String, _
            ByVal stradvance2 As String, _
            ByVal strhoref As String, _
            ByVal intpsimsref As Integer?, _
            ByVal strcorelocation As String, _
            ByVal intleadimsurn As Integer, _
            ByVal strpersonalofficer As String, _
            ByVal strcsra As String, _
            ByVal strcsrmp As String, _
            ByVal dtcsrmpdate As Date?, _
            ByVal dtcsrmpgov As Date?, _
            ByVal dtcsrmpmonthreview As Date?, _
            ByVal dtcsrmp3monthreview As Date?, _
            ByVal strcsranotes As String, _
            ByVal strloansban As String, _
            ByVal strbiolocation As String, _
            ByVal stroldbookref As String, _
            ByVal strcsrmpgovsignoff As String, _
            ByVal dtvonextissuedate As Date?, _
            ByVal dtpvonextissuedate As Date?, _
            ByVal streyecolour2 As String, _
            ByVal strsmartcardpin As String, _
            ByVal dtsmartcardpindate As Date?, _
            ByVal strsmartcardpinuser As String, _
            ByVal strsmartcard As String, _
            ByVal dtsmartcarddate As Date?, _
            ByVal strsmartcarduser As String, _
            ByVal strsmartcarddisabled As String, _
            ByVal dtcsradate As Date?, _
            ByVal dtcsrasignoffduedate As Date?, _
            ByVal strcsrasinglecell As String, _
            ByVal strcsrarisktype As String)
        ' This column list decides what the update can touch. The command builder derives the
        ' UPDATE from this SELECT, so a database column left out here is never written. Every name
        ' assigned through Rows(0)(...) below must appear here, or that assignment throws an
        ' ArgumentException because the column does not belong to the table.
        Const strSQL As String = "SELECT " _
         & "[imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], " _
         & "[addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], " _
         & "[createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], " _
         & "[regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], " _
         & "[residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], " _
         & "[dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], " _
         & "[dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], " _
         & "[convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], " _
         & "[confirmpregnant], [confirmdate], [childcare], [sex], [dependencies], " _
         & "[dependenciesnum], [othernames1], [othernames2], [title], [cidperson], " _
         & "[portsref], [height], [weight], [eyecolour], [haircolour], " _
         & "[addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], " _
         & "[pagerno], [phoneno], [cashonarrival], [familystatus], [familyadmission], " _
         & "[nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], " _
         & "[nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], " _
         & "[addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], " _
         & "[fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], " _
         & "[escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], " _
         & "[identtype1], [identtype2], [identtype3], [identtype4], [identtype5], " _
         & "[identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], " _
         & "[identheld1], [identheld2], [identheld3], [identheld4], [identheld5], " _
         & "[advance1], [advance2], [horef], [psimsref], [corelocation], " _
         & "[leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], " _
         & "[csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], " _
         & "[biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], " _
         & "[eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], " _
         & "[smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], " _
         & "[csrasinglecell], [csrarisktype] " _
         & "FROM [inmate] " _
         & "WHERE [imsurn] = @imsurn"

        Try
            ' The connection is opened explicitly so that Fill and Update share it. The adapter
            ' leaves an already-open connection open, whereas it would open and close a closed
            ' connection separately for each call.
            Using cnSourceConnection As SqlClient.SqlConnection = New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)
                ' This must happen before Fill and Update. Both then run on this one open
                ' connection.
                cnSourceConnection.Open()

                Using cmSourceCommand As SqlClient.SqlCommand = New SqlClient.SqlCommand(strSQL, cnSourceConnection)
                    ' This is the only filter on the SELECT. The same intimsurn value is written
                    ' back into the imsurn column later, so the key of the loaded row stays
                    ' unchanged.
                    cmSourceCommand.Parameters.AddWithValue("@imsurn", intimsurn)

                    ' The command above becomes the adapter's SelectCommand. The command builder
                    ' works from it to produce the UpdateCommand.
                    Using sdaSourceDataAdapter As SqlClient.SqlDataAdapter = New SqlClient.SqlDataAdapter(cmSourceCommand)

                        ' Creating the builder attaches it to the adapter. The builder supplies
                        ' the UPDATE statement when Update runs, not at this point.
                        Using cbSourceCommandBuilder As SqlClient.SqlCommandBuilder = New SqlClient.SqlCommandBuilder(sdaSourceDataAdapter)
                            ' Only rows filled into this table are considered for the update.
                            Dim dtChanges As DataTable = New DataTable("inmate")
                            ' Fill records the loaded values as the row's original version. The
                            ' generated UPDATE uses those originals both to find the row and to
                            ' check that it has not changed since. Only Rows(0) is changed
                            ' afterwards, so if more than one row matched, any extra rows are left
                            ' as they were.
                            sdaSourceDataAdapter.Fill(dtChanges)

                            ' Should only be a single row.
                            If (dtChanges.Rows.Count > 0) Then
                                ' imsurn value.
                                dtChanges.Rows(0)("imsurn") = intimsurn

                                ' prisonnumber value.
                                If strprisonnumber Is Nothing Then
                                    ' Nothing is stored as a database NULL through DBNull.Value.
                                    ' An empty string is not Nothing, so "" takes the Else branch
                                    ' and is stored as an empty string, not NULL. The same rule
                                    ' holds for every String column handled this way below.
                                    dtChanges.Rows(0)("prisonnumber") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("prisonnumber") = strprisonnumber
                                End If

                                ' surname value.
                                If strsurname Is Nothing Then
                                    dtChanges.Rows(0)("surname") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("surname") = strsurname
                                End If

                                ' forenames value.
                                If strforenames Is Nothing Then
                                    dtChanges.Rows(0)("forenames") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("forenames") = strforenames
                                End If

                                ' dob value.
                                If strdob Is Nothing Then
                                    ' dob is passed as a String. Nothing becomes NULL, like the
                                    ' other text columns.
                                    dtChanges.Rows(0)("dob") = DBNull.Value
                                Else
                                    ' The text is written exactly as given, with no date parsing
                                    ' or format check here. Whatever format the caller supplies is
                                    ' what later readers of the dob column get.
                                    dtChanges.Rows(0)("dob") = strdob
                                End If

                                ' addressline1 value.
                                If straddressline1 Is Nothing Then
                                    dtChanges.Rows(0)("addressline1") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("addressline1") = straddressline1
                                End If

                                ' addressline2 value.
                                If straddressline2 Is Nothing Then
                                    dtChanges.Rows(0)("addressline2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("addressline2") = straddressline2
                                End If

                                ' addresstown value.
                                If straddresstown Is Nothing Then
                                    dtChanges.Rows(0)("addresstown") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("addresstown") = straddresstown
                                End If

                                ' addresscounty value.
                                If straddresscounty Is Nothing Then
                                    dtChanges.Rows(0)("addresscounty") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("addresscounty") = straddresscounty
                                End If

                                ' addresspostcode value.
                                If straddresspostcode Is Nothing Then
                                    dtChanges.Rows(0)("addresspostcode") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("addresspostcode") = straddresspostcode
                                End If

                                ' liveinmate value.
                                If strliveinmate Is Nothing Then
                                    dtChanges.Rows(0)("liveinmate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("liveinmate") = strliveinmate
                                End If

                                ' createddate value.
                                If Not dtcreateddate.HasValue Then
                                    ' An empty Date? means the column is set to NULL. The HasValue
                                    ' check is what stores the NULL: boxing an empty Nullable
                                    ' gives Nothing, not DBNull.Value.
                                    dtChanges.Rows(0)("createddate") = DBNull.Value
                                Else
                                    ' A Date? that holds a value boxes to its plain Date, so the
                                    ' DataRow receives an ordinary date. The same applies to every
                                    ' Date?, Integer? and Decimal? column below.
                                    dtChanges.Rows(0)("createddate") = dtcreateddate
                                End If

                                ' createdby value.
                                If strcreatedby Is Nothing Then
                                    dtChanges.Rows(0)("createdby") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("createdby") = strcreatedby
                                End If

                                ' arriveddate value.
                                If Not dtarriveddate.HasValue Then
                                    dtChanges.Rows(0)("arriveddate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("arriveddate") = dtarriveddate
                                End If

                                ' ethnicgroup value.
                                If strethnicgroup Is Nothing Then
                                    dtChanges.Rows(0)("ethnicgroup") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("ethnicgroup") = strethnicgroup
                                End If

                                ' securitywarnings value.
                                If strsecuritywarnings Is Nothing Then
                                    dtChanges.Rows(0)("securitywarnings") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("securitywarnings") = strsecuritywarnings
                                End If

                                ' regimeflag value.
                                If strregimeflag Is Nothing Then
                                    dtChanges.Rows(0)("regimeflag") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("regimeflag") = strregimeflag
                                End If

                                ' medicalflag value.
                                If strmedicalflag Is Nothing Then
                                    dtChanges.Rows(0)("medicalflag") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("medicalflag") = strmedicalflag
                                End If

                                ' medicaltext value.
                                If strmedicaltext Is Nothing Then
                                    dtChanges.Rows(0)("medicaltext") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("medicaltext") = strmedicaltext
                                End If

                                ' securitytext value.
                                If strsecuritytext Is Nothing Then
                                    dtChanges.Rows(0)("securitytext") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("securitytext") = strsecuritytext
                                End If

                                ' residencearea value.
                                If strresidencearea Is Nothing Then
                                    dtChanges.Rows(0)("residencearea") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("residencearea") = strresidencearea
                                End If

                                ' residenceroom value.
                                If Not intresidenceroom.HasValue Then
                                    ' An empty Integer? stores NULL, not 0, so a missing room
                                    ' number and room 0 stay distinct.
                                    dtChanges.Rows(0)("residenceroom") = DBNull.Value
                                Else
                                    ' Example: an Integer? holding 12 is stored as the Integer 12.
                                    dtChanges.Rows(0)("residenceroom") = intresidenceroom
                                End If

                                ' credittype value.
                                If strcredittype Is Nothing Then
                                    dtChanges.Rows(0)("credittype") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("credittype") = strcredittype
                                End If

                                ' receptionnotes value.
                                If strreceptionnotes Is Nothing Then
                                    dtChanges.Rows(0)("receptionnotes") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("receptionnotes") = strreceptionnotes
                                End If

                                ' dischargetype value.
                                If strdischargetype Is Nothing Then
                                    dtChanges.Rows(0)("dischargetype") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("dischargetype") = strdischargetype
                                End If

                                ' dischargereason value.
                                If strdischargereason Is Nothing Then
                                    dtChanges.Rows(0)("dischargereason") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("dischargereason") = strdischargereason
                                End If

                                ' dischargedate value.
                                If Not dtdischargedate.HasValue Then
                                    dtChanges.Rows(0)("dischargedate") = DBNull.Value
                                Else
                                    ' dischargedate is written independently of the other
                                    ' discharge columns. Setting it does not clear or require
                                    ' dischargetype, dischargereason or the other discharge
                                    ' fields.
                                    dtChanges.Rows(0)("dischargedate") = dtdischargedate
                                End If

                                ' dischargeby value.
                                If strdischargeby Is Nothing Then
                                    dtChanges.Rows(0)("dischargeby") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("dischargeby") = strdischargeby
                                End If

                                ' dischargeto value.
                                If strdischargeto Is Nothing Then
                                    dtChanges.Rows(0)("dischargeto") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("dischargeto") = strdischargeto
                                End If

                                ' dischargetext value.
                                If strdischargetext Is Nothing Then
                                    dtChanges.Rows(0)("dischargetext") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("dischargetext") = strdischargetext
                                End If

                                ' dischargeproperty value.
                                If strdischargeproperty Is Nothing Then
                                    dtChanges.Rows(0)("dischargeproperty") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("dischargeproperty") = strdischargeproperty
                                End If

                                ' dischargebalances value.
                                If strdischargebalances Is Nothing Then
                                    dtChanges.Rows(0)("dischargebalances") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("dischargebalances") = strdischargebalances
                                End If

                                ' pkdbno value.
                                If Not intpkdbno.HasValue Then
                                    dtChanges.Rows(0)("pkdbno") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("pkdbno") = intpkdbno
                                End If

                                ' pkscore1 value.
                                If Not intpkscore1.HasValue Then
                                    dtChanges.Rows(0)("pkscore1") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("pkscore1") = intpkscore1
                                End If

                                ' pkscore2 value.
                                If Not intpkscore2.HasValue Then
                                    dtChanges.Rows(0)("pkscore2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("pkscore2") = intpkscore2
                                End If

                                ' age value.
                                If Not intage.HasValue Then
                                    dtChanges.Rows(0)("age") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("age") = intage
                                End If

                                ' convremand value.
                                If strconvremand Is Nothing Then
                                    dtChanges.Rows(0)("convremand") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("convremand") = strconvremand
                                End If

                                ' pkdbname value.
                                If strpkdbname Is Nothing Then
                                    dtChanges.Rows(0)("pkdbname") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("pkdbname") = strpkdbname
                                End If

                                ' inductioncompleted value.
                                If strinductioncompleted Is Nothing Then
                                    dtChanges.Rows(0)("inductioncompleted") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("inductioncompleted") = strinductioncompleted
                                End If

                                ' inductiondate value.
                                If Not dtinductiondate.HasValue Then
                                    dtChanges.Rows(0)("inductiondate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("inductiondate") = dtinductiondate
                                End If

                                ' childrecord value.
                                If strchildrecord Is Nothing Then
                                    dtChanges.Rows(0)("childrecord") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("childrecord") = strchildrecord
                                End If

                                ' confirmpregnant value.
                                If strconfirmpregnant Is Nothing Then
                                    dtChanges.Rows(0)("confirmpregnant") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("confirmpregnant") = strconfirmpregnant
                                End If

                                ' confirmdate value.
                                If Not dtconfirmdate.HasValue Then
                                    dtChanges.Rows(0)("confirmdate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("confirmdate") = dtconfirmdate
                                End If

                                ' childcare value.
                                If strchildcare Is Nothing Then
                                    dtChanges.Rows(0)("childcare") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("childcare") = strchildcare
                                End If

                                ' sex value.
                                If strsex Is Nothing Then
                                    dtChanges.Rows(0)("sex") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("sex") = strsex
                                End If

                                ' dependencies value.
                                dtChanges.Rows(0)("dependencies") = If(strdependencies, CObj(DBNull.Value))

                                ' dependenciesnum value.
                                dtChanges.Rows(0)("dependenciesnum") = intdependenciesnum

                                ' othernames1 value.
                                If strothernames1 Is Nothing Then
                                    dtChanges.Rows(0)("othernames1") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("othernames1") = strothernames1
                                End If

                                ' othernames2 value.
                                If strothernames2 Is Nothing Then
                                    dtChanges.Rows(0)("othernames2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("othernames2") = strothernames2
                                End If

                                ' title value.
                                If strtitle Is Nothing Then
                                    dtChanges.Rows(0)("title") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("title") = strtitle
                                End If

                                ' cidperson value.
                                If strcidperson Is Nothing Then
                                    dtChanges.Rows(0)("cidperson") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("cidperson") = strcidperson
                                End If

                                ' portsref value.
                                If strportsref Is Nothing Then
                                    dtChanges.Rows(0)("portsref") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("portsref") = strportsref
                                End If

                                ' height value.
                                If Not decheight.HasValue Then
                                    ' An empty Decimal? stores NULL, not 0.
                                    dtChanges.Rows(0)("height") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("height") = decheight
                                End If

                                ' weight value.
                                If Not decweight.HasValue Then
                                    dtChanges.Rows(0)("weight") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("weight") = decweight
                                End If

                                ' eyecolour value.
                                If streyecolour Is Nothing Then
                                    dtChanges.Rows(0)("eyecolour") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("eyecolour") = streyecolour
                                End If

                                ' haircolour value.
                                If strhaircolour Is Nothing Then
                                    dtChanges.Rows(0)("haircolour") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("haircolour") = strhaircolour
                                End If

                                ' addresscountry value.
                                If straddresscountry Is Nothing Then
                                    dtChanges.Rows(0)("addresscountry") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("addresscountry") = straddresscountry
                                End If

                                ' nationality value.
                                If strnationality Is Nothing Then
                                    dtChanges.Rows(0)("nationality") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nationality") = strnationality
                                End If

                                ' religion value.
                                If strreligion Is Nothing Then
                                    dtChanges.Rows(0)("religion") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("religion") = strreligion
                                End If

                                ' offencecategory value.
                                If stroffencecategory Is Nothing Then
                                    dtChanges.Rows(0)("offencecategory") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("offencecategory") = stroffencecategory
                                End If

                                ' convictremandstatus value.
                                If strconvictremandstatus Is Nothing Then
                                    dtChanges.Rows(0)("convictremandstatus") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("convictremandstatus") = strconvictremandstatus
                                End If

                                ' pagerno value.
                                If strpagerno Is Nothing Then
                                    dtChanges.Rows(0)("pagerno") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("pagerno") = strpagerno
                                End If

                                ' phoneno value.
                                If strphoneno Is Nothing Then
                                    dtChanges.Rows(0)("phoneno") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("phoneno") = strphoneno
                                End If

                                ' cashonarrival value.
                                If Not deccashonarrival.HasValue Then
                                    ' An empty Decimal? stores NULL rather than 0, so "no amount
                                    ' recorded" stays distinct from an amount of zero.
                                    dtChanges.Rows(0)("cashonarrival") = DBNull.Value
                                Else
                                    ' The value goes in as a Decimal, so an amount such as 12.50
                                    ' is not subject to floating-point rounding on the client
                                    ' side.
                                    dtChanges.Rows(0)("cashonarrival") = deccashonarrival
                                End If

                                ' familystatus value.
                                If strfamilystatus Is Nothing Then
                                    dtChanges.Rows(0)("familystatus") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("familystatus") = strfamilystatus
                                End If

                                ' familyadmission value.
                                If strfamilyadmission Is Nothing Then
                                    dtChanges.Rows(0)("familyadmission") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("familyadmission") = strfamilyadmission
                                End If

                                ' nksurname value.
                                If strnksurname Is Nothing Then
                                    dtChanges.Rows(0)("nksurname") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nksurname") = strnksurname
                                End If

                                ' nkforenames value.
                                If strnkforenames Is Nothing Then
                                    dtChanges.Rows(0)("nkforenames") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nkforenames") = strnkforenames
                                End If

                                ' nkrelationship value.
                                If strnkrelationship Is Nothing Then
                                    dtChanges.Rows(0)("nkrelationship") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nkrelationship") = strnkrelationship
                                End If

                                ' nkpostcode value.
                                If strnkpostcode Is Nothing Then
                                    dtChanges.Rows(0)("nkpostcode") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nkpostcode") = strnkpostcode
                                End If

                                ' nkhouseno value.
                                If strnkhouseno Is Nothing Then
                                    dtChanges.Rows(0)("nkhouseno") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nkhouseno") = strnkhouseno
                                End If

                                ' nkaddressline1 value.
                                If strnkaddressline1 Is Nothing Then
                                    dtChanges.Rows(0)("nkaddressline1") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nkaddressline1") = strnkaddressline1
                                End If

                                ' nkaddressline2 value.
                                If strnkaddressline2 Is Nothing Then
                                    dtChanges.Rows(0)("nkaddressline2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nkaddressline2") = strnkaddressline2
                                End If

                                ' nkcounty value.
                                If strnkcounty Is Nothing Then
                                    dtChanges.Rows(0)("nkcounty") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nkcounty") = strnkcounty
                                End If

                                ' nktown value.
                                If strnktown Is Nothing Then
                                    dtChanges.Rows(0)("nktown") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nktown") = strnktown
                                End If

                                ' nkcountry value.
                                If strnkcountry Is Nothing Then
                                    dtChanges.Rows(0)("nkcountry") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("nkcountry") = strnkcountry
                                End If

                                ' addresshouseno value.
                                If straddresshouseno Is Nothing Then
                                    dtChanges.Rows(0)("addresshouseno") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("addresshouseno") = straddresshouseno
                                End If

                                ' languagespoken value.
                                If strlanguagespoken Is Nothing Then
                                    dtChanges.Rows(0)("languagespoken") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("languagespoken") = strlanguagespoken
                                End If

                                ' englishspoken value.
                                If strenglishspoken Is Nothing Then
                                    dtChanges.Rows(0)("englishspoken") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("englishspoken") = strenglishspoken
                                End If

                                ' prisonhistory value.
                                If strprisonhistory Is Nothing Then
                                    dtChanges.Rows(0)("prisonhistory") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("prisonhistory") = strprisonhistory
                                End If

                                ' opensecurity value.
                                If stropensecurity Is Nothing Then
                                    dtChanges.Rows(0)("opensecurity") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("opensecurity") = stropensecurity
                                End If

                                ' fasttrack value.
                                If strfasttrack Is Nothing Then
                                    dtChanges.Rows(0)("fasttrack") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("fasttrack") = strfasttrack
                                End If

                                ' detaindate value.
                                If Not dtdetaindate.HasValue Then
                                    dtChanges.Rows(0)("detaindate") = DBNull.Value
                                Else
                                    ' Like the other Date? columns, an empty value stores NULL
                                    ' here rather than a default date.
                                    dtChanges.Rows(0)("detaindate") = dtdetaindate
                                End If

                                ' portenforcement value.
                                If strportenforcement Is Nothing Then
                                    dtChanges.Rows(0)("portenforcement") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("portenforcement") = strportenforcement
                                End If

                                ' detentionplace value.
                                If strdetentionplace Is Nothing Then
                                    dtChanges.Rows(0)("detentionplace") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("detentionplace") = strdetentionplace
                                End If

                                ' detainingangency value.
                                If strdetainingangency Is Nothing Then
                                    dtChanges.Rows(0)("detainingangency") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("detainingangency") = strdetainingangency
                                End If

                                ' escortofficer value.
                                If strescortofficer Is Nothing Then
                                    dtChanges.Rows(0)("escortofficer") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("escortofficer") = strescortofficer
                                End If

                                ' escortagency value.
                                If strescortagency Is Nothing Then
                                    dtChanges.Rows(0)("escortagency") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("escortagency") = strescortagency
                                End If

                                ' stayperiod value.
                                If strstayperiod Is Nothing Then
                                    dtChanges.Rows(0)("stayperiod") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("stayperiod") = strstayperiod
                                End If

                                ' movementsheet value.
                                If strmovementsheet Is Nothing Then
                                    dtChanges.Rows(0)("movementsheet") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("movementsheet") = strmovementsheet
                                End If

                                ' movementref value.
                                If strmovementref Is Nothing Then
                                    dtChanges.Rows(0)("movementref") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("movementref") = strmovementref
                                End If

                                ' identtype1 value.
                                If stridenttype1 Is Nothing Then
                                    dtChanges.Rows(0)("identtype1") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identtype1") = stridenttype1
                                End If

                                ' identtype2 value.
                                If stridenttype2 Is Nothing Then
                                    dtChanges.Rows(0)("identtype2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identtype2") = stridenttype2
                                End If

                                ' identtype3 value.
                                If stridenttype3 Is Nothing Then
                                    dtChanges.Rows(0)("identtype3") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identtype3") = stridenttype3
                                End If

                                ' identtype4 value.
                                If stridenttype4 Is Nothing Then
                                    dtChanges.Rows(0)("identtype4") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identtype4") = stridenttype4
                                End If

                                ' identtype5 value.
                                If stridenttype5 Is Nothing Then
                                    dtChanges.Rows(0)("identtype5") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identtype5") = stridenttype5
                                End If

                                ' identdesc1 value.
                                If stridentdesc1 Is Nothing Then
                                    dtChanges.Rows(0)("identdesc1") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identdesc1") = stridentdesc1
                                End If

                                ' identdesc2 value.
                                If stridentdesc2 Is Nothing Then
                                    dtChanges.Rows(0)("identdesc2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identdesc2") = stridentdesc2
                                End If

                                ' identdesc3 value.
                                If stridentdesc3 Is Nothing Then
                                    dtChanges.Rows(0)("identdesc3") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identdesc3") = stridentdesc3
                                End If

                                ' identdesc4 value.
                                If stridentdesc4 Is Nothing Then
                                    dtChanges.Rows(0)("identdesc4") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identdesc4") = stridentdesc4
                                End If

                                ' identdesc5 value.
                                If stridentdesc5 Is Nothing Then
                                    dtChanges.Rows(0)("identdesc5") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identdesc5") = stridentdesc5
                                End If

                                ' identheld1 value.
                                If stridentheld1 Is Nothing Then
                                    dtChanges.Rows(0)("identheld1") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identheld1") = stridentheld1
                                End If

                                ' identheld2 value.
                                If stridentheld2 Is Nothing Then
                                    dtChanges.Rows(0)("identheld2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identheld2") = stridentheld2
                                End If

                                ' identheld3 value.
                                If stridentheld3 Is Nothing Then
                                    dtChanges.Rows(0)("identheld3") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identheld3") = stridentheld3
                                End If

                                ' identheld4 value.
                                If stridentheld4 Is Nothing Then
                                    dtChanges.Rows(0)("identheld4") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identheld4") = stridentheld4
                                End If

                                ' identheld5 value.
                                If stridentheld5 Is Nothing Then
                                    dtChanges.Rows(0)("identheld5") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("identheld5") = stridentheld5
                                End If

                                ' advance1 value.
                                If stradvance1 Is Nothing Then
                                    dtChanges.Rows(0)("advance1") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("advance1") = stradvance1
                                End If

                                ' advance2 value.
                                If stradvance2 Is Nothing Then
                                    dtChanges.Rows(0)("advance2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("advance2") = stradvance2
                                End If

                                ' horef value.
                                If strhoref Is Nothing Then
                                    dtChanges.Rows(0)("horef") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("horef") = strhoref
                                End If

                                ' psimsref value.
                                If Not intpsimsref.HasValue Then
                                    dtChanges.Rows(0)("psimsref") = DBNull.Value
                                Else
                                    ' An Integer? that holds a value is stored as that Integer. An
                                    ' empty one stores NULL, not 0.
                                    dtChanges.Rows(0)("psimsref") = intpsimsref
                                End If

                                ' corelocation value.
                                If strcorelocation Is Nothing Then
                                    dtChanges.Rows(0)("corelocation") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("corelocation") = strcorelocation
                                End If

                                ' leadimsurn value.
                                dtChanges.Rows(0)("leadimsurn") = intleadimsurn

                                ' personalofficer value.
                                If strpersonalofficer Is Nothing Then
                                    dtChanges.Rows(0)("personalofficer") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("personalofficer") = strpersonalofficer
                                End If

                                ' csra value.
                                If strcsra Is Nothing Then
                                    dtChanges.Rows(0)("csra") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("csra") = strcsra
                                End If

                                ' csrmp value.
                                If strcsrmp Is Nothing Then
                                    dtChanges.Rows(0)("csrmp") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("csrmp") = strcsrmp
                                End If

                                ' csrmpdate value.
                                If Not dtcsrmpdate.HasValue Then
                                    dtChanges.Rows(0)("csrmpdate") = DBNull.Value
                                Else
                                    ' csrmpdate, csrmpgov, csrmpmonthreview and csrmp3monthreview
                                    ' are each written independently from their own parameter. No
                                    ' date here is derived from another, so the caller must supply
                                    ' each of them.
                                    dtChanges.Rows(0)("csrmpdate") = dtcsrmpdate
                                End If

                                ' csrmpgov value.
                                If Not dtcsrmpgov.HasValue Then
                                    dtChanges.Rows(0)("csrmpgov") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("csrmpgov") = dtcsrmpgov
                                End If

                                ' csrmpmonthreview value.
                                If Not dtcsrmpmonthreview.HasValue Then
                                    dtChanges.Rows(0)("csrmpmonthreview") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("csrmpmonthreview") = dtcsrmpmonthreview
                                End If

                                ' csrmp3monthreview value.
                                If Not dtcsrmp3monthreview.HasValue Then
                                    dtChanges.Rows(0)("csrmp3monthreview") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("csrmp3monthreview") = dtcsrmp3monthreview
                                End If

                                ' csranotes value.
                                If strcsranotes Is Nothing Then
                                    dtChanges.Rows(0)("csranotes") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("csranotes") = strcsranotes
                                End If

                                ' loansban value.
                                If strloansban Is Nothing Then
                                    dtChanges.Rows(0)("loansban") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("loansban") = strloansban
                                End If

                                ' biolocation value.
                                If strbiolocation Is Nothing Then
                                    dtChanges.Rows(0)("biolocation") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("biolocation") = strbiolocation
                                End If

                                ' oldbookref value.
                                If stroldbookref Is Nothing Then
                                    dtChanges.Rows(0)("oldbookref") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("oldbookref") = stroldbookref
                                End If

                                ' csrmpgovsignoff value.
                                If strcsrmpgovsignoff Is Nothing Then
                                    dtChanges.Rows(0)("csrmpgovsignoff") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("csrmpgovsignoff") = strcsrmpgovsignoff
                                End If

                                ' vonextissuedate value.
                                If Not dtvonextissuedate.HasValue Then
                                    dtChanges.Rows(0)("vonextissuedate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("vonextissuedate") = dtvonextissuedate
                                End If

                                ' pvonextissuedate value.
                                If Not dtpvonextissuedate.HasValue Then
                                    dtChanges.Rows(0)("pvonextissuedate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("pvonextissuedate") = dtpvonextissuedate
                                End If

                                ' eyecolour2 value.
                                If streyecolour2 Is Nothing Then
                                    dtChanges.Rows(0)("eyecolour2") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("eyecolour2") = streyecolour2
                                End If

                                ' smartcardpin value.
                                If strsmartcardpin Is Nothing Then
                                    dtChanges.Rows(0)("smartcardpin") = DBNull.Value
                                Else
                                    ' Stored exactly as passed, with no transformation here.
                                    ' Nothing becomes NULL, as for the other text columns.
                                    dtChanges.Rows(0)("smartcardpin") = strsmartcardpin
                                End If

                                ' smartcardpindate value.
                                If Not dtsmartcardpindate.HasValue Then
                                    dtChanges.Rows(0)("smartcardpindate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("smartcardpindate") = dtsmartcardpindate
                                End If

                                ' smartcardpinuser value.
                                If strsmartcardpinuser Is Nothing Then
                                    dtChanges.Rows(0)("smartcardpinuser") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("smartcardpinuser") = strsmartcardpinuser
                                End If

                                ' smartcard value.
                                If strsmartcard Is Nothing Then
                                    dtChanges.Rows(0)("smartcard") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("smartcard") = strsmartcard
                                End If

                                ' smartcarddate value.
                                If Not dtsmartcarddate.HasValue Then
                                    dtChanges.Rows(0)("smartcarddate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("smartcarddate") = dtsmartcarddate
                                End If

                                ' smartcarduser value.
                                If strsmartcarduser Is Nothing Then
                                    dtChanges.Rows(0)("smartcarduser") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("smartcarduser") = strsmartcarduser
                                End If

                                ' smartcarddisabled value.
                                If strsmartcarddisabled Is Nothing Then
                                    dtChanges.Rows(0)("smartcarddisabled") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("smartcarddisabled") = strsmartcarddisabled
                                End If

                                ' csradate value.
                                If Not dtcsradate.HasValue Then
                                    dtChanges.Rows(0)("csradate") = DBNull.Value
                                Else
                                    ' csradate and csrasignoffduedate are each written from their
                                    ' own parameter. No date is computed from another here.
                                    dtChanges.Rows(0)("csradate") = dtcsradate
                                End If

                                ' csrasignoffduedate value.
                                If Not dtcsrasignoffduedate.HasValue Then
                                    dtChanges.Rows(0)("csrasignoffduedate") = DBNull.Value
                                Else
                                    dtChanges.Rows(0)("csrasignoffduedate") = dtcsrasignoffduedate
                                End If

                                ' csrasinglecell value.
                                dtChanges.Rows(0)("csrasinglecell") = If(strcsrasinglecell, CObj(DBNull.Value))

                                ' csrarisktype value.
                                dtChanges.Rows(0)("csrarisktype") = If(strcsrarisktype, CObj(DBNull.Value))

                                ' Every column was assigned above, so the row is marked Modified
                                ' and the adapter sends one UPDATE for it. The command builder
                                ' generates that UPDATE while this call runs, so the call has to
                                ' stay inside the builder's Using block.
                                sdaSourceDataAdapter.Update(dtChanges)
                            Else
                                ' Thrown when the SELECT returns no row for intimsurn, so nothing
                                ' is written. It is raised inside the Try, so the Catch below
                                ' wraps it again before it reaches the caller.
                                Throw New ApplicationException("Record not found in table ""inmate"".")
                            End If
                        End Using
                    End Using
                End Using


                ' This is skipped when an exception is thrown. In that case the Using block still
                ' closes the connection when it disposes it.
                cnSourceConnection.Close()
            End Using

        Catch ex As Exception
            ' Every failure is rewrapped here, including the "not found" exception thrown above
            ' and any DBConcurrencyException or SqlException. Callers therefore always see an
            ' ApplicationException. To tell the cases apart, they must look at InnerException,
            ' which keeps the original exception.
            Throw New ApplicationException("clsinmate.Update: Error updating record in table ""inmate"": " & ex.Message, ex)
        End Try
    End Sub

End Class
