' Reads and writes rows of the pickingdetail table in SQL Server through ADO.NET, offering each
' operation as a shared method in up to three forms: one that opens its own connection from
' gConnectionStringValtatiaOrderPicking, one that runs on a connection the caller supplies, and
' one that also enlists a caller's transaction. Inserts and deletes run parameterized commands
' directly. Updates load the target row into a DataTable, change it in memory and let a
' SqlCommandBuilder write it back. Reads return a DataRow, DataTable or DataSet, optionally
' filtered by SqlParameters whose names double as column names. Failures are rethrown as
' ApplicationException with the original error inside.
Imports System.Data.SqlClient

''' <summary>
''' Has no fields and only Shared members, so calls share no state beyond the database itself. The
''' overloads taking scConnection never open, close or dispose it, which leaves the connection's
''' lifetime and any transaction on it to the caller.
''' </summary>
Friend NotInheritable Class clspickingdetail
#Region " Insert Method "
    ''' <summary>
    ''' Inserts a record into the "pickingdetail" table.
    ''' </summary>
    Friend Shared Function Insert(ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date) As Guid
        ' Builds a parameterized INSERT, opens a connection of its own, binds all six values and
        ' executes once. The GUID it made is returned only after ExecuteNonQuery succeeds, because
        ' any exception jumps to the Catch, which rethrows it wrapped and returns nothing.
        Try
            ' Create our SQL Insert statement.
            Dim stSQL As String
            ' Column names and placeholders are paired by position, and each placeholder needs a
            ' parameter of the same name added below. Adding a column therefore means editing both
            ' lists and the parameter block, in all six Insert overloads alike.
            stSQL = "INSERT INTO [pickingdetail] (" & _
                            "[pickingdetailid], " & _
                            "[pickingid], " & _
                            "[bagno], " & _
                            "[itemcode], " & _
                            "[pickedqty], " & _
                            "[createddate]" & _
                            ") VALUES (" & _
                            "@pickingdetailid, " & _
                            "@pickingid, " & _
                            "@bagno, " & _
                            "@itemcode, " & _
                            "@pickedqty, " & _
                            "@createddate" & _
                            ")"

            ' Create a new Guid for "guidpickingdetailid" before inserting.
            Dim guidpickingdetailid As Guid
            ' Made on the client, so the key exists before the row does and nothing has to be read
            ' back from the server afterwards.
            guidpickingdetailid = Guid.NewGuid()

            ' The Using block disposes the connection even when Open or ExecuteNonQuery throws, so
            ' a failed insert still releases it.
            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    cmd.Parameters.Add("@pickingdetailid", SqlDbType.UniqueIdentifier).Value = guidpickingdetailid
                    ' A Nullable without a value is sent as DBNull.Value, which ADO.NET turns into
                    ' SQL NULL. Assigning Nothing as the value instead would make SQL Server
                    ' report the parameter as not supplied.
                    If Not guidpickingid.HasValue Then
                        cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = guidpickingid
                    End If
                    If Not intbagno.HasValue Then
                        cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = DBNull.Value
                    Else
                        ' Storing a Nullable that has a value into the Object-typed Value boxes
                        ' its underlying Integer, so the Int parameter receives a plain number.
                        cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = intbagno
                    End If
                    ' Only Nothing maps to NULL. An empty string is a real value and is stored as
                    ' an empty string, not as NULL.
                    If stritemcode Is Nothing Then
                        cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = stritemcode
                    End If
                    If Not intpickedqty.HasValue Then
                        cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = intpickedqty
                    End If
                    ' Date is a value type, so this column always receives a value. An unset Date
                    ' lies below the lowest value SQL datetime accepts and fails with an overflow,
                    ' which reaches the Catch like any other error.
                    cmd.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate

                    ' The returned row count is ignored. A broken table constraint, such as a
                    ' duplicate key, raises a SqlException here instead.
                    cmd.ExecuteNonQuery()
                End Using
                ' Close hands the connection back to the pool at once. On the exception path, the
                ' disposal at End Using closes it instead.
                cnn.Close()
            End Using

            ' Return the GUID code so it can be referenced immediately
            ' by the application if necessary.
            Return guidpickingdetailid
        Catch ex As Exception
            ' An error occurred inserting the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Insert: Error inserting record to table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a record into the "pickingdetail" table.
    ''' </summary>
    Friend Shared Sub Insert(ByVal guidpickingdetailid As Guid, ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date)
        ' Same statement and bindings as the overload above, except that the key comes from the
        ' caller and is written unchanged. With no value to hand back the method is a Sub, and a
        ' key already present fails if the table enforces uniqueness on it.
        Try
            ' Create our SQL Insert statement.
            Dim stSQL As String
            stSQL = "INSERT INTO [pickingdetail] (" & _
                            "[pickingdetailid], " & _
                            "[pickingid], " & _
                            "[bagno], " & _
                            "[itemcode], " & _
                            "[pickedqty], " & _
                            "[createddate]" & _
                            ") VALUES (" & _
                            "@pickingdetailid, " & _
                            "@pickingid, " & _
                            "@bagno, " & _
                            "@itemcode, " & _
                            "@pickedqty, " & _
                            "@createddate" & _
                            ")"

            ' A connection of its own means this insert commits by itself and cannot be rolled
            ' back together with other work. The transaction overloads below serve that case.
            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    ' The caller's key is bound directly with no HasValue check, since Guid is a
                    ' value type and always carries a value.
                    cmd.Parameters.Add("@pickingdetailid", SqlDbType.UniqueIdentifier).Value = guidpickingdetailid
                    If Not guidpickingid.HasValue Then
                        cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = guidpickingid
                    End If
                    If Not intbagno.HasValue Then
                        cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = intbagno
                    End If
                    If stritemcode Is Nothing Then
                        cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = stritemcode
                    End If
                    If Not intpickedqty.HasValue Then
                        cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = intpickedqty
                    End If
                    cmd.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate

                    cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Catch ex As Exception
            ' An error occurred inserting the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Insert: Error inserting record to table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the "pickingdetail" table using an open connection.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date) As Guid
        ' Runs on the caller's connection, which must already be open, because ExecuteNonQuery
        ' refuses a closed connection. The method creates and disposes only the command, so a
        ' caller can issue many inserts over one connection.
        Try
            ' Create our SQL Insert statement.
            Dim stSQL As String
            stSQL = "INSERT INTO [pickingdetail] (" & _
                            "[pickingdetailid], " & _
                            "[pickingid], " & _
                            "[bagno], " & _
                            "[itemcode], " & _
                            "[pickedqty], " & _
                            "[createddate]" & _
                            ") VALUES (" & _
                            "@pickingdetailid, " & _
                            "@pickingid, " & _
                            "@bagno, " & _
                            "@itemcode, " & _
                            "@pickedqty, " & _
                            "@createddate" & _
                            ")"

            ' Create a new Guid for "guidpickingdetailid" before inserting.
            Dim guidpickingdetailid As Guid
            guidpickingdetailid = Guid.NewGuid()

            ' No transaction is attached here. If the caller has begun a local transaction on this
            ' connection, SqlClient refuses to run a command that lacks it, so such callers must
            ' use the transaction overload.
            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.Add("@pickingdetailid", SqlDbType.UniqueIdentifier).Value = guidpickingdetailid
                If Not guidpickingid.HasValue Then
                    cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = guidpickingid
                End If
                If Not intbagno.HasValue Then
                    cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = intbagno
                End If
                If stritemcode Is Nothing Then
                    cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = stritemcode
                End If
                If Not intpickedqty.HasValue Then
                    cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = intpickedqty
                End If
                cmd.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate

                ' If this throws, the caller's connection is left open and still owned by the
                ' caller; only the command is disposed on the way out.
                cmd.ExecuteNonQuery()
            End Using

            ' Return the GUID code so it can be referenced immediately
            ' by the application if necessary.
            Return guidpickingdetailid
        Catch ex As Exception
            ' An error occurred inserting the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Insert: Error inserting record to table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a record into the "pickingdetail" table using an open connection.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal guidpickingdetailid As Guid, ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date)
        ' Pairs a caller-supplied key with a caller-owned open connection. The statement and the
        ' NULL handling match the other inserts.
        Try
            ' Create our SQL Insert statement.
            Dim stSQL As String
            stSQL = "INSERT INTO [pickingdetail] (" & _
                            "[pickingdetailid], " & _
                            "[pickingid], " & _
                            "[bagno], " & _
                            "[itemcode], " & _
                            "[pickedqty], " & _
                            "[createddate]" & _
                            ") VALUES (" & _
                            "@pickingdetailid, " & _
                            "@pickingid, " & _
                            "@bagno, " & _
                            "@itemcode, " & _
                            "@pickedqty, " & _
                            "@createddate" & _
                            ")"

            ' Bound to scConnection only, under the same rule as the generating overload: a
            ' pending transaction on that connection makes this command fail.
            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.Add("@pickingdetailid", SqlDbType.UniqueIdentifier).Value = guidpickingdetailid
                If Not guidpickingid.HasValue Then
                    cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = guidpickingid
                End If
                If Not intbagno.HasValue Then
                    cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = intbagno
                End If
                If stritemcode Is Nothing Then
                    cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = stritemcode
                End If
                If Not intpickedqty.HasValue Then
                    cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = intpickedqty
                End If
                cmd.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate

                ' Nothing is returned, since the caller already holds the key it passed in for any
                ' follow-up reads or updates.
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' An error occurred inserting the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Insert: Error inserting record to table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a record into the "pickingdetail" table within a transaction.
    ''' </summary>
    Friend Shared Function Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date) As Guid
        ' Enlists the insert in the caller's transaction, so the row becomes permanent only when
        ' the caller commits. The GUID is returned at once, and it would point to no row if the
        ' caller later rolls back.
        Try
            ' Create our SQL Insert statement.
            Dim stSQL As String
            stSQL = "INSERT INTO [pickingdetail] (" & _
                            "[pickingdetailid], " & _
                            "[pickingid], " & _
                            "[bagno], " & _
                            "[itemcode], " & _
                            "[pickedqty], " & _
                            "[createddate]" & _
                            ") VALUES (" & _
                            "@pickingdetailid, " & _
                            "@pickingid, " & _
                            "@bagno, " & _
                            "@itemcode, " & _
                            "@pickedqty, " & _
                            "@createddate" & _
                            ")"

            ' Create a new Guid for "guidpickingdetailid" before inserting.
            Dim guidpickingdetailid As Guid
            guidpickingdetailid = Guid.NewGuid()

            ' The transaction must belong to scConnection and still be pending. SqlClient refuses
            ' a command whose transaction comes from another connection or has already been
            ' committed or rolled back.
            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@pickingdetailid", SqlDbType.UniqueIdentifier).Value = guidpickingdetailid
                If Not guidpickingid.HasValue Then
                    cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = guidpickingid
                End If
                If Not intbagno.HasValue Then
                    cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = intbagno
                End If
                If stritemcode Is Nothing Then
                    cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = stritemcode
                End If
                If Not intpickedqty.HasValue Then
                    cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = intpickedqty
                End If
                cmd.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate

                ' On failure the method wraps and rethrows without rolling back, so ending the
                ' transaction after an error is left to the caller.
                cmd.ExecuteNonQuery()
            End Using

            ' Return the GUID code so it can be referenced immediately
            ' by the application if necessary.
            Return guidpickingdetailid
        Catch ex As Exception
            ' An error occurred inserting the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Insert: Error inserting record to table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Inserts a record into the "pickingdetail" table within a transaction.
    ''' </summary>
    Friend Shared Sub Insert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidpickingdetailid As Guid, ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date)
        ' Takes the key, the open connection and the transaction all from the caller. The new row
        ' becomes visible to other sessions only after the caller commits, subject to their
        ' isolation level.
        Try
            ' Create our SQL Insert statement.
            Dim stSQL As String
            stSQL = "INSERT INTO [pickingdetail] (" & _
                            "[pickingdetailid], " & _
                            "[pickingid], " & _
                            "[bagno], " & _
                            "[itemcode], " & _
                            "[pickedqty], " & _
                            "[createddate]" & _
                            ") VALUES (" & _
                            "@pickingdetailid, " & _
                            "@pickingid, " & _
                            "@bagno, " & _
                            "@itemcode, " & _
                            "@pickedqty, " & _
                            "@createddate" & _
                            ")"

            ' Passing stTransaction is what ties this command to the caller's unit of work.
            ' Passing Nothing while a transaction is pending on the connection makes SqlClient
            ' reject the command.
            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.Add("@pickingdetailid", SqlDbType.UniqueIdentifier).Value = guidpickingdetailid
                If Not guidpickingid.HasValue Then
                    cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@pickingid", SqlDbType.UniqueIdentifier).Value = guidpickingid
                End If
                If Not intbagno.HasValue Then
                    cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@bagno", SqlDbType.Int).Value = intbagno
                End If
                If stritemcode Is Nothing Then
                    cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@itemcode", SqlDbType.VarChar).Value = stritemcode
                End If
                If Not intpickedqty.HasValue Then
                    cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmd.Parameters.Add("@pickedqty", SqlDbType.Int).Value = intpickedqty
                End If
                cmd.Parameters.Add("@createddate", SqlDbType.DateTime).Value = dtcreateddate

                ' Any failure surfaces as the wrapped exception while the transaction stays
                ' pending; the caller then decides between commit and rollback.
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            ' An error occurred inserting the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Insert: Error inserting record to table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub
#End Region

#Region " Update Method "
    ''' <summary>
    ''' Updates a record in the "pickingdetail" table.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidpickingdetailid As Guid, ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date)
        ' Works as read-modify-write: it fetches the row by key into a DataTable, overwrites all
        ' six columns from the arguments, and lets the adapter send an UPDATE built by
        ' SqlCommandBuilder. Every column is rewritten even when only one changed, so callers must
        ' pass the current values of the columns they mean to keep.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            ' SqlCommandBuilder derives the UPDATE from this SELECT. It needs a primary key or
            ' unique column among these columns to build the WHERE clause, so the column list must
            ' stay in step with the table and keep its key.
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    ' AddWithValue infers the UniqueIdentifier type from the Guid argument, so no
                    ' type is named here.
                    cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                    Using da As New SqlDataAdapter(cmd)
                        ' cb is never referenced, but it must stay alive until da.Update runs. The
                        ' builder hooks the adapter and supplies the UpdateCommand the adapter
                        ' otherwise lacks; without it, da.Update fails for want of an update
                        ' command.
                        Using cb As New SqlCommandBuilder(da)
                            dt = New DataTable("pickingdetail")
                            ' Fill leaves the loaded row Unchanged and keeps its original values.
                            ' The generated UPDATE uses those original values in its WHERE clause
                            ' to find the row again.
                            da.Fill(dt)
                            ' An empty result means the key is absent, and the Else branch throws
                            ' instead of inserting a new row.
                            If dt.Rows.Count > 0 Then
                                ' Writes back the key the row was fetched by, so the key column
                                ' ends with the value it already had.
                                dt.Rows(0)("pickingdetailid") = guidpickingdetailid
                                If Not guidpickingid.HasValue Then
                                    dt.Rows(0)("pickingid") = DBNull.Value
                                Else
                                    dt.Rows(0)("pickingid") = guidpickingid
                                End If
                                If Not intbagno.HasValue Then
                                    dt.Rows(0)("bagno") = DBNull.Value
                                Else
                                    dt.Rows(0)("bagno") = intbagno
                                End If
                                If stritemcode Is Nothing Then
                                    dt.Rows(0)("itemcode") = DBNull.Value
                                Else
                                    dt.Rows(0)("itemcode") = stritemcode
                                End If
                                If Not intpickedqty.HasValue Then
                                    dt.Rows(0)("pickedqty") = DBNull.Value
                                Else
                                    dt.Rows(0)("pickedqty") = intpickedqty
                                End If
                                ' After these assignments the row's state is Modified, which is
                                ' the state da.Update looks for when choosing rows to send.
                                dt.Rows(0)("createddate") = dtcreateddate
                                ' Sends one UPDATE for the modified row. Under the builder's
                                ' default concurrency check, if another session changed the row
                                ' between Fill and here, no row matches; a DBConcurrencyException
                                ' is then raised, and the Catch wraps it.
                                da.Update(dt)
                            Else
                                ' Thrown inside the Try, so the method's own Catch wraps it a
                                ' second time. The caller reads: clspickingdetail.Update: Error
                                ' updating record in table "pickingdetail": Record not found in
                                ' table "pickingdetail".
                                Throw New ApplicationException("Record not found in table ""pickingdetail"".")
                            End If
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As Exception
            ' An error occurred updating the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Update: Error updating record in table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the given columns of a record in the "pickingdetail" table.
    ''' </summary>
    Friend Shared Sub Update(ByVal guidpickingdetailid As Guid, ByVal ParamArray aspParams() As SqlParameter)
        ' Changes only the columns the parameters name and leaves the others as read. Each
        ' SqlParameter supplies just its name and value and is never added to a command, so,
        ' unlike with the filtered reads, the same parameter objects may be reused after this
        ' call.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                    Using da As New SqlDataAdapter(cmd)
                        Using cb As New SqlCommandBuilder(da)
                            dt = New DataTable("pickingdetail")
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then
                                ' The column name is the parameter name with every leading and
                                ' trailing @ removed, so "@pickedqty" becomes "pickedqty". A name
                                ' that matches no selected column makes the row indexer throw
                                ' ArgumentException, and a value the column's type cannot hold is
                                ' rejected by the DataRow; both errors reach the Catch.
                                For Each spParam As SqlParameter In aspParams
                                    ' A Value of Nothing clears the column to NULL. A value that
                                    ' is already DBNull.Value takes the Else branch with the same
                                    ' result.
                                    If spParam.Value Is Nothing Then
                                        dt.Rows(0)(spParam.ParameterName.Trim("@"c)) = DBNull.Value
                                    Else
                                        dt.Rows(0)(spParam.ParameterName.Trim("@"c)) = spParam.Value
                                    End If
                                Next
                                ' With an empty ParamArray no column changes, the row stays
                                ' Unchanged and nothing is sent, yet a missing key still throws
                                ' above.
                                da.Update(dt)
                            Else
                                Throw New ApplicationException("Record not found in table ""pickingdetail"".")
                            End If
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As Exception
            ' An error occurred updating the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Update: Error updating record in table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "pickingdetail" table using an open connection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidpickingdetailid As Guid, ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date)
        ' Same read-modify-write as the first Update, but on the caller's connection. The adapter
        ' leaves an already open connection open after Fill and Update; a closed one it opens for
        ' the call and closes again.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            ' No transaction is attached, so this command fails on a connection that has a pending
            ' local transaction.
            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                Using da As New SqlDataAdapter(cmd)
                    Using cb As New SqlCommandBuilder(da)
                        dt = New DataTable("pickingdetail")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            dt.Rows(0)("pickingdetailid") = guidpickingdetailid
                            If Not guidpickingid.HasValue Then
                                dt.Rows(0)("pickingid") = DBNull.Value
                            Else
                                dt.Rows(0)("pickingid") = guidpickingid
                            End If
                            If Not intbagno.HasValue Then
                                dt.Rows(0)("bagno") = DBNull.Value
                            Else
                                dt.Rows(0)("bagno") = intbagno
                            End If
                            If stritemcode Is Nothing Then
                                dt.Rows(0)("itemcode") = DBNull.Value
                            Else
                                dt.Rows(0)("itemcode") = stritemcode
                            End If
                            If Not intpickedqty.HasValue Then
                                dt.Rows(0)("pickedqty") = DBNull.Value
                            Else
                                dt.Rows(0)("pickedqty") = intpickedqty
                            End If
                            dt.Rows(0)("createddate") = dtcreateddate
                            ' The connection is not closed here; it returns to the caller in the
                            ' state the adapter found it.
                            da.Update(dt)
                        Else
                            Throw New ApplicationException("Record not found in table ""pickingdetail"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' An error occurred updating the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Update: Error updating record in table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the given columns of a record in the "pickingdetail" table using an open connection.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal guidpickingdetailid As Guid, ByVal ParamArray aspParams() As SqlParameter)
        ' Partial-column update on the caller's connection. The name-to-column mapping and the
        ' NULL rule are those of the parameter overload above.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                Using da As New SqlDataAdapter(cmd)
                    Using cb As New SqlCommandBuilder(da)
                        dt = New DataTable("pickingdetail")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            ' Parameters are applied in array order, so if two of them name the
                            ' same column, the later value wins.
                            For Each spParam As SqlParameter In aspParams
                                If spParam.Value Is Nothing Then
                                    dt.Rows(0)(spParam.ParameterName.Trim("@"c)) = DBNull.Value
                                Else
                                    dt.Rows(0)(spParam.ParameterName.Trim("@"c)) = spParam.Value
                                End If
                            Next
                            ' Only columns assigned in the loop differ from their original values,
                            ' but the generated UPDATE still locates the row by its original
                            ' values.
                            da.Update(dt)
                        Else
                            Throw New ApplicationException("Record not found in table ""pickingdetail"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' An error occurred updating the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Update: Error updating record in table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates a record in the "pickingdetail" table within a transaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidpickingdetailid As Guid, ByVal guidpickingid As Nullable(Of Guid), ByVal intbagno As Nullable(Of Integer), ByVal stritemcode As String, ByVal intpickedqty As Nullable(Of Integer), ByVal dtcreateddate As Date)
        ' Full-column update whose read runs with the caller's transaction on the select command.
        ' Commit or rollback is left to the caller, and a failure here leaves the transaction
        ' pending.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            ' The select command carries stTransaction, so Fill sees changes the transaction has
            ' made but not yet committed, such as a detail row inserted earlier in the same
            ' transaction.
            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                Using da As New SqlDataAdapter(cmd)
                    Using cb As New SqlCommandBuilder(da)
                        dt = New DataTable("pickingdetail")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            dt.Rows(0)("pickingdetailid") = guidpickingdetailid
                            If Not guidpickingid.HasValue Then
                                dt.Rows(0)("pickingid") = DBNull.Value
                            Else
                                dt.Rows(0)("pickingid") = guidpickingid
                            End If
                            If Not intbagno.HasValue Then
                                dt.Rows(0)("bagno") = DBNull.Value
                            Else
                                dt.Rows(0)("bagno") = intbagno
                            End If
                            If stritemcode Is Nothing Then
                                dt.Rows(0)("itemcode") = DBNull.Value
                            Else
                                dt.Rows(0)("itemcode") = stritemcode
                            End If
                            If Not intpickedqty.HasValue Then
                                dt.Rows(0)("pickedqty") = DBNull.Value
                            Else
                                dt.Rows(0)("pickedqty") = intpickedqty
                            End If
                            dt.Rows(0)("createddate") = dtcreateddate
                            ' Reached only when the key was found within the transaction's view of
                            ' the table.
                            da.Update(dt)
                        Else
                            Throw New ApplicationException("Record not found in table ""pickingdetail"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' An error occurred updating the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Update: Error updating record in table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Updates the given columns of a record in the "pickingdetail" table within a transaction.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidpickingdetailid As Guid, ByVal ParamArray aspParams() As SqlParameter)
        ' Partial-column update inside the caller's transaction, following the same name and value
        ' rules as the other parameter overloads.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                Using da As New SqlDataAdapter(cmd)
                    Using cb As New SqlCommandBuilder(da)
                        dt = New DataTable("pickingdetail")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            ' Parameter names are only stripped of @ and used as column names.
                            ' They are not checked against the SELECT text, so a column outside
                            ' the six selected fails in the row indexer.
                            For Each spParam As SqlParameter In aspParams
                                If spParam.Value Is Nothing Then
                                    dt.Rows(0)(spParam.ParameterName.Trim("@"c)) = DBNull.Value
                                Else
                                    dt.Rows(0)(spParam.ParameterName.Trim("@"c)) = spParam.Value
                                End If
                            Next
                            ' As in the other overloads, an empty ParamArray leaves the row
                            ' Unchanged, so nothing is written.
                            da.Update(dt)
                        Else
                            Throw New ApplicationException("Record not found in table ""pickingdetail"".")
                        End If
                    End Using
                End Using
            End Using
        Catch ex As Exception
            ' An error occurred updating the record, so throw an error.
            Throw New ApplicationException("clspickingdetail.Update: Error updating record in table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub
#End Region

#Region " Select Methods "
    ''' <summary>
    ''' Returns the first row of the "pickingdetail" table.
    ''' </summary>
    Friend Shared Function GetDataRow() As DataRow
        ' Loads every row of the table and keeps only the first. With no ORDER BY, which row comes
        ' first is up to the server, and an empty table gives Nothing.
        Dim dr As DataRow = Nothing
        Try
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("pickingdetail")
                            da.Fill(dt)
                            ' The returned row still belongs to dt, so the caller can reach every
                            ' loaded row through its Table property.
                            If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataRow: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
        ' Reached only on success, so a returned Nothing always means the query produced no rows.
        Return dr
    End Function

    ''' <summary>
    ''' Returns the first row of the "pickingdetail" table matching the given parameters.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Turns the parameters into an AND-joined equality filter and returns the first matching
        ' row, or Nothing when none match. With no parameters it behaves like the parameterless
        ' overload.
        Dim dr As DataRow = Nothing
        Try
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            ' Only equality tests are produced. Under SQL Server's default ANSI null handling, a
            ' parameter holding DBNull matches no row, because a comparison with NULL is never
            ' true.
            For Each spParam As SqlParameter In aspParams
                ' Each parameter yields one condition on the bracketed column of the same name, so
                ' "@pickingid" gives "[pickingid] = @pickingid". The name text goes into the SQL
                ' as written, so only column names of this table belong in it.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' Join from Microsoft.VisualBasic links the conditions with AND: "@pickingid" and
            ' "@bagno" produce "... FROM [pickingdetail] WHERE [pickingid] = @pickingid AND
            ' [bagno] = @bagno". An empty ParamArray leaves the list empty, so no WHERE is added.
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    ' AddRange attaches the caller's own SqlParameter objects. SqlClient lets a
                    ' parameter belong to only one collection at a time, so handing the same
                    ' objects to a second call raises ArgumentException; create fresh parameters
                    ' for each call.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        Using dt As New DataTable("pickingdetail")
                            da.Fill(dt)
                            If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                        End Using
                    End Using
                End Using
                cnn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataRow: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
        ' Nothing here means no row matched the filter.
        Return dr
    End Function

    ''' <summary>
    ''' Returns all rows of the "pickingdetail" table.
    ''' </summary>
    Friend Shared Function GetDataTable() As DataTable
        ' Returns every row. An empty table still comes back as a DataTable with its columns and
        ' no rows, not as Nothing.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        ' Created outside the adapter's Using, so it outlives the adapter, command
                        ' and connection that filled it.
                        dt = New DataTable("pickingdetail")
                        da.Fill(dt)
                    End Using
                End Using
                cnn.Close()
            End Using

            ' Returned from inside the Try, so every failure ends in the wrapped exception and no
            ' partly filled table reaches the caller.
            Return dt
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataTable: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of the "pickingdetail" table matching the given parameters.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Uses the same AND-joined equality filter as the filtered GetDataRow, but returns all
        ' matching rows, in no defined order.
        Try
            Dim dt As DataTable
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the statement stays the unfiltered SELECT, and the whole table
            ' comes back.
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    ' The parameters bind, by name, the placeholders the loop wrote into the SQL.
                    ' One whose Value was never set is reported by SQL Server as not supplied.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable("pickingdetail")
                        da.Fill(dt)
                    End Using
                End Using
                cnn.Close()
            End Using

            Return dt
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataTable: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows of the "pickingdetail" table as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet() As DataSet
        ' Fill(DataSet) creates the result table inside the DataSet and names it "Table", not
        ' "pickingdetail", so callers reach it as ds.Tables(0) or by that default name.
        Try
            Dim ds As DataSet
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New DataSet()
                        da.Fill(ds)
                    End Using
                End Using
                cnn.Close()
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataSet: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of the "pickingdetail" table matching the given parameters as a DataSet.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered DataSet read. The filter is built exactly as in the filtered GetDataRow, and
        ' the result table again carries the adapter's default name.
        Try
            Dim ds As DataSet
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With two parameters the statement ends in "WHERE [a] = @a AND [b] = @b", where a and
            ' b are the parameter names without @.
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New DataSet()
                        da.Fill(ds)
                    End Using
                End Using
                cnn.Close()
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataSet: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a single record of the "pickingdetail" table as a DataSet.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal guidpickingdetailid As Guid) As DataSet
        ' Fetches the row with this key into a new DataSet. An absent key returns a DataSet whose
        ' table has columns but no rows, rather than raising an error as Update does for a missing
        ' key.
        Try
            Dim ds As DataSet
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    ' Bound by name to the single placeholder in the WHERE clause, with its SQL
                    ' type inferred from the Guid.
                    cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New DataSet()
                        da.Fill(ds)
                    End Using
                End Using
                cnn.Close()
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetRecord: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the records of the "pickingdetail" table matching the given parameters as a DataSet.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Despite its name it may return many rows: it performs the filtered DataSet read under
        ' another name, with the same filter rules.
        Try
            Dim ds As DataSet
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    ' The caller's parameter objects become attached to this command, so they
                    ' cannot go into another filtered call afterwards.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New DataSet()
                        da.Fill(ds)
                    End Using
                End Using
                cnn.Close()
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetRecord: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row of the "pickingdetail" table using an open connection.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As DataRow
        ' First-row read on the caller's connection. The adapter opens a closed connection for the
        ' call and leaves an open one open, so, unlike the inserts and deletes, this read also
        ' works when the connection is closed.
        Dim dr As DataRow = Nothing
        Try
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cmd As New SqlCommand(stSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("pickingdetail")
                        da.Fill(dt)
                        ' As in the other first-row reads, the whole result is loaded before the
                        ' first row is taken.
                        If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataRow: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
        Return dr
    End Function

    ''' <summary>
    ''' Returns the first row of the "pickingdetail" table matching the given parameters using an open connection.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Filtered first-row read on the caller's connection. Because no transaction is attached,
        ' it fails on a connection with a pending local transaction.
        Dim dr As DataRow = Nothing
        Try
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("pickingdetail")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataRow: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
        Return dr
    End Function

    ''' <summary>
    ''' Returns all rows of the "pickingdetail" table using an open connection.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As DataTable
        ' Whole-table read on the caller's connection. The returned DataTable is disconnected from
        ' the database and stays usable after the connection closes.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cmd As New SqlCommand(stSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    dt = New DataTable("pickingdetail")
                    da.Fill(dt)
                End Using
            End Using

            Return dt
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataTable: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of the "pickingdetail" table matching the given parameters using an open connection.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filtered table read on the caller's connection, with the filter built as in the other
        ' parameter overloads.
        Try
            Dim dt As DataTable
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dt = New DataTable("pickingdetail")
                    da.Fill(dt)
                End Using
            End Using

            Return dt
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataTable: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows of the "pickingdetail" table as a DataSet using an open connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As DataSet
        ' DataSet read on the caller's connection; the result table carries the adapter's default
        ' name.
        Try
            Dim ds As DataSet
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cmd As New SqlCommand(stSQL, scConnection)
                Using da As New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds)
                End Using
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataSet: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of the "pickingdetail" table matching the given parameters as a DataSet using an open connection.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered DataSet read on the caller's connection; the caller's parameter objects are
        ' attached to this command.
        Try
            Dim ds As DataSet
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds)
                End Using
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataSet: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a single record of the "pickingdetail" table as a DataSet using an open connection.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal guidpickingdetailid As Guid) As DataSet
        ' Key lookup on the caller's connection. It returns an empty table inside the DataSet when
        ' the key is absent.
        Try
            Dim ds As DataSet
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                Using da As New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds)
                End Using
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetRecord: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the records of the "pickingdetail" table matching the given parameters as a DataSet using an open connection.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered DataSet read under the GetRecord name, on the caller's connection.
        Try
            Dim ds As DataSet
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds)
                End Using
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetRecord: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the first row of the "pickingdetail" table within a transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataRow
        ' First-row read within the caller's transaction, so a row that transaction inserted but
        ' has not committed can be the one returned.
        Dim dr As DataRow = Nothing
        Try
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("pickingdetail")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataRow: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
        Return dr
    End Function

    ''' <summary>
    ''' Returns the first row of the "pickingdetail" table matching the given parameters within a transaction.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataRow
        ' Filtered first-row read within the caller's transaction. After inserting detail rows in
        ' that transaction, a filter on their pickingid finds them before the commit.
        Dim dr As DataRow = Nothing
        Try
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    Using dt As New DataTable("pickingdetail")
                        da.Fill(dt)
                        If dt.Rows.Count > 0 Then dr = dt.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataRow: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
        Return dr
    End Function

    ''' <summary>
    ''' Returns all rows of the "pickingdetail" table within a transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataTable
        ' Whole-table read within the transaction. Which rows of other sessions it sees depends on
        ' the transaction's isolation level.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    dt = New DataTable("pickingdetail")
                    da.Fill(dt)
                End Using
            End Using

            Return dt
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataTable: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of the "pickingdetail" table matching the given parameters within a transaction.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataTable
        ' Filtered table read within the transaction, with the same filter rules and the same
        ' one-collection limit on the parameter objects.
        Try
            Dim dt As DataTable
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    dt = New DataTable("pickingdetail")
                    da.Fill(dt)
                End Using
            End Using

            Return dt
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataTable: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows of the "pickingdetail" table as a DataSet within a transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As DataSet
        ' DataSet read within the transaction; the result table is named "Table" by the adapter.
        Try
            Dim ds As DataSet
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                Using da As New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds)
                End Using
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataSet: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the rows of the "pickingdetail" table matching the given parameters as a DataSet within a transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered DataSet read within the transaction.
        Try
            Dim ds As DataSet
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds)
                End Using
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataSet: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns a single record of the "pickingdetail" table as a DataSet within a transaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidpickingdetailid As Guid) As DataSet
        ' Key lookup within the transaction, which can find a row inserted earlier in that
        ' transaction but not yet committed.
        Try
            Dim ds As DataSet
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                Using da As New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds)
                End Using
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetRecord: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the records of the "pickingdetail" table matching the given parameters as a DataSet within a transaction.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As DataSet
        ' Filtered DataSet read under the GetRecord name, within the caller's transaction.
        Try
            Dim ds As DataSet
            Dim lstWhere As New List(Of String)
            Dim stSQL As String
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail]"
            For Each spParam As SqlParameter In aspParams
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then stSQL = stSQL & " WHERE " & Join(lstWhere.ToArray(), " AND ")

            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlDataAdapter(cmd)
                    ds = New DataSet()
                    da.Fill(ds)
                End Using
            End Using

            Return ds
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetRecord: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function
#End Region

