' Reads and deletes rows of the tblPalletSetup table through ADO.NET. Each method builds one SQL
' statement, runs it against SQL Server, and then either loads the result into a caller's DataSet
' or executes a delete. The fill overloads vary in three ways: whether caller-built ORDER BY text
' is appended, whether the filter comes from a ParamArray of SqlParameter objects, from the two
' Int32 key values or from nothing, and whether the command joins a caller's SqlTransaction. A
' ParamArray filter turns each parameter name, minus its '@', into a column name, so callers
' choose the filtered columns by how they name their parameters. Every fill writes into the
' DataSet table named tblPalletSetup, and every failure other than a thread abort is rewrapped as
' an ApplicationException that holds the original as its inner exception.
Partial Friend NotInheritable Class clsDbtblPalletSetup

#Region "Fill Functions"

    ''' <summary>
    ''' Loads every row, sorted by strOrderBy. That text is concatenated verbatim after ORDER BY, so
    ''' it must be valid SQL ordering text such as "[PalletSetupSpecies], [PalletSetupBins] DESC".
    ''' An empty string leaves a dangling ORDER BY, and the resulting query error surfaces as the
    ''' ApplicationException below.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection)

        Try
            ' The column list is fixed, so the DataSet table receives exactly these four columns
            ' whichever overload filled it.
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                ' The adapter takes scCommand as its SelectCommand, and both are disposed when the
                ' Using blocks end. scConnection is not disposed, since it belongs to the caller.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' SqlDataAdapter.Fill opens scConnection if it is closed and closes it again
                    ' afterward, but leaves an already open connection open, so callers may pass
                    ' either state. Rows go into the table named tblPalletSetup, which Fill
                    ' creates on first use; a second call on the same DataSet does not clear that
                    ' table first.
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is, so the general handler below does not turn it into
            ' an ApplicationException.
            Throw
        Catch ex As Exception
            ' Every other failure, from a SQL error to a closed or Nothing connection, is
            ' rewrapped with the table name and the original message; the original exception stays
            ' reachable through InnerException.
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Loads rows matching every supplied parameter, using equality tests joined by AND. With an
    ''' empty ParamArray no WHERE clause is added and the whole table is loaded.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            ' Collects one condition text per parameter; only parameter names enter the SQL text,
            ' never the values themselves.
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            ' Each parameter name must also be a column name of tblPalletSetup, because the column
            ' is derived from it; a name such as "@Foo" yields "[Foo]", and the server rejects the
            ' unknown column.
            For Each aspParameter In aspParams
                ' This check throws inside the Try, so the general Catch rewraps it, and the
                ' caller sees this message appended to the table error text.
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                ' Trim removes '@' from both ends, so "@PalletSetupBins" becomes the condition
                ' "[PalletSetupBins] = @PalletSetupBins".
                aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
            Next

            ' With the two parameters @PalletSetupSpecies and @PalletSetupDestination, the
            ' statement ends with " WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND
            ' [PalletSetupDestination] = @PalletSetupDestination".
            If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                ' The caller's SqlParameter objects are attached to this command. A SqlParameter
                ' already held by another SqlParameterCollection cannot be added again, so callers
                ' need fresh parameter objects for each call.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Combines the ParamArray equality filter with caller-supplied ordering. The WHERE clause must
    ''' come before ORDER BY, which is why the sort text is appended only after the filter.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
            Next

            ' Conditions are joined with AND only, so a row must match every parameter; there is
            ' no OR form.
            If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")
            ' Appended even when no filter was added, which gives "SELECT ... FROM
            ' [tblPalletSetup] ORDER BY " followed by strOrderBy.
            strSqlStatement &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Works like the ParamArray Fill, except that a parameter whose value is a String is matched
    ''' with LIKE. Callers therefore put wildcards into the value itself; for example, "A%" matches
    ''' text starting with A.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                ' The choice depends on the runtime type of Value. A String gives LIKE, while
                ' numbers, dates, DBNull, or a Value left as Nothing fall to the equality branch,
                ' since TypeOf Nothing Is String is False. A string without wildcards still goes
                ' through LIKE, so a plain value acts much like an equality test.
                If TypeOf aspParameter.Value Is String Then
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] LIKE " & aspParameter.ParameterName)
                Else
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
                End If
            Next

            If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Combines FillLike's LIKE-or-equality filter with caller ordering appended after the WHERE
    ''' clause.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                ' String values select LIKE, and all other values, including Nothing, select
                ' equality, exactly as in FillLike.
                If TypeOf aspParameter.Value Is String Then
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] LIKE " & aspParameter.ParameterName)
                Else
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
                End If
            Next

            If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")
            ' The sort is added after the filter; with no parameters, the statement is the
            ' unfiltered select plus ORDER BY.
            strSqlStatement &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the rows for one species and destination pair, the same pair Delete uses as its key,
    ''' with both values bound as parameters.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletSetupSpecies As Int32, ByVal intPalletSetupDestination As Int32)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                ' AddWithValue infers the SQL type from the Int32 argument, so both parameters are
                ' sent as int values; their names match the placeholders in the statement above.
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Uses the same key filter as the Int32 Fill, with strOrderBy appended verbatim after the
    ''' WHERE clause.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletSetupSpecies As Int32, ByVal intPalletSetupDestination As Int32)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Loads every row inside the caller's transaction. stTransaction must belong to scConnection,
    ''' because a command on a connection with a pending local transaction fails unless it is given
    ''' that transaction.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"

            ' Passing stTransaction lets this read see rows the caller has written but not yet
            ' committed within that same transaction.
            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound variant of the unfiltered sorted fill; strOrderBy is concatenated directly
    ''' after ORDER BY.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound equality filter, built from the ParamArray the same way as in the
    ''' connection-only overload; an empty ParamArray loads all rows.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                ' As elsewhere, "@X" becomes "[X] = @X", and the conditions are joined with AND
                ' below.
                aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
            Next

            If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound equality filter followed by caller ordering, with WHERE placed before
    ''' ORDER BY.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
            Next

            If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")
            strSqlStatement &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound variant of FillLike: String values match with LIKE, and everything else
    ''' matches with equality.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                ' The choice is made per parameter, so one call can mix a LIKE test on a text
                ' column with an equality test on a numeric one.
                If TypeOf aspParameter.Value Is String Then
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] LIKE " & aspParameter.ParameterName)
                Else
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
                End If
            Next

            If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound variant of FillLikeSort; the filter and ordering are built the same way.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As System.Data.DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            For Each aspParameter In aspParams
                If Not aspParameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                If TypeOf aspParameter.Value Is String Then
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] LIKE " & aspParameter.ParameterName)
                Else
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
                End If
            Next

            If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")
            ' The ordering text follows the optional WHERE clause, as SQL grammar requires.
            strSqlStatement &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Transaction-bound variant of the key-pair fill for one species and destination.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal intPalletSetupSpecies As Int32, ByVal intPalletSetupDestination As Int32)

        Try
            Dim strSqlStatement As String = _
                "SELECT " & _
                    "[PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

