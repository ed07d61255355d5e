Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblDestination
  Inherits System.Object

#Region " Public Methods "
    ''' <summary>
    ''' Returns a data table for the destination information for the parameters set in a particular order.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which to sort the data values in the data table.</param>
    ''' <param name="aspParams">An optional array of SqlParameter objects to filter the data returned. Can be omitted or set to Nothing to return all data.</param>
    ''' <returns>
    ''' Returns a "clsDttblDestination" data table containing the retrieved results. 
    ''' This table will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDttblDestination

        ' The sort order is checked first, so a bad one fails before a connection is opened. Each
        ' parameter becomes an equality test on the column named by its parameter name without the
        ' '@'; for example, "@DestinationName" gives "[DestinationName] = @DestinationName". Trim
        ' removes '@' from both ends of the name. All the tests are joined with AND, so a row must
        ' match every one of them. Omitting the parameters passes an empty array, so no WHERE
        ' clause is added and every row is returned in the given order. The parameters are added
        ' to this command's collection, and SqlClient refuses a parameter already held by another
        ' command's collection. Each call therefore needs new parameter objects.
        Try

            If (aspParams Is Nothing) Then aspParams = New SqlParameter() {}

            ' Build the sort order from the columns of the table.
            strOrderBy = BuildOrderBy(strOrderBy)

            ' Initialise the where statement for parameters.
            Dim strWhereStatement As List(Of String) = New List(Of String)

            ' Initialise the SQL string to its default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' For each parameter that is being searches on.
            For Each sppParameter As SqlParameter In aspParams

                ' Check the name of the SQL parameter.
                If (Not sppParameter.ParameterName.StartsWith("@")) Then

                    ' Throw a new application exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sppParameter.ParameterName)

                End If

                ' Add the parameter to a where statement for querying.
                strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & sppParameter.ParameterName)

            Next

            ' If there is a where statement.
            If (strWhereStatement.Count > 0) Then

                ' Append the where statement to the initial select statement.
                strSQL &= " WHERE " & Join(strWhereStatement.ToArray, " AND ")

            End If

            ' Append the order by the details.
            strSQL &= " ORDER BY " & strOrderBy

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add the parameters to the command
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data table in memory for the details.
                        GetDataTableSort = New clsDttblDestination()

                        ' Fill that instance of the data table.
                        dtaAdapter.Fill(GetDataTableSort)

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Rethrowing as is keeps a thread abort from being wrapped in an ApplicationException.
            ' The runtime would raise it again at the end of the handler in any case.
            Throw

        Catch eException As Exception

            ' Every other failure reaches the caller as one ApplicationException with the original
            ' as its inner exception. This includes the '@' check, an invalid sort order and any
            ' SqlException. The message names GetDataTable for all of the data-table overloads.
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a data table for the destination information matching the parameters set, comparing text values with LIKE.
    ''' </summary>
    ''' <param name="aspParams">An optional array of SqlParameter objects to filter the data returned. Can be omitted or set to Nothing to return all data.</param>
    ''' <returns>
    ''' Returns a "clsDttblDestination" data table containing the retrieved results. 
    ''' This table will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlParameter) As clsDttblDestination

        ' Only parameters whose Value is a String are compared with LIKE. Any other value,
        ' including Nothing and DBNull, is compared with =. The caller supplies the wildcards: a
        ' value of "Ha%" for "@DestinationName" matches names starting "Ha". A value without '%'
        ' or '_' matches much as equality would. A DBNull value compared with = matches no row
        ' under SQL Server's default ANSI_NULLS setting. No ORDER BY is added, so the rows come
        ' back in whatever order the server returns them.
        Try

            ' A filter array of Nothing means no filters.
            If (aspParams Is Nothing) Then aspParams = New SqlParameter() {}

            ' Initialise the where statement for parameters.
            Dim strWhereStatement As List(Of String) = New List(Of String)

            ' Initialise the SQL string to its default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' For each parameter that is being searches on.
            For Each sppParameter As SqlParameter In aspParams

                ' Check the name of the SQL parameter.
                If (Not sppParameter.ParameterName.StartsWith("@")) Then

                    ' Throw a new application exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sppParameter.ParameterName)

                End If

                ' If the parameter value is text.
                If (TypeOf sppParameter.Value Is String) Then

                    ' Add the parameter to a where statement for pattern matching.
                    strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sppParameter.ParameterName)

                Else

                    ' Add the parameter to a where statement for querying.
                    strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & sppParameter.ParameterName)

                End If

            Next

            ' If there is a where statement.
            If (strWhereStatement.Count > 0) Then

                ' Append the where statement to the initial select statement.
                strSQL &= " WHERE " & Join(strWhereStatement.ToArray, " AND ")

            End If

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add the parameters to the command
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data table in memory for the details.
                        GetDataTableLike = New clsDttblDestination()

                        ' Fill that instance of the data table.
                        dtaAdapter.Fill(GetDataTableLike)

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' Wrapping gives callers a single exception type to catch, whatever failed inside.
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a data table for the destination information matching the parameters set, comparing text values with LIKE, in a particular order.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which to sort the data values in the data table.</param>
    ''' <param name="aspParams">An optional array of SqlParameter objects to filter the data returned. Can be omitted or set to Nothing to return all data.</param>
    ''' <returns>
    ''' Returns a "clsDttblDestination" data table containing the retrieved results. 
    ''' This table will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDttblDestination

        ' This combines the LIKE rule of GetDataTableLike with the ORDER BY of GetDataTableSort.
        ' The sort order is checked before the parameters are read. So when both the sort order
        ' and a parameter name are wrong, the sort order error is the one reported. The WHERE
        ' clause is appended before ORDER BY, as SQL requires.
        Try

            ' A filter array of Nothing means no filters.
            If (aspParams Is Nothing) Then aspParams = New SqlParameter() {}

            ' Build the sort order from the columns of the table.
            strOrderBy = BuildOrderBy(strOrderBy)

            ' Initialise the where statement for parameters.
            Dim strWhereStatement As List(Of String) = New List(Of String)

            ' Initialise the SQL string to its default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' For each parameter that is being searches on.
            For Each sppParameter As SqlParameter In aspParams

                ' Check the name of the SQL parameter.
                If (Not sppParameter.ParameterName.StartsWith("@")) Then

                    ' Throw a new application exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sppParameter.ParameterName)

                End If

                ' If the parameter value is text.
                If (TypeOf sppParameter.Value Is String) Then

                    ' Add the parameter to a where statement for pattern matching.
                    strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sppParameter.ParameterName)

                Else

                    ' Add the parameter to a where statement for querying.
                    strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & sppParameter.ParameterName)

                End If

            Next

            ' If there is a where statement.
            If (strWhereStatement.Count > 0) Then

                ' Append the where statement to the initial select statement.
                strSQL &= " WHERE " & Join(strWhereStatement.ToArray, " AND ")

            End If

            ' Append the order by the details.
            strSQL &= " ORDER BY " & strOrderBy

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add the parameters to the command
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data table in memory for the details.
                        GetDataTableLikeSort = New clsDttblDestination()

                        ' Fill that instance of the data table.
                        dtaAdapter.Fill(GetDataTableLikeSort)

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' The inner exception keeps the original error and its stack trace.
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a data table for the destination information for the ID set.
    ''' </summary>
    ''' <param name="intDestinationID">Used as the "DestinationID" to filter the destination information returned.</param>
    ''' <returns>
    ''' Returns a "clsDttblDestination" data table containing the retrieved results. 
    ''' This table will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataTable(ByVal intDestinationID As Integer) As clsDttblDestination

        ' The ID is sent as a parameter, and AddWithValue infers SqlDbType.Int from the Integer.
        ' An ID with no matching row returns an empty table, not Nothing and not an error.
        Try

            ' Initialise the SQL and parameter strings to their default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add parameters to search for the data.
                    cmdSelect.Parameters.AddWithValue("@DestinationID", intDestinationID)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data table in memory for the details.
                        GetDataTable = New clsDttblDestination()

                        ' Fill that instance of the data table.
                        dtaAdapter.Fill(GetDataTable)

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' Connection and query errors both arrive here and are wrapped the same way.
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a data table for the destination information for the ID set in a particular order.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which to sort the data values in the data table.</param>
    ''' <param name="intDestinationID">Used as the "DestinationID" to filter the destination information returned.</param>
    ''' <returns>
    ''' Returns a "clsDttblDestination" data table containing the retrieved results. 
    ''' This table will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal intDestinationID As Integer) As clsDttblDestination

        ' Only the ORDER BY text built by BuildOrderBy is joined into the SQL string; the ID stays
        ' a parameter. The sort only changes the result when more than one row carries the same
        ' ID. A call such as GetDataTableSort("DestinationName", 5) binds here rather than to the
        ' ParamArray overload, because 5 is an Integer and not a SqlParameter.
        Try

            ' Build the sort order from the columns of the table.
            strOrderBy = BuildOrderBy(strOrderBy)

            ' Initialise the SQL and parameter strings to their default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID ORDER BY " & strOrderBy

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add parameters to search for the data.
                    cmdSelect.Parameters.AddWithValue("@DestinationID", intDestinationID)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data table in memory for the details.
                        GetDataTableSort = New clsDttblDestination()

                        ' Fill that instance of the data table.
                        dtaAdapter.Fill(GetDataTableSort)

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' An invalid sort order also ends up here, wrapped a second time.
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set for the destination information.
    ''' </summary>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved results. 
    ''' This data set will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataSet() As clsDstblDestination

        ' There is no filter and no ORDER BY, so every row is read in server order. A call with no
        ' arguments binds to this overload rather than the ParamArray one, because Visual Basic
        ' prefers the candidate that needs no ParamArray expansion. Fill is given the name
        ' "tblDestination", so the rows land in the data set's table of that name. A name matching
        ' no existing table would make Fill add a new untyped table instead.
        Try

            ' Initialise the SQL and parameter strings to their default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetDataSet = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetDataSet, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' The message names GetDataSet for all of the data-set overloads.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set for the destination information in a particular order.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which to sort the data values in the data set.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved results. 
    ''' This data set will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblDestination

        ' A call with only a sort order binds here rather than to the ParamArray overload, by the
        ' same preference for a candidate without ParamArray expansion. The sort order is checked
        ' before the connection is opened.
        Try

            ' Build the sort order from the columns of the table.
            strOrderBy = BuildOrderBy(strOrderBy)

            ' Initialise the SQL and parameter strings to their default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] ORDER BY " & strOrderBy

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetDataSetSort = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetDataSetSort, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' An invalid sort order reaches the caller wrapped in this exception.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set for the destination information.
    ''' </summary>
    ''' <param name="aspParams">An optional array of SqlParameter objects to filter the data returned. Can be omitted or set to Nothing to return all data.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved results. 
    ''' This data set will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        ' Equality filters only: each "@Name" parameter becomes "[Name] = @Name", and the tests
        ' are joined with AND. This overload is reached only when parameters, or an explicit
        ' array, are passed. An explicit empty array reads every row, as the parameterless
        ' overload does. Each call needs new parameter objects, because they are added to this
        ' command's collection.
        Try

            If (aspParams Is Nothing) Then aspParams = New SqlParameter() {}

            ' Initialise the where statement for parameters.
            Dim strWhereStatement As List(Of String) = New List(Of String)

            ' Initialise the SQL string to its default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' For each parameter that is being searches on.
            For Each sppParameter As SqlParameter In aspParams

                ' Check the name of the SQL parameter.
                If (Not sppParameter.ParameterName.StartsWith("@")) Then

                    ' Throw a new application exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sppParameter.ParameterName)

                End If

                ' Add the parameter to a where statement for querying.
                strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & sppParameter.ParameterName)

            Next

            ' If there is a where statement.
            If (strWhereStatement.Count > 0) Then

                ' Append the where statement to the initial select statement.
                strSQL &= " WHERE " & Join(strWhereStatement.ToArray, " AND ")

            End If

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add the parameters to the command
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetDataSet = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetDataSet, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using

        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' A parameter name without its '@' is reported through this wrapper as well.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set for the destination information in a particular order.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which to sort the data values in the data set.</param>
    ''' <param name="aspParams">An optional array of SqlParameter objects to filter the data returned. Can be omitted or set to Nothing to return all data.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved results. 
    ''' This data set will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        ' The sort order is checked first, then the equality filters are built, and ORDER BY is
        ' appended after any WHERE clause. For example, "@DestinationLocal" with the sort order
        ' "DestinationName" gives "... WHERE [DestinationLocal] = @DestinationLocal ORDER BY
        ' [DestinationName]".
        Try

            If (aspParams Is Nothing) Then aspParams = New SqlParameter() {}

            ' Build the sort order from the columns of the table.
            strOrderBy = BuildOrderBy(strOrderBy)

            ' Initialise the where statement for parameters.
            Dim strWhereStatement As List(Of String) = New List(Of String)

            ' Initialise the SQL string to its default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' For each parameter that is being searches on.
            For Each sppParameter As SqlParameter In aspParams

                ' Check the name of the SQL parameter.
                If (Not sppParameter.ParameterName.StartsWith("@")) Then

                    ' Throw a new application exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sppParameter.ParameterName)

                End If

                ' Add the parameter to a where statement for querying.
                strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & sppParameter.ParameterName)

            Next

            ' If there is a where statement.
            If (strWhereStatement.Count > 0) Then

                ' Append the where statement to the initial select statement.
                strSQL &= " WHERE " & Join(strWhereStatement.ToArray, " AND ")

            End If

            ' Append the order by the details.
            strSQL &= " ORDER BY " & strOrderBy

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add the parameters to the command
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetDataSetSort = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetDataSetSort, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using

        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' All failures, including validation, reach the caller as ApplicationException.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set for the destination information matching the parameters set, comparing text values with LIKE.
    ''' </summary>
    ''' <param name="aspParams">An optional array of SqlParameter objects to filter the data returned. Can be omitted or set to Nothing to return all data.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved results. 
    ''' This data set will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        ' String values are compared with LIKE, and the caller supplies the wildcards. All other
        ' values are compared with =, and a DBNull value matches no row under the default
        ' ANSI_NULLS setting. No ORDER BY is added.
        Try

            ' A filter array of Nothing means no filters.
            If (aspParams Is Nothing) Then aspParams = New SqlParameter() {}

            ' Initialise the where statement for parameters.
            Dim strWhereStatement As List(Of String) = New List(Of String)

            ' Initialise the SQL string to its default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' For each parameter that is being searches on.
            For Each sppParameter As SqlParameter In aspParams

                ' Check the name of the SQL parameter.
                If (Not sppParameter.ParameterName.StartsWith("@")) Then

                    ' Throw a new application exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sppParameter.ParameterName)

                End If

                ' If the parameter value is text.
                If (TypeOf sppParameter.Value Is String) Then

                    ' Add the parameter to a where statement for pattern matching.
                    strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sppParameter.ParameterName)

                Else

                    ' Add the parameter to a where statement for querying.
                    strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & sppParameter.ParameterName)

                End If

            Next

            ' If there is a where statement.
            If (strWhereStatement.Count > 0) Then

                ' Append the where statement to the initial select statement.
                strSQL &= " WHERE " & Join(strWhereStatement.ToArray, " AND ")

            End If

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add the parameters to the command
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetDataSetLike = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetDataSetLike, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using

        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' The original error is kept as the inner exception.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set for the destination information matching the parameters set, comparing text values with LIKE, in a particular order.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which to sort the data values in the data set.</param>
    ''' <param name="aspParams">An optional array of SqlParameter objects to filter the data returned. Can be omitted or set to Nothing to return all data.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved results. 
    ''' This data set will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        ' This combines the LIKE filters with a checked ORDER BY. A bad sort order fails before
        ' the parameters are read and before a connection is opened. Each call needs new parameter
        ' objects, because they are added to this command's collection.
        Try

            If (aspParams Is Nothing) Then aspParams = New SqlParameter() {}

            ' Build the sort order from the columns of the table.
            strOrderBy = BuildOrderBy(strOrderBy)

            ' Initialise the where statement for parameters.
            Dim strWhereStatement As List(Of String) = New List(Of String)

            ' Initialise the SQL string to its default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' For each parameter that is being searches on.
            For Each sppParameter As SqlParameter In aspParams

                ' Check the name of the SQL parameter.
                If (Not sppParameter.ParameterName.StartsWith("@")) Then

                    ' Throw a new application exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sppParameter.ParameterName)

                End If

                ' If the parameter value is text.
                If (TypeOf sppParameter.Value Is String) Then

                    ' Add the parameter to a where statement for pattern matching.
                    strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & sppParameter.ParameterName)

                Else

                    ' Add the parameter to a where statement for querying.
                    strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & sppParameter.ParameterName)

                End If

            Next

            ' If there is a where statement.
            If (strWhereStatement.Count > 0) Then

                ' Append the where statement to the initial select statement.
                strSQL &= " WHERE " & Join(strWhereStatement.ToArray, " AND ")

            End If

            ' Append the order by the details.
            strSQL &= " ORDER BY " & strOrderBy

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add the parameters to the command
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetDataSetLikeSort = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetDataSetLikeSort, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using

        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' The original error is kept as the inner exception.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set for the destination information for the ID set.
    ''' </summary>
    ''' <param name="intDestinationID">Used as the "DestinationID" to filter the destination information returned.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved results. 
    ''' This data set will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataSet(ByVal intDestinationID As Integer) As clsDstblDestination

        ' A call with one Integer binds here. The ID is sent as an Int parameter, and an ID with
        ' no matching row leaves the table in the returned data set empty.
        Try

            ' Initialise the SQL and parameter strings to their default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add a parameter to search for the data.
                    cmdSelect.Parameters.AddWithValue("@DestinationID", intDestinationID)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetDataSet = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetDataSet, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' The original error is kept as the inner exception.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set for the destination information for the ID set in a particular order.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which to sort the data values in the data set.</param>
    ''' <param name="intDestinationID">Used as the "DestinationID" to filter the destination information returned.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved results. 
    ''' This data set will be empty should no results have been returned.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intDestinationID As Integer) As clsDstblDestination

        ' Only the checked ORDER BY text is joined into the SQL, and the ID stays a parameter. The
        ' sort only changes the result when more than one row carries the same ID.
        Try

            ' Build the sort order from the columns of the table.
            strOrderBy = BuildOrderBy(strOrderBy)

            ' Initialise the SQL and parameter strings to their default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID ORDER BY " & strOrderBy

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add a parameter to search for the data.
                    cmdSelect.Parameters.AddWithValue("@DestinationID", intDestinationID)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetDataSetSort = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetDataSetSort, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' An invalid sort order is wrapped here with the other failures.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set holding the destination record for the ID set.
    ''' </summary>
    ''' <param name="intDestinationID">Used as the "DestinationID" to find the destination record.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved record. 
    ''' This data set will be empty should no record have been found.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetRecord(ByVal intDestinationID As Integer) As clsDstblDestination

        ' This runs the same query as GetDataSet(Integer). The caller reads the row from the data
        ' set's "tblDestination" table, and finds that table empty when the ID matches no row.
        Try

            ' Initialise the SQL and parameter strings to their default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add a parameter to search for the data.
                    cmdSelect.Parameters.AddWithValue("@DestinationID", intDestinationID)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetRecord = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetRecord, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using


        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' The message names GetRecord, so failures here can be told apart from the GetDataSet
            ' overloads.
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

    ''' <summary>
    ''' Returns a typed data set holding the destination records matching the parameters set.
    ''' </summary>
    ''' <param name="aspParams">An optional array of SqlParameter objects to filter the data returned. Can be omitted or set to Nothing to return all data.</param>
    ''' <returns>
    ''' Returns a "clsDstblDestination" data set containing the retrieved records. 
    ''' This data set will be empty should no record have been found.
    ''' </returns>
    ''' <exception cref="ApplicationException">Thrown when an error occurs while connecting to, or retrieving data from, the database.</exception>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        ' This returns every row that matches all of the equality filters, which may be more than
        ' one row. With an empty array it returns every row in the table. Each call needs new
        ' parameter objects, because they are added to this command's collection.
        Try

            If (aspParams Is Nothing) Then aspParams = New SqlParameter() {}

            ' Initialise the where statement for parameters.
            Dim strWhereStatement As List(Of String) = New List(Of String)

            ' Initialise the SQL string to its default values.
            Dim strSQL As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            ' For each parameter that is being searches on.
            For Each sppParameter As SqlParameter In aspParams

                ' Check the name of the SQL parameter.
                If (Not sppParameter.ParameterName.StartsWith("@")) Then

                    ' Throw a new application exception.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sppParameter.ParameterName)

                End If

                ' Add the parameter to a where statement for querying.
                strWhereStatement.Add("[" & sppParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & sppParameter.ParameterName)

            Next

            ' If there is a where statement.
            If (strWhereStatement.Count > 0) Then

                ' Append the where statement to the initial select statement.
                strSQL &= " WHERE " & Join(strWhereStatement.ToArray, " AND ")

            End If

            ' Open a database connection.
            Using cnnOpen As New SqlConnection(g_strConnectionString)

                ' Open the database connection.
                cnnOpen.Open()

                ' Create a new database command.
                Using cmdSelect As SqlCommand = New SqlCommand(strSQL, cnnOpen)

                    ' Add the parameters to the command
                    cmdSelect.Parameters.AddRange(aspParams)

                    ' Create a new database data adapter based on the database command.
                    Using dtaAdapter As SqlDataAdapter = New SqlDataAdapter(cmdSelect)

                        ' Create a new data set in memory for the details.
                        GetRecord = New clsDstblDestination()

                        ' Fill that instance of the data set.
                        dtaAdapter.Fill(GetRecord, "tblDestination")

                    End Using

                End Using

                ' Close the database connection.
                cnnOpen.Close()

            End Using

        Catch eThreadAbortException As System.Threading.ThreadAbortException

            ' Thread aborts pass through without being wrapped.
            Throw

        Catch eException As Exception

            ' A parameter name without its '@' is reported through this wrapper as well.
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & eException.Message, eException)

        End Try

    End Function

