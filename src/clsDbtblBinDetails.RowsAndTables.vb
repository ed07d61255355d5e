' Reads and updates rows of the SQL Server table tblBinDetails, whose rows are keyed by the three
' columns BinDetailsID, BinDetailsBoatID and BinDetailsFishSpeciesID. The Update overloads run
' against a connection the caller supplies, and all but one also take the caller's transaction.
' The GetDataRow and GetDataTable families each open their own connection from
' g_strConnectionString and fill a clsDttblBinDetails. Several methods build their WHERE or SET
' clause from caller-supplied SqlParameter objects, turning each parameter name into a column
' name. The Sort variants pass the caller's sort text through BuildOrderBy, which checks it
' against m_astrSortColumns before any of it reaches the SQL. Every public method rethrows
' ThreadAbortException as it is and wraps any other failure in an ApplicationException that keeps
' the original as InnerException.
Partial Friend NotInheritable Class clsDbtblBinDetails

        ''' <summary>
        ''' Update record in table "tblBinDetails".
        ''' </summary>
        ''' <param name="scConnection">Sql Connection.</param>
        ''' <param name="intBinDetailsID">Value for [BinDetailsID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsBoatID">Value for [BinDetailsBoatID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsFishSpeciesID">Value for [BinDetailsFishSpeciesID]. Primary Key. Not null.</param>
        ''' <remarks></remarks>

        Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
            ' Updates only the columns named by aspParams, without a transaction, so the command
            ' is never enlisted in one the caller may have open on scConnection.
            Dim strSQL As String
            Dim lstParameters As New List(Of String)
            Try
                For Each spParameter In aspParams
                    ' The column name is derived from the parameter name itself, so every
                    ' parameter must be named exactly like its column with a leading '@'; any
                    ' other name stops the update before the command is built.
                    If (Not spParameter.ParameterName.StartsWith("@")) Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                    End If
                    'Add Column Name with (baracket) + = + Parameter Name
                    lstParameters.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                Next
                ' With aspParams "@BinDetailsDate" and "@BinDetailsBoatCount" the text becomes
                ' "UPDATE [tblBinDetails] SET [BinDetailsDate] = @BinDetailsDate,
                ' [BinDetailsBoatCount] = @BinDetailsBoatCount WHERE ...". At least one parameter
                ' is needed, because the SET list comes only from aspParams.
                strSQL = "UPDATE [tblBinDetails] SET " & String.Join(", ", lstParameters.ToArray) & " WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID
                    cmdCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID
                    cmdCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID
                    ' The caller's parameters are added after the three key parameters, so
                    ' aspParams must not reuse the names @BinDetailsID, @BinDetailsBoatID or
                    ' @BinDetailsFishSpeciesID.
                    cmdCommand.Parameters.AddRange(aspParams)
                    cmdCommand.ExecuteNonQuery()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                ' ThreadAbortException is rethrown unchanged so that it is not wrapped by the
                ' general handler below.
                Throw
            Catch ex As Exception
                ' The inner exception's message is copied into the new message and the exception
                ' itself is kept as InnerException, so callers can still inspect the SqlException.
                Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Update record in table "tblBinDetails".
        ''' </summary>
        ''' <param name="scConnection">Sql Connection.</param>
        ''' <param name="stTransaction">Sql Transaction.</param>
        ''' <param name="intBinDetailsID">Value for [BinDetailsID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsBoatID">Value for [BinDetailsBoatID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsFishSpeciesID">Value for [BinDetailsFishSpeciesID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsBoatCount">Value for [BinDetailsBoatCount]. May be null.</param>
        ''' <param name="sngBinDetailsBoatWeight">Value for [BinDetailsBoatWeight]. May be null.</param>
        ''' <param name="dtBinDetailsDate">Value for [BinDetailsDate]. May be null.</param>
        ''' <remarks></remarks>

        Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer, ByVal intBinDetailsBoatCount As Nullable(Of Integer), ByVal sngBinDetailsBoatWeight As Nullable(Of Single), ByVal dtBinDetailsDate As Nullable(Of Date))
            ' Overwrites all three non-key columns of the row that matches the three key values. A
            ' Nothing argument writes a database null and does not leave the column unchanged.
            Try
                Dim strSQL As String
                strSQL = "UPDATE [tblBinDetails] SET [BinDetailsBoatCount] = @BinDetailsBoatCount, [BinDetailsBoatWeight] = @BinDetailsBoatWeight, [BinDetailsDate] = @BinDetailsDate WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    cmdCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID
                    cmdCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID
                    cmdCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID
                    ' A Nullable without a value has to be sent as DBNull.Value. For example,
                    ' intBinDetailsBoatCount = Nothing stores NULL, while 12 stores 12.
                    If (Not intBinDetailsBoatCount.HasValue) Then
                        cmdCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = intBinDetailsBoatCount
                    End If
                    If (Not sngBinDetailsBoatWeight.HasValue) Then
                        ' BinDetailsBoatWeight is sent as SqlDbType.Real, the single-precision SQL
                        ' type that matches the Single argument.
                        cmdCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = sngBinDetailsBoatWeight
                    End If
                    If (Not dtBinDetailsDate.HasValue) Then
                        ' DateTime2 keeps the full range and precision of a .NET Date, so the
                        ' value is not rounded the way the older SQL datetime type would round it.
                        cmdCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = System.DBNull.Value
                    Else
                        cmdCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = dtBinDetailsDate
                    End If
                    ' The affected-row count is not checked. If no row matches the key, the call
                    ' completes without error and changes nothing.
                    cmdCommand.ExecuteNonQuery()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Update record in table "tblBinDetails".
        ''' </summary>
        ''' <param name="scConnection">Sql Connection.</param>
        ''' <param name="stTransaction">Sql Transaction.</param>
        ''' <param name="drRow">clsDrtblBinDetails object which will provide values to update record.
        ''' Table Keys, must be set: YES
        ''' Table Columns, must be set: YES
        ''' </param>
        ''' <remarks></remarks>

        Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal drRow As clsDrtblBinDetails)
            ' Same statement as the Nullable overload, but each value is taken from drRow by
            ' column name, so both the three keys and the three data columns must be set on the
            ' row.
            Try
                Dim strSQL As String
                strSQL = "UPDATE [tblBinDetails] SET [BinDetailsBoatCount] = @BinDetailsBoatCount, [BinDetailsBoatWeight] = @BinDetailsBoatWeight, [BinDetailsDate] = @BinDetailsDate WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    ' Each value is passed on exactly as the row returns it, so a null column in
                    ' drRow becomes a null in the table. The WHERE clause uses the row's current
                    ' key values.
                    cmdCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = drRow("BinDetailsID")
                    cmdCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = drRow("BinDetailsBoatID")
                    cmdCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = drRow("BinDetailsFishSpeciesID")
                    cmdCommand.Parameters.Add("@BinDetailsBoatCount", SqlDbType.Int).Value = drRow("BinDetailsBoatCount")
                    cmdCommand.Parameters.Add("@BinDetailsBoatWeight", SqlDbType.Real).Value = drRow("BinDetailsBoatWeight")
                    cmdCommand.Parameters.Add("@BinDetailsDate", SqlDbType.DateTime2).Value = drRow("BinDetailsDate")
                    cmdCommand.ExecuteNonQuery()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Update record in table "tblBinDetails" by a different unique key.
        ''' </summary>
        ''' <param name="scConnection">Sql Connection.</param>
        ''' <param name="stTransaction">Sql Transaction.</param>
        ''' <param name="intBinDetailsID">Value for [BinDetailsID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsBoatID">Value for [BinDetailsBoatID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsFishSpeciesID">Value for [BinDetailsFishSpeciesID]. Primary Key. Not null.</param>
        ''' <remarks></remarks>

        Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
            ' Same SET-list building as the first Update, but the command is enlisted in
            ' stTransaction, so the change commits or rolls back with the caller's other work on
            ' scConnection.
            Dim strSQL As String
            Dim lstParameters As New List(Of String)
            Try
                For Each spParameter In aspParams
                    If (Not spParameter.ParameterName.StartsWith("@")) Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                    End If
                    'Add Column Name with (baracket) + = + Parameter Name
                    lstParameters.Add("[" & spParameter.ParameterName.TrimStart(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                Next
                ' The key parameters are fixed in the WHERE clause, so each name in aspParams
                ' lands only in the SET list.
                strSQL = "UPDATE [tblBinDetails] SET " & String.Join(", ", lstParameters.ToArray) & " WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
                Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                    cmdCommand.Parameters.Add("@BinDetailsID", SqlDbType.Int).Value = intBinDetailsID
                    cmdCommand.Parameters.Add("@BinDetailsBoatID", SqlDbType.Int).Value = intBinDetailsBoatID
                    cmdCommand.Parameters.Add("@BinDetailsFishSpeciesID", SqlDbType.Int).Value = intBinDetailsFishSpeciesID
                    ' The key values are bound first and the caller's column values after them.
                    ' The order of parameters in the collection does not affect the result,
                    ' because SQL Server binds them by name.
                    cmdCommand.Parameters.AddRange(aspParams)
                    cmdCommand.ExecuteNonQuery()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.Update: Error updating record in table ""tblBinDetails"": " & ex.Message, ex)
            End Try
        End Sub

        ''' <summary>
        ''' Select record from table "tblBinDetails".
        ''' </summary>
        ''' <remarks></remarks>

        Friend Shared Function GetDataRow() As clsDrtblBinDetails
            ' Returns the first row of an unfiltered, unordered SELECT, or Nothing when the table
            ' is empty. Which row comes first is up to the server.
            Dim drReturn As clsDrtblBinDetails = Nothing
            Try
                Dim strSQL As String
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
                ' Each read opens and disposes its own connection, so it does not take part in any
                ' transaction a caller is holding open for an Update.
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            Using dtTable As New clsDttblBinDetails
                                ' Fill loads every row the query returns into the typed table, and
                                ' only row 0 is kept.
                                daAdapter.Fill(dtTable)
                                If (dtTable.Rows.Count > 0) Then
                                    drReturn = dtTable.Rows(0)
                                End If
                            End Using
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            Return drReturn
        End Function

        ''' <summary>
        ''' Select record from table "tblBinDetails" by a different unique key.
        ''' </summary>
        ''' <param name="aspParams">Unique Parameters used to select record.</param>
        ''' <remarks></remarks>

        Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblBinDetails
            ' Builds an equality filter from aspParams, with clauses joined by AND. Called with no
            ' parameters, it adds no WHERE and behaves like the parameterless GetDataRow.
            Dim drReturn As clsDrtblBinDetails = Nothing
            Try
                Dim strSQL As String
                Dim spParameter As SqlClient.SqlParameter
                Dim lstParameters As New List(Of String)
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
                For Each spParameter In aspParams
                    If (Not spParameter.ParameterName.StartsWith("@")) Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                    End If
                    ' Trim removes '@' from both ends of the name, unlike the TrimStart used in
                    ' Update. "@BinDetailsBoatID" becomes "[BinDetailsBoatID] =
                    ' @BinDetailsBoatID".
                    lstParameters.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                Next
                If (lstParameters.Count > 0) Then
                    ' For "@BinDetailsBoatID" and "@BinDetailsFishSpeciesID" this appends " WHERE
                    ' [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] =
                    ' @BinDetailsFishSpeciesID".
                    strSQL = strSQL & " WHERE " & Join(lstParameters.ToArray, " AND ")
                End If
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        ' The same SqlParameter objects that named the columns are bound here, so
                        ' their values and declared types reach the server unchanged.
                        cmdCommand.Parameters.AddRange(aspParams)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            Using dtTable As New clsDttblBinDetails
                                daAdapter.Fill(dtTable)
                                If (dtTable.Rows.Count > 0) Then
                                    drReturn = dtTable.Rows(0)
                                End If
                            End Using
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            Return drReturn
        End Function

        ''' <summary>
        ''' Select record from table "tblBinDetails" by a different unique key.
        ''' </summary>
        ''' <param name="aspParams">Unique Parameters used to select record with "LIKE" in cmd .</param>
        ''' <remarks></remarks>

        Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblBinDetails
            'Like operator
            Dim drReturn As clsDrtblBinDetails = Nothing
            ' Works like the filtered GetDataRow, except that string-valued parameters are matched
            ' with LIKE. The error text in the handler below names GetDataRow.
            Try
                Dim strSQL As String
                Dim spParameter As SqlClient.SqlParameter
                Dim lstParameters As New List(Of String)
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
                'LIKE operator
                For Each spParameter In aspParams
                    If (Not spParameter.ParameterName.StartsWith("@")) Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                    End If
                    ' The choice depends on the runtime type of Value. A String gets LIKE, so the
                    ' caller must supply any '%' or '_' wildcards. A number, a Date, DBNull or
                    ' Nothing gets '='.
                    If TypeOf spParameter.Value Is String Then
                        lstParameters.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                    Else
                        lstParameters.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                    End If
                Next
                ' Without parameters no WHERE is added, and the first row of the whole table is
                ' returned.
                If (lstParameters.Count > 0) Then
                    strSQL = strSQL & " WHERE " & Join(lstParameters.ToArray, " AND ")
                End If
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        cmdCommand.Parameters.AddRange(aspParams)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            Using dtTable As New clsDttblBinDetails
                                daAdapter.Fill(dtTable)
                                If (dtTable.Rows.Count > 0) Then
                                    drReturn = dtTable.Rows(0)
                                End If
                            End Using
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            Return drReturn
        End Function

        ''' <summary>
        ''' Select record from table "tblBinDetails".
        ''' </summary>
        ''' <param name="intBinDetailsID">Value for [BinDetailsID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsBoatID">Value for [BinDetailsBoatID]. Primary Key. Not null.</param>
        ''' <param name="intBinDetailsFishSpeciesID">Value for [BinDetailsFishSpeciesID]. Primary Key. Not null.</param>
        ''' <remarks></remarks>

        Friend Shared Function GetDataRow(ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer) As clsDrtblBinDetails
            ' Looks up one row by its full three-part key and returns Nothing when no row matches.
            Dim drReturn As clsDrtblBinDetails = Nothing
            Try
                Dim strSQL As String
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        ' AddWithValue infers SqlDbType.Int from each Integer argument, so the
                        ' comparison matches the key columns' type without stating it.
                        cmdCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                        cmdCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                        cmdCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            Using dtTable As New clsDttblBinDetails
                                daAdapter.Fill(dtTable)
                                If (dtTable.Rows.Count > 0) Then
                                    drReturn = dtTable.Rows(0)
                                End If
                            End Using
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            Return drReturn
        End Function

        ''' <summary>
        ''' Loads every row of the table into a new typed table. An empty table comes back as a
        ''' table with zero rows, not as Nothing.
        ''' </summary>
        Friend Shared Function GetDataTable() As clsDttblBinDetails
            Dim dtReturn As clsDttblBinDetails
            Try
                Dim strSQL As String
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            ' The table is created inside the adapter's Using block but is not
                            ' disposed, because it is the return value and the caller owns it.
                            dtReturn = New clsDttblBinDetails
                            daAdapter.Fill(dtReturn)
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            Return dtReturn
        End Function

        ''' <summary>
        ''' Loads the whole table sorted by strOrderBy, a comma-separated list of column names, each
        ''' with an optional ASC or DESC.
        ''' </summary>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblBinDetails
            Dim dtReturn As clsDttblBinDetails
            Try
                Dim strSQL As String
                ' BuildOrderBy runs inside the Try, so an invalid sort expression, including an
                ' empty one, reaches the caller wrapped in this method's ApplicationException.
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] ORDER BY " & BuildOrderBy(strOrderBy)
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            dtReturn = New clsDttblBinDetails
                            daAdapter.Fill(dtReturn)
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            Return dtReturn
        End Function


        ''' <summary>
        ''' Equality-filtered version of GetDataTable that returns all matching rows and not only
        ''' the first. With no parameters it returns the whole table.
        ''' </summary>
        Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBinDetails
            Dim dtReturn As clsDttblBinDetails
            Try
                Dim strSQL As String
                Dim spParameter As SqlClient.SqlParameter
                Dim lstParameters As New List(Of String)
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
                For Each spParameter In aspParams
                    If (Not spParameter.ParameterName.StartsWith("@")) Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                    End If
                    lstParameters.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                Next
                If (lstParameters.Count > 0) Then
                    strSQL = strSQL & " WHERE " & Join(lstParameters.ToArray, " AND ")
                End If
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        ' Parameters are bound only after the SQL text is complete, and their
                        ' names must match the placeholders built in the loop above.
                        cmdCommand.Parameters.AddRange(aspParams)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            dtReturn = New clsDttblBinDetails
                            daAdapter.Fill(dtReturn)
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            Return dtReturn
        End Function

        ''' <summary>
        ''' Combines the equality filter of GetDataTable with the sorting of GetDataTableSort.
        ''' </summary>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBinDetails
            Dim dtReturn As clsDttblBinDetails
            Try
                Dim strSQL As String
                Dim spParameter As SqlClient.SqlParameter
                Dim lstParameters As New List(Of String)
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"
                For Each spParameter In aspParams
                    If (Not spParameter.ParameterName.StartsWith("@")) Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                    End If
                    lstParameters.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                Next
                If (lstParameters.Count > 0) Then
                    strSQL = strSQL & " WHERE " & Join(lstParameters.ToArray, " AND ")
                End If
                ' ORDER BY has to come after the optional WHERE clause for the statement to be
                ' valid, so it is appended last.
                strSQL = strSQL & " ORDER BY " & BuildOrderBy(strOrderBy)
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        cmdCommand.Parameters.AddRange(aspParams)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            dtReturn = New clsDttblBinDetails
                            daAdapter.Fill(dtReturn)
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            Return dtReturn
        End Function

        ''' <summary>
        ''' The only column names BuildOrderBy accepts, in the exact spelling it writes back into
        ''' the SQL. It matches the SELECT list, so a column added to the queries must also be added
        ''' here before callers can sort by it.
        ''' </summary>
        Private Shared ReadOnly m_astrSortColumns() As String = {"BinDetailsID", "BinDetailsBoatID", "BinDetailsFishSpeciesID", "BinDetailsBoatCount", "BinDetailsBoatWeight", "BinDetailsDate", "SSMA_TimeStamp"}

        ''' <summary>
        ''' Turns a free-form sort string into ORDER BY text built only from names in
        ''' m_astrSortColumns and the words ASC or DESC. Any term it cannot match throws instead of
        ''' being passed through.
        ''' </summary>
        Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
            Dim lstTerms As New List(Of String)
            ' Each comma starts a new term. An empty string, or a trailing comma, yields an empty
            ' term that fails the count check below.
            For Each strTerm As String In strOrderBy.Split(","c)
                ' Splitting on spaces and tabs while dropping empty entries lets "BinDetailsDate
                ' desc" give exactly the two parts "BinDetailsDate" and "desc".
                Dim astrParts() As String = strTerm.Trim().Split(New Char() {" "c, ControlChars.Tab}, StringSplitOptions.RemoveEmptyEntries)
                ' A term must be a column name alone or a column name followed by one direction
                ' word. "BinDetailsDate desc nulls" has three parts and is rejected.
                If (astrParts.Length < 1 OrElse astrParts.Length > 2) Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                Dim strColumn As String = astrParts(0)
                ' A table qualifier is removed once, with or without brackets and in any letter
                ' case. "[tblBinDetails].[BinDetailsID]" becomes "[BinDetailsID]".
                If strColumn.StartsWith("[tblBinDetails].", StringComparison.OrdinalIgnoreCase) Then
                    strColumn = strColumn.Substring("[tblBinDetails].".Length)
                ElseIf strColumn.StartsWith("tblBinDetails.", StringComparison.OrdinalIgnoreCase) Then
                    strColumn = strColumn.Substring("tblBinDetails.".Length)
                End If
                ' Brackets around the column itself are then removed, so "[BinDetailsID]" and
                ' "BinDetailsID" match the same way. The length check keeps a lone "[" from being
                ' cut.
                If (strColumn.Length >= 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]")) Then
                    strColumn = strColumn.Substring(1, strColumn.Length - 2)
                End If
                ' The match ignores case, and the spelling taken from the array is the one used,
                ' so "bindetailsdate" is written out as "BinDetailsDate".
                Dim strMatch As String = Array.Find(m_astrSortColumns, Function(s As String) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))
                If (strMatch Is Nothing) Then
                    Throw New ApplicationException("Invalid sort column: " & astrParts(0))
                End If
                ' Only the matched name from m_astrSortColumns, in brackets, is used. The caller's
                ' own text for the column never reaches the SQL.
                Dim strBuilt As String = "[" & strMatch & "]"
                ' Without a direction word the term gets none, so SQL Server sorts it ascending. A
                ' second part that is neither ASC nor DESC, in any case, is rejected.
                If (astrParts.Length = 2) Then
                    If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                        strBuilt = strBuilt & " ASC"
                    ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                        strBuilt = strBuilt & " DESC"
                    Else
                        Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                    End If
                End If
                lstTerms.Add(strBuilt)
            Next
            ' For "tblBinDetails.binDetailsDate desc, BinDetailsID" the result is
            ' "[BinDetailsDate] DESC, [BinDetailsID]".
            Return String.Join(", ", lstTerms.ToArray)
        End Function


        ''' <summary>
        ''' Select data from table "tblBinDetails.
        ''' </summary>
        ''' <param name="aspParams">Optional Serch Parameters used to select record/s.  If no paramiters are to be used type ".GetDataTable()" or ".GetDataTable(Nothing)" to alieviate ambiguity.</param>
        ''' <remarks>Use ".GetDataTable()" or ".GetDataTable(Nothing)", to get whole table</remarks>

        Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBinDetails
            ' Returns every row matching all of aspParams, using LIKE for string values and '='
            ' for the rest, as GetDataRowLike does. It is the only filter method here that accepts
            ' Nothing as the array.
            Dim dtReturn As clsDttblBinDetails
            Try
                ' A call such as GetDataTableLike(Nothing) passes a null array instead of an empty
                ' one. Replacing it lets the loop and AddRange below run with no parameters and no
                ' WHERE clause.
                If (aspParams Is Nothing) Then aspParams = New SqlClient.SqlParameter() {}
                Dim strSQL As String
                Dim spParameter As SqlClient.SqlParameter
                Dim lstParameters As New List(Of String)
                strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

                '''Like operator
                For Each spParameter In aspParams
                    If (Not spParameter.ParameterName.StartsWith("@")) Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParameter.ParameterName)
                    End If
                    ' For example, a parameter "@BinDetailsDate" holding a Date produces
                    ' "[BinDetailsDate] = @BinDetailsDate", while a String value such as "5%"
                    ' would produce "[BinDetailsDate] LIKE @BinDetailsDate".
                    If TypeOf spParameter.Value Is String Then
                        lstParameters.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & spParameter.ParameterName)
                    Else
                        lstParameters.Add("[" & spParameter.ParameterName.Trim(New Char() {"@"}) & "] = " & spParameter.ParameterName)
                    End If
                Next
                If (lstParameters.Count > 0) Then
                    strSQL = strSQL & " WHERE " & Join(lstParameters.ToArray, " AND ")
                End If
                Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                    scConnection.Open()
                    Using cmdCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                        ' AddRange on an empty array adds nothing, so the unfiltered SELECT runs
                        ' with no parameters.
                        cmdCommand.Parameters.AddRange(aspParams)
                        Using daAdapter As New SqlClient.SqlDataAdapter(cmdCommand)
                            dtReturn = New clsDttblBinDetails
                            daAdapter.Fill(dtReturn)
                        End Using
                    End Using
                    scConnection.Close()
                End Using
            Catch exThreadAbort As System.Threading.ThreadAbortException
                Throw
            Catch ex As Exception
                Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)
            End Try
            ' dtReturn is always assigned when this line is reached, because every failure path
            ' above throws before getting here.
            Return dtReturn
        End Function

    End Class