#Region "Delete Functions"

    ''' <summary>
    ''' Deletes the rows for one species and destination pair. It uses its own connection built from
    ''' g_strConnectionString, so it cannot join a caller's transaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal intPalletSetupSpecies As Int32, ByVal intPalletSetupDestination As Int32)

        Try
            Dim strSqlStatement As String = _
                    "DELETE FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            ' The connection opened here is disposed by the Using block even if the command
            ' throws; the explicit Close below runs only on success.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                    scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                    scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                    ' The affected-row count is not checked, so a pair with no matching rows
                    ' completes without error.
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            ' Delete failures carry the Delete prefix in their message, which distinguishes them
            ' from fill errors.
            Throw New System.ApplicationException("clsDbtblPalletSetup.Delete: Error deleting data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes rows matching every supplied parameter by equality. With an empty ParamArray no
    ''' WHERE clause is built and the statement deletes every row of tblPalletSetup, so callers who
    ''' mean to filter must pass at least one parameter.
    ''' </summary>
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlClient.SqlParameter)

        Try
            Dim strSqlStatement As String = _
                    "DELETE FROM [tblPalletSetup]"
            Dim aspParameters As New List(Of String)
            Dim aspParameter As SqlClient.SqlParameter

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened before the parameter names are checked, so a bad name
                ' throws while the connection is already open; the Using block still disposes it.
                scConnection.Open()

                For Each aspParameter In aspParams
                    If Not aspParameter.ParameterName.StartsWith("@") Then _
                        Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParameter.ParameterName)
                    ' Each "@Name" becomes "[Name] = @Name", exactly as in the ParamArray fills.
                    aspParameters.Add("[" & aspParameter.ParameterName.Trim("@"c) & "] = " & aspParameter.ParameterName)
                Next

                If aspParameters.Count > 0 Then strSqlStatement &= " WHERE " & Join(aspParameters.ToArray, " AND ")

                Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                    ' The parameter objects join this command's collection and cannot be attached
                    ' to another command's collection at the same time.
                    scCommand.Parameters.AddRange(aspParams)
                    scCommand.ExecuteNonQuery()
                End Using

                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Delete: Error deleting data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the key pair's rows on a caller-supplied connection, which must already be open
    ''' because ExecuteNonQuery does not open it. Having no transaction argument, this overload
    ''' cannot run on a connection with a pending local transaction.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletSetupSpecies As Int32, ByVal intPalletSetupDestination As Int32)

        Try
            Dim strSqlStatement As String = _
                    "DELETE FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"

            Using scCommand As New SqlClient.SqlCommand(strSqlStatement, scConnection)
                scCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                ' The affected-row count is discarded, so deleting a pair that does not exist
                ' completes silently.
                scCommand.ExecuteNonQuery()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblPalletSetup.Delete: Error deleting data from table ""tblPalletSetup"": " & ex.Message, ex)
        End Try

    End Sub

#End Region

End Class