#End Region

#Region " Private Methods "
    ''' <summary>
    ''' The columns of the "tblDestination" table that the data can be sorted by.
    ''' </summary>
    Private Shared ReadOnly s_astrSortColumns() As String = {"DestinationID", "DestinationName", "DestinationLocal", "DestinationStock", "SSMA_TimeStamp", "DestinationWeightResolution"}

    ''' <summary>
    ''' Builds an ORDER BY list from a comma separated list of column names, each optionally followed by ASC or DESC.
    ''' </summary>
    ''' <param name="strOrderBy">The order in which to sort the data values.</param>
    ''' <returns>The sort order with each column name quoted.</returns>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String

        ' Terms are collected and joined only after all of them pass the checks. One bad term
        ' rejects the whole sort order, and no partial ORDER BY is ever returned.
        Dim lstTerms As List(Of String) = New List(Of String)

        ' Each comma separated term is checked on its own. An empty or blank sort order gives one
        ' empty term, and so does a trailing comma; both are rejected below. A sort order of
        ' Nothing fails here on Split with a NullReferenceException, which the caller's Try block
        ' wraps.
        For Each strTerm As String In strOrderBy.Split(","c)

            ' Spaces, tabs and line breaks all count as separators, and runs of them collapse. So
            ' "DestinationName   desc" splits into exactly two parts, and a blank term splits into
            ' none.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)

            ' A term must be a column name alone, or a column name followed by one direction word.
            ' A third word, or any expression containing spaces, is refused.
            If (astrParts.Length < 1 OrElse astrParts.Length > 2) Then
                ' This is raised inside the public method's Try block. The caller therefore
                ' receives it wrapped in a second ApplicationException whose message ends with
                ' this text.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' An empty direction leaves the column to SQL Server's default order, which is
            ' ascending.
            Dim strDirection As String = ""

            If (astrParts.Length = 2) Then
                ' The direction word is compared without regard to case, so "desc", "Desc" and
                ' "DESC" are all accepted.
                If (String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase)) Then
                    ' The leading space separates the direction from the bracketed column once
                    ' they are joined. The word is written in upper case whatever case the caller
                    ' used.
                    strDirection = " " & astrParts(1).ToUpperInvariant()
                Else
                    ' Any second word other than ASC or DESC is refused, so no other clause can
                    ' follow a column name.
                    Throw New ApplicationException("Invalid sort order: " & strOrderBy)
                End If
            End If

            ' Brackets are removed wherever they appear, so "[DestinationName]" and
            ' "DestinationName" give the same column. The name is quoted again from the list when
            ' the term is written out.
            Dim strColumn As String = astrParts(0).Replace("[", "").Replace("]", "")

            ' A "tblDestination." prefix, matched in any case, is stripped. For example,
            ' "[tblDestination].[DestinationID]" becomes "DestinationID". Any other prefix stays
            ' on the name and fails the lookup below.
            If (strColumn.StartsWith("tblDestination.", StringComparison.OrdinalIgnoreCase)) Then
                ' Only the first prefix is removed. "tblDestination.tblDestination.DestinationID"
                ' keeps one prefix and is then refused.
                strColumn = strColumn.Substring("tblDestination.".Length)
            End If

            ' The lookup ignores case, so "destinationid" finds "DestinationID". A result of -1
            ' means the name is not one of the table's columns.
            Dim intIndex As Integer = Array.FindIndex(s_astrSortColumns, Function(strName As String) String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase))

            If (intIndex < 0) Then
                ' An unknown column stops the whole call before any database connection is opened.
                Throw New ApplicationException("Invalid sort order: " & strOrderBy)
            End If

            ' The name written out is taken from s_astrSortColumns, not from the caller's text. So
            ' only the listed column names, in their listed casing, can reach the SQL string.
            ' Repeated columns are passed through as given and are not removed here.
            lstTerms.Add("[" & s_astrSortColumns(intIndex) & "]" & strDirection)

        Next

        ' Worked example: "destinationname desc, [tblDestination].[DestinationID]" becomes
        ' "[DestinationName] DESC, [DestinationID]", which the callers place after " ORDER BY ".
        Return Join(lstTerms.ToArray, ", ")

    End Function
#End Region

End Class
