' Writes and reads rows of the tblAbsent table through parameterized SQL, and each call builds its
' own SqlCommand and disposes it when done. Update comes in three shapes: all four non-key columns
' from explicit values, all four from a typed row, or only the columns named by caller-built
' SqlParameters. Each shape comes in three forms: on a connection opened here from
' g_strConnectionString, on a caller's connection, or on a caller's connection inside a caller's
' transaction. The read methods fill a clsDttblAbsent through a SqlDataAdapter and return either
' its first row or the whole table. Every method lets ThreadAbortException pass unchanged and
' wraps any other failure in an ApplicationException that carries the original as InnerException.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblAbsent

#Region "Update"

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   intAbsentID: Value for column AbsentID
    '   dtAbsentDate: Value for column AbsentDate
    '   intAbsentBoatID: Value for column AbsentBoatID
    '   intAbsentReasonID: Value for column AbsentReasonID
    '   strAbsentNote: Value for column AbsentNote
    Friend Shared Sub Update(intAbsentID As Integer, dtAbsentDate As Nullable(Of Date), intAbsentBoatID As Nullable(Of Integer), intAbsentReasonID As Nullable(Of Integer), strAbsentNote As String)

        ' This overload opens and closes its own connection from g_strConnectionString, so the
        ' caller needs no open connection. The command is created without any SqlTransaction.
        Try

            ' All four non-key columns are overwritten on every call, so a column cannot be left
            ' as it is here; pass its current value, or use the ParamArray overload to change only
            ' some columns. If no row has the given AbsentID, nothing changes and no error is
            ' raised, because the count returned by ExecuteNonQuery is not checked.
            Const strSQL As String = "UPDATE [tblAbsent] SET " &
                        "[AbsentDate] = @AbsentDate, " &
                        "[AbsentBoatID] = @AbsentBoatID, " &
                        "[AbsentReasonID] = @AbsentReasonID, " &
                        "[AbsentNote] = @AbsentNote " &
                        "WHERE [AbsentID] = @AbsentID"

            ' The Using block disposes the connection even when Open or the command throws, so the
            ' explicit Close below only runs on the success path.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scUpdateCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' The key is sent as SqlDbType.Int and appears only in the WHERE clause, so
                    ' AbsentID itself is never changed by this statement.
                    scUpdateCommand.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID

                    ' A Nullable argument without a value becomes DBNull.Value, which sets the
                    ' column to SQL NULL. Leaving the parameter Value as Nothing would instead
                    ' make SqlClient treat the parameter as not supplied, and the statement would
                    ' fail. Example: dtAbsentDate = Nothing gives [AbsentDate] = NULL, while a
                    ' Date value is sent as DateTime2.
                    If Not dtAbsentDate.HasValue Then
                        scUpdateCommand.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                    Else
                        scUpdateCommand.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                    End If
                    If Not intAbsentBoatID.HasValue Then
                        scUpdateCommand.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scUpdateCommand.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                    End If
                    If Not intAbsentReasonID.HasValue Then
                        scUpdateCommand.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                    Else
                        scUpdateCommand.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                    End If
                    ' For the note, only Nothing maps to NULL; an empty string is stored as an
                    ' empty string.
                    If strAbsentNote Is Nothing Then
                        scUpdateCommand.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        scUpdateCommand.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                    End If

                    ' Any server error raised by the statement surfaces here and is wrapped by the
                    ' general Catch below.
                    scUpdateCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            ' Throw rethrows the exception unchanged and keeps its stack trace, so a thread abort
            ' is not turned into an ApplicationException. This Catch must stay before the general
            ' one, which would otherwise match it first.
            Throw

        Catch ex As Exception
            ' Every other failure is wrapped here, including an error raised while the parameters
            ' are built. The original message is appended and the original exception is kept as
            ' InnerException, so callers handle ApplicationException the same way for every
            ' overload.
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   drRow: Row to be used to find values to be updated
    Friend Shared Sub Update(drRow As clsDrtblAbsent)

        ' Values are read directly from the typed row, so no Nullable checks are needed. A null
        ' column in a DataRow already holds DBNull.Value, which reaches the server as NULL.
        Try

            Const strSQL As String = "UPDATE [tblAbsent] SET " &
                        "[AbsentDate] = @AbsentDate, " &
                        "[AbsentBoatID] = @AbsentBoatID, " &
                        "[AbsentReasonID] = @AbsentReasonID, " &
                        "[AbsentNote] = @AbsentNote " &
                        "WHERE [AbsentID] = @AbsentID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scUpdate As New SqlCommand(strSQL, scConnection)
                    ' Item looks up each column by name and returns the row's current value. If
                    ' drRow is Nothing or its table lacks one of these columns, the exception is
                    ' wrapped by the Catch. The row's RowState is not changed by this method.
                    scUpdate.Parameters.Add("@AbsentID", SqlDbType.Int).Value = drRow.Item("AbsentID")
                    scUpdate.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow.Item("AbsentDate")
                    scUpdate.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow.Item("AbsentBoatID")
                    scUpdate.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow.Item("AbsentReasonID")
                    scUpdate.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow.Item("AbsentNote")

                    scUpdate.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   intAbsentID: Value to update column AbsentID
    '   aspParams: Parameters to update
    Friend Shared Sub Update(intAbsentID As Integer, ParamArray aspParams() As SqlParameter)

        ' Only the columns passed in aspParams are written; every other column in the row keeps
        ' its value.
        Try

            Dim lstUpdateFields As New List(Of String)
            ' Column names come from the parameter names, so each parameter must be named after
            ' its column with a leading '@'. Example: New SqlParameter("@AbsentNote", "Late")
            ' yields "[AbsentNote] = @AbsentNote". Two parameters give "[AbsentDate] =
            ' @AbsentDate, [AbsentNote] = @AbsentNote".
            For Each spParam As SqlParameter In aspParams
                ' The name check runs before any connection is opened, so a badly named parameter
                ' fails without touching the database. The ApplicationException thrown here is
                ' caught below and wrapped again.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' TrimStart removes every leading '@' to form the bracketed column name, while the
                ' untrimmed name stays as the placeholder.
                lstUpdateFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [tblAbsent] SET " & _
                        String.Join(", ", lstUpdateFields.ToArray) & " " & _
                        "WHERE [AbsentID] = @AbsentID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scUpdate As New SqlCommand(strSQL, scConnection)
                    ' @AbsentID is added by this method, so the caller's parameters supply only
                    ' SET values and the WHERE key always comes from intAbsentID.
                    scUpdate.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID
                    ' The caller's own SqlParameter objects are added, keeping the types, sizes
                    ' and values the caller set. A DBNull.Value in one of them sets that column to
                    ' NULL.
                    scUpdate.Parameters.AddRange(aspParams)

                    scUpdate.ExecuteNonQuery()
                End Using
                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   scConnection: SqlConnection to be used for the update
    '   intAbsentID: Value for column AbsentID
    '   dtAbsentDate: Value for column AbsentDate
    '   intAbsentBoatID: Value for column AbsentBoatID
    '   intAbsentReasonID: Value for column AbsentReasonID
    '   strAbsentNote: Value for column AbsentNote
    Friend Shared Sub Update(scConnection As SqlClient.SqlConnection, intAbsentID As Integer, dtAbsentDate As Nullable(Of Date), intAbsentBoatID As Nullable(Of Integer), intAbsentReasonID As Nullable(Of Integer), strAbsentNote As String)

        ' This overload uses the caller's connection and neither opens nor closes it, so the
        ' caller must open it first and still owns it afterwards. A closed connection makes
        ' ExecuteNonQuery throw InvalidOperationException, which is wrapped below. If a local
        ' SqlTransaction is pending on that connection, SqlClient rejects the command because no
        ' transaction is attached; use the overload that takes stTransaction.
        Try

            Const strSQL As String = "UPDATE [tblAbsent] SET " &
                        "[AbsentDate] = @AbsentDate, " &
                        "[AbsentBoatID] = @AbsentBoatID, " &
                        "[AbsentReasonID] = @AbsentReasonID, " &
                        "[AbsentNote] = @AbsentNote " &
                        "WHERE [AbsentID] = @AbsentID"

            Using scUpdate As New SqlClient.SqlCommand(strSQL, scConnection)
                scUpdate.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID

                ' Missing values are mapped to DBNull the same way as in the connection-owning
                ' overload, so NULL is written for each one.
                If Not dtAbsentDate.HasValue Then
                    scUpdate.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scUpdate.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                End If
                If Not intAbsentBoatID.HasValue Then
                    scUpdate.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scUpdate.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                End If
                If Not intAbsentReasonID.HasValue Then
                    scUpdate.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scUpdate.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                End If
                If strAbsentNote Is Nothing Then
                    scUpdate.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scUpdate.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                End If

                scUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   scConnection: SqlConnection to be used for the update
    '   drRow: Row to be used to find values to be updated
    Friend Shared Sub Update(scConnection As SqlConnection, drRow As clsDrtblAbsent)

        ' Values come from drRow as they stand, as in the other row-based overloads. The
        ' connection must already be open and have no pending local transaction.
        Try

            Const strSQL As String = "UPDATE [tblAbsent] SET " &
                        "[AbsentDate] = @AbsentDate, " &
                        "[AbsentBoatID] = @AbsentBoatID, " &
                        "[AbsentReasonID] = @AbsentReasonID, " &
                        "[AbsentNote] = @AbsentNote " &
                        "WHERE [AbsentID] = @AbsentID"

            Using scUpdate As New SqlCommand(strSQL, scConnection)
                scUpdate.Parameters.Add("@AbsentID", SqlDbType.Int).Value = drRow.Item("AbsentID")
                scUpdate.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow.Item("AbsentDate")
                scUpdate.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow.Item("AbsentBoatID")
                scUpdate.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow.Item("AbsentReasonID")
                scUpdate.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow.Item("AbsentNote")

                scUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   scConnection: SqlConnection to be used for the update
    '   intAbsentID: Value for column AbsentID
    '   aspParams: Parameters to update
    Friend Shared Sub Update(scConnection As SqlClient.SqlConnection, intAbsentID As Integer, ParamArray aspParams() As SqlParameter)

        ' The same dynamic SET list is built as in the connection-owning ParamArray overload,
        ' before the caller's connection is used, so a failed name check leaves the connection
        ' untouched.
        Try

            Dim lstUpdateFields As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstUpdateFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [tblAbsent] SET " & _
                        String.Join(", ", lstUpdateFields.ToArray) & " " & _
                        "WHERE [AbsentID] = @AbsentID"

            Using scUpdate As New SqlClient.SqlCommand(strSQL, scConnection)
                scUpdate.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID
                scUpdate.Parameters.AddRange(aspParams)

                scUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   scConnection: SqlConnection to be used for the update
    '   stTransaction: SqlTransaction to be used for the update
    '   intAbsentID: Value for column AbsentID
    '   dtAbsentDate: Value for column AbsentDate
    '   intAbsentBoatID: Value for column AbsentBoatID
    '   intAbsentReasonID: Value for column AbsentReasonID
    '   strAbsentNote: Value for column AbsentNote
    Friend Shared Sub Update(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, intAbsentID As Integer, dtAbsentDate As Nullable(Of Date), intAbsentBoatID As Nullable(Of Integer), intAbsentReasonID As Nullable(Of Integer), strAbsentNote As String)

        ' The statement runs inside the caller's transaction. stTransaction must belong to
        ' scConnection, and the change becomes permanent only when the caller commits; a rollback
        ' undoes it. This method does not close, commit, roll back or dispose either object, even
        ' on failure, so the caller decides the transaction's fate after catching the
        ' ApplicationException.
        Try

            Const strSQL As String = "UPDATE [tblAbsent] SET " &
                        "[AbsentDate] = @AbsentDate, " &
                        "[AbsentBoatID] = @AbsentBoatID, " &
                        "[AbsentReasonID] = @AbsentReasonID, " &
                        "[AbsentNote] = @AbsentNote " &
                        "WHERE [AbsentID] = @AbsentID"

            ' Passing the transaction to the SqlCommand constructor is what enlists the statement.
            ' SqlClient rejects the command if stTransaction belongs to another connection or has
            ' already completed.
            Using scUpdate As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scUpdate.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID

                If Not dtAbsentDate.HasValue Then
                    scUpdate.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = DBNull.Value
                Else
                    scUpdate.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = dtAbsentDate
                End If
                If Not intAbsentBoatID.HasValue Then
                    scUpdate.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scUpdate.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = intAbsentBoatID
                End If
                If Not intAbsentReasonID.HasValue Then
                    scUpdate.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = DBNull.Value
                Else
                    scUpdate.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = intAbsentReasonID
                End If
                If strAbsentNote Is Nothing Then
                    scUpdate.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    scUpdate.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = strAbsentNote
                End If

                scUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   scConnection: SqlConnection to be used for the update
    '   stTransaction: SqlTransaction to be used for the update
    '   drRow: Row to be used to find values to be updated
    Friend Shared Sub Update(scConnection As SqlConnection, stTransaction As SqlClient.SqlTransaction, drRow As clsDrtblAbsent)

        ' This overload reads its values from drRow under the caller's transaction; committing or
        ' rolling back is left to the caller.
        Try

            Const strSQL As String = "UPDATE [tblAbsent] SET " &
                        "[AbsentDate] = @AbsentDate, " &
                        "[AbsentBoatID] = @AbsentBoatID, " &
                        "[AbsentReasonID] = @AbsentReasonID, " &
                        "[AbsentNote] = @AbsentNote " &
                        "WHERE [AbsentID] = @AbsentID"

            Using scUpdate As New SqlCommand(strSQL, scConnection, stTransaction)
                scUpdate.Parameters.Add("@AbsentID", SqlDbType.Int).Value = drRow.Item("AbsentID")
                scUpdate.Parameters.Add("@AbsentDate", SqlDbType.DateTime2).Value = drRow.Item("AbsentDate")
                scUpdate.Parameters.Add("@AbsentBoatID", SqlDbType.Int).Value = drRow.Item("AbsentBoatID")
                scUpdate.Parameters.Add("@AbsentReasonID", SqlDbType.Int).Value = drRow.Item("AbsentReasonID")
                scUpdate.Parameters.Add("@AbsentNote", SqlDbType.NVarChar).Value = drRow.Item("AbsentNote")

                scUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

    ' Summary:
    ' Updates a record in the table tblAbsent
    ' Parameters:
    '   scConnection: SqlConnection to be used for the update
    '   stTransaction: SqlTransaction to be used for the update
    '   intAbsentID: Value to update column AbsentID
    '   aspParams: Parameters to update
    Friend Shared Sub Update(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, intAbsentID As Integer, ParamArray aspParams() As SqlParameter)

        ' Only the named columns are written, as in the other ParamArray overloads, but the
        ' statement runs under the caller's transaction and is committed or rolled back by the
        ' caller.
        Try

            Dim lstUpdateFields As New List(Of String)
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstUpdateFields.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)
            Next

            Dim strSQL As String = "UPDATE [tblAbsent] SET " & _
                        String.Join(", ", lstUpdateFields.ToArray) & " " & _
                        "WHERE [AbsentID] = @AbsentID"

            ' The command carries stTransaction, so the dynamically built UPDATE runs under the
            ' caller's pending transaction.
            Using scUpdate As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scUpdate.Parameters.Add("@AbsentID", SqlDbType.Int).Value = intAbsentID
                scUpdate.Parameters.AddRange(aspParams)

                scUpdate.ExecuteNonQuery()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.Update: Error updating record in table ""tblAbsent"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "GetDataRow"

    ' Summary:
    ' Gets one row from the tblAbsent table
    ' Returns:
    ' Datarow containing the requested data
    Friend Shared Function GetDataRow() As clsDrtblAbsent

        ' drResult stays Nothing unless a row is found, so an empty table returns Nothing rather
        ' than raising an error.
        Dim drResult As clsDrtblAbsent = Nothing
        Try
            ' The query has no WHERE and no ORDER BY. Every row is read into memory, only the
            ' first is kept, and the server decides which row comes first. Example: with 500 rows,
            ' all 500 are read and 499 are discarded.
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " &
                        "FROM [tblAbsent]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scFillCommand As New SqlCommand(strSQL, scConnection)
                    ' The connection is already open, so Fill uses it as it is and leaves it open;
                    ' the Close and the Using then release it.
                    Using daFillDataAdapter As New SqlDataAdapter(scFillCommand)
                        Using dtTable As New clsDttblAbsent
                            daFillDataAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                ' DirectCast relies on clsDttblAbsent creating clsDrtblAbsent
                                ' rows; a row of any other type would make it throw
                                ' InvalidCastException. The returned row still belongs to dtTable,
                                ' which this Using disposes on exit.
                                drResult = DirectCast(dtTable.Rows(0), clsDrtblAbsent)
                            End If

                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)
        End Try

        ' The Return is reached only when no exception escaped, after every Using block has
        ' closed.
        Return drResult

    End Function

    ' Summary:
    ' Gets one row from the tblAbsent table
    ' Parameters:
    '   aspParams: Parameters to filter the data
    ' Returns:
    ' Datarow containing the requested data
    Friend Shared Function GetDataRow(ParamArray aspParams() As SqlParameter) As clsDrtblAbsent

        ' Like the parameterless version, this returns Nothing when no row matches.
        Dim drResult As clsDrtblAbsent = Nothing
        Try

            ' The method builds one equality test per parameter and joins them with AND. Example:
            ' @AbsentBoatID = 3 and @AbsentReasonID = 2 give "WHERE [AbsentBoatID] = @AbsentBoatID
            ' AND [AbsentReasonID] = @AbsentReasonID".
            Dim lstCriteria As New List(Of String)
            Dim strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
                        "FROM [tblAbsent]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim with '@' removes that character from both ends of the name before it is
                ' bracketed as the column.
                lstCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next

            ' With no parameters no WHERE clause is added, and the method returns the first row of
            ' the whole table, as the parameterless GetDataRow does. A DBNull value produces "=
            ' NULL", which matches no row under ANSI_NULLS, so this method cannot find rows whose
            ' column is NULL.
            If lstCriteria.Count > 0 Then strSQL &= " WHERE " & Join(lstCriteria.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scFillCommand As New SqlCommand(strSQL, scConnection)
                    ' The same SqlParameter objects supply the values for the placeholders built
                    ' above, so the names in the SQL always match the names in the collection.
                    scFillCommand.Parameters.AddRange(aspParams)

                    Using daFillDataAdapter As New SqlDataAdapter(scFillCommand)
                        Using dtTable As New clsDttblAbsent
                            daFillDataAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                drResult = DirectCast(dtTable.Rows(0), clsDrtblAbsent)
                            End If

                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)
        End Try

        Return drResult

    End Function

    ' Summary:
    ' Gets one row from the tblAbsent table
    ' Parameters:
    '   aspParams: Parameters to filter the data
    ' Returns:
    ' Datarow containing the requested data
    Friend Shared Function GetDataRowLike(ParamArray aspParams() As SqlParameter) As clsDrtblAbsent

        ' This method differs from GetDataRow(ParamArray) only in how String-valued parameters are
        ' compared.
        Dim drResult As clsDrtblAbsent = Nothing
        Try

            Dim lstCriteria As New List(Of String)
            Dim strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
                        "FROM [tblAbsent]"

            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only a parameter whose Value is a String is compared with LIKE, so the caller
                ' puts any wildcards in the value itself. Example: @AbsentNote = "sick%" matches
                ' notes that begin with "sick", while an Integer @AbsentBoatID = 3 still uses '='.
                ' The characters %, _ and [ inside a string value are read as pattern syntax, not
                ' literally.
                If TypeOf spParam.Value Is String Then
                    lstCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstCriteria.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters the whole table is queried, and the first row returned is kept.
            If lstCriteria.Count > 0 Then strSQL &= " WHERE " & Join(lstCriteria.ToArray, " AND ")

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scFillCommand As New SqlCommand(strSQL, scConnection)
                    scFillCommand.Parameters.AddRange(aspParams)

                    Using daFillDataAdapter As New SqlDataAdapter(scFillCommand)
                        Using dtTable As New clsDttblAbsent
                            daFillDataAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                drResult = DirectCast(dtTable.Rows(0), clsDrtblAbsent)
                            End If

                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)
        End Try

        Return drResult

    End Function

    ' Summary:
    ' Gets one row from the tblAbsent table
    ' Parameters:
    '   intAbsentID: Value for column AbsentID
    ' Returns:
    ' Datarow containing the requested data
    Friend Shared Function GetDataRow(intAbsentID As Integer) As clsDrtblAbsent

        ' The result stays Nothing when no row has the requested AbsentID.
        Dim drResult As clsDrtblAbsent = Nothing

        Try

            ' The query filters on the key, so a row found here is the one whose AbsentID equals
            ' intAbsentID; Nothing means no row has that ID.
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
                        "FROM [tblAbsent] " & _
                        "WHERE [AbsentID] = @AbsentID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scFillCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers SqlDbType.Int from the Integer argument, the same
                    ' parameter type the Update overloads set explicitly.
                    scFillCommand.Parameters.AddWithValue("@AbsentID", intAbsentID)

                    Using daFillDataAdapter As New SqlDataAdapter(scFillCommand)
                        Using dtTable As New clsDttblAbsent
                            daFillDataAdapter.Fill(dtTable)

                            If dtTable.Rows.Count > 0 Then
                                drResult = DirectCast(dtTable.Rows(0), clsDrtblAbsent)
                            End If

                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblAbsent.GetDataRow: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)
        End Try

        Return drResult

    End Function

