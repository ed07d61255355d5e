Imports Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblDestination

#Region "Performs a query and retrieves a single record into a data row or the data set"

    ''' <summary>
    ''' Queries the data source for the specified <paramref name="aspParams"/> criteria and returns
    ''' a strongly-typed data set filled with the data that is retrieved. For string parameters passed in,
    ''' this method performs LIKE comparisons. This method should only be used for complex SELECTs where the
    ''' default SELECT implemented by this partial class is not sufficient. No other validation is performed
    ''' on this code prior to its execution. The calling code is responsible for all validation.
    ''' </summary>
    ''' <param name="aspParams">List of name/value pairs for SqlParameters where the Name is the SelectByName
    ''' and the Value is the Value to filter on. Example: New SqlParameter("@MyFilter", "My Value")</param>
    ''' <returns>strongly-typed data set with retrieved data</returns>
    Friend Shared Function GetRecordLike(ParamArray aspParams As SqlClient.SqlParameter()) As clsDstblDestination

        ' Unlike the other members, this one opens and closes its own connection from
        ' g_strConnectionString, so the caller supplies no connection. An empty parameter list
        ' leaves the WHERE clause out and returns every row of tblDestination.
        Try

            Dim strSqlCmdText As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            'Build the SQL
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Add WHERE clauses for each of the parameters passed in
            For Each spParam In aspParams
                ' Each parameter name doubles as the column name, so it must be "@" followed by a
                ' column of tblDestination. Trim removes every leading and trailing "@", so
                ' "@DestinationName" filters on [DestinationName]. A name without the leading "@"
                ' is rejected here, before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Only String values get LIKE; numbers, dates and DBNull fall through to "=". The
                ' caller must put any % or _ wildcards into the value itself. A string with no
                ' wildcard characters matches only the whole value.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Under the default ANSI_NULLS setting, comparing a column with DBNull using
                    ' "=" matches no rows.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            ' Criteria are joined with AND, so a row must meet all of them. Two parameters with
            ' the same name would declare the same variable twice, which the server rejects.
            If lstWhere.Count > 0 Then
                strSqlCmdText &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            'Run the query and fill the dataset of the calling routine.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)
                    ' The parameter objects themselves join this command's collection. A
                    ' SqlParameter can belong to only one collection at a time, so pass new
                    ' parameter objects to each call rather than reusing ones from another
                    ' command.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)
                        ' A new data set is created on every call, so results never merge with
                        ' those of an earlier call.
                        GetRecordLike = New clsDstblDestination
                        ' The table name routes the rows into the typed set's tblDestination
                        ' table. Without it the adapter would fill a table named "Table".
                        sdaAdapter.Fill(GetRecordLike, "tblDestination")
                    End Using
                End Using
                ' Dispose at End Using also closes the connection, including when Fill throws, so
                ' this call only covers the success path.
                scConnection.Close()
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown as is so callers see the abort itself rather than an ApplicationException
            ' wrapper.
            Throw
        Catch ex As Exception
            ' Every other failure, including the parameter name check above, is wrapped with the
            ' table name in the message, and the original is kept as InnerException.
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function
    ''' <summary>
    ''' Queries the data source and returns a strongly-typed data row with the first record that is retrieved.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <returns>Strongly-typed data row with retrieved data</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDrtblDestination

        ' Reads the whole table and keeps only its first row. With no ORDER BY the server
        ' guarantees no row order, so which row comes first is not defined when the table holds
        ' more than one.
        Try
            ' Stays Nothing when the query returns no rows, so callers must check for Nothing.
            GetDataRow = Nothing

            'Build the SQL
            Dim strSqlCmdText As String
            ' This six-column list repeats word for word in every query of this class and must
            ' match the columns of the typed table. A change here needs the same change in every
            ' other query.
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)

                ' Fill opens a closed connection and closes it again afterwards, and leaves an
                ' open connection open. The connection is neither closed nor disposed here, so the
                ' caller keeps ownership of it.
                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    Using dtResult As New clsDttblDestination
                        'Fill the typed data table with the result of the query
                        sdaAdapter.Fill(dtResult)

                        ' Rows(0) is read only after this count check; on an empty result it would
                        ' throw.
                        If dtResult.Rows.Count > 0 Then
                            GetDataRow = CType(dtResult.Rows(0), clsDrtblDestination)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source for the specified <paramref name="aspParams"/> criteria and returns a
    ''' strongly-typed data row filled with the data that is retrieved. If more than one row is
    ''' returned from the query, only the first row is returned. This method should only be used for complex
    ''' SELECT statements where the standard SELECT in this partial class is insufficient. No other validation
    ''' is performed on this code prior to its execution. The calling code is responsible for all validation.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="aspParams">List of name/value pairs for SqlParameters where the Name is the SelectByName
    ''' and the Value is the Value to filter on. Example: New SqlParameter("@MyFilter", "My Value")</param>
    ''' <returns>Strongly-typed data row with retrieved data</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblDestination

        ' Same exact-match filter as the GetDataTable overload with parameters, but it returns
        ' only the first row, or Nothing if none match. Every value, strings included, is compared
        ' with "=", never LIKE.
        Try
            GetDataRow = Nothing

            'Build the SQL
            Dim strSqlCmdText As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Add WHERE clauses for each of the parameters passed in
            For Each spParam In aspParams
                ' Parameter names map to columns as in GetRecordLike, so "@DestinationID" filters
                ' on [DestinationID].
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSqlCmdText &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)
                ' From here these parameter objects belong to this command's collection and cannot
                ' be added to another command.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    Using dtResult As New clsDttblDestination
                        'Fill the typed data table with the result of the query
                        sdaAdapter.Fill(dtResult)

                        ' Without an ORDER BY, when several rows match, which one is first is not
                        ' defined.
                        If dtResult.Rows.Count > 0 Then
                            GetDataRow = CType(dtResult.Rows(0), clsDrtblDestination)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source for the specified <paramref name="aspParams"/> criteria and returns a
    ''' strongly-typed data row filled with the data that is retrieved. For string parameters passed in,
    ''' this method performs LIKE comparisons. If more than one row is returned from the query, only the
    ''' first row is returned. This method should only be used for complex SELECT statements where the
    ''' standard SELECT in this partial class is insufficient. No other validation is performed on this code
    ''' prior to its execution. The calling code is responsible for all validation.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="aspParams">List of name/value pairs for SqlParameters where the Name is the SelectByName
    ''' and the Value is the Value to filter on. Example: New SqlParameter("@MyFilter", "My Value")</param>
    ''' <returns>Strongly-typed data row with retrieved data</returns>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblDestination

        ' LIKE variant of GetDataRow. String values are matched as patterns, other values with
        ' "=". Only the first matching row is returned, and with no ORDER BY which row that is is
        ' not defined.
        Try
            GetDataRowLike = Nothing

            'Build the SQL
            Dim strSqlCmdText As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Add WHERE clauses for each of the parameters passed in
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A pattern such as "%Bay%" can match many rows, but only one of them comes back
                ' from this method.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSqlCmdText &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    Using dtResult As New clsDttblDestination
                        'Fill the typed data table with the result of the query
                        sdaAdapter.Fill(dtResult)

                        ' No match leaves the result as Nothing, not an empty row.
                        If dtResult.Rows.Count > 0 Then
                            GetDataRowLike = CType(dtResult.Rows(0), clsDrtblDestination)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source for the specified primary key value and returns a strongly-typed data row
    ''' with the data that is retrieved.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="intDestinationID">Value in primary key field to filter on.</param>
    ''' <returns>Strongly-typed data row with retrieved data</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal intDestinationID As Integer) As clsDrtblDestination

        ' Returns the first row with the given DestinationID, or Nothing when no row has that
        ' value.
        Try
            GetDataRow = Nothing

            'Build the SQL
            Dim strSqlCmdText As String
            ' The key is passed as a parameter, never concatenated into the text. AddWithValue
            ' with an Integer sends it as SQL int.
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)

                'Add the parameter used to filter on the primary key
                scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    Using dtResult As New clsDttblDestination
                        'Fill the typed data table with the result of the query
                        sdaAdapter.Fill(dtResult)

                        If dtResult.Rows.Count > 0 Then
                            GetDataRow = CType(dtResult.Rows(0), clsDrtblDestination)
                        End If

                    End Using

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

#End Region

#Region "Performs a query and retrieves multiple records into a data table, data set or array"

    ''' <summary>
    ''' Queries the data source to retrieve all data and returns a strongly-typed data table object
    ''' filled with the data that is retrieved.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <returns>Strongly-typed data table filled with retrieved data</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDttblDestination

        ' Returns every row of tblDestination. An empty table gives an empty typed table, never
        ' Nothing.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Create a command instance that retrieves all of the data in the table.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    GetDataTable = New clsDttblDestination
                    'Fill the typed data table with the result of the query
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source to retrieve all data sorted by <paramref name="strOrderBy"/> and returns a
    ''' strongly-typed data table object filled with the data that is retrieved.
    ''' </summary>
    ''' <param name="strOrderBy">Column list for the ORDER BY clause.</param>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <returns>Strongly-typed data table filled with retrieved data</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDttblDestination

        ' The order string is placed directly into the SQL text, so it goes through the character
        ' check first.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            ' Only word characters, whitespace, square brackets, commas and periods pass.
            ' "[DestinationName] DESC, DestinationID" is accepted, while "LEN(DestinationName)" is
            ' rejected for its parentheses. Nothing or an empty string passes the check and sorts
            ' by [DestinationID].
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[DestinationID]", strOrderBy)

            'Create a command instance that retrieves all of the data in the table.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    GetDataTableSort = New clsDttblDestination
                    'Fill the typed data table with the result of the query
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source for the specified <paramref name="aspParams"/> criteria and returns a
    ''' strongly-typed data table object filled with the data that is retrieved.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="aspParams">List of name/value pairs for SqlParameters where the Name is the SelectByName
    ''' and the Value is the Value to filter on. Example: New SqlParameter("@MyFilter", "My Value")</param>
    ''' <returns>Strongly-typed data table filled with retrieved data</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblDestination

        ' Exact-match filter: every value, strings included, is compared with "=". With no
        ' parameters it returns the whole table.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Add WHERE clauses for each of the parameters passed in
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' A value given as a pattern such as "A%" is compared literally here. Use
                ' GetDataTableLike for pattern matching.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSqlCmdText &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)
                ' The SQL text and the collection must carry the same names, which holds because
                ' both come from the same parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    GetDataTable = New clsDttblDestination
                    'Fill the typed data table with the result of the query
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source for the specified <paramref name="aspParams"/> criteria, sorted by
    ''' <paramref name="strOrderBy"/>, and returns a strongly-typed data table object filled with the data
    ''' that is retrieved.
    ''' </summary>
    ''' <param name="strOrderBy">Column list for the ORDER BY clause.</param>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="aspParams">List of name/value pairs for SqlParameters where the Name is the SelectByName
    ''' and the Value is the Value to filter on. Example: New SqlParameter("@MyFilter", "My Value")</param>
    ''' <returns>Strongly-typed data table filled with retrieved data</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblDestination

        ' Exact-match filter with sorting. Both the WHERE criteria and the ORDER BY string follow
        ' the same rules as their single-purpose overloads.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Add WHERE clauses for each of the parameters passed in
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSqlCmdText &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' ORDER BY is appended only after the WHERE clause is complete, because SQL requires
            ' ORDER BY to follow WHERE. The character rule is the same as in GetDataTableSort.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            strSqlCmdText &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[DestinationID]", strOrderBy)

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    GetDataTableSort = New clsDttblDestination
                    'Fill the typed data table with the result of the query
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source for the specified <paramref name="aspParams"/> criteria and returns a
    ''' strongly-typed data table object filled with the data that is retrieved. For string parameters
    ''' passed in, this method performs LIKE comparisons.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="aspParams">List of name/value pairs for SqlParameters where the Name is the SelectByName
    ''' and the Value is the Value to filter on. Example: New SqlParameter("@MyFilter", "My Value")</param>
    ''' <returns>Strongly-typed data table filled with retrieved data</returns>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblDestination

        ' Returns all rows that meet every criterion, with String values treated as LIKE patterns.
        ' No matches give an empty table.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Add WHERE clauses for each of the parameters passed in
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSqlCmdText &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    GetDataTableLike = New clsDttblDestination
                    'Fill the typed data table with the result of the query
                    sdaAdapter.Fill(GetDataTableLike)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source for the specified <paramref name="aspParams"/> criteria, sorted by
    ''' <paramref name="strOrderBy"/>, and returns a strongly-typed data table object filled with the data
    ''' that is retrieved. For string parameters passed in, this method performs LIKE comparisons.
    ''' </summary>
    ''' <param name="strOrderBy">Column list for the ORDER BY clause.</param>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="aspParams">List of name/value pairs for SqlParameters where the Name is the SelectByName
    ''' and the Value is the Value to filter on. Example: New SqlParameter("@MyFilter", "My Value")</param>
    ''' <returns>Strongly-typed data table filled with retrieved data</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblDestination

        ' Combines the LIKE filtering of GetDataTableLike with the ORDER BY check of
        ' GetDataTableSort.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Add WHERE clauses for each of the parameters passed in
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSqlCmdText &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' The check runs before the command is created, so a rejected order string never
            ' reaches the connection.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            strSqlCmdText &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[DestinationID]", strOrderBy)

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    GetDataTableLikeSort = New clsDttblDestination
                    'Fill the typed data table with the result of the query
                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source to retrieve the specified data and returns a strongly-typed data table
    ''' object filled with the data that is retrieved.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="intDestinationID">Value in primary key field to filter on.</param>
    ''' <returns>Strongly-typed data table filled with retrieved data</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal intDestinationID As Integer) As clsDttblDestination

        ' Same key filter as the GetDataRow overload with an ID, but it returns a table, which is
        ' empty rather than Nothing when the key is absent.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)

                'Add the parameter used to filter on the primary key
                scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    GetDataTable = New clsDttblDestination
                    'Fill the typed data table with the result of the query
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source to retrieve the specified data, sorted by <paramref name="strOrderBy"/>,
    ''' and returns a strongly-typed data table object filled with the data that is retrieved.
    ''' </summary>
    ''' <param name="strOrderBy">Column list for the ORDER BY clause.</param>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="intDestinationID">Value in primary key field to filter on.</param>
    ''' <returns>Strongly-typed data table filled with retrieved data</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal intDestinationID As Integer) As clsDttblDestination

        ' If DestinationID is unique, the filter returns at most one row and the sort changes
        ' nothing visible. The order string is still checked and must be valid.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[DestinationID]", strOrderBy)

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)

                'Add the parameter used to filter on the primary key
                scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data table
                    GetDataTableSort = New clsDttblDestination
                    'Fill the typed data table with the result of the query
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source to retrieve all data and returns a strongly-typed data set object
    ''' filled with the data that is retrieved.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <returns>Strongly-typed data set filled with retrieved data</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDstblDestination

        ' Same query as GetDataTable without parameters, but the rows land in the typed data set's
        ' tblDestination table.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Create a command instance that retrieves all of the data in the table.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data set
                    GetDataSet = New clsDstblDestination
                    'Fill the typed data set with the result of the query
                    sdaAdapter.Fill(GetDataSet, "tblDestination")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source to retrieve all data sorted by <paramref name="strOrderBy"/> and returns a
    ''' strongly-typed data set object filled with the data that is retrieved.
    ''' </summary>
    ''' <param name="strOrderBy">Column list for the ORDER BY clause.</param>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <returns>Strongly-typed data set filled with retrieved data</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection) As clsDstblDestination

        ' Like GetDataSet, plus the same ORDER BY character check as GetDataTableSort.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[DestinationID]", strOrderBy)

            'Create a command instance that retrieves all of the data in the table.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data set
                    GetDataSetSort = New clsDstblDestination
                    'Fill the typed data set with the result of the query
                    sdaAdapter.Fill(GetDataSetSort, "tblDestination")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Queries the data source for the specified <paramref name="aspParams"/> criteria and returns a
    ''' strongly-typed data set object filled with the data that is retrieved.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object to be used for retrieval. The connection must be
    ''' open at the time of execution.</param>
    ''' <param name="aspParams">List of name/value pairs for SqlParameters where the Name is the SelectByName
    ''' and the Value is the Value to filter on. Example: New SqlParameter("@MyFilter", "My Value")</param>
    ''' <returns>Strongly-typed data set filled with retrieved data</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblDestination

        ' Exact-match filter into a data set. Every value, strings included, is compared with "=".
        ' With no parameters it returns the whole table.
        Try

            'Build the SQL
            Dim strSqlCmdText As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)
            strSqlCmdText = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Add WHERE clauses for each of the parameters passed in
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSqlCmdText &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            'Create a command instance that performs retrieval.
            Using scCommand As New SqlClient.SqlCommand(strSqlCmdText, scConnection)
                ' Each call needs its own parameter objects, as these now belong to this command.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    'Typed data set
                    GetDataSet = New clsDstblDestination
                    'Fill the typed data set with the result of the query
                    sdaAdapter.Fill(GetDataSet, "tblDestination")

                End Using

            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New System.ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try

    End Function
#End Region

End Class
