' Updates chosen columns of one inmate row. It loads the row into a DataTable through a
' SqlDataAdapter, writes each passed parameter's value into the column of the same name, and saves
' the change with an UPDATE that SqlCommandBuilder generates from the SELECT. Each SqlParameter
' acts only as a name/value pair: its ParameterName picks the column and its Value is the new
' data. The caller supplies the connection, and the adapter opens and closes it itself when it is
' closed.
Imports System
Imports System.Data
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsinmate

    ''' <summary>
    ''' Update a record in the inmate table
    ''' </summary>
    ''' <param name="scConnection">sql connection</param>
    ''' <param name="intimsurn">inmate id</param>
    ''' <param name="aspParams">one or more parameters to update</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intimsurn As Integer, ByVal ParamArray aspParams() As SqlParameter)
        Try
            ' Only columns listed in this SELECT can be set, because each parameter addresses a
            ' DataTable column by name.
            Dim sqlstring As String = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate] WHERE [imsurn] = @imsurn"
            Using scCommand As New SqlCommand(sqlstring, scConnection)
                scCommand.Parameters.AddWithValue("@imsurn", intimsurn)

                Using daData As New SqlDataAdapter(scCommand)
                    ' The builder must stay alive until daData.Update runs, since it supplies the
                    ' UPDATE command derived from the SELECT above.
                    Using cbCommands As New SqlCommandBuilder(daData)
                        Dim dtData As New DataTable("inmate")
                        daData.Fill(dtData)

                        ' Only the first returned row is edited.
                        If dtData.Rows.Count > 0 Then
                            ' update each parameter that has been passed in.
                            For Each spParam As SqlParameter In aspParams
                                ' Trim("@"c) strips the @ from both ends, so "@surname" targets
                                ' column surname. A Value of Nothing stores database NULL. A name
                                ' with no matching column makes the row indexer throw, and the
                                ' Catch below wraps that error.
                                If spParam.Value Is Nothing Then
                                    dtData.Rows(0)(spParam.ParameterName.Trim("@"c)) = DBNull.Value
                                Else
                                    dtData.Rows(0)(spParam.ParameterName.Trim("@"c)) = spParam.Value
                                End If
                            Next
                            ' Only modified rows are sent, so with no parameters nothing is
                            ' changed and no UPDATE is issued.
                            daData.Update(dtData)
                        Else
                            ' This is raised inside the Try, so the caller sees it wrapped again
                            ' by the Catch below.
                            Throw New ApplicationException("Record not found in table ""inmate"".")
                        End If

                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' Every failure is rethrown as an ApplicationException with the method name prefixed,
            ' and the original is kept as InnerException.
            Throw New ApplicationException("clsinmate.Update: Error updating record in table ""inmate"": " & ex.Message, ex)
        End Try
    End Sub

End Class
