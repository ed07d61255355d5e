Imports System.Data.SqlClient
Imports System.Threading

Partial Friend NotInheritable Class clsDbtblFishSpecies

#Region "Methods"

    ''' <summary>
    ''' Inserts a record into the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to be used by the <see cref="SqlCommand" /> object to insert the record.</param>
    ''' <param name="stTransaction">The <see cref="SqlTransaction" /> object to be used by the <see cref="SqlCommand" /> object to insert the record.</param>
    ''' <param name="drRow">The <see cref="clsDrtblFishSpecies" /> object containing the record to insert.</param>
    ''' <remarks>
    ''' After successful execution, the primary key(s) in <paramref name="drRow" /> contains the value of the newly inserted record.
    ''' </remarks>
    Friend Shared Sub InsertAutoKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblFishSpecies)

        ' The key column is left out of the INSERT so the server assigns it. The SELECT @@Identity
        ' below must run on this same connection and transaction, and after the insert, because
        ' @@Identity reports the last identity value produced on the connection. That value is
        ' then written back into drRow("FishSpeciesID").
        Try

            'Build the SQL statement.
            Dim strSql As String = "INSERT INTO [tblFishSpecies] " & _
                     "([FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject]) " & _
                     "VALUES (@FishSpeciesCommonName, @FishSpeciesName, @FishSpeciesKg, @FishSpeciesIDMatch, @FishSpeciesReject)"

            'Create the command object.
            Using cmdInsert As New SqlCommand(strSql, scConnection, stTransaction)

                'Add parameters.
                cmdInsert.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                ' No size is set on this NVarChar parameter, so SqlClient sizes it from the value
                ' in drRow.
                cmdInsert.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                ' FishSpeciesKg is sent as Bit, so the row value must convert to Boolean or be
                ' DBNull.
                cmdInsert.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                ' FishSpeciesIDMatch is sent as Int, so the row value must convert to Integer or
                ' be DBNull.
                cmdInsert.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                cmdInsert.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                'Execute the command.
                cmdInsert.ExecuteNonQuery()

            End Using

            'Create the command object.
            Using cmdIdentity As New SqlCommand("SELECT @@Identity", scConnection, stTransaction)

                'Execute the command to obtain the new identity value for this row.
                drRow("FishSpeciesID") = cmdIdentity.ExecuteScalar

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.InsertAutoKeys: Error inserting record to table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Inserts a record into the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to be used by the <see cref="SqlCommand" /> object to insert the record.</param>
    ''' <param name="stTransaction">The <see cref="SqlTransaction" /> object to be used by the <see cref="SqlCommand" /> object to insert the record.</param>
    ''' <param name="drRow">The <see cref="clsDrtblFishSpecies" /> object containing the record to insert.</param>
    Friend Shared Sub InsertManualKeys(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblFishSpecies)

        ' Unlike InsertAutoKeys, the caller supplies FishSpeciesID in drRow, it is sent as given,
        ' and nothing is read back. ThreadAbortException is caught before Exception because, in
        ' the reverse order, the general handler would catch it first and wrap it.
        Try

            'Build the SQL statement.
            Dim strSql As String = "SET IDENTITY_INSERT [tblFishSpecies] ON; INSERT INTO [tblFishSpecies] " & _
                     "([FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject]) " & _
                     "VALUES (@FishSpeciesID, @FishSpeciesCommonName, @FishSpeciesName, @FishSpeciesKg, @FishSpeciesIDMatch, @FishSpeciesReject); SET IDENTITY_INSERT [tblFishSpecies] OFF"

            'Create the command object.
            Using cmdInsert As New SqlCommand(strSql, scConnection, stTransaction)

                'Add parameters.
                cmdInsert.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = drRow("FishSpeciesID")
                ' The NVarChar parameters are given no size, so SqlClient takes each length from
                ' the value itself.
                cmdInsert.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                cmdInsert.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                ' FishSpeciesKg is sent as Bit, so the row value must convert to Boolean or be
                ' DBNull.
                cmdInsert.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                cmdInsert.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                cmdInsert.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                'Execute the command.
                cmdInsert.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Insert: Error inserting record to table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="intFishSpeciesID">The value to be assigned to the column, [FishSpeciesID].</param>
    ''' <param name="strFishSpeciesCommonName">The value to be assigned to the column, [FishSpeciesCommonName].</param>
    ''' <param name="strFishSpeciesName">The value to be assigned to the column, [FishSpeciesName].</param>
    ''' <param name="blnFishSpeciesKg">The value to be assigned to the column, [FishSpeciesKg].</param>
    ''' <param name="intFishSpeciesIDMatch">The value to be assigned to the column, [FishSpeciesIDMatch].</param>
    ''' <param name="blnFishSpeciesReject">The value to be assigned to the column, [FishSpeciesReject].</param>
    Friend Shared Sub Update(ByVal intFishSpeciesID As Integer, ByVal strFishSpeciesCommonName As String, ByVal strFishSpeciesName As String, ByVal blnFishSpeciesKg As System.Nullable(Of Boolean), ByVal intFishSpeciesIDMatch As System.Nullable(Of Integer), ByVal blnFishSpeciesReject As System.Nullable(Of Boolean))

        ' FishSpeciesID appears only in the WHERE clause, so the key itself is never changed. If
        ' no row has that key, ExecuteNonQuery affects zero rows and no error is raised. The row
        ' count is discarded, so callers cannot tell that nothing was updated.
        Try

            'Build the SQL statement.
            Dim strSQL = "UPDATE [tblFishSpecies] SET " & _
                     "[FishSpeciesCommonName] = @FishSpeciesCommonName, " & _
                     "[FishSpeciesName] = @FishSpeciesName, " & _
                     "[FishSpeciesKg] = @FishSpeciesKg, " & _
                     "[FishSpeciesIDMatch] = @FishSpeciesIDMatch, " & _
                     "[FishSpeciesReject] = @FishSpeciesReject " & _
                     "WHERE [FishSpeciesID] = @FishSpeciesID"

            'Create the connection object.
            Using scConnection As New SqlConnection(g_strConnectionString)

                'Open the connection.
                scConnection.Open()

                ' This overload opens and closes its own connection from g_strConnectionString.
                ' Because of that, it cannot take part in a SqlTransaction the caller holds on
                ' another connection.
                Using cmdUpdate As New SqlCommand(strSQL, scConnection)

                    'Add parameters.
                    cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID
                    ' If Value were left as Nothing, the parameter would not be sent and the
                    ' server would reject the query for a missing parameter. Mapping Nothing to
                    ' DBNull stores NULL instead. An empty string is not Nothing and is stored as
                    ' an empty string.
                    If strFishSpeciesCommonName Is Nothing Then
                        cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                    End If
                    If strFishSpeciesName Is Nothing Then
                        cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                    End If
                    ' Only HasValue decides between NULL and a value, so False is stored as 0, not
                    ' as NULL.
                    If Not blnFishSpeciesKg.HasValue Then
                        cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg.Value
                    End If
                    ' A Nullable with no value stores NULL in FishSpeciesIDMatch. Zero is stored
                    ' as 0.
                    If Not intFishSpeciesIDMatch.HasValue Then
                        cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch.Value
                    End If
                    If Not blnFishSpeciesReject.HasValue Then
                        cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                    Else
                        cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject.Value
                    End If

                    'Execute the command.
                    cmdUpdate.ExecuteNonQuery()

                End Using

                'Close the connection.
                scConnection.Close()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="drRow">The <see cref="clsDrtblFishSpecies" /> object containing the record to update.</param>
    Friend Shared Sub Update(ByVal drRow As clsDrtblFishSpecies)

        ' Values are read from drRow by column name and sent unchanged, so a DBNull in the row
        ' stores NULL. All five non-key columns are always overwritten, so drRow must hold the
        ' whole record, not only the changed fields.
        Try

            'Build the SQL statement.
            Dim strSql As String = "UPDATE [tblFishSpecies] SET " & _
                     "[FishSpeciesCommonName] = @FishSpeciesCommonName, " & _
                     "[FishSpeciesName] = @FishSpeciesName, " & _
                     "[FishSpeciesKg] = @FishSpeciesKg, " & _
                     "[FishSpeciesIDMatch] = @FishSpeciesIDMatch, " & _
                     "[FishSpeciesReject] = @FishSpeciesReject " & _
                     "WHERE [FishSpeciesID] = @FishSpeciesID"

            'Create the connection object.
            Using scConnection As New SqlConnection(g_strConnectionString)

                'Open the connection.
                scConnection.Open()

                ' The connection opened just above is used only for this command and closes when
                ' the Using block ends.
                Using cmdUpdate As New SqlCommand(strSql, scConnection)

                    'Add parameters.
                    cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = drRow("FishSpeciesID")
                    ' The row value is passed unchanged. A DBNull stores NULL, and the length is
                    ' taken from the value because no size is set.
                    cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                    cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                    cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                    cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                    cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                    'Execute the command.
                    cmdUpdate.ExecuteNonQuery()

                End Using

                'Close the connection.
                scConnection.Close()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="intFishSpeciesID">The primary key value of the record to update.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter" /> objects containing parameters to be added to the <see cref="SqlCommand" /> object.</param>
    Friend Shared Sub Update(ByVal intFishSpeciesID As Integer, ParamArray aspParams As SqlParameter())

        ' Each column name is taken from a parameter name without its '@', so every parameter must
        ' be named after a real column. For example, "@FishSpeciesName" becomes "[FishSpeciesName]
        ' = @FishSpeciesName". The missing-'@' exception is raised inside this Try, so the caller
        ' receives it wrapped again with the method prefix. An empty array leaves the SET list
        ' empty, the server rejects the statement, and that error is wrapped the same way.
        Try

            'Initialize a list to contain the SQL parameters.
            Dim lstParams As New List(Of String)

            'Loop through the array of parameters and build the list.
            For Each spParam As SqlParameter In aspParams

                'Ensure the parameter name has a leading "@" symbol.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the parameter to the list.
                lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            'Build the SQL statement.
            Dim strSql As String = "UPDATE [tblFishSpecies] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [FishSpeciesID] = @FishSpeciesID"

            'Create the connection object.
            Using scConnection As New SqlConnection(g_strConnectionString)

                'Open the connection.
                scConnection.Open()

                ' The key parameter is added before the caller's parameters, so a caller parameter
                ' also named "@FishSpeciesID" would clash with it in the same command. A
                ' SqlParameter can belong to only one parameter collection, so the objects passed
                ' in must not already be attached to another command.
                Using cmdUpdate As New SqlCommand(strSql, scConnection)

                    'Add the primary key parameter.
                    cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID

                    'Add remaining parameters.
                    cmdUpdate.Parameters.AddRange(aspParams)

                    'Execute the command.
                    cmdUpdate.ExecuteNonQuery()

                End Using

                'Close the connection.
                scConnection.Close()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="intFishSpeciesID">The value to be assigned to the column, [FishSpeciesID].</param>
    ''' <param name="strFishSpeciesCommonName">The value to be assigned to the column, [FishSpeciesCommonName].</param>
    ''' <param name="strFishSpeciesName">The value to be assigned to the column, [FishSpeciesName].</param>
    ''' <param name="blnFishSpeciesKg">The value to be assigned to the column, [FishSpeciesKg].</param>
    ''' <param name="intFishSpeciesIDMatch">The value to be assigned to the column, [FishSpeciesIDMatch].</param>
    ''' <param name="blnFishSpeciesReject">The value to be assigned to the column, [FishSpeciesReject].</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intFishSpeciesID As Integer, ByVal strFishSpeciesCommonName As String, ByVal strFishSpeciesName As String, ByVal blnFishSpeciesKg As System.Nullable(Of Boolean), ByVal intFishSpeciesIDMatch As System.Nullable(Of Integer), ByVal blnFishSpeciesReject As System.Nullable(Of Boolean))

        ' The caller owns scConnection: it must already be open, and it is left open. A connection
        ' with a pending SqlTransaction cannot be used here, since a command on such a connection
        ' must be given that transaction. Use the overload that takes stTransaction instead.
        Try

            'Build the SQL statement.
            Dim strSQL = "UPDATE [tblFishSpecies] SET " & _
                     "[FishSpeciesCommonName] = @FishSpeciesCommonName, " & _
                     "[FishSpeciesName] = @FishSpeciesName, " & _
                     "[FishSpeciesKg] = @FishSpeciesKg, " & _
                     "[FishSpeciesIDMatch] = @FishSpeciesIDMatch, " & _
                     "[FishSpeciesReject] = @FishSpeciesReject " & _
                     "WHERE [FishSpeciesID] = @FishSpeciesID"

            'Create the command object.
            Using cmdUpdate As New SqlCommand(strSQL, scConnection)

                'Add parameters.
                cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID
                ' Nothing maps to DBNull for the same reason as in the overload that opens its own
                ' connection. An empty string is still stored as an empty string.
                If strFishSpeciesCommonName Is Nothing Then
                    cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                End If
                If strFishSpeciesName Is Nothing Then
                    cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                End If
                ' Only HasValue decides between NULL and a value, so False is stored as 0.
                If Not blnFishSpeciesKg.HasValue Then
                    cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg.Value
                End If
                If Not intFishSpeciesIDMatch.HasValue Then
                    cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch.Value
                End If
                If Not blnFishSpeciesReject.HasValue Then
                    cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject.Value
                End If

                'Execute the command.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="drRow">The <see cref="clsDrtblFishSpecies" /> object containing the record to update.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal drRow As clsDrtblFishSpecies)

        ' Every column is overwritten from drRow, as in the other row-based overloads.
        ' scConnection must already be open and is left open. It must not have a pending
        ' SqlTransaction.
        Try


            'Build the SQL statement.
            Dim strSql As String = "UPDATE [tblFishSpecies] SET " & _
                     "[FishSpeciesCommonName] = @FishSpeciesCommonName, " & _
                     "[FishSpeciesName] = @FishSpeciesName, " & _
                     "[FishSpeciesKg] = @FishSpeciesKg, " & _
                     "[FishSpeciesIDMatch] = @FishSpeciesIDMatch, " & _
                     "[FishSpeciesReject] = @FishSpeciesReject " & _
                     "WHERE [FishSpeciesID] = @FishSpeciesID"

            'Create the command object.
            Using cmdUpdate As New SqlCommand(strSql, scConnection)

                'Add parameters.
                cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = drRow("FishSpeciesID")
                ' The row value is passed unchanged, and a DBNull stores NULL.
                cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                'Execute the command.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="intFishSpeciesID">The primary key value of the record to update.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter" /> objects containing parameters to be added to the <see cref="SqlCommand" /> object.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal intFishSpeciesID As Integer, ParamArray aspParams As SqlParameter())

        ' Column names come from the parameter names here too, as in the overload that opens its
        ' own connection. The caller owns scConnection: it must already be open, and it is left
        ' open afterwards. An empty array gives an empty SET list, which the server rejects.
        Try

            'Initialize a list to contain the SQL parameters.
            Dim lstParams As New List(Of String)

            'Loop through the array of parameters and build the list.
            For Each spParam As SqlParameter In aspParams

                'Ensure the parameter name has a leading "@" symbol.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the parameter to the list.
                lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            'Build the SQL statement.
            Dim strSql As String = "UPDATE [tblFishSpecies] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [FishSpeciesID] = @FishSpeciesID"

            'Create the command object.
            Using cmdUpdate As New SqlCommand(strSql, scConnection)

                'Add the primary key parameter.
                cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID

                'Add remaining parameters.
                cmdUpdate.Parameters.AddRange(aspParams)

                'Execute the command.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="stTransaction">The <see cref="SqlTransaction" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="intFishSpeciesID">The value to be assigned to the column, [FishSpeciesID].</param>
    ''' <param name="strFishSpeciesCommonName">The value to be assigned to the column, [FishSpeciesCommonName].</param>
    ''' <param name="strFishSpeciesName">The value to be assigned to the column, [FishSpeciesName].</param>
    ''' <param name="blnFishSpeciesKg">The value to be assigned to the column, [FishSpeciesKg].</param>
    ''' <param name="intFishSpeciesIDMatch">The value to be assigned to the column, [FishSpeciesIDMatch].</param>
    ''' <param name="blnFishSpeciesReject">The value to be assigned to the column, [FishSpeciesReject].</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intFishSpeciesID As Integer, ByVal strFishSpeciesCommonName As String, ByVal strFishSpeciesName As String, ByVal blnFishSpeciesKg As System.Nullable(Of Boolean), ByVal intFishSpeciesIDMatch As System.Nullable(Of Integer), ByVal blnFishSpeciesReject As System.Nullable(Of Boolean))

        ' stTransaction must belong to scConnection. Nothing here commits or rolls back, so the
        ' update only becomes permanent when the caller commits.
        Try

            'Build the SQL statement.
            Dim strSQL = "UPDATE [tblFishSpecies] SET " & _
                     "[FishSpeciesCommonName] = @FishSpeciesCommonName, " & _
                     "[FishSpeciesName] = @FishSpeciesName, " & _
                     "[FishSpeciesKg] = @FishSpeciesKg, " & _
                     "[FishSpeciesIDMatch] = @FishSpeciesIDMatch, " & _
                     "[FishSpeciesReject] = @FishSpeciesReject " & _
                     "WHERE [FishSpeciesID] = @FishSpeciesID"


            'Create the command object.
            Using cmdUpdate As New SqlCommand(strSQL, scConnection, stTransaction)

                'Add parameters.
                cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID
                ' Nothing maps to DBNull so the parameter is always sent. An empty string is
                ' stored as given.
                If strFishSpeciesCommonName Is Nothing Then
                    cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = strFishSpeciesCommonName
                End If
                If strFishSpeciesName Is Nothing Then
                    cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = strFishSpeciesName
                End If
                ' Only HasValue decides between NULL and a value, so False is stored as 0.
                If Not blnFishSpeciesKg.HasValue Then
                    cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = blnFishSpeciesKg.Value
                End If
                If Not intFishSpeciesIDMatch.HasValue Then
                    cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = intFishSpeciesIDMatch.Value
                End If
                If Not blnFishSpeciesReject.HasValue Then
                    cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = DBNull.Value
                Else
                    cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = blnFishSpeciesReject.Value
                End If

                'Execute the command.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="stTransaction">The <see cref="SqlTransaction" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="drRow">The <see cref="clsDrtblFishSpecies" /> object containing the record to update.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal drRow As clsDrtblFishSpecies)

        ' Every column is overwritten from drRow. stTransaction must belong to scConnection, and
        ' the caller decides whether to commit.
        Try


            'Build the SQL statement.
            Dim strSql As String = "UPDATE [tblFishSpecies] SET " & _
                     "[FishSpeciesCommonName] = @FishSpeciesCommonName, " & _
                     "[FishSpeciesName] = @FishSpeciesName, " & _
                     "[FishSpeciesKg] = @FishSpeciesKg, " & _
                     "[FishSpeciesIDMatch] = @FishSpeciesIDMatch, " & _
                     "[FishSpeciesReject] = @FishSpeciesReject " & _
                     "WHERE [FishSpeciesID] = @FishSpeciesID"

            'Create the command object.
            Using cmdUpdate As New SqlCommand(strSql, scConnection, stTransaction)

                'Add parameters.
                cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = drRow("FishSpeciesID")
                ' The row value is passed unchanged, and a DBNull stores NULL.
                cmdUpdate.Parameters.Add("@FishSpeciesCommonName", SqlDbType.NVarChar).Value = drRow("FishSpeciesCommonName")
                cmdUpdate.Parameters.Add("@FishSpeciesName", SqlDbType.NVarChar).Value = drRow("FishSpeciesName")
                cmdUpdate.Parameters.Add("@FishSpeciesKg", SqlDbType.Bit).Value = drRow("FishSpeciesKg")
                cmdUpdate.Parameters.Add("@FishSpeciesIDMatch", SqlDbType.Int).Value = drRow("FishSpeciesIDMatch")
                cmdUpdate.Parameters.Add("@FishSpeciesReject", SqlDbType.Bit).Value = drRow("FishSpeciesReject")

                'Execute the command.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Updates a record in the table by using a <see cref="SqlCommand" /> object.
    ''' </summary>
    ''' <param name="scConnection">The <see cref="SqlConnection" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="stTransaction">The <see cref="SqlTransaction" /> object to be used by the <see cref="SqlCommand" /> object to update the record.</param>
    ''' <param name="intFishSpeciesID">The primary key value of the record to update.</param>
    ''' <param name="aspParams">An array of <see cref="SqlParameter" /> objects containing parameters to be added to the <see cref="SqlCommand" /> object.</param>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intFishSpeciesID As Integer, ParamArray aspParams As SqlParameter())

        ' Column names come from the parameter names, as in the other ParamArray overloads, with
        ' the same rules for a missing '@' and an empty array. stTransaction must belong to
        ' scConnection. Commit and rollback are left to the caller.
        Try

            'Initialize a list to contain the SQL parameters.
            Dim lstParams As New List(Of String)

            'Loop through the array of parameters and build the list.
            For Each spParam As SqlParameter In aspParams

                'Ensure the parameter name has a leading "@" symbol.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the parameter to the list.
                lstParams.Add("[" & spParam.ParameterName.TrimStart("@"c) & "] = " & spParam.ParameterName)

            Next

            'Build the SQL statement.
            Dim strSql As String = "UPDATE [tblFishSpecies] SET " & String.Join(", ", lstParams.ToArray()) & " WHERE [FishSpeciesID] = @FishSpeciesID"

            'Create the command object.
            Using cmdUpdate As New SqlCommand(strSql, scConnection, stTransaction)

                'Add the primary key parameter.
                cmdUpdate.Parameters.Add("@FishSpeciesID", SqlDbType.Int).Value = intFishSpeciesID

                'Add remaining parameters.
                cmdUpdate.Parameters.AddRange(aspParams)

                'Execute the command.
                cmdUpdate.ExecuteNonQuery()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.Update: Error updating record in table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

    End Sub

    ''' <summary>
    ''' Returns a <see cref="clsDrtblFishSpecies" /> containing the first record in the table.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>If no record found, a NULL value is returned.</remarks>
    Friend Shared Function GetDataRow() As clsDrtblFishSpecies

        ' drRow starts as Nothing so that an empty table, where no row is assigned, returns
        ' Nothing instead of raising an error.
        Dim drRow As clsDrtblFishSpecies = Nothing

        ' The SELECT has no WHERE and no ORDER BY. The whole table is loaded, and only the row the
        ' server returns first is kept.
        Try

            'Build the SQL statement.
            Dim strSql As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], " & _
                     "[FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], " & _
                     "[FishSpeciesReject], [SSMA_TimeStamp] " & _
                     "FROM [tblFishSpecies]"

            'Create the connection object.
            Using scConnection As New SqlConnection(g_strConnectionString)

                'Open the connection.
                scConnection.Open()

                Using cmdSelect As New SqlCommand(strSql, scConnection)

                    Using adSelect As New SqlDataAdapter(cmdSelect)

                        ' The rows are filled into the typed clsDttblFishSpecies, and
                        ' SSMA_TimeStamp is selected along with the other columns.
                        Using dtResults As New clsDttblFishSpecies

                            'Execute the command and fill the DataTable with the record.
                            adSelect.Fill(dtResults)

                            ' This guard keeps Rows(0) from being read on an empty result. Without
                            ' it, an empty table would raise an error that gets wrapped as
                            ' ApplicationException.
                            If dtResults.Rows.Count > 0 Then
                                drRow = dtResults.Rows(0)
                            End If

                        End Using

                    End Using

                End Using

                'Close the connection.
                scConnection.Close()

            End Using

        Catch ex As ThreadAbortException

            'Do not obfuscate ThreadAbortException.
            Throw

        Catch ex As Exception

            'Throw the new exception.
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataRow: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)

        End Try

        'Return the first record.
        Return drRow


    End Function


#End Region

End Class