#Region " Delete Method "
    ''' <summary>
    ''' Deletes a record from the "pickingdetail" table.
    ''' </summary>
    Friend Shared Sub Delete(ByVal guidpickingdetailid As Guid)
        ' Deletes by key on a connection of its own and commits at once. An absent key affects
        ' zero rows, and since the count from ExecuteNonQuery is discarded, nothing reports it.
        Try
            Dim stSQL As String
            stSQL = "DELETE FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                    cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.Delete: Error deleting data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a record from the "pickingdetail" table using an open connection.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal guidpickingdetailid As Guid)
        ' Delete on the caller's connection, which must be open because ExecuteNonQuery does not
        ' open it. The connection is left as it was found.
        Try
            Dim stSQL As String = "DELETE FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"
            Using cmd As New SqlCommand(stSQL, scConnection)
                cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.Delete: Error deleting data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes a record from the "pickingdetail" table within a transaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal guidpickingdetailid As Guid)
        ' The delete stays pending until the caller commits, and a rollback restores the row.
        Try
            Dim stSQL As String = "DELETE FROM [pickingdetail] WHERE [pickingdetailid] = @pickingdetailid"
            Using cmd As New SqlCommand(stSQL, scConnection, stTransaction)
                cmd.Parameters.AddWithValue("@pickingdetailid", guidpickingdetailid)
                cmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.Delete: Error deleting data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Returns the rows of a picking whose bag number is above the given one, ordered by bag number.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal pickingid As Guid, ByVal bagNo As Integer) As DataTable
        ' Returns the rows of one picking whose bag number is strictly greater than bagNo, lowest
        ' first: with bags 1, 2, 3 and 4 and bagNo 2, the rows for bags 3 and 4 come back in that
        ' order. Rows whose bagno is NULL never pass the comparison.
        Try
            Dim dt As DataTable
            Dim stSQL As String
            ' Rows with the same bag number have no defined order among themselves, since the sort
            ' uses the bag number alone.
            stSQL = "SELECT [pickingdetailid], [pickingid], [bagno], [itemcode], [pickedqty], [createddate] FROM [pickingdetail] WHERE pickingid = @pickingid AND bagNo > @bagNo ORDER BY [bagNo] ASC"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    ' Each SqlParameter is built from a name and a value, so its SQL type is
                    ' inferred from the argument's .NET type.
                    cmd.Parameters.Add(New SqlParameter("@pickingid", pickingid))
                    cmd.Parameters.Add(New SqlParameter("@bagNo", bagNo))
                    Using da As New SqlDataAdapter(cmd)
                        dt = New DataTable("pickingdetail")
                        da.Fill(dt)
                    End Using
                End Using
                cnn.Close()
            End Using

            Return dt
        Catch ex As Exception
            Throw New ApplicationException("clspickingdetail.GetDataTable: Error retrieving data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Deletes all records of a picking from the "pickingdetail" table.
    ''' </summary>
    Friend Shared Sub DeleteByPickingID(ByVal guidpickinglid As Guid)
        ' Removes every detail row of the given picking in one statement on its own connection. A
        ' picking with no details deletes nothing and raises no error.
        Try
            Dim stSQL As String
            stSQL = "DELETE FROM [pickingdetail] WHERE [pickingid] = @pickingid"

            Using cnn As New SqlConnection(gConnectionStringValtatiaOrderPicking)
                cnn.Open()
                Using cmd As New SqlCommand(stSQL, cnn)
                    cmd.Parameters.AddWithValue("@pickingid", guidpickinglid)
                    cmd.ExecuteNonQuery()
                End Using
                cnn.Close()
            End Using
        Catch ex As Exception
            ' Reports failures under the clspickingdetail.Delete prefix, the same one the
            ' single-row Delete uses, so the message text alone does not distinguish the two.
            Throw New ApplicationException("clspickingdetail.Delete: Error deleting data from table ""pickingdetail"": " & _
                ex.Message, ex)
        End Try
    End Sub

End Class
