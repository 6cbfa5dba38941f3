Option Strict On
Option Explicit On 

Imports System.Data.SqlClient

''' <summary>
''' Shared data access for table receiptaccessstatus. Every operation comes in three forms: one
''' opens and disposes its own connection, one uses a connection the caller supplies and never
''' closes it, and one also enlists each command in the caller's transaction.
''' </summary>
Friend NotInheritable Class clsreceiptaccessstatus

    'Inserts a new row in the database table.
    'This overload takes in a value for every table column except the identity key, and returns the new identity.
    Friend Shared Function Insert( _
            ByVal blnisaccessed As Nullable(Of Boolean), _
            ByVal dtcreateddate As Nullable(Of Date) _
            ) As Integer

        'Prepare the command text
        Dim strSQL As String = "INSERT INTO [receiptaccessstatus] ([isaccessed], [createddate]) VALUES (@isaccessed, @createddate)"

        'Define the connection and the command to execute
        Try
            ' Each call opens its own connection, and End Using disposes it. The insert and the
            ' identity read below must both happen before that point.
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Choose which value to set based on params' values
                    If Not blnisaccessed.HasValue Then
                        ' An empty Nullable is sent as DBNull. A parameter whose Value is Nothing
                        ' would count as not supplied, and the command would fail.
                        scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = blnisaccessed
                    End If
                    If Not dtcreateddate.HasValue Then
                        scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        ' SqlDbType.DateTime holds 1753-01-01 through 9999-12-31 in steps of about
                        ' 3 ms. A Date before 1753, such as Date.MinValue, fails when the command
                        ' runs, and stored times are rounded to .000, .003 or .007 seconds.
                        scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                    End If

                    'Execute the command
                    scCommand.ExecuteNonQuery()

                End Using

                ' Retrieve the ID of the newly inserted record
                Dim intNewID As Integer
                ' @@Identity is read by a second command on the same connection, while it is still
                ' open, so it reports the identity that this session's insert just produced. Run
                ' on another connection, it would not see this insert's value.
                Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                    ' If the session has produced no identity value, ExecuteScalar returns DBNull
                    ' and CInt throws. That failure reaches the caller as the ApplicationException
                    ' below.
                    intNewID = CInt(scCommand.ExecuteScalar)
                End Using

                'Close the connection
                scConnection.Close()

                'Return the ID of the newly inserted record
                Return intNewID

            End Using
        Catch ex As Exception
            ' Every failure, including a failed open, is rethrown as one ApplicationException. Its
            ' message names the method, and its InnerException keeps the original, such as a
            ' SqlException.
            Throw New ApplicationException("clsreceiptaccessstatus.Insert: Error inserting record to table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Function

    'Inserts a new row in the database table.
    'This overload takes in a value for every table column.
    Friend Shared Sub Insert( _
            ByVal intreceiptno As Integer, _
            ByVal blnisaccessed As Nullable(Of Boolean), _
            ByVal dtcreateddate As Nullable(Of Date) _
            )

        'Prepare the command text
        Dim strSQL As String = "INSERT INTO [receiptaccessstatus] ([receiptno], [isaccessed], [createddate]) VALUES (@receiptno, @isaccessed, @createddate)"

        'Define the connection and the command to execute
        Try
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                ' The caller supplies receiptno, so no identity is read back and nothing is
                ' returned. A value the database rejects surfaces as the ApplicationException
                ' below.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Set the parameters values
                    scCommand.Parameters.Add("@receiptno", SqlDbType.Int).Value = intreceiptno
                    If Not blnisaccessed.HasValue Then
                        scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = blnisaccessed
                    End If
                    If Not dtcreateddate.HasValue Then
                        scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                    Else
                        scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                    End If

                    'Execute the command
                    scCommand.ExecuteNonQuery()

                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Insert: Error inserting record to table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Inserts a new row in the database table.
    'This overload takes in a value for every table column except the identity key, and returns the new identity.
    Friend Shared Function Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal blnisaccessed As Nullable(Of Boolean), _
            ByVal dtcreateddate As Nullable(Of Date) _
            ) As Integer

        'Prepare the command text
        Dim strSQL As String = "INSERT INTO [receiptaccessstatus] ([isaccessed], [createddate]) VALUES (@isaccessed, @createddate)"

        'Define the connection and the command to execute
        Try
            ' ExecuteNonQuery does not open a connection, so scConnection must already be open. It
            ' is left open, and the caller keeps ownership.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                If Not blnisaccessed.HasValue Then
                    scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = blnisaccessed
                End If
                If Not dtcreateddate.HasValue Then
                    scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                End If

                'Execute the command
                scCommand.ExecuteNonQuery()

            End Using

            ' Retrieve the ID of the newly inserted record
            Dim intNewID As Integer
            ' @@Identity is tracked per session, so the caller's connection must stay open between
            ' the insert and this query. If it is closed and reopened between the two steps, the
            ' value is not carried over.
            Using scCommand As New SqlCommand("SELECT @@Identity", scConnection)
                intNewID = CInt(scCommand.ExecuteScalar)
            End Using

            'Return the ID of the newly inserted record
            Return intNewID

        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Insert: Error inserting record to table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Function

    'Inserts a new row in the database table.
    'This overload takes in a value for every table column.
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal intreceiptno As Integer, _
            ByVal blnisaccessed As Nullable(Of Boolean), _
            ByVal dtcreateddate As Nullable(Of Date) _
            )

        'Prepare the command text
        Dim strSQL As String = "INSERT INTO [receiptaccessstatus] ([receiptno], [isaccessed], [createddate]) VALUES (@receiptno, @isaccessed, @createddate)"

        'Define the connection and the command to execute
        Try
            ' scConnection must already be open. A receipt number the database rejects surfaces as
            ' the wrapped exception below.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Set the parameters values
                scCommand.Parameters.Add("@receiptno", SqlDbType.Int).Value = intreceiptno
                If Not blnisaccessed.HasValue Then
                    scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = blnisaccessed
                End If
                If Not dtcreateddate.HasValue Then
                    scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                End If

                'Execute the command
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Insert: Error inserting record to table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Inserts a new row in the database table.
    'This overload takes in a value for every table column except the identity key, and returns the new identity.
    Friend Shared Function Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal blnisaccessed As Nullable(Of Boolean), _
            ByVal dtcreateddate As Nullable(Of Date) _
            ) As Integer

        'Prepare the command text
        Dim strSQL As String = "INSERT INTO [receiptaccessstatus] ([isaccessed], [createddate]) VALUES (@isaccessed, @createddate)"

        'Define the connection and the command to execute
        Try
            ' While a local transaction is pending on a connection, SqlClient refuses a command
            ' that has no Transaction set. That is why stTransaction is passed to every command
            ' here, and it must belong to scConnection.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                If Not blnisaccessed.HasValue Then
                    scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = blnisaccessed
                End If
                If Not dtcreateddate.HasValue Then
                    scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                End If

                'Execute the command
                scCommand.ExecuteNonQuery()

            End Using

            ' Retrieve the ID of the newly inserted record
            Dim intNewID As Integer
            ' This query runs in the same transaction as the insert. The number is returned before
            ' the caller commits, so a later rollback removes the row even though its identity has
            ' already been handed out.
            Using scCommand As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)
                intNewID = CInt(scCommand.ExecuteScalar)
            End Using

            'Return the ID of the newly inserted record
            Return intNewID

        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Insert: Error inserting record to table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Function

    'Inserts a new row in the database table.
    'This overload takes in a value for every table column.
    Friend Shared Sub Insert( _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal intreceiptno As Integer, _
            ByVal blnisaccessed As Nullable(Of Boolean), _
            ByVal dtcreateddate As Nullable(Of Date) _
            )

        'Prepare the command text
        Dim strSQL As String = "INSERT INTO [receiptaccessstatus] ([receiptno], [isaccessed], [createddate]) VALUES (@receiptno, @isaccessed, @createddate)"

        'Define the connection and the command to execute
        Try
            ' Both the insert and any later reads in this transaction see the new row before
            ' commit. It becomes visible to other sessions only after the caller commits.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Set the parameters values
                scCommand.Parameters.Add("@receiptno", SqlDbType.Int).Value = intreceiptno
                If Not blnisaccessed.HasValue Then
                    scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@isaccessed", SqlDbType.Bit).Value = blnisaccessed
                End If
                If Not dtcreateddate.HasValue Then
                    scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = DBNull.Value
                Else
                    scCommand.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate
                End If

                'Execute the command
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Insert: Error inserting record to table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Updates a row in the database table.
    'This overload takes in a value for every table column.
    Friend Shared Sub Update( _
                    ByVal intreceiptno As Integer, _
                    ByVal blnisaccessed As Nullable(Of Boolean), _
                    ByVal dtcreateddate As Nullable(Of Date) _
                    )


        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' The SELECT and the generated UPDATE share this one connection, which stays open from
            ' Fill through Update.
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Create the parameters and set their values
                    scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' The builder writes the UPDATE command from the SELECT text, so the
                        ' SELECT must return a primary key or unique column of the table. The
                        ' builder must still exist when sdaAdapter.Update runs, which is why
                        ' Update sits inside this Using.
                        Using scCommandBuilder As New SqlCommandBuilder(sdaAdapter)
                            Dim dt As New DataTable("receiptaccessstatus")
                            sdaAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                ' The key is written back with the same value it was selected by.
                                ' Only the first row returned is changed.
                                dt.Rows(0)("receiptno") = intreceiptno
                                If Not blnisaccessed.HasValue Then
                                    dt.Rows(0)("isaccessed") = DBNull.Value
                                Else
                                    dt.Rows(0)("isaccessed") = blnisaccessed
                                End If
                                If Not dtcreateddate.HasValue Then
                                    dt.Rows(0)("createddate") = DBNull.Value
                                Else
                                    dt.Rows(0)("createddate") = dtcreateddate
                                End If

                                ' The generated UPDATE also compares the values read by Fill. If
                                ' another session changed the row in between, Update throws
                                ' DBConcurrencyException, which is wrapped below.
                                sdaAdapter.Update(dt)
                            Else
                                ' This is thrown inside the Try, so the Catch wraps it a second
                                ' time. The caller sees "clsreceiptaccessstatus.Update: Error
                                ' updating record in table "receiptaccessstatus": Record not found
                                ' in table "receiptaccessstatus"."
                                Throw New ApplicationException("Record not found in table ""receiptaccessstatus"".")
                            End If
                        End Using
                    End Using

                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Update: Error updating record in table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Updates a row in the database table.
    'This overload takes in a list of columns and their new values.
    Friend Shared Sub Update( _
                    ByVal intreceiptno As Integer, _
                    ByVal ParamArray aspParams() As SqlParameter _
                    )

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Create the parameters and set their values
                    scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using scCommandBuilder As New SqlCommandBuilder(sdaAdapter)
                            Dim dt As New DataTable("receiptaccessstatus")
                            sdaAdapter.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                ' Each parameter name, without its "@", must equal a column name:
                                ' "@isaccessed" sets column "isaccessed", and an unknown name
                                ' makes the row indexer throw. These parameters only carry values
                                ' and are never added to a command, so their SqlDbType and Size
                                ' have no effect.
                                For Each sp As SqlParameter In aspParams
                                    ' Nothing becomes DBNull, so the column is stored as NULL.
                                    ' With no parameters at all, the row stays unchanged and
                                    ' Update sends no command.
                                    If sp.Value Is Nothing Then
                                        ' Trim strips "@" from both ends of the name, so
                                        ' "@createddate" and "createddate" select the same column.
                                        dt.Rows(0)(sp.ParameterName.Trim("@"c)) = DBNull.Value
                                    Else
                                        dt.Rows(0)(sp.ParameterName.Trim("@"c)) = sp.Value
                                    End If
                                Next
                                sdaAdapter.Update(dt)
                            Else
                                Throw New ApplicationException("Record not found in table ""receiptaccessstatus"".")
                            End If
                        End Using
                    End Using

                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Update: Error updating record in table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Updates a row in the database table.
    'This overload takes in a value for every table column.
    Friend Shared Sub Update( _
                    ByVal scConnection As SqlConnection, _
                    ByVal intreceiptno As Integer, _
                    ByVal blnisaccessed As Nullable(Of Boolean), _
                    ByVal dtcreateddate As Nullable(Of Date) _
                    )

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' Fill and Update open scConnection if it is closed and close it again afterwards. So
            ' this overload accepts an open or closed connection, and an open one is left open.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                'Create the parameters and set their values
                scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using scCommandBuilder As New SqlCommandBuilder(sdaAdapter)
                        Dim dt As New DataTable("receiptaccessstatus")
                        sdaAdapter.Fill(dt)
                        ' No row for the receipt number means nothing is changed, and the
                        ' exception below is raised.
                        If dt.Rows.Count > 0 Then
                            dt.Rows(0)("receiptno") = intreceiptno
                            If Not blnisaccessed.HasValue Then
                                dt.Rows(0)("isaccessed") = DBNull.Value
                            Else
                                dt.Rows(0)("isaccessed") = blnisaccessed
                            End If
                            If Not dtcreateddate.HasValue Then
                                dt.Rows(0)("createddate") = DBNull.Value
                            Else
                                dt.Rows(0)("createddate") = dtcreateddate
                            End If

                            sdaAdapter.Update(dt)
                        Else
                            Throw New ApplicationException("Record not found in table ""receiptaccessstatus"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Update: Error updating record in table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Updates a row in the database table.
    'This overload takes in a list of columns and their new values.
    Friend Shared Sub Update( _
                    ByVal scConnection As SqlConnection, _
                    ByVal intreceiptno As Integer, _
                    ByVal ParamArray aspParams() As SqlParameter _
                    )

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' The builder takes its connection from this SELECT command, so the generated UPDATE
            ' runs on the caller's connection.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters and set their values
                scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using scCommandBuilder As New SqlCommandBuilder(sdaAdapter)
                        Dim dt As New DataTable("receiptaccessstatus")
                        sdaAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            ' Columns not named in aspParams keep the values read by Fill.
                            For Each sp As SqlParameter In aspParams
                                If sp.Value Is Nothing Then
                                    dt.Rows(0)(sp.ParameterName.Trim("@"c)) = DBNull.Value
                                Else
                                    dt.Rows(0)(sp.ParameterName.Trim("@"c)) = sp.Value
                                End If
                            Next
                            sdaAdapter.Update(dt)
                        Else
                            Throw New ApplicationException("Record not found in table ""receiptaccessstatus"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Update: Error updating record in table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Updates a row in the database table.
    'This overload takes in a value for every table column.
    Friend Shared Sub Update( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal intreceiptno As Integer, _
                    ByVal blnisaccessed As Nullable(Of Boolean), _
                    ByVal dtcreateddate As Nullable(Of Date) _
                    )
        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' The SELECT runs inside stTransaction, so it sees changes the transaction has not yet
            ' committed.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters and set their values
                scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using scCommandBuilder As New SqlCommandBuilder(sdaAdapter)
                        Dim dt As New DataTable("receiptaccessstatus")
                        sdaAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            dt.Rows(0)("receiptno") = intreceiptno
                            If Not blnisaccessed.HasValue Then
                                dt.Rows(0)("isaccessed") = DBNull.Value
                            Else
                                dt.Rows(0)("isaccessed") = blnisaccessed
                            End If
                            If Not dtcreateddate.HasValue Then
                                dt.Rows(0)("createddate") = DBNull.Value
                            Else
                                dt.Rows(0)("createddate") = dtcreateddate
                            End If

                            sdaAdapter.Update(dt)
                        Else
                            Throw New ApplicationException("Record not found in table ""receiptaccessstatus"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Update: Error updating record in table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Updates a row in the database table.
    'This overload takes in a list of columns and their new values.
    Friend Shared Sub Update( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal intreceiptno As Integer, _
                    ByVal ParamArray aspParams() As SqlParameter _
                    )

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' The lookup is enlisted in stTransaction, and aspParams follow the same naming rule
            ' as in the other list overloads.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters and set their values
                scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    Using scCommandBuilder As New SqlCommandBuilder(sdaAdapter)
                        Dim dt As New DataTable("receiptaccessstatus")
                        sdaAdapter.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            For Each sp As SqlParameter In aspParams
                                If sp.Value Is Nothing Then
                                    dt.Rows(0)(sp.ParameterName.Trim("@"c)) = DBNull.Value
                                Else
                                    dt.Rows(0)(sp.ParameterName.Trim("@"c)) = sp.Value
                                End If
                            Next
                            sdaAdapter.Update(dt)
                        Else
                            Throw New ApplicationException("Record not found in table ""receiptaccessstatus"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Update: Error updating record in table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Selects a single row from the database table.
    'This overload takes no parameters (no WHERE or ORDER BY clauses) and returns the first row.
    Friend Shared Function GetDataRow() As DataRow

        ' This stays Nothing when the table is empty, and that Nothing is returned to the caller.
        Dim datDataRow As DataRow = Nothing

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        'Fill the table
                        Using dt As New DataTable("receiptaccessstatus")
                            ' With no WHERE or ORDER BY, the row returned is whichever one the
                            ' server sends first.
                            sdaAdapter.Fill(dt)

                            'Check if record was retrieved and move it to the data row
                            If dt.Rows.Count > 0 Then datDataRow = dt.Rows(0)

                        End Using
                    End Using

                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataRow: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return datDataRow

    End Function

    'Selects a single row from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataRow( _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataRow

        ' This stays Nothing when no row matches, and Nothing is returned.
        Dim datDataRow As DataRow = Nothing

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            For Each sp As SqlParameter In aspParams
                ' Each parameter becomes one equality test named after itself, so "@isaccessed"
                ' gives "[isaccessed] = @isaccessed". Its name, without the "@", must therefore be
                ' a column of the table.
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                ' The tests are joined with AND. Two parameters give "... WHERE [isaccessed] =
                ' @isaccessed AND [createddate] = @createddate". With no parameters, no WHERE is
                ' added and every row is read.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the connection and the command to execute
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Create the parameters and set their values
                    scCommand.Parameters.AddRange(aspParams)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        'Fill the table
                        Using dt As New DataTable("receiptaccessstatus")
                            ' There is no ORDER BY, so when several rows match, which one comes
                            ' first is decided by the server.
                            sdaAdapter.Fill(dt)

                            'Check if record was retrieved and move it to the data row
                            If dt.Rows.Count > 0 Then datDataRow = dt.Rows(0)

                        End Using
                    End Using
                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataRow: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return datDataRow

    End Function

    'Selects records from the database table.
    'This overload takes no parameters (no WHERE or ORDER BY clauses).
    'This overload is helpful when retrieving the entire table content.
    Friend Shared Function GetDataTable() As DataTable

        Dim dtDataTable As DataTable

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        'Fill the table
                        dtDataTable = New DataTable("receiptaccessstatus")
                        ' The table goes to the caller, who owns it. An empty result still gives a
                        ' table with its columns and no rows.
                        sdaAdapter.Fill(dtDataTable)

                    End Using

                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataTable: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dtDataTable

    End Function

    'Selects records from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataTable( _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataTable

        Dim dtDataTable As DataTable

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' As in GetDataRow, each parameter name must be a column of the table, and the
            ' parameters cannot be reused in a later call.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the connection and the command to execute
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Create the parameters and set their values
                    scCommand.Parameters.AddRange(aspParams)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        'Fill the table
                        dtDataTable = New DataTable("receiptaccessstatus")
                        ' Every matching row is returned, so an empty result gives a table with no
                        ' rows.
                        sdaAdapter.Fill(dtDataTable)

                    End Using
                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataTable: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dtDataTable

    End Function

    'Selects records from the database table into a data set.
    'This overload takes no parameters (no WHERE or ORDER BY clauses).
    Friend Shared Function GetDataSet() As DataSet

        Dim dsDataSet As DataSet

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        'Fill the data set
                        dsDataSet = New DataSet
                        ' Fill names the new table "Table", not "receiptaccessstatus", so read it
                        ' as dsDataSet.Tables(0).
                        sdaAdapter.Fill(dsDataSet)

                    End Using

                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataSet: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects records from the database table into a data set.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataSet( _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataSet

        Dim dsDataSet As DataSet

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' The same rules for parameter names and reuse apply as in GetDataRow.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the connection and the command to execute
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Create the parameters and set their values
                    scCommand.Parameters.AddRange(aspParams)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        'Fill the data set
                        dsDataSet = New DataSet
                        ' The result table is named "Table". A filter that matches nothing still
                        ' leaves it in the data set with no rows.
                        sdaAdapter.Fill(dsDataSet)

                    End Using
                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataSet: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects a single row from the database table.
    'This overload takes in a value for table's identity key.
    Friend Shared Function GetRecord( _
                    ByVal intreceiptno As Integer _
                    ) As DataSet

        Dim dsDataSet As DataSet

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Create the parameters and set their values
                    scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        'Fill the data set
                        dsDataSet = New DataSet
                        ' The result table is named "Table". A receipt number with no row still
                        ' yields the data set holding that table, empty.
                        sdaAdapter.Fill(dsDataSet)

                    End Using
                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetRecord: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects records from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetRecord( _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataSet

        Dim dsDataSet As DataSet

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' Despite the overload name, every row matching all the parameters is returned, not
            ' just one.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the connection and the command to execute
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Create the parameters and set their values
                    scCommand.Parameters.AddRange(aspParams)

                    'Execute the command
                    Using sdaAdapter As New SqlDataAdapter(scCommand)

                        'Fill the data set
                        dsDataSet = New DataSet
                        sdaAdapter.Fill(dsDataSet)

                    End Using
                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetRecord: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects a single row from the database table.
    'This overload takes no parameters (no WHERE or ORDER BY clauses) and returns the first row.
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow

        Dim datDataRow As DataRow = Nothing

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            ' Fill opens scConnection if it is closed and closes it again afterwards. An open
            ' connection is left open.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the table
                    Using dt As New DataTable("receiptaccessstatus")
                        sdaAdapter.Fill(dt)

                        'Check if record was retrieved and move it to the data row
                        If dt.Rows.Count > 0 Then datDataRow = dt.Rows(0)

                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataRow: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return datDataRow

    End Function

    'Selects a single row from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataRow( _
                            ByVal scConnection As SqlConnection, _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataRow

        Dim datDataRow As DataRow = Nothing

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' Parameter names follow the same rule as the overloads that open their own
            ' connection.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the command to execute
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters and set their values
                scCommand.Parameters.AddRange(aspParams)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the table
                    Using dt As New DataTable("receiptaccessstatus")
                        sdaAdapter.Fill(dt)

                        'Check if record was retrieved and move it to the data row
                        If dt.Rows.Count > 0 Then datDataRow = dt.Rows(0)

                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataRow: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return datDataRow

    End Function

    'Selects records from the database table.
    'This overload takes no parameters (no WHERE or ORDER BY clauses).
    'This overload is helpful when retrieving the entire table content.
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable

        Dim dtDataTable As DataTable

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            ' The returned table is owned by the caller, and the supplied connection is left in
            ' the state it was in.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the table
                    dtDataTable = New DataTable("receiptaccessstatus")
                    sdaAdapter.Fill(dtDataTable)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataTable: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dtDataTable

    End Function

    'Selects records from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataTable( _
                            ByVal scConnection As SqlConnection, _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataTable

        Dim dtDataTable As DataTable

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' Each name becomes a column test joined with AND. The same SqlParameter instances
            ' cannot be added to another command afterwards.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the command to execute
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters and set their values
                scCommand.Parameters.AddRange(aspParams)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the table
                    dtDataTable = New DataTable("receiptaccessstatus")
                    sdaAdapter.Fill(dtDataTable)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataTable: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dtDataTable

    End Function

    'Selects records from the database table into a data set.
    'This overload takes no parameters (no WHERE or ORDER BY clauses).
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet

        Dim dsDataSet As DataSet

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            ' The table added to the data set is named "Table".
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the data set
                    dsDataSet = New DataSet
                    sdaAdapter.Fill(dsDataSet)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataSet: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects records from the database table into a data set.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataSet( _
                            ByVal scConnection As SqlConnection, _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataSet

        Dim dsDataSet As DataSet

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' The filter is built exactly as in the other list overloads. With no parameters, the
            ' whole table is returned.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the command to execute
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters and set their values
                scCommand.Parameters.AddRange(aspParams)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the data set
                    dsDataSet = New DataSet
                    sdaAdapter.Fill(dsDataSet)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataSet: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects a single row from the database table.
    'This overload takes in a value for table's identity key.
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal intreceiptno As Integer _
                    ) As DataSet

        Dim dsDataSet As DataSet

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' Fill opens a closed connection for the read only. A receipt number with no row gives
            ' an empty "Table".
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters and set their values
                scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the data set
                    dsDataSet = New DataSet
                    sdaAdapter.Fill(dsDataSet)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetRecord: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects records from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetRecord( _
                            ByVal scConnection As SqlConnection, _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataSet

        Dim dsDataSet As DataSet

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' All rows matching every parameter are returned in one "Table".
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the command to execute
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters and set their values
                scCommand.Parameters.AddRange(aspParams)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the data set
                    dsDataSet = New DataSet
                    sdaAdapter.Fill(dsDataSet)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetRecord: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects a single row from the database table.
    'This overload takes no parameters (no WHERE or ORDER BY clauses) and returns the first row.
    Friend Shared Function GetDataRow( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction _
                            ) As DataRow

        Dim datDataRow As DataRow = Nothing

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            ' The read is enlisted in stTransaction, which must belong to scConnection. The row
            ' comes first in server order because there is no ORDER BY.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the table
                    Using dt As New DataTable("receiptaccessstatus")
                        sdaAdapter.Fill(dt)

                        'Check if record was retrieved and move it to the data row
                        If dt.Rows.Count > 0 Then datDataRow = dt.Rows(0)

                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataRow: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return datDataRow

    End Function

    'Selects a single row from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataRow( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataRow

        Dim datDataRow As DataRow = Nothing

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' Parameter names must be table columns. The instances are attached to this command
            ' and cannot be passed again.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the command to execute
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters and set their values
                scCommand.Parameters.AddRange(aspParams)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the table
                    Using dt As New DataTable("receiptaccessstatus")
                        sdaAdapter.Fill(dt)

                        'Check if record was retrieved and move it to the data row
                        If dt.Rows.Count > 0 Then datDataRow = dt.Rows(0)

                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataRow: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return datDataRow

    End Function

    'Selects records from the database table.
    'This overload takes no parameters (no WHERE or ORDER BY clauses).
    'This overload is helpful when retrieving the entire table content.
    Friend Shared Function GetDataTable( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction _
                            ) As DataTable

        Dim dtDataTable As DataTable

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            ' The read runs inside the caller's transaction and includes its uncommitted rows.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the table
                    dtDataTable = New DataTable("receiptaccessstatus")
                    sdaAdapter.Fill(dtDataTable)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataTable: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dtDataTable

    End Function

    'Selects records from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataTable( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataTable

        Dim dtDataTable As DataTable

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' The filter is built from the parameter names as above, and the read is enlisted in
            ' stTransaction.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the command to execute
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters and set their values
                scCommand.Parameters.AddRange(aspParams)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the table
                    dtDataTable = New DataTable("receiptaccessstatus")
                    sdaAdapter.Fill(dtDataTable)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataTable: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dtDataTable

    End Function

    'Selects records from the database table into a data set.
    'This overload takes no parameters (no WHERE or ORDER BY clauses).
    Friend Shared Function GetDataSet( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction _
                            ) As DataSet

        Dim dsDataSet As DataSet

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

        'Define the connection and the command to execute
        Try
            ' The data set's single table is named "Table", and it holds rows visible inside
            ' stTransaction.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the data set
                    dsDataSet = New DataSet
                    sdaAdapter.Fill(dsDataSet)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataSet: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects records from the database table into a data set.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetDataSet( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataSet

        Dim dsDataSet As DataSet

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' Names must be table columns, and a DBNull value matches no row under ANSI_NULLS.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the command to execute
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters and set their values
                scCommand.Parameters.AddRange(aspParams)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the data set
                    dsDataSet = New DataSet
                    sdaAdapter.Fill(dsDataSet)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetDataSet: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects a single row from the database table.
    'This overload takes in a value for table's identity key.
    Friend Shared Function GetRecord( _
                    ByVal scConnection As SqlConnection, _
                    ByVal stTransaction As SqlTransaction, _
                    ByVal intreceiptno As Integer _
                    ) As DataSet

        Dim dsDataSet As DataSet

        'Prepare the command text
        Dim strSQL As String = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' A receipt number with no row gives a data set with one empty table.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters and set their values
                scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the data set
                    dsDataSet = New DataSet
                    sdaAdapter.Fill(dsDataSet)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetRecord: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Selects records from the database table.
    'This overload takes in a list of columns and their values. Only rows which match these
    'values in all columns will be retrieved from the database.
    Friend Shared Function GetRecord( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal ParamArray aspParams() As SqlParameter _
                            ) As DataSet

        Dim dsDataSet As DataSet

        Try
            Dim lstWhere As New List(Of String)
            Dim strSQL As String

            'Create the command text
            strSQL = "SELECT [receiptno], [isaccessed], [createddate] FROM [receiptaccessstatus]"

            ' Every row matching all parameters is returned, read inside stTransaction.
            For Each sp As SqlParameter In aspParams
                lstWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            'Define the command to execute
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters and set their values
                scCommand.Parameters.AddRange(aspParams)

                'Execute the command
                Using sdaAdapter As New SqlDataAdapter(scCommand)

                    'Fill the data set
                    dsDataSet = New DataSet
                    sdaAdapter.Fill(dsDataSet)

                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.GetRecord: Error retrieving data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

        Return dsDataSet

    End Function

    'Deletes a single row from a database table.
    'This overload takes in a value for table's identity key.
    Friend Shared Sub Delete(ByVal intreceiptno As Integer)

        'Prepare the command text
        Dim strSQL As String = "DELETE FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            Using scConnection As New SqlConnection(gConnectionStringValtatiaOrderPicking)

                'Open the connection
                scConnection.Open()

                ' A receipt number with no row deletes nothing and raises no error.
                Using scCommand As New SqlCommand(strSQL, scConnection)

                    'Create the parameters and set their values
                    scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                    'Execute the command
                    scCommand.ExecuteNonQuery()

                End Using

                'Close the connection
                scConnection.Close()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Delete: Error deleting data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Deletes a single row from a database table.
    'This overload takes in a value for table's identity key.
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, _
                             ByVal intreceiptno As Integer)

        'Prepare the command text
        Dim strSQL As String = "DELETE FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' ExecuteNonQuery does not open the connection, so scConnection must already be open.
            ' It is left open for the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters and set their values
                scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                'Execute the command
                scCommand.ExecuteNonQuery()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Delete: Error deleting data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

    'Deletes a single row from a database table.
    'This overload takes in a value for table's identity key.
    Friend Shared Sub Delete( _
                            ByVal scConnection As SqlConnection, _
                            ByVal stTransaction As SqlTransaction, _
                            ByVal intreceiptno As Integer _
                            )

        'Prepare the command text
        Dim strSQL As String = "DELETE FROM [receiptaccessstatus] WHERE [receiptno] = @receiptno"

        'Define the connection and the command to execute
        Try
            ' The delete takes effect only when the caller commits stTransaction. A rollback
            ' restores the row.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters and set their values
                scCommand.Parameters.AddWithValue("@receiptno", intreceiptno)

                'Execute the command
                scCommand.ExecuteNonQuery()

            End Using
        Catch ex As Exception
            Throw New ApplicationException("clsreceiptaccessstatus.Delete: Error deleting data from table ""receiptaccessstatus"": " & ex.Message, ex)
        End Try

    End Sub

End Class