#End Region

#Region "GetDataTable"

    ' Summary:
    ' Returns the complete table
    ' Returns:
    ' DataTable containing the requested data
    Friend Shared Function GetDataTable() As clsDttblAbsent

        ' dtResult is declared without a value and read only at the Return, which runs only after
        ' Fill completed, because every failure leaves by a Throw.
        Dim dtResult As clsDttblAbsent
        Try

            ' Every row is read with no filter or order, so the whole table is held in memory at
            ' once.
            Const strSQL As String = "SELECT [AbsentID], [AbsentDate], [AbsentBoatID], [AbsentReasonID], [AbsentNote] " &
                        "FROM [tblAbsent]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scFillCommand As New SqlCommand(strSQL, scConnection)

                    Using daFillDataAdapter As New SqlDataAdapter(scFillCommand)
                        ' Unlike in the GetDataRow methods, the table is created outside any Using
                        ' and returned, so the caller owns it and its rows.
                        dtResult = New clsDttblAbsent
                        ' Because the table starts empty, after Fill it holds exactly the rows the
                        ' query returned.
                        daFillDataAdapter.Fill(dtResult)
                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch exThreadAbort As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The message carries the GetDataTable prefix, and the original exception is kept as
            ' InnerException.
            Throw New System.ApplicationException("clsDbtblAbsent.GetDataTable: Error retrieving data from table ""tblAbsent"": " & ex.Message, ex)
        End Try

        Return dtResult

    End Function

#End Region

End Class
