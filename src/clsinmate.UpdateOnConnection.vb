' Overwrites one existing row of the inmate table, found by its imsurn, with the values passed to
' Update. It works through an ADO.NET fill, modify and update round trip on a connection the
' caller supplies. Update reads the row into a DataTable and lets an SqlCommandBuilder derive the
' UPDATE statement from that same SELECT. It then assigns each argument to its matching column,
' turning Nothing into DBNull, and calls the adapter's Update to write the change back. Every
' column in the SELECT list is assigned, so a call replaces the whole row rather than patching
' chosen fields. Any failure, including a missing row, reaches the caller as an
' ApplicationException prefixed with the method name.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsinmate
    ''' <summary>
    ''' The key comes first, then one argument per column in the same order as the SELECT list.
    ''' Apart from the key, intdependenciesnum and intleadimsurn are the only arguments that cannot
    ''' carry a null. All arguments are positional, so adding or reordering a column means changing
    ''' the SELECT text, this signature, the assignment block and any caller together. A caller that
    ''' wants to keep a field unchanged must pass its current value, because Nothing clears it to
    ''' NULL.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intimsurn As Integer, ByVal strprisonnumber As String, ByVal strsurname As String, ByVal strforenames As String, ByVal strdob As String, ByVal straddressline1 As String, ByVal straddressline2 As String, ByVal straddresstown As String, ByVal straddresscounty As String, _
    ByVal straddresspostcode As String, ByVal strliveinmate As String, ByVal dtcreateddate As Nullable(Of Date), ByVal strcreatedby As String, ByVal dtarriveddate As Nullable(Of Date), ByVal strethnicgroup As String, ByVal strsecuritywarnings As String, ByVal strregimeflag As String, ByVal strmedicalflag As String, ByVal strmedicaltext As String, _
    ByVal strsecuritytext As String, ByVal strresidencearea As String, ByVal intresidenceroom As Nullable(Of Integer), ByVal strcredittype As String, ByVal strreceptionnotes As String, ByVal strdischargetype As String, ByVal strdischargereason As String, ByVal dtdischargedate As Nullable(Of Date), ByVal strdischargeby As String, ByVal strdischargeto As String, _
    ByVal strdischargetext As String, ByVal strdischargeproperty As String, ByVal strdischargebalances As String, ByVal intpkdbno As Nullable(Of Integer), ByVal intpkscore1 As Nullable(Of Integer), ByVal intpkscore2 As Nullable(Of Integer), ByVal intage As Nullable(Of Integer), ByVal strconvremand As String, ByVal strpkdbname As String, ByVal strinductioncompleted As String, _
    ByVal dtinductiondate As Nullable(Of Date), ByVal strchildrecord As String, ByVal strconfirmpregnant As String, ByVal dtconfirmdate As Nullable(Of Date), ByVal strchildcare As String, ByVal strsex As String, ByVal strdependencies As String, ByVal intdependenciesnum As Integer, ByVal strothernames1 As String, ByVal strothernames2 As String, ByVal strtitle As String, _
    ByVal strcidperson As String, ByVal strportsref As String, ByVal decheight As Nullable(Of Decimal), ByVal decweight As Nullable(Of Decimal), ByVal streyecolour As String, ByVal strhaircolour As String, ByVal straddresscountry As String, ByVal strnationality As String, ByVal strreligion As String, ByVal stroffencecategory As String, ByVal strconvictremandstatus As String, _
    ByVal strpagerno As String, ByVal strphoneno As String, ByVal deccashonarrival As Nullable(Of Decimal), ByVal strfamilystatus As String, ByVal strfamilyadmission As String, ByVal strnksurname As String, ByVal strnkforenames As String, ByVal strnkrelationship As String, ByVal strnkpostcode As String, ByVal strnkhouseno As String, ByVal strnkaddressline1 As String, ByVal strnkaddressline2 As String, ByVal strnkcounty As String, ByVal strnktown As String, ByVal strnkcountry As String, ByVal straddresshouseno As String, ByVal strlanguagespoken As String, ByVal strenglishspoken As String, ByVal strprisonhistory As String, ByVal stropensecurity As String, ByVal strfasttrack As String, ByVal dtdetaindate As Nullable(Of Date), ByVal strportenforcement As String, ByVal strdetentionplace As String, ByVal strdetainingangency As String, ByVal strescortofficer As String, ByVal strescortagency As String, ByVal strstayperiod As String, ByVal strmovementsheet As String, ByVal strmovementref As String, ByVal stridenttype1 As String, ByVal stridenttype2 As String, ByVal stridenttype3 As String, ByVal stridenttype4 As String, ByVal stridenttype5 As String, ByVal stridentdesc1 As String, ByVal stridentdesc2 As String, ByVal stridentdesc3 As String, ByVal stridentdesc4 As String, ByVal stridentdesc5 As String, ByVal stridentheld1 As String, ByVal stridentheld2 As String, ByVal stridentheld3 As String, ByVal stridentheld4 As String, ByVal stridentheld5 As String, ByVal stradvance1 As String, ByVal stradvance2 As String, ByVal strhoref As String, ByVal intpsimsref As Nullable(Of Integer), ByVal strcorelocation As String, ByVal intleadimsurn As Integer, ByVal strpersonalofficer As String, ByVal strcsra As String, ByVal strcsrmp As String, ByVal dtcsrmpdate As Nullable(Of Date), ByVal dtcsrmpgov As Nullable(Of Date), ByVal dtcsrmpmonthreview As Nullable(Of Date), ByVal dtcsrmp3monthreview As Nullable(Of Date), ByVal strcsranotes As String, ByVal strloansban As String, ByVal strbiolocation As String, ByVal stroldbookref As String, ByVal strcsrmpgovsignoff As String, ByVal dtvonextissuedate As Nullable(Of Date), ByVal dtpvonextissuedate As Nullable(Of Date), ByVal streyecolour2 As String, ByVal strsmartcardpin As String, ByVal dtsmartcardpindate As Nullable(Of Date), ByVal strsmartcardpinuser As String, ByVal strsmartcard As String, ByVal dtsmartcarddate As Nullable(Of Date), ByVal strsmartcarduser As String, ByVal strsmartcarddisabled As String, ByVal dtcsradate As Nullable(Of Date), ByVal dtcsrasignoffduedate As Nullable(Of Date), ByVal strcsrasinglecell As String, ByVal strcsrarisktype As String)
        ' This outer Try wraps every exception from the whole sequence through the Catch at the
        ' end, while the nested Try/Finally blocks below only handle disposal.
        Try
            ' Holds the SELECT text, from which the command builder later derives the UPDATE, so
            ' this column list decides which columns can be written back.
            Dim strSQL As String
            ' The command serves only as the adapter's SelectCommand; the UPDATE that writes the
            ' row is a separate command generated by the builder.
            Dim cmdSQL As SqlCommand
            ' The adapter links reading and writing: Fill reads through its SelectCommand and
            ' Update writes through the commands the builder generates for it.
            Dim daAdapter As SqlDataAdapter
            ' Declared here but created only after the adapter exists, because a builder must be
            ' bound to a specific adapter.
            Dim cbCommandBuilder As SqlCommandBuilder
            ' get record to update
            strSQL = "SELECT " & _
                         "[imsurn], " & _
                         "[prisonnumber], " & _
                         "[surname], " & _
                         "[forenames], " & _
                         "[dob], " & _
                         "[addressline1], " & _
                         "[addressline2], " & _
                         "[addresstown], " & _
                         "[addresscounty], " & _
                         "[addresspostcode], " & _
                         "[liveinmate], " & _
                         "[createddate], " & _
                         "[createdby], " & _
                         "[arriveddate], " & _
                         "[ethnicgroup], " & _
                         "[securitywarnings], " & _
                         "[regimeflag], " & _
                         "[medicalflag], " & _
                         "[medicaltext], " & _
                         "[securitytext], " & _
                         "[residencearea], " & _
                         "[residenceroom], " & _
                         "[credittype], " & _
                         "[receptionnotes], " & _
                         "[dischargetype], " & _
                         "[dischargereason], " & _
                         "[dischargedate], " & _
                         "[dischargeby], " & _
                         "[dischargeto], " & _
                         "[dischargetext], " & _
                         "[dischargeproperty], " & _
                         "[dischargebalances], " & _
                         "[pkdbno], " & _
                         "[pkscore1], " & _
                         "[pkscore2], " & _
                         "[age], " & _
                         "[convremand], " & _
                         "[pkdbname], " & _
                         "[inductioncompleted], " & _
                         "[inductiondate], " & _
                         "[childrecord], " & _
                         "[confirmpregnant], " & _
                         "[confirmdate], " & _
                         "[childcare], " & _
                         "[sex], " & _
                         "[dependencies], " & _
                         "[dependenciesnum], " & _
                         "[othernames1], " & _
                         "[othernames2], " & _
                         "[title], " & _
                         "[cidperson], " & _
                         "[portsref], " & _
                         "[height], " & _
                         "[weight], " & _
                         "[eyecolour], " & _
                         "[haircolour], " & _
                         "[addresscountry], " & _
                         "[nationality], " & _
                         "[religion], " & _
                         "[offencecategory], " & _
                         "[convictremandstatus], " & _
                         "[pagerno], " & _
                         "[phoneno], " & _
                         "[cashonarrival], " & _
                         "[familystatus], " & _
                         "[familyadmission], " & _
                         "[nksurname], " & _
                         "[nkforenames], " & _
                         "[nkrelationship], " & _
                         "[nkpostcode], " & _
                         "[nkhouseno], " & _
                         "[nkaddressline1], " & _
                         "[nkaddressline2], " & _
                         "[nkcounty], " & _
                         "[nktown], " & _
                         "[nkcountry], " & _
                         "[addresshouseno], " & _
                         "[languagespoken], " & _
                         "[englishspoken], " & _
                         "[prisonhistory], " & _
                         "[opensecurity], " & _
                         "[fasttrack], " & _
                         "[detaindate], " & _
                         "[portenforcement], " & _
                         "[detentionplace], " & _
                         "[detainingangency], " & _
                         "[escortofficer], " & _
                         "[escortagency], " & _
                         "[stayperiod], " & _
                         "[movementsheet], " & _
                         "[movementref], " & _
                         "[identtype1], " & _
                         "[identtype2], " & _
                         "[identtype3], " & _
                         "[identtype4], " & _
                         "[identtype5], " & _
                         "[identdesc1], " & _
                         "[identdesc2], " & _
                         "[identdesc3], " & _
                         "[identdesc4], " & _
                         "[identdesc5], " & _
                         "[identheld1], " & _
                         "[identheld2], " & _
                         "[identheld3], " & _
                         "[identheld4], " & _
                         "[identheld5], " & _
                         "[advance1], " & _
                         "[advance2], " & _
                         "[horef], " & _
                         "[psimsref], " & _
                         "[corelocation], " & _
                         "[leadimsurn], " & _
                         "[personalofficer], " & _
                         "[csra], " & _
                         "[csrmp], " & _
                         "[csrmpdate], " & _
                         "[csrmpgov], " & _
                         "[csrmpmonthreview], " & _
                         "[csrmp3monthreview], " & _
                         "[csranotes], " & _
                         "[loansban], " & _
                         "[biolocation], " & _
                         "[oldbookref], " & _
                         "[csrmpgovsignoff], " & _
                         "[vonextissuedate], " & _
                         "[pvonextissuedate], " & _
                         "[eyecolour2], " & _
                         "[smartcardpin], " & _
                         "[smartcardpindate], " & _
                         "[smartcardpinuser], " & _
                         "[smartcard], " & _
                         "[smartcarddate], " & _
                         "[smartcarduser], " & _
                         "[smartcarddisabled], " & _
                         "[csradate], " & _
                         "[csrasignoffduedate], " & _
                         "[csrasinglecell], " & _
                         "[csrarisktype] " & _
                         "FROM [inmate] " & _
                         "WHERE [imsurn] = @imsurn"
            ' Built on the caller's connection, which this method never disposes, so ownership
            ' stays with the caller. No Transaction is assigned to the command, so SqlClient
            ' throws when it runs if the caller has a transaction open on this connection.
            cmdSQL = New SqlCommand(strSQL, scConnection)
            ' Each resource gets its own Try/Finally, entered only after the object exists.
            ' Cleanup therefore runs in reverse order of creation: builder, then adapter, then
            ' command.
            Try
                ' pass in parameters
                cmdSQL.Parameters.AddWithValue("@imsurn", intimsurn)
                ' Wrapping the command makes it the adapter's SelectCommand. The @imsurn parameter
                ' is inferred as an integer from intimsurn, so the key is matched by value with no
                ' string formatting.
                daAdapter = New SqlDataAdapter(cmdSQL)
                Try
                    ' The builder generates update text from the adapter's SELECT when the adapter
                    ' needs it. The SELECT result must include a primary key or unique column;
                    ' otherwise the adapter's Update throws InvalidOperationException, which the
                    ' outer Catch wraps.
                    cbCommandBuilder = New SqlCommandBuilder(daAdapter)
                    ' Fill creates the DataTable's columns from the query result, so each column's
                    ' type comes from the database. It opens the connection for the read and
                    ' closes it again only if it was closed beforehand. Zero rows means no inmate
                    ' has this imsurn and the method throws; otherwise only the first row is
                    ' edited.
                    Try
                        ' create table
                        Dim datatable As DataTable = New DataTable("inmate")
                        ' populate table with existing record
                        daAdapter.Fill(datatable)
                        ' if record exists then update fields
                        If datatable.Rows.Count > 0 Then
                            ' update existing row with data from parameters
                            datatable.Rows(0).Item("imsurn") = intimsurn
                            ' Only Rows(0) is touched, and the imsurn write just above reassigns
                            ' the value the row was fetched by, so the key itself never changes.
                            ' Each nullable argument follows the same rule from here on: Nothing
                            ' is stored as DBNull.Value and anything else is stored as given. For
                            ' strings, a zero-length value is written as is, not as NULL.
                            If strprisonnumber Is Nothing Then datatable.Rows(0).Item("prisonnumber") = DBNull.Value Else datatable.Rows(0).Item("prisonnumber") = strprisonnumber
                            If strsurname Is Nothing Then datatable.Rows(0).Item("surname") = DBNull.Value Else datatable.Rows(0).Item("surname") = strsurname
                            If strforenames Is Nothing Then datatable.Rows(0).Item("forenames") = DBNull.Value Else datatable.Rows(0).Item("forenames") = strforenames
                            ' dob arrives as a String, unlike the other dates, which are
                            ' Nullable(Of Date). The text is handed to the DataRow unchanged, and
                            ' if the column's database type is not text the DataRow tries to
                            ' convert it. Text it cannot convert makes the assignment throw, and
                            ' the outer Catch wraps that exception.
                            If strdob Is Nothing Then datatable.Rows(0).Item("dob") = DBNull.Value Else datatable.Rows(0).Item("dob") = strdob
                            If straddressline1 Is Nothing Then datatable.Rows(0).Item("addressline1") = DBNull.Value Else datatable.Rows(0).Item("addressline1") = straddressline1
                            If straddressline2 Is Nothing Then datatable.Rows(0).Item("addressline2") = DBNull.Value Else datatable.Rows(0).Item("addressline2") = straddressline2
                            If straddresstown Is Nothing Then datatable.Rows(0).Item("addresstown") = DBNull.Value Else datatable.Rows(0).Item("addresstown") = straddresstown
                            If straddresscounty Is Nothing Then datatable.Rows(0).Item("addresscounty") = DBNull.Value Else datatable.Rows(0).Item("addresscounty") = straddresscounty
                            If straddresspostcode Is Nothing Then datatable.Rows(0).Item("addresspostcode") = DBNull.Value Else datatable.Rows(0).Item("addresspostcode") = straddresspostcode
                            If strliveinmate Is Nothing Then datatable.Rows(0).Item("liveinmate") = DBNull.Value Else datatable.Rows(0).Item("liveinmate") = strliveinmate
                            ' For a Nullable(Of Date), Is Nothing is True when HasValue is False;
                            ' otherwise the boxed Date, not the wrapper, is stored. For example,
                            ' passing New Nullable(Of Date)() writes NULL to createddate, while
                            ' passing a date writes that date.
                            If dtcreateddate Is Nothing Then datatable.Rows(0).Item("createddate") = DBNull.Value Else datatable.Rows(0).Item("createddate") = dtcreateddate
                            If strcreatedby Is Nothing Then datatable.Rows(0).Item("createdby") = DBNull.Value Else datatable.Rows(0).Item("createdby") = strcreatedby
                            ' arriveddate is written independently of createddate, and no check is
                            ' made here that one falls after the other.
                            If dtarriveddate Is Nothing Then datatable.Rows(0).Item("arriveddate") = DBNull.Value Else datatable.Rows(0).Item("arriveddate") = dtarriveddate
                            If strethnicgroup Is Nothing Then datatable.Rows(0).Item("ethnicgroup") = DBNull.Value Else datatable.Rows(0).Item("ethnicgroup") = strethnicgroup
                            If strsecuritywarnings Is Nothing Then datatable.Rows(0).Item("securitywarnings") = DBNull.Value Else datatable.Rows(0).Item("securitywarnings") = strsecuritywarnings
                            If strregimeflag Is Nothing Then datatable.Rows(0).Item("regimeflag") = DBNull.Value Else datatable.Rows(0).Item("regimeflag") = strregimeflag
                            If strmedicalflag Is Nothing Then datatable.Rows(0).Item("medicalflag") = DBNull.Value Else datatable.Rows(0).Item("medicalflag") = strmedicalflag
                            If strmedicaltext Is Nothing Then datatable.Rows(0).Item("medicaltext") = DBNull.Value Else datatable.Rows(0).Item("medicaltext") = strmedicaltext
                            If strsecuritytext Is Nothing Then datatable.Rows(0).Item("securitytext") = DBNull.Value Else datatable.Rows(0).Item("securitytext") = strsecuritytext
                            If strresidencearea Is Nothing Then datatable.Rows(0).Item("residencearea") = DBNull.Value Else datatable.Rows(0).Item("residencearea") = strresidencearea
                            ' Nullable(Of Integer) follows the same pattern as the dates: an empty
                            ' value becomes NULL in residenceroom, and a present value such as 12
                            ' is stored as the integer 12.
                            If intresidenceroom Is Nothing Then datatable.Rows(0).Item("residenceroom") = DBNull.Value Else datatable.Rows(0).Item("residenceroom") = intresidenceroom
                            If strcredittype Is Nothing Then datatable.Rows(0).Item("credittype") = DBNull.Value Else datatable.Rows(0).Item("credittype") = strcredittype
                            If strreceptionnotes Is Nothing Then datatable.Rows(0).Item("receptionnotes") = DBNull.Value Else datatable.Rows(0).Item("receptionnotes") = strreceptionnotes
                            ' The discharge columns are written unconditionally like everything
                            ' else. Saving an inmate who has not been discharged therefore means
                            ' passing Nothing for all of them, which sets these columns to NULL.
                            If strdischargetype Is Nothing Then datatable.Rows(0).Item("dischargetype") = DBNull.Value Else datatable.Rows(0).Item("dischargetype") = strdischargetype
                            If strdischargereason Is Nothing Then datatable.Rows(0).Item("dischargereason") = DBNull.Value Else datatable.Rows(0).Item("dischargereason") = strdischargereason
                            ' A dtdischargedate with no value clears any discharge date already
                            ' stored, so re-saving a discharged inmate without this argument
                            ' removes the date.
                            If dtdischargedate Is Nothing Then datatable.Rows(0).Item("dischargedate") = DBNull.Value Else datatable.Rows(0).Item("dischargedate") = dtdischargedate
                            If strdischargeby Is Nothing Then datatable.Rows(0).Item("dischargeby") = DBNull.Value Else datatable.Rows(0).Item("dischargeby") = strdischargeby
                            If strdischargeto Is Nothing Then datatable.Rows(0).Item("dischargeto") = DBNull.Value Else datatable.Rows(0).Item("dischargeto") = strdischargeto
                            If strdischargetext Is Nothing Then datatable.Rows(0).Item("dischargetext") = DBNull.Value Else datatable.Rows(0).Item("dischargetext") = strdischargetext
                            If strdischargeproperty Is Nothing Then datatable.Rows(0).Item("dischargeproperty") = DBNull.Value Else datatable.Rows(0).Item("dischargeproperty") = strdischargeproperty
                            If strdischargebalances Is Nothing Then datatable.Rows(0).Item("dischargebalances") = DBNull.Value Else datatable.Rows(0).Item("dischargebalances") = strdischargebalances
                            ' pkdbno, pkscore1, pkscore2 and age are independent Nullable(Of
                            ' Integer) values. Age is not computed from dob here, and no relation
                            ' among these values is checked; whatever the caller supplies is
                            ' stored.
                            If intpkdbno Is Nothing Then datatable.Rows(0).Item("pkdbno") = DBNull.Value Else datatable.Rows(0).Item("pkdbno") = intpkdbno
                            If intpkscore1 Is Nothing Then datatable.Rows(0).Item("pkscore1") = DBNull.Value Else datatable.Rows(0).Item("pkscore1") = intpkscore1
                            If intpkscore2 Is Nothing Then datatable.Rows(0).Item("pkscore2") = DBNull.Value Else datatable.Rows(0).Item("pkscore2") = intpkscore2
                            If intage Is Nothing Then datatable.Rows(0).Item("age") = DBNull.Value Else datatable.Rows(0).Item("age") = intage
                            If strconvremand Is Nothing Then datatable.Rows(0).Item("convremand") = DBNull.Value Else datatable.Rows(0).Item("convremand") = strconvremand
                            If strpkdbname Is Nothing Then datatable.Rows(0).Item("pkdbname") = DBNull.Value Else datatable.Rows(0).Item("pkdbname") = strpkdbname
                            If strinductioncompleted Is Nothing Then datatable.Rows(0).Item("inductioncompleted") = DBNull.Value Else datatable.Rows(0).Item("inductioncompleted") = strinductioncompleted
                            If dtinductiondate Is Nothing Then datatable.Rows(0).Item("inductiondate") = DBNull.Value Else datatable.Rows(0).Item("inductiondate") = dtinductiondate
                            If strchildrecord Is Nothing Then datatable.Rows(0).Item("childrecord") = DBNull.Value Else datatable.Rows(0).Item("childrecord") = strchildrecord
                            If strconfirmpregnant Is Nothing Then datatable.Rows(0).Item("confirmpregnant") = DBNull.Value Else datatable.Rows(0).Item("confirmpregnant") = strconfirmpregnant
                            ' confirmdate is set independently of confirmpregnant. Passing a date
                            ' while the flag is Nothing stores the date with a NULL flag.
                            If dtconfirmdate Is Nothing Then datatable.Rows(0).Item("confirmdate") = DBNull.Value Else datatable.Rows(0).Item("confirmdate") = dtconfirmdate
                            If strchildcare Is Nothing Then datatable.Rows(0).Item("childcare") = DBNull.Value Else datatable.Rows(0).Item("childcare") = strchildcare
                            If strsex Is Nothing Then datatable.Rows(0).Item("sex") = DBNull.Value Else datatable.Rows(0).Item("sex") = strsex
                            If strdependencies Is Nothing Then datatable.Rows(0).Item("dependencies") = DBNull.Value Else datatable.Rows(0).Item("dependencies") = strdependencies
                            ' dependenciesnum is a plain Integer, so there is no null branch: the
                            ' column is always written with a number and cannot be cleared to NULL
                            ' through this method. Passing 0 stores 0.
                            datatable.Rows(0).Item("dependenciesnum") = intdependenciesnum
                            If strothernames1 Is Nothing Then datatable.Rows(0).Item("othernames1") = DBNull.Value Else datatable.Rows(0).Item("othernames1") = strothernames1
                            If strothernames2 Is Nothing Then datatable.Rows(0).Item("othernames2") = DBNull.Value Else datatable.Rows(0).Item("othernames2") = strothernames2
                            If strtitle Is Nothing Then datatable.Rows(0).Item("title") = DBNull.Value Else datatable.Rows(0).Item("title") = strtitle
                            If strcidperson Is Nothing Then datatable.Rows(0).Item("cidperson") = DBNull.Value Else datatable.Rows(0).Item("cidperson") = strcidperson
                            If strportsref Is Nothing Then datatable.Rows(0).Item("portsref") = DBNull.Value Else datatable.Rows(0).Item("portsref") = strportsref
                            ' Height and weight arrive as Nullable(Of Decimal), and no rounding or
                            ' range check is done here. A value too large for the column fails at
                            ' the adapter's Update, and the outer Catch wraps that failure.
                            If decheight Is Nothing Then datatable.Rows(0).Item("height") = DBNull.Value Else datatable.Rows(0).Item("height") = decheight
                            If decweight Is Nothing Then datatable.Rows(0).Item("weight") = DBNull.Value Else datatable.Rows(0).Item("weight") = decweight
                            If streyecolour Is Nothing Then datatable.Rows(0).Item("eyecolour") = DBNull.Value Else datatable.Rows(0).Item("eyecolour") = streyecolour
                            If strhaircolour Is Nothing Then datatable.Rows(0).Item("haircolour") = DBNull.Value Else datatable.Rows(0).Item("haircolour") = strhaircolour
                            If straddresscountry Is Nothing Then datatable.Rows(0).Item("addresscountry") = DBNull.Value Else datatable.Rows(0).Item("addresscountry") = straddresscountry
                            If strnationality Is Nothing Then datatable.Rows(0).Item("nationality") = DBNull.Value Else datatable.Rows(0).Item("nationality") = strnationality
                            If strreligion Is Nothing Then datatable.Rows(0).Item("religion") = DBNull.Value Else datatable.Rows(0).Item("religion") = strreligion
                            If stroffencecategory Is Nothing Then datatable.Rows(0).Item("offencecategory") = DBNull.Value Else datatable.Rows(0).Item("offencecategory") = stroffencecategory
                            If strconvictremandstatus Is Nothing Then datatable.Rows(0).Item("convictremandstatus") = DBNull.Value Else datatable.Rows(0).Item("convictremandstatus") = strconvictremandstatus
                            If strpagerno Is Nothing Then datatable.Rows(0).Item("pagerno") = DBNull.Value Else datatable.Rows(0).Item("pagerno") = strpagerno
                            If strphoneno Is Nothing Then datatable.Rows(0).Item("phoneno") = DBNull.Value Else datatable.Rows(0).Item("phoneno") = strphoneno
                            ' cashonarrival is also a Nullable(Of Decimal). NULL and zero stay
                            ' distinct, since only an empty Nullable becomes DBNull and a value of
                            ' 0 is stored as 0.
                            If deccashonarrival Is Nothing Then datatable.Rows(0).Item("cashonarrival") = DBNull.Value Else datatable.Rows(0).Item("cashonarrival") = deccashonarrival
                            If strfamilystatus Is Nothing Then datatable.Rows(0).Item("familystatus") = DBNull.Value Else datatable.Rows(0).Item("familystatus") = strfamilystatus
                            If strfamilyadmission Is Nothing Then datatable.Rows(0).Item("familyadmission") = DBNull.Value Else datatable.Rows(0).Item("familyadmission") = strfamilyadmission
                            ' The next-of-kin columns are written one by one with no requirement
                            ' that they appear together, so a surname with no address is stored
                            ' just as given.
                            If strnksurname Is Nothing Then datatable.Rows(0).Item("nksurname") = DBNull.Value Else datatable.Rows(0).Item("nksurname") = strnksurname
                            If strnkforenames Is Nothing Then datatable.Rows(0).Item("nkforenames") = DBNull.Value Else datatable.Rows(0).Item("nkforenames") = strnkforenames
                            If strnkrelationship Is Nothing Then datatable.Rows(0).Item("nkrelationship") = DBNull.Value Else datatable.Rows(0).Item("nkrelationship") = strnkrelationship
                            If strnkpostcode Is Nothing Then datatable.Rows(0).Item("nkpostcode") = DBNull.Value Else datatable.Rows(0).Item("nkpostcode") = strnkpostcode
                            If strnkhouseno Is Nothing Then datatable.Rows(0).Item("nkhouseno") = DBNull.Value Else datatable.Rows(0).Item("nkhouseno") = strnkhouseno
                            If strnkaddressline1 Is Nothing Then datatable.Rows(0).Item("nkaddressline1") = DBNull.Value Else datatable.Rows(0).Item("nkaddressline1") = strnkaddressline1
                            If strnkaddressline2 Is Nothing Then datatable.Rows(0).Item("nkaddressline2") = DBNull.Value Else datatable.Rows(0).Item("nkaddressline2") = strnkaddressline2
                            If strnkcounty Is Nothing Then datatable.Rows(0).Item("nkcounty") = DBNull.Value Else datatable.Rows(0).Item("nkcounty") = strnkcounty
                            If strnktown Is Nothing Then datatable.Rows(0).Item("nktown") = DBNull.Value Else datatable.Rows(0).Item("nktown") = strnktown
                            If strnkcountry Is Nothing Then datatable.Rows(0).Item("nkcountry") = DBNull.Value Else datatable.Rows(0).Item("nkcountry") = strnkcountry
                            ' addresshouseno sits here in both the SELECT and the signature, away
                            ' from the other inmate address columns. Assignment order does not
                            ' affect the stored result, because all changes go out in one UPDATE
                            ' at the end.
                            If straddresshouseno Is Nothing Then datatable.Rows(0).Item("addresshouseno") = DBNull.Value Else datatable.Rows(0).Item("addresshouseno") = straddresshouseno
                            If strlanguagespoken Is Nothing Then datatable.Rows(0).Item("languagespoken") = DBNull.Value Else datatable.Rows(0).Item("languagespoken") = strlanguagespoken
                            If strenglishspoken Is Nothing Then datatable.Rows(0).Item("englishspoken") = DBNull.Value Else datatable.Rows(0).Item("englishspoken") = strenglishspoken
                            If strprisonhistory Is Nothing Then datatable.Rows(0).Item("prisonhistory") = DBNull.Value Else datatable.Rows(0).Item("prisonhistory") = strprisonhistory
                            If stropensecurity Is Nothing Then datatable.Rows(0).Item("opensecurity") = DBNull.Value Else datatable.Rows(0).Item("opensecurity") = stropensecurity
                            If strfasttrack Is Nothing Then datatable.Rows(0).Item("fasttrack") = DBNull.Value Else datatable.Rows(0).Item("fasttrack") = strfasttrack
                            ' detaindate is the only date among the detention columns. Like the
                            ' other Nullable(Of Date) values, it becomes NULL only when the
                            ' argument has no value.
                            If dtdetaindate Is Nothing Then datatable.Rows(0).Item("detaindate") = DBNull.Value Else datatable.Rows(0).Item("detaindate") = dtdetaindate
                            If strportenforcement Is Nothing Then datatable.Rows(0).Item("portenforcement") = DBNull.Value Else datatable.Rows(0).Item("portenforcement") = strportenforcement
                            If strdetentionplace Is Nothing Then datatable.Rows(0).Item("detentionplace") = DBNull.Value Else datatable.Rows(0).Item("detentionplace") = strdetentionplace
                            If strdetainingangency Is Nothing Then datatable.Rows(0).Item("detainingangency") = DBNull.Value Else datatable.Rows(0).Item("detainingangency") = strdetainingangency
                            If strescortofficer Is Nothing Then datatable.Rows(0).Item("escortofficer") = DBNull.Value Else datatable.Rows(0).Item("escortofficer") = strescortofficer
                            If strescortagency Is Nothing Then datatable.Rows(0).Item("escortagency") = DBNull.Value Else datatable.Rows(0).Item("escortagency") = strescortagency
                            If strstayperiod Is Nothing Then datatable.Rows(0).Item("stayperiod") = DBNull.Value Else datatable.Rows(0).Item("stayperiod") = strstayperiod
                            If strmovementsheet Is Nothing Then datatable.Rows(0).Item("movementsheet") = DBNull.Value Else datatable.Rows(0).Item("movementsheet") = strmovementsheet
                            If strmovementref Is Nothing Then datatable.Rows(0).Item("movementref") = DBNull.Value Else datatable.Rows(0).Item("movementref") = strmovementref
                            ' The five numbered identity slots (type, description, held) are set
                            ' column by column with no shifting or compaction. Passing Nothing for
                            ' slot 2 while slot 3 has a value leaves a NULL gap at slot 2.
                            If stridenttype1 Is Nothing Then datatable.Rows(0).Item("identtype1") = DBNull.Value Else datatable.Rows(0).Item("identtype1") = stridenttype1
                            If stridenttype2 Is Nothing Then datatable.Rows(0).Item("identtype2") = DBNull.Value Else datatable.Rows(0).Item("identtype2") = stridenttype2
                            If stridenttype3 Is Nothing Then datatable.Rows(0).Item("identtype3") = DBNull.Value Else datatable.Rows(0).Item("identtype3") = stridenttype3
                            If stridenttype4 Is Nothing Then datatable.Rows(0).Item("identtype4") = DBNull.Value Else datatable.Rows(0).Item("identtype4") = stridenttype4
                            If stridenttype5 Is Nothing Then datatable.Rows(0).Item("identtype5") = DBNull.Value Else datatable.Rows(0).Item("identtype5") = stridenttype5
                            If stridentdesc1 Is Nothing Then datatable.Rows(0).Item("identdesc1") = DBNull.Value Else datatable.Rows(0).Item("identdesc1") = stridentdesc1
                            If stridentdesc2 Is Nothing Then datatable.Rows(0).Item("identdesc2") = DBNull.Value Else datatable.Rows(0).Item("identdesc2") = stridentdesc2
                            If stridentdesc3 Is Nothing Then datatable.Rows(0).Item("identdesc3") = DBNull.Value Else datatable.Rows(0).Item("identdesc3") = stridentdesc3
                            If stridentdesc4 Is Nothing Then datatable.Rows(0).Item("identdesc4") = DBNull.Value Else datatable.Rows(0).Item("identdesc4") = stridentdesc4
                            If stridentdesc5 Is Nothing Then datatable.Rows(0).Item("identdesc5") = DBNull.Value Else datatable.Rows(0).Item("identdesc5") = stridentdesc5
                            If stridentheld1 Is Nothing Then datatable.Rows(0).Item("identheld1") = DBNull.Value Else datatable.Rows(0).Item("identheld1") = stridentheld1
                            If stridentheld2 Is Nothing Then datatable.Rows(0).Item("identheld2") = DBNull.Value Else datatable.Rows(0).Item("identheld2") = stridentheld2
                            If stridentheld3 Is Nothing Then datatable.Rows(0).Item("identheld3") = DBNull.Value Else datatable.Rows(0).Item("identheld3") = stridentheld3
                            If stridentheld4 Is Nothing Then datatable.Rows(0).Item("identheld4") = DBNull.Value Else datatable.Rows(0).Item("identheld4") = stridentheld4
                            If stridentheld5 Is Nothing Then datatable.Rows(0).Item("identheld5") = DBNull.Value Else datatable.Rows(0).Item("identheld5") = stridentheld5
                            If stradvance1 Is Nothing Then datatable.Rows(0).Item("advance1") = DBNull.Value Else datatable.Rows(0).Item("advance1") = stradvance1
                            If stradvance2 Is Nothing Then datatable.Rows(0).Item("advance2") = DBNull.Value Else datatable.Rows(0).Item("advance2") = stradvance2
                            If strhoref Is Nothing Then datatable.Rows(0).Item("horef") = DBNull.Value Else datatable.Rows(0).Item("horef") = strhoref
                            ' psimsref is a Nullable(Of Integer) while horef beside it is a
                            ' String, so psimsref is nulled only by an empty Nullable and no
                            ' string parsing is involved.
                            If intpsimsref Is Nothing Then datatable.Rows(0).Item("psimsref") = DBNull.Value Else datatable.Rows(0).Item("psimsref") = intpsimsref
                            If strcorelocation Is Nothing Then datatable.Rows(0).Item("corelocation") = DBNull.Value Else datatable.Rows(0).Item("corelocation") = strcorelocation
                            ' leadimsurn, like dependenciesnum, is a non-nullable Integer that is
                            ' always written. No check is made here that it matches any other
                            ' inmate row.
                            datatable.Rows(0).Item("leadimsurn") = intleadimsurn
                            If strpersonalofficer Is Nothing Then datatable.Rows(0).Item("personalofficer") = DBNull.Value Else datatable.Rows(0).Item("personalofficer") = strpersonalofficer
                            If strcsra Is Nothing Then datatable.Rows(0).Item("csra") = DBNull.Value Else datatable.Rows(0).Item("csra") = strcsra
                            If strcsrmp Is Nothing Then datatable.Rows(0).Item("csrmp") = DBNull.Value Else datatable.Rows(0).Item("csrmp") = strcsrmp
                            ' The four CSRMP dates are independent arguments, and no ordering
                            ' among csrmpdate, the governor date and the two review dates is
                            ' enforced before writing.
                            If dtcsrmpdate Is Nothing Then datatable.Rows(0).Item("csrmpdate") = DBNull.Value Else datatable.Rows(0).Item("csrmpdate") = dtcsrmpdate
                            If dtcsrmpgov Is Nothing Then datatable.Rows(0).Item("csrmpgov") = DBNull.Value Else datatable.Rows(0).Item("csrmpgov") = dtcsrmpgov
                            If dtcsrmpmonthreview Is Nothing Then datatable.Rows(0).Item("csrmpmonthreview") = DBNull.Value Else datatable.Rows(0).Item("csrmpmonthreview") = dtcsrmpmonthreview
                            If dtcsrmp3monthreview Is Nothing Then datatable.Rows(0).Item("csrmp3monthreview") = DBNull.Value Else datatable.Rows(0).Item("csrmp3monthreview") = dtcsrmp3monthreview
                            If strcsranotes Is Nothing Then datatable.Rows(0).Item("csranotes") = DBNull.Value Else datatable.Rows(0).Item("csranotes") = strcsranotes
                            If strloansban Is Nothing Then datatable.Rows(0).Item("loansban") = DBNull.Value Else datatable.Rows(0).Item("loansban") = strloansban
                            If strbiolocation Is Nothing Then datatable.Rows(0).Item("biolocation") = DBNull.Value Else datatable.Rows(0).Item("biolocation") = strbiolocation
                            If stroldbookref Is Nothing Then datatable.Rows(0).Item("oldbookref") = DBNull.Value Else datatable.Rows(0).Item("oldbookref") = stroldbookref
                            If strcsrmpgovsignoff Is Nothing Then datatable.Rows(0).Item("csrmpgovsignoff") = DBNull.Value Else datatable.Rows(0).Item("csrmpgovsignoff") = strcsrmpgovsignoff
                            ' vonextissuedate and pvonextissuedate are stored as supplied, and
                            ' nothing here computes either date from another field.
                            If dtvonextissuedate Is Nothing Then datatable.Rows(0).Item("vonextissuedate") = DBNull.Value Else datatable.Rows(0).Item("vonextissuedate") = dtvonextissuedate
                            If dtpvonextissuedate Is Nothing Then datatable.Rows(0).Item("pvonextissuedate") = DBNull.Value Else datatable.Rows(0).Item("pvonextissuedate") = dtpvonextissuedate
                            If streyecolour2 Is Nothing Then datatable.Rows(0).Item("eyecolour2") = DBNull.Value Else datatable.Rows(0).Item("eyecolour2") = streyecolour2
                            ' The smartcard pin is stored as the string passed in, with no
                            ' transformation in this method. Its date and user are separate
                            ' arguments and are not derived from the pin.
                            If strsmartcardpin Is Nothing Then datatable.Rows(0).Item("smartcardpin") = DBNull.Value Else datatable.Rows(0).Item("smartcardpin") = strsmartcardpin
                            If dtsmartcardpindate Is Nothing Then datatable.Rows(0).Item("smartcardpindate") = DBNull.Value Else datatable.Rows(0).Item("smartcardpindate") = dtsmartcardpindate
                            If strsmartcardpinuser Is Nothing Then datatable.Rows(0).Item("smartcardpinuser") = DBNull.Value Else datatable.Rows(0).Item("smartcardpinuser") = strsmartcardpinuser
                            ' The smartcard columns mirror the pin columns: value, date and user
                            ' are three separate arguments, each nulled independently.
                            If strsmartcard Is Nothing Then datatable.Rows(0).Item("smartcard") = DBNull.Value Else datatable.Rows(0).Item("smartcard") = strsmartcard
                            If dtsmartcarddate Is Nothing Then datatable.Rows(0).Item("smartcarddate") = DBNull.Value Else datatable.Rows(0).Item("smartcarddate") = dtsmartcarddate
                            If strsmartcarduser Is Nothing Then datatable.Rows(0).Item("smartcarduser") = DBNull.Value Else datatable.Rows(0).Item("smartcarduser") = strsmartcarduser
                            If strsmartcarddisabled Is Nothing Then datatable.Rows(0).Item("smartcarddisabled") = DBNull.Value Else datatable.Rows(0).Item("smartcarddisabled") = strsmartcarddisabled
                            If dtcsradate Is Nothing Then datatable.Rows(0).Item("csradate") = DBNull.Value Else datatable.Rows(0).Item("csradate") = dtcsradate
                            If dtcsrasignoffduedate Is Nothing Then datatable.Rows(0).Item("csrasignoffduedate") = DBNull.Value Else datatable.Rows(0).Item("csrasignoffduedate") = dtcsrasignoffduedate
                            If strcsrasinglecell Is Nothing Then datatable.Rows(0).Item("csrasinglecell") = DBNull.Value Else datatable.Rows(0).Item("csrasinglecell") = strcsrasinglecell
                            ' csrarisktype is both the last column in the SELECT and the last
                            ' assignment. A new column must be added to both lists and to the
                            ' signature, because the builder only writes columns that the SELECT
                            ' returns.
                            If strcsrarisktype Is Nothing Then datatable.Rows(0).Item("csrarisktype") = DBNull.Value Else datatable.Rows(0).Item("csrarisktype") = strcsrarisktype
                            ' The adapter finds the modified row and runs the builder's UPDATE for
                            ' it, opening and closing the connection as Fill does. With the
                            ' builder's default conflict option, the WHERE clause compares the
                            ' original values read by Fill. If another user changed the row
                            ' between Fill and this call, no row matches and a
                            ' DBConcurrencyException is raised, which the outer Catch wraps.
                            daAdapter.Update(datatable)
                        Else
                            ' Raised inside the Try, so it is caught below and wrapped again. The
                            ' caller sees the message clsinmate.Update: Error updating record in
                            ' table "inmate": Record not found in table "inmate"., with this
                            ' exception as the InnerException.
                            Throw New ApplicationException("Record not found in table ""inmate"".")
                        End If
                    Finally
                        ' Runs on success and on every exception, including the not-found case,
                        ' before the adapter and command are released.
                        If Not cbCommandBuilder Is Nothing Then
                            cbCommandBuilder.Dispose()
                        End If
                    End Try
                Finally
                    ' The adapter is disposed after the builder bound to it and before the command
                    ' it wraps.
                    If Not daAdapter Is Nothing Then
                        daAdapter.Dispose()
                    End If
                End Try
            Finally
                ' Disposing the command leaves the caller's connection to the caller.
                If Not cmdSQL Is Nothing Then
                    cmdSQL.Dispose()
                End If
            End Try
        Catch exError As Exception
            ' Every exception is turned into an ApplicationException whose message starts with the
            ' method name and whose InnerException keeps the original. This covers SQL Server
            ' errors, value conversions, concurrency conflicts and the not-found check. A caller
            ' looking for a specific type such as DBConcurrencyException must therefore inspect
            ' InnerException.
            Throw New ApplicationException("clsinmate.Update: Error updating record in table ""inmate"": " & exError.Message, exError)
        End Try
    End Sub
End Class
