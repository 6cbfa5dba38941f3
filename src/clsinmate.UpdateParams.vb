' Writes new values into one existing row of the inmate table, chosen by its imsurn key. Update
' reads that row with a parameterised SELECT into a DataTable. It copies each supplied
' SqlParameter's value into the column named like the parameter without its @, and then lets a
' SqlCommandBuilder generate the UPDATE that the adapter sends back. A missing row, an unknown
' column name or any database error reaches the caller as an ApplicationException that wraps the
' original.
Imports System.Data.Sql
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsinmate

#Region " Update Procedure "

  ' Persist changes to existing records in table "inmate"
  Friend Shared Sub Update(ByVal intimsurn As Integer, ByVal ParamArray aspParams() As SqlParameter)

    Dim dtData As DataTable
    Dim spParam As SqlParameter
    Dim strSQL As String
    Dim scConnection As SqlConnection
    Dim daData As SqlDataAdapter
    Dim cbCommands As SqlCommandBuilder
    Dim scCommand As SqlCommand
    Dim ex As Exception

    Try

      ' The SELECT list fixes which columns callers may set, because the command builder derives
      ' its UPDATE from this query. A parameter naming a column not listed here fails when it is
      ' assigned to the row.
      strSQL = "SELECT [imsurn], [prisonnumber], [surname], [forenames], [dob], [addressline1], [addressline2], [addresstown], [addresscounty], [addresspostcode], [liveinmate], [createddate], [createdby], [arriveddate], [ethnicgroup], [securitywarnings], [regimeflag], [medicalflag], [medicaltext], [securitytext], [residencearea], [residenceroom], [credittype], [receptionnotes], [dischargetype], [dischargereason], [dischargedate], [dischargeby], [dischargeto], [dischargetext], [dischargeproperty], [dischargebalances], [pkdbno], [pkscore1], [pkscore2], [age], [convremand], [pkdbname], [inductioncompleted], [inductiondate], [childrecord], [confirmpregnant], [confirmdate], [childcare], [sex], [dependencies], [dependenciesnum], [othernames1], [othernames2], [title], [cidperson], [portsref], [height], [weight], [eyecolour], [haircolour], [addresscountry], [nationality], [religion], [offencecategory], [convictremandstatus], [pagerno], [phoneno], [cashonarrival], [familystatus], [familyadmission], [nksurname], [nkforenames], [nkrelationship], [nkpostcode], [nkhouseno], [nkaddressline1], [nkaddressline2], [nkcounty], [nktown], [nkcountry], [addresshouseno], [languagespoken], [englishspoken], [prisonhistory], [opensecurity], [fasttrack], [detaindate], [portenforcement], [detentionplace], [detainingangency], [escortofficer], [escortagency], [stayperiod], [movementsheet], [movementref], [identtype1], [identtype2], [identtype3], [identtype4], [identtype5], [identdesc1], [identdesc2], [identdesc3], [identdesc4], [identdesc5], [identheld1], [identheld2], [identheld3], [identheld4], [identheld5], [advance1], [advance2], [horef], [psimsref], [corelocation], [leadimsurn], [personalofficer], [csra], [csrmp], [csrmpdate], [csrmpgov], [csrmpmonthreview], [csrmp3monthreview], [csranotes], [loansban], [biolocation], [oldbookref], [csrmpgovsignoff], [vonextissuedate], [pvonextissuedate], [eyecolour2], [smartcardpin], [smartcardpindate], [smartcardpinuser], [smartcard], [smartcarddate], [smartcarduser], [smartcarddisabled], [csradate], [csrasignoffduedate], [csrasinglecell], [csrarisktype] FROM [inmate] WHERE [imsurn] = @imsurn"

      scConnection = New SqlClient.SqlConnection(gConnectionStringSyrovanCMS)

      Using scConnection

        scConnection.Open()

        scCommand = New SqlCommand(strSQL, scConnection)

        Using scCommand

          ' Use AddWithValue to assign Parameters.
          scCommand.Parameters.AddWithValue("@imsurn", intimsurn)

          daData = New SqlDataAdapter(scCommand)

          Using daData

            ' The builder attaches to the adapter so that the later daData.Update can generate
            ' UPDATE commands from the SELECT, so it must stay alive until that call.
            cbCommands = New SqlCommandBuilder(daData)

            Using (cbCommands)

              dtData = New DataTable("inmate")

              daData.Fill(dtData)

              ' Zero rows means no inmate has this imsurn, and if more rows match, only the first
              ' is edited.
              If dtData.Rows.Count > 0 Then

                ' With no parameters the row stays unmodified, so the adapter's Update has nothing
                ' to send.
                For Each spParam In aspParams

                  ' This code assigns Null value to database if Parameter value is Nothing (null).
                  ' This prevents code failure occuring through trying to update a non primary key column
                  ' (in WHERE clause) when assigning Nothing to column. Updates to non primary key columns should be Null in database.

                  If spParam.Value Is Nothing Then

                    ' Trim strips @ from both ends, so "@surname" targets column surname, and a
                    ' Nothing value is written as database NULL.
                    dtData.Rows(0).Item(spParam.ParameterName.Trim(New Char() {"@"c})) = DBNull.Value

                  Else

                    dtData.Rows(0).Item(spParam.ParameterName.Trim(New Char() {"@"c})) = spParam.Value

                  End If

                Next

                ' Only rows changed above produce an UPDATE, which runs on the connection still
                ' open here.
                daData.Update(dtData)

              Else

                Throw New ApplicationException("Record not found in table ""inmate"".")

              End If

            End Using

          End Using

        End Using

        scConnection.Close()

      End Using

    Catch ex

      ' Every failure, including the not-found exception above, is rethrown with this prefix and
      ' keeps the original as InnerException.
      Throw New ApplicationException("clsinmate.Update: Error updating record in table ""inmate"": " & ex.Message, ex)

    End Try

  End Sub

#End Region

End Class
