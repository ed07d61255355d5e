Partial Friend NotInheritable Class clsDbtblPalletAuto
    Inherits Object


#Region " Insert functions "

    ''' <summary>
    ''' Insert a record into the table "tblPalletAuto"
    ''' </summary>
    ''' <param name="lngfldPalletAutoQTY">Field's value</param>
    ''' <param name="lngfldPalletAutoMinSize">Field's value</param>
    ''' <param name="lngfldPalletAutoMaxSize">Field's value</param>
    ''' <param name="lngfldPalletAutoSpeciesID">Field's value</param>
    ''' <param name="blnfldPalletAutoCompleted">Field's value</param>
    ''' <remarks></remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Insert(ByVal lngfldPalletAutoQTY As Long, _
            ByVal lngfldPalletAutoMinSize As Long, _
            ByVal lngfldPalletAutoMaxSize As Long, _
            ByVal lngfldPalletAutoSpeciesID As Long, _
            ByVal blnfldPalletAutoCompleted As Boolean)

        Try

            ' Insert the record
            Const strSQL As String = "INSERT INTO [tblPalletAuto] ([fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]) VALUES (@fldPalletAutoQTY, @fldPalletAutoMinSize, @fldPalletAutoMaxSize, @fldPalletAutoSpeciesID, @fldPalletAutoCompleted)"

            ' Create the connection and command and 
            ' execute the SQL string
            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' Each call opens its own pooled connection and runs in autocommit, so the insert
                ' is permanent once ExecuteNonQuery returns.
                scnConnection.Open()

                ' Create the command
                Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)

                    ' Add the parameters and set the values
                    scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = lngfldPalletAutoQTY
                    ' SqlClient binds parameters by name, so each name must match a placeholder in
                    ' strSQL, but the order of these lines does not matter.
                    scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = lngfldPalletAutoMinSize
                    scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = lngfldPalletAutoMaxSize
                    scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = lngfldPalletAutoSpeciesID
                    ' A Boolean goes to the Bit column as 1 for True and 0 for False.
                    scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = blnfldPalletAutoCompleted

                    ' Execute the query
                    scmCommand.ExecuteNonQuery()

                End Using

                ' Disposal would close the connection anyway; this returns it to the pool before
                ' End Using.
                scnConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort passes through unchanged instead of being wrapped. This catch must
            ' stay above Catch ex As Exception, which would otherwise take it.
            Throw

        Catch ex As Exception
            ' Every other failure, including SqlException, is rethrown as ApplicationException.
            ' The original is kept as InnerException, so callers inspect that for the SQL error
            ' number.
            Throw New ApplicationException("clsDbtblPalletAuto.Insert: Error inserting record to table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the table "tblPalletAuto"
    ''' </summary>
    ''' <param name="drRow">DataRow with the field values being inserted</param>
    ''' <remarks></remarks>
    Friend Shared Sub InsertManualKeys(ByVal drRow As clsDrtblPalletAuto)

        Try

            ' Insert the record
            Const strSQL As String = "INSERT INTO [tblPalletAuto] ([fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]) VALUES (@fldPalletAutoQTY, @fldPalletAutoMinSize, @fldPalletAutoMaxSize, @fldPalletAutoSpeciesID, @fldPalletAutoCompleted)"

            ' Create the connection and command
            ' and execute the SQL query
            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' A separate connection per call, so this insert commits on its own and cannot be
                ' rolled back with other work.
                scnConnection.Open()

                ' Create the command
                Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)

                    ' Add the parameters and set the values
                    scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = drRow("fldPalletAutoQTY")
                    ' The row indexer returns Object. DBNull.Value is sent as NULL, and a value
                    ' that cannot convert to a 64-bit integer fails only when the command
                    ' executes.
                    scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMinSize")
                    scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMaxSize")
                    scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletAutoSpeciesID")
                    ' The row value must convert to a Boolean for the Bit parameter; DBNull is
                    ' sent as NULL.
                    scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = drRow("fldPalletAutoCompleted")

                    ' Execute the query
                    scmCommand.ExecuteNonQuery()

                End Using

                ' End Using would close it as well.
                scnConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is rethrown as it is; only other exceptions get wrapped.
            Throw

        Catch ex As Exception
            ' The SqlException or conversion error is kept as InnerException; its message is
            ' appended after the method prefix.
            Throw New ApplicationException("clsDbtblPalletAuto.Insert: Error inserting record to table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the table "tblPalletAuto". The connection is already provided
    ''' </summary>
    ''' <param name="scConnection">Connection object</param>
    ''' <param name="lngfldPalletAutoQTY">Field's value</param>
    ''' <param name="lngfldPalletAutoMinSize">Field's value</param>
    ''' <param name="lngfldPalletAutoMaxSize">Field's value</param>
    ''' <param name="lngfldPalletAutoSpeciesID">Field's value</param>
    ''' <param name="blnfldPalletAutoCompleted">Field's value</param>
    ''' <remarks></remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal lngfldPalletAutoQTY As Long, _
            ByVal lngfldPalletAutoMinSize As Long, _
            ByVal lngfldPalletAutoMaxSize As Long, _
            ByVal lngfldPalletAutoSpeciesID As Long, _
            ByVal blnfldPalletAutoCompleted As Boolean)

        ' scConnection must already be open; it is neither opened nor closed here. If it has a
        ' pending local transaction, SqlClient rejects a command without that transaction, so use
        ' the transaction overload in that case.
        Try

            ' Insert the record
            Const strSQL As String = "INSERT INTO [tblPalletAuto] ([fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]) VALUES (@fldPalletAutoQTY, @fldPalletAutoMinSize, @fldPalletAutoMaxSize, @fldPalletAutoSpeciesID, @fldPalletAutoCompleted)"

            ' Create the command
            ' and execute the SQL query
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameters and set the values
                scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = lngfldPalletAutoQTY
                ' Long maps to BigInt, so the full 64-bit range passes without narrowing; the
                ' column type decides whether large values are accepted.
                scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = lngfldPalletAutoMinSize
                scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = lngfldPalletAutoMaxSize
                scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = lngfldPalletAutoSpeciesID
                scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = blnfldPalletAutoCompleted

                ' Execute the query
                scmCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is rethrown untouched, ahead of the general catch.
            Throw

        Catch ex As Exception
            ' Callers receive ApplicationException; the underlying error stays in InnerException.
            Throw New ApplicationException("clsDbtblPalletAuto.Insert: Error inserting record to table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the table "tblPalletAuto". The connection is already provided
    ''' </summary>
    ''' <param name="scConnection">Connection object</param>
    ''' <param name="drRow">DataRow with the field values being inserted</param>
    ''' <remarks></remarks>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal drRow As clsDrtblPalletAuto)

        ' The caller owns scConnection and must have opened it. It is left open afterwards so
        ' several calls can reuse it.
        Try

            ' Insert the record
            Const strSQL As String = "INSERT INTO [tblPalletAuto] ([fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]) VALUES (@fldPalletAutoQTY, @fldPalletAutoMinSize, @fldPalletAutoMaxSize, @fldPalletAutoSpeciesID, @fldPalletAutoCompleted)"

            ' Create the command
            ' and execute the SQL query
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameters and set the values
                scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = drRow("fldPalletAutoQTY")
                ' These values come from the row as Object and are converted when the command
                ' runs, so a bad value is reported by ExecuteNonQuery, not here.
                scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMinSize")
                scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMaxSize")
                scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletAutoSpeciesID")
                scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = drRow("fldPalletAutoCompleted")

                ' Execute the query
                scmCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is left unwrapped.
            Throw

        Catch ex As Exception
            ' Wraps the failure with the table name and keeps the cause as InnerException.
            Throw New ApplicationException("clsDbtblPalletAuto.Insert: Error inserting record to table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the table "tblPalletAuto". The connection and transaction are already provided
    ''' </summary>
    ''' <param name="scConnection">Connection object</param>
    ''' <param name="stTransaction">Transaction object</param>
    ''' <param name="lngfldPalletAutoQTY">Field's value</param>
    ''' <param name="lngfldPalletAutoMinSize">Field's value</param>
    ''' <param name="lngfldPalletAutoMaxSize">Field's value</param>
    ''' <param name="lngfldPalletAutoSpeciesID">Field's value</param>
    ''' <param name="blnfldPalletAutoCompleted">Field's value</param>
    ''' <remarks></remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Insert(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal lngfldPalletAutoQTY As Long, _
            ByVal lngfldPalletAutoMinSize As Long, _
            ByVal lngfldPalletAutoMaxSize As Long, _
            ByVal lngfldPalletAutoSpeciesID As Long, _
            ByVal blnfldPalletAutoCompleted As Boolean)

        ' The command is enlisted in stTransaction, which must belong to scConnection. The row is
        ' kept only if the caller commits, and is discarded on rollback.
        Try

            ' Insert the record
            Const strSQL As String = "INSERT INTO [tblPalletAuto] ([fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]) VALUES (@fldPalletAutoQTY, @fldPalletAutoMinSize, @fldPalletAutoMaxSize, @fldPalletAutoSpeciesID, @fldPalletAutoCompleted)"

            ' Create the command
            ' and execute the SQL query
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters and set the values
                scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = lngfldPalletAutoQTY
                scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = lngfldPalletAutoMinSize
                scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = lngfldPalletAutoMaxSize
                scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = lngfldPalletAutoSpeciesID
                scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = blnfldPalletAutoCompleted

                ' Execute the query
                scmCommand.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is not wrapped. The caller's transaction is left as it is either way,
            ' so rolling back is the caller's job.
            Throw

        Catch ex As Exception
            ' After a failure here the transaction is still open on the caller's side; the caller
            ' must roll it back or commit it.
            Throw New ApplicationException("clsDbtblPalletAuto.Insert: Error inserting record to table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Insert a record into the table "tblPalletAuto". The connection and transaction are already provided
    ''' </summary>
    ''' <param name="scConnection">Connection object</param>
    ''' <param name="stTransaction">Transaction object</param>
    ''' <param name="drRow">DataRow with the field values being inserted</param>
    ''' <remarks></remarks>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As clsDrtblPalletAuto)

        ' The insert runs inside stTransaction; committing or rolling back is left to the caller,
        ' and the connection stays open.
        Try

            ' Insert the record
            Const strSQL As String = "INSERT INTO [tblPalletAuto] ([fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted]) VALUES (@fldPalletAutoQTY, @fldPalletAutoMinSize, @fldPalletAutoMaxSize, @fldPalletAutoSpeciesID, @fldPalletAutoCompleted)"

            ' Create the command
            ' and execute the SQL query
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters and set the values
                scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = drRow("fldPalletAutoQTY")
                ' Values are read from drRow at this point; later changes to the row are not seen
                ' by this command.
                scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMinSize")
                scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMaxSize")
                scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletAutoSpeciesID")
                scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = drRow("fldPalletAutoCompleted")

                ' Execute the query
                scmCommand.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is rethrown as it is.
            Throw

        Catch ex As Exception
            ' The caller still holds the open transaction after this throws.
            Throw New ApplicationException("clsDbtblPalletAuto.Insert: Error inserting record to table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

#End Region

#Region " Update functions "

    ''' <summary>
    ''' Update a record in the table "tblPalletAuto"
    ''' </summary>
    ''' <param name="lngfldPalletAutoQTY">Field's value</param>
    ''' <param name="lngfldPalletAutoMinSize">Field's value</param>
    ''' <param name="lngfldPalletAutoMaxSize">Field's value</param>
    ''' <param name="lngfldPalletAutoSpeciesID">Field's value</param>
    ''' <param name="blnfldPalletAutoCompleted">Field's value</param>
    ''' <remarks></remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Update(ByVal lngfldPalletAutoQTY As Long, _
            ByVal lngfldPalletAutoMinSize As Long, _
            ByVal lngfldPalletAutoMaxSize As Long, _
            ByVal lngfldPalletAutoSpeciesID As Long, _
            ByVal blnfldPalletAutoCompleted As Boolean)

        Try

            ' The placeholder names here must match the parameter names added below.
            Const strSQL As String = "UPDATE [tblPalletAuto] SET [fldPalletAutoQTY] = @fldPalletAutoQTY, [fldPalletAutoMinSize] = @fldPalletAutoMinSize, [fldPalletAutoMaxSize] = @fldPalletAutoMaxSize, [fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID, [fldPalletAutoCompleted] = @fldPalletAutoCompleted"


            ' Create the connection and command
            ' and execute the SQL query
            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' Own connection and autocommit: the change is permanent on return.
                scnConnection.Open()

                ' Create the command
                Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)

                    ' Add the parameters and set the values
                    scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = lngfldPalletAutoQTY
                    scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = lngfldPalletAutoMinSize
                    scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = lngfldPalletAutoMaxSize
                    scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = lngfldPalletAutoSpeciesID
                    scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = blnfldPalletAutoCompleted

                    ' Execute the query
                    scmCommand.ExecuteNonQuery()

                End Using

                ' End Using would close the connection too.
                scnConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is rethrown without wrapping.
            Throw

        Catch ex As Exception
            ' Wraps with the "Update" prefix; the SqlException is in InnerException.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the table "tblPalletAuto"
    ''' </summary>
    ''' <param name="drRow">DataRow with the field values being inserted</param>
    ''' <remarks></remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Update(ByVal drRow As clsDrtblPalletAuto)

        Try

            Const strSQL As String = "UPDATE [tblPalletAuto] SET [fldPalletAutoQTY] = @fldPalletAutoQTY, [fldPalletAutoMinSize] = @fldPalletAutoMinSize, [fldPalletAutoMaxSize] = @fldPalletAutoMaxSize, [fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID, [fldPalletAutoCompleted] = @fldPalletAutoCompleted"

            ' Create the connection and command
            ' and execute the SQL query
            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' Opens a fresh pooled connection; the change commits when ExecuteNonQuery
                ' returns.
                scnConnection.Open()

                ' Create the command
                Using scmCommand As New SqlClient.SqlCommand(strSQL, scnConnection)

                    ' Add the parameters and set the values
                    scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = drRow("fldPalletAutoQTY")
                    ' A DBNull in the row becomes NULL in the column; a column that does not allow
                    ' NULL makes the update fail.
                    scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMinSize")
                    scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMaxSize")
                    scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletAutoSpeciesID")
                    scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = drRow("fldPalletAutoCompleted")

                    ' Execute the query
                    scmCommand.ExecuteNonQuery()

                End Using

                ' Closed early here; disposal would do the same.
                scnConnection.Close()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort passes through as it is.
            Throw

        Catch ex As Exception
            ' Conversion and SQL errors both arrive here and are wrapped the same way.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the table "tblPalletAuto"
    ''' </summary>
    ''' <param name="aspParams">Array of SqlParameter() objects, with the values set.</param>
    ''' <remarks>This version of the Update function passes an account of parameters to the method.</remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Update(ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Dim strSQL As String
        ' One "[column] = @param" fragment per parameter, in the order the parameters were passed.
        Dim aliFieldsToSet As New List(Of String)

        ' An empty ParamArray gives a statement ending in "SET ", which the server rejects. A
        ' Nothing element fails at ParameterName. Both surface as ApplicationException.
        Try

            ' Create the SQL statement
            For Each oParam In aspParams

                ' Check for leading '@' in the parameter name
                If Not oParam.ParameterName.StartsWith("@") Then
                    ' Thrown inside the Try, so it reaches the caller wrapped, prefixed with
                    ' "clsDbtblPalletAuto.Update".
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' The text after the '@' becomes the column name, so a parameter named
                ' "@fldPalletAutoQTY" sets [fldPalletAutoQTY]; names that are not columns fail
                ' when the command runs.
                aliFieldsToSet.Add("[" & oParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & oParam.ParameterName)

            Next

            ' Example: parameters @fldPalletAutoMinSize and @fldPalletAutoMaxSize build "UPDATE
            ' [tblPalletAuto] SET [fldPalletAutoMinSize] = @fldPalletAutoMinSize,
            ' [fldPalletAutoMaxSize] = @fldPalletAutoMaxSize".
            strSQL = ("UPDATE [tblPalletAuto] SET " & String.Join(", ", aliFieldsToSet.ToArray)) & ""

            ' Create the connection and command
            ' and execute the SQL query
            Using cnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' A new connection per call means this update cannot share a transaction with
                ' other work; use the connection or transaction overloads for that.
                cnConnection.Open()

                ' Create the command
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, cnConnection)

                    ' Add the parameters
                    cmdCommand.Parameters.AddRange(aspParams)

                    ' Execute the query
                    cmdCommand.ExecuteNonQuery()

                End Using

                ' End Using would also close the connection; closing here returns it to the pool
                ' as soon as the command is done.
                cnConnection.Close()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is rethrown unchanged.
            Throw

        Catch ex As Exception
            ' This also catches the missing-'@' error thrown above, adding a second prefix to its
            ' message.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Update a record in the table "tblPalletAuto". The connection is already provided.
    ''' </summary>
    ''' <param name="scConnection">Connection object</param>
    ''' <param name="lngfldPalletAutoQTY">Field's value</param>
    ''' <param name="lngfldPalletAutoMinSize">Field's value</param>
    ''' <param name="lngfldPalletAutoMaxSize">Field's value</param>
    ''' <param name="lngfldPalletAutoSpeciesID">Field's value</param>
    ''' <param name="blnfldPalletAutoCompleted">Field's value</param>
    ''' <remarks></remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                ByVal lngfldPalletAutoQTY As Long, _
            ByVal lngfldPalletAutoMinSize As Long, _
            ByVal lngfldPalletAutoMaxSize As Long, _
            ByVal lngfldPalletAutoSpeciesID As Long, _
            ByVal blnfldPalletAutoCompleted As Boolean)

        ' scConnection must be open and stays open. If a transaction is pending on it, the
        ' overload taking stTransaction is required.
        Try

            ' The placeholder names must stay in step with the parameters added below.
            Const strSQL As String = "UPDATE [tblPalletAuto] SET [fldPalletAutoQTY] = @fldPalletAutoQTY, [fldPalletAutoMinSize] = @fldPalletAutoMinSize, [fldPalletAutoMaxSize] = @fldPalletAutoMaxSize, [fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID, [fldPalletAutoCompleted] = @fldPalletAutoCompleted"

            ' Create the command
            ' and execute the SQL query
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameters and set the values
                scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = lngfldPalletAutoQTY
                scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = lngfldPalletAutoMinSize
                scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = lngfldPalletAutoMaxSize
                scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = lngfldPalletAutoSpeciesID
                scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = blnfldPalletAutoCompleted

                ' Execute the query
                scmCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is rethrown unchanged.
            Throw

        Catch ex As Exception
            ' The underlying error is kept as InnerException.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the table "tblPalletAuto". The connection is already provided.
    ''' </summary>
    ''' <param name="scConnection">Connection object</param>
    ''' <param name="drRow">DataRow with the field values being inserted</param>
    ''' <remarks></remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                ByVal drRow As clsDrtblPalletAuto)

        ' Runs on the caller's open connection, which is not closed here.
        Try

            Const strSQL As String = "UPDATE [tblPalletAuto] SET [fldPalletAutoQTY] = @fldPalletAutoQTY, [fldPalletAutoMinSize] = @fldPalletAutoMinSize, [fldPalletAutoMaxSize] = @fldPalletAutoMaxSize, [fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID, [fldPalletAutoCompleted] = @fldPalletAutoCompleted"

            ' Create the command
            ' and execute the SQL query
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameters and set the values
                scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = drRow("fldPalletAutoQTY")
                ' Same conversion rules as the other row-based overloads: DBNull becomes NULL, and
                ' other values must convert to Int64 or Boolean.
                scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMinSize")
                scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = drRow("fldPalletAutoMaxSize")
                scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = drRow("fldPalletAutoSpeciesID")
                scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = drRow("fldPalletAutoCompleted")

                ' Execute the query
                scmCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort passes through.
            Throw

        Catch ex As Exception
            ' Wraps the failure and keeps its cause.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Update a record in the table "tblPalletAuto". The connection is already provided.
    ''' </summary>
    ''' <param name="scConnection">Connection object</param>
    ''' <param name="aspParams">Array of SqlParameter() objects, with the values set.</param>
    ''' <remarks>This version of the Update function passes an account of parameters to the method.</remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        ' The statement text is assembled at run time from the parameter names, so it cannot be a
        ' constant like the other overloads.
        Dim strSQL As String
        ' One "[column] = @param" fragment per parameter, joined with ", " into the SET list.
        Dim aliFieldsToSet As New List(Of String)

        ' Called with no parameters, the SET list is empty and the statement ends in "SET ", which
        ' SQL Server rejects; that error comes back as an ApplicationException.
        Try

            ' Create the SQL statement
            For Each oParam In aspParams

                ' Check for leading '@' in the parameter name
                If Not oParam.ParameterName.StartsWith("@") Then
                    ' This is thrown inside the Try, so the caller sees it wrapped by the Catch
                    ' below, with the "clsDbtblPalletAuto.Update" prefix in front of this text.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & oParam.ParameterName)
                End If

                ' The column name is the parameter name with its leading '@' characters trimmed,
                ' so each parameter name must also be an exact column name of tblPalletAuto.
                aliFieldsToSet.Add("[" & oParam.ParameterName.TrimStart(New Char() {"@"c}) & "] = " & oParam.ParameterName)

            Next

            ' Example: parameters @fldPalletAutoQTY and @fldPalletAutoCompleted build "UPDATE
            ' [tblPalletAuto] SET [fldPalletAutoQTY] = @fldPalletAutoQTY, [fldPalletAutoCompleted]
            ' = @fldPalletAutoCompleted".
            strSQL = ("UPDATE [tblPalletAuto] SET " & String.Join(", ", aliFieldsToSet.ToArray)) & ""

            ' Create the command
            ' and execute the SQL query
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' Execute the query
                scmCommand.ExecuteNonQuery()

            End Using


        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is not wrapped.
            Throw

        Catch ex As Exception
            ' Also wraps the missing-'@' error, so its message carries this prefix as well.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Update a record in the table "tblPalletAuto". The connection and transaction are already provided.
    ''' </summary>
    ''' <param name="scConnection">Connection object</param>
    ''' <param name="stTransaction">Transaction object</param>
    ''' <param name="lngfldPalletAutoQTY">Field's value</param>
    ''' <param name="lngfldPalletAutoMinSize">Field's value</param>
    ''' <param name="lngfldPalletAutoMaxSize">Field's value</param>
    ''' <param name="lngfldPalletAutoSpeciesID">Field's value</param>
    ''' <param name="blnfldPalletAutoCompleted">Field's value</param>
    ''' <remarks></remarks>
    ''' <exception cref="ApplicationException"></exception>
    ''' <exception cref="SqlException"></exception>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, _
              ByVal lngfldPalletAutoQTY As Long, _
            ByVal lngfldPalletAutoMinSize As Long, _
            ByVal lngfldPalletAutoMaxSize As Long, _
            ByVal lngfldPalletAutoSpeciesID As Long, _
            ByVal blnfldPalletAutoCompleted As Boolean)

        ' The update joins stTransaction; the caller decides commit or rollback and keeps
        ' ownership of scConnection.
        Try

            ' The placeholders must match the parameter names added below.
            Const strSQL As String = "UPDATE [tblPalletAuto] SET [fldPalletAutoQTY] = @fldPalletAutoQTY, [fldPalletAutoMinSize] = @fldPalletAutoMinSize, [fldPalletAutoMaxSize] = @fldPalletAutoMaxSize, [fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID, [fldPalletAutoCompleted] = @fldPalletAutoCompleted"

            ' Create the command
            ' and execute the SQL query
            Using scmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)

                ' Add the parameters and set the values
                scmCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = lngfldPalletAutoQTY
                scmCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = lngfldPalletAutoMinSize
                scmCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = lngfldPalletAutoMaxSize
                scmCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = lngfldPalletAutoSpeciesID
                scmCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = blnfldPalletAutoCompleted

                ' Execute the query
                scmCommand.ExecuteNonQuery()

            End Using

        Catch ex As System.Threading.ThreadAbortException

            ' A thread abort is rethrown unchanged; the transaction stays with the caller.
            Throw

        Catch ex As Exception
            ' After this throws, the caller must still end stTransaction.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & ex.Message, ex)

        End Try

    End Sub


#End Region

End Class
