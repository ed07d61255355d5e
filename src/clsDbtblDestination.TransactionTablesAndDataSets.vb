Partial Friend NotInheritable Class clsDbtblDestination

#Region "Public Methods"
#Region "GetDataTableLike"
    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table that have some values LIKE the given parameter maps.</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened Sql connection to use.</param>
    ''' <param name="stTransaction">[in] An Sql transaction to use.</param>
    ''' <param name="aspParams">[in] The params object array to check the LIKE values for. Example { New SqlParameter ("@gid_Id", typeof (GUID))}</param>
    ''' <returns>A clsDttblDestination containing the records found.</returns>
    ''' <remarks>Only parameters of string values will be checked with LIKE syntax. Those parameters with non-string values will be checked with equal (=) syntax.</remarks>
    ''' 
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction, _
                                            ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                       As clsDttblDestination
        Try
            Dim strSelect As String
            Dim strWhere As New List(Of String)

            strSelect = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                            "FROM [tblDestination]"

            ' Calling with no parameters passes an empty array, so this loop does not run and no
            ' WHERE clause is built.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' The regex below also requires the leading '@'. This check runs first only so
                ' that a missing '@' gets its own message.
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' The pattern allows only letters, digits and underscores after a single leading
                ' '@'. So the text placed between the brackets and after LIKE or '=' is always a
                ' plain identifier, and no trailing '@' is left for Trim to remove.
                If Not System.Text.RegularExpressions.Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then _
                Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)

                ' Only a String value takes the LIKE branch. A DBNull value falls to "=", and "=
                ' NULL" matches no rows under SQL Server's default ANSI_NULLS setting.
                If TypeOf spParam.Value Is String Then
                    ' The column name comes from the parameter name. For example,
                    ' "@DestinationName" becomes "[DestinationName] LIKE @DestinationName", so
                    ' each parameter name must equal a column name of tblDestination. The value is
                    ' passed unchanged. For a partial match the caller puts % or _ in the value,
                    ' for example "Sal%".
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' The filters are joined with AND, so a row must pass every one. With @DestinationName
            ' = "Sal%" and @DestinationLocal = True, the clause is "WHERE [DestinationName] LIKE
            ' @DestinationName AND [DestinationLocal] = @DestinationLocal". With no parameters, no
            ' WHERE is added and every row is returned.
            If strWhere.Count > 0 Then _
            strSelect &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' When the connection has an open local transaction, SqlClient requires the command to
            ' carry that same transaction. So stTransaction must be the connection's current
            ' transaction, or Nothing when there is none.
            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                ' A SqlParameter can belong to only one command's parameter collection at a time.
                ' Callers must pass new parameter objects for each call rather than reuse ones
                ' already given to another command.
                scmdTemp.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data table
                    GetDataTableLike = New clsDttblDestination
                    ' The return value is assigned before Fill runs. If Fill throws, the catch
                    ' below raises a new exception, so a partly filled table is never handed back.
                    ' When nothing matches, the result is an empty table, not Nothing.
                    sdaDataAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown unchanged so they are not wrapped in ApplicationException
            ' like every other failure.
            Throw

        Catch ex As Exception
            ' Every other failure, including the parameter name checks above, leaves as
            ' ApplicationException with the original exception as InnerException. Callers that
            ' need to react to a specific SqlException must inspect InnerException.
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataTableLikeSort"
    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table that have some values LIKE the given parameter maps.</para>
    ''' </summary>
    ''' <param name="strOrderBy">[in] The value of the order by clause for the SELECT statement.</param>
    ''' <param name="scConnection">[in] An opened Sql connection to use.</param>
    ''' <param name="stTransaction">[in] An Sql transaction to use.</param>
    ''' <param name="aspParams">[in] The params object array to check the LIKE values for. Example { New SqlParameter ("@gid_Id", typeof (GUID))}</param>
    ''' <returns>A clsDttblDestination containing the records found.</returns>
    ''' <remarks>Only parameters of string values will be checked with LIKE syntax. Those parameters with non-string values will be checked with equal (=) syntax.</remarks>
    ''' 
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
                                                ByVal scConnection As SqlClient.SqlConnection, _
                                                ByVal stTransaction As SqlClient.SqlTransaction, _
                                                ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                       As clsDttblDestination
        ' Uses the same filter rules as GetDataTableLike, then appends an ORDER BY.
        Try
            Dim strSelect As String
            Dim strWhere As New List(Of String)

            strSelect = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                            "FROM [tblDestination]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If Not System.Text.RegularExpressions.Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then _
                Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            ' The WHERE clause must come before the ORDER BY appended next. Swapping these two
            ' steps produces invalid SQL.
            If strWhere.Count > 0 Then _
            strSelect &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' strOrderBy is appended exactly as given, after the WHERE clause, so it must be valid
            ' ORDER BY text naming tblDestination columns, for example "[DestinationName] ASC". An
            ' empty or Nothing value leaves " ORDER BY " with no list, which SQL Server rejects,
            ' and that failure comes back as the ApplicationException below.
            strSelect &= " ORDER BY " & strOrderBy

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                ' The same one-collection rule applies to the parameter objects as in
                ' GetDataTableLike.
                scmdTemp.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data table
                    GetDataTableLikeSort = New clsDttblDestination
                    sdaDataAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataTable"
    ''' <summary>
    ''' <para>Gets the record from the 'tblDestination' table that matches the pass primary key values (if found).</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened SQL connection to use.</param>
    ''' <param name="stTransaction">[in] An SQL transaction to use.</param>
    ''' <param name="intDestinationID">[in] An integer holding the DestinationID primary key value.</param>
    ''' <returns>A clsDttblDestination containing the record found.</returns>
    ''' <remarks></remarks>

    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal intDestinationID As Integer) _
                       As clsDttblDestination
        ' Looks up a single DestinationID. When no row has that id, the returned table is empty,
        ' not Nothing.
        Try
            Dim strSelect As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                        "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                                      "FROM [tblDestination]" & _
                                      " WHERE [DestinationID] = @DestinationID"

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                ' AddWithValue infers SqlDbType.Int from the Integer argument, and the id is sent
                ' as a parameter value, never as query text.
                scmdTemp.Parameters.AddWithValue("@DestinationID", intDestinationID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data table
                    GetDataTable = New clsDttblDestination
                    sdaDataAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataTableSort"
    ''' <summary>
    ''' <para>Gets the record from the 'tblDestination' table that matches the passed primary key values (if found).</para>
    ''' </summary>
    ''' <param name="strOrderBy">[in] The value of the order by clause for the SELECT statement.</param>
    ''' <param name="scConnection">[in] An opened SQL connection to use.</param>
    ''' <param name="stTransaction">[in] An SQL transaction to use.</param>
    ''' <param name="intDestinationID">[in] An integer holding the DestinationID primary key value.</param>
    ''' <returns>A clsDttblDestination containing the record found.</returns>
    ''' <remarks></remarks>

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
                                            ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal stTransaction As SqlClient.SqlTransaction, _
                                            ByVal intDestinationID As Integer) _
                       As clsDttblDestination
        Try
            ' strOrderBy follows the WHERE clause as given, under the same rules as in
            ' GetDataTableLikeSort.
            Dim strSelect As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                        "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                                      "FROM [tblDestination]" & _
                                      " WHERE [DestinationID] = @DestinationID" & _
                                      " ORDER BY " & strOrderBy

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddWithValue("@DestinationID", intDestinationID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data table
                    GetDataTableSort = New clsDttblDestination
                    sdaDataAdapter.Fill(GetDataTableSort)
                End Using
            End Using

            ' The explicit Return yields the same object as the implicit function-name return used
            ' by the other methods.
            Return GetDataTableSort
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSet"
    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table.</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened SQL connection to use.</param>
    ''' <param name="stTransaction">[in] An SQL transaction to use.</param>
    ''' <returns>A clsDstblDestination containing the records found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction) _
                       As clsDstblDestination
        ' Returns every row of tblDestination. With no WHERE clause, the result size grows with
        ' the table.
        Try
            Dim strSelect As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                        "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                                      "FROM [tblDestination]"

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetDataSet = New clsDstblDestination
                    ' The rows go into the DataSet table named "tblDestination". Fill uses an
                    ' existing table of that name and creates one only if none exists.
                    sdaDataAdapter.Fill(GetDataSet, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSetSort"

    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table.</para>
    ''' </summary>
    ''' <param name="strOrderBy">[in] The value of the order by clause for the SELECT statement.</param>
    ''' <param name="scConnection">[in] An opened SQL connection to use.</param>
    ''' <param name="stTransaction">[in] An SQL transaction to use.</param>
    ''' <returns>A clsDstblDestination containing the records found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction) _
                       As clsDstblDestination
        Try
            ' strOrderBy is appended as given. An empty value makes the statement invalid, and the
            ' error surfaces as ApplicationException.
            Dim strSelect As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                        "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                                      "FROM [tblDestination]" & _
                                      " ORDER BY " & strOrderBy

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetDataSetSort = New clsDstblDestination
                    sdaDataAdapter.Fill(GetDataSetSort, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSet"
    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table that have EXACT values as the given parameter maps.</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened Sql connection to use.</param>
    ''' <param name="stTransaction">[in] An Sql transaction to use.</param>
    ''' <param name="aspParams">[in] The params object array to check the EXACT values for. Example { New SqlParameter ("@gid_Id", typeof (GUID))}</param>
    ''' <returns>A clsDstblDestination containing the records found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                       As clsDstblDestination
        ' This is the exact-match variant. Every parameter becomes an '=' condition, strings
        ' included, and the parameter name must equal a column name.
        Try
            Dim strSelect As String
            Dim strWhere As New List(Of String)

            strSelect = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                            "FROM [tblDestination]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If Not System.Text.RegularExpressions.Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then _
                Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)

                ' Unlike the LIKE variants, a String value here is compared with '=', so any % or
                ' _ in it is matched as a literal character.
                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then _
            strSelect &= " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetDataSet = New clsDstblDestination
                    ' The results are placed in the "tblDestination" table of a new
                    ' clsDstblDestination, so each call returns an independent dataset.
                    sdaDataAdapter.Fill(GetDataSet, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSetSort"
    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table that have EXACT values as the given parameter maps.</para>
    ''' </summary>
    ''' <param name="strOrderBy">[in] The value of the order by clause for the SELECT statement.</param>
    ''' <param name="scConnection">[in] An opened Sql connection to use.</param>
    ''' <param name="stTransaction">[in] An Sql transaction to use.</param>
    ''' <param name="aspParams">[in] The params object array to check the EXACT values for. Example { New SqlParameter ("@gid_Id", typeof (GUID))}</param>
    ''' <returns>A clsDstblDestination containing the records found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
                                          ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                       As clsDstblDestination
        ' Uses the exact-match rules of the GetDataSet overload that takes parameters, then sorts.
        Try
            Dim strSelect As String
            Dim strWhere As New List(Of String)

            strSelect = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                            "FROM [tblDestination]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If Not System.Text.RegularExpressions.Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then _
                Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)

                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then _
            strSelect &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' The ORDER BY goes after the WHERE clause. strOrderBy must be non-empty ORDER BY
            ' text.
            strSelect &= " ORDER BY " & strOrderBy

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetDataSetSort = New clsDstblDestination
                    sdaDataAdapter.Fill(GetDataSetSort, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSetLike"

    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table that have some values LIKE the given parameter maps.</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened Sql connection to use.</param>
    ''' <param name="stTransaction">[in] An Sql transaction to use.</param>
    ''' <param name="aspParams">[in] The params object array to check the LIKE values for. Example { New SqlParameter ("@gid_Id", typeof (GUID))}</param>
    ''' <returns>A clsDstblDestination containing the records found.</returns>
    ''' <remarks>Only parameters of string values will be checked with LIKE syntax. Those parameters with non-string values will be checked with equal (=) syntax.</remarks>
    ''' 
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal stTransaction As SqlClient.SqlTransaction, _
                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                       As clsDstblDestination
        ' Uses the same rules as GetDataTableLike: LIKE for String values, '=' for everything
        ' else, all joined with AND, but the result is a dataset.
        Try
            Dim strSelect As String
            Dim strWhere As New List(Of String)

            strSelect = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                            "FROM [tblDestination]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If Not System.Text.RegularExpressions.Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then _
                Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then _
            strSelect &= " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetDataSetLike = New clsDstblDestination
                    sdaDataAdapter.Fill(GetDataSetLike, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSetLikeSort"
    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table that have some values LIKE the given parameter maps.</para>
    ''' </summary>
    ''' <param name="strOrderBy">[in] The value of the order by clause for the SELECT statement.</param>
    ''' <param name="scConnection">[in] An opened Sql connection to use.</param>
    ''' <param name="stTransaction">[in] An Sql transaction to use.</param>
    ''' <param name="aspParams">[in] The params object array to check the LIKE values for. Example { New SqlParameter ("@gid_Id", typeof (GUID))}</param>
    ''' <returns>A clsDstblDestination containing the records found.</returns>
    ''' <remarks>Only parameters of string values will be checked with LIKE syntax. Those parameters with non-string values will be checked with equal (=) syntax.</remarks>
    ''' 
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, _
                                              ByVal scConnection As SqlClient.SqlConnection, _
                                              ByVal stTransaction As SqlClient.SqlTransaction, _
                                              ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                       As clsDstblDestination
        ' Uses the LIKE rules of GetDataSetLike, then appends strOrderBy.
        Try
            Dim strSelect As String
            Dim strWhere As New List(Of String)

            strSelect = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                            "FROM [tblDestination]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If Not System.Text.RegularExpressions.Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then _
                Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then _
            strSelect &= " WHERE " & Join(strWhere.ToArray, " AND ")

            ' strOrderBy must name columns of tblDestination. An empty value leaves the statement
            ' without a sort list, and SQL Server rejects it.
            strSelect &= " ORDER BY " & strOrderBy

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetDataSetLikeSort = New clsDstblDestination
                    sdaDataAdapter.Fill(GetDataSetLikeSort, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetDataSet"
    ''' <summary>
    ''' <para>Gets the record from the 'tblDestination' table that matches the pass primary key values (if found).</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened SQL connection to use.</param>
    ''' <param name="stTransaction">[in] An SQL transaction to use.</param>
    ''' <param name="intDestinationID">[in] An integer holding the DestinationID primary key value.</param>
    ''' <returns>A clsDstblDestination containing the record found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
                                      ByVal stTransaction As SqlClient.SqlTransaction, _
                                      ByVal intDestinationID As Integer) _
                       As clsDstblDestination
        ' This id lookup returns an empty "tblDestination" table inside the dataset when the id is
        ' not found.
        Try
            Dim strSelect As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                        "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                                      "FROM [tblDestination]" & _
                                      " WHERE [DestinationID] = @DestinationID"

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddWithValue("@DestinationID", intDestinationID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetDataSet = New clsDstblDestination
                    sdaDataAdapter.Fill(GetDataSet, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetRecord"
    ''' <summary>
    ''' <para>Gets the record from the 'tblDestination' table that matches the pass primary key values (if found).</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened SQL connection to use.</param>
    ''' <param name="stTransaction">[in] An SQL transaction to use.</param>
    ''' <param name="intDestinationID">[in] An integer holding the DestinationID primary key value.</param>
    ''' <returns>A clsDstblDestination containing the record found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal intDestinationID As Integer) _
                           As clsDstblDestination
        ' Runs the same query with the same result shape as the GetDataSet overload that takes an
        ' id. Only the method name in the error text differs.
        Try
            Dim strSelect As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                        "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                                      "FROM [tblDestination]" & _
                                      " WHERE [DestinationID] = @DestinationID"

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddWithValue("@DestinationID", intDestinationID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetRecord = New clsDstblDestination
                    sdaDataAdapter.Fill(GetRecord, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetRecord"
    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table that have EXACT values as the given parameter maps.</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened Sql connection to use.</param>
    ''' <param name="stTransaction">[in] An Sql transaction to use.</param>
    ''' <param name="aspParams">[in] The params object array to check the EXACT values for. Example { New SqlParameter ("@gid_Id", typeof (GUID))}</param>
    ''' <returns>A clsDstblDestination containing the records found.</returns>
    ''' <remarks></remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                           As clsDstblDestination
        ' Exact match only. A String value containing % is compared literally, not as a pattern.
        Try
            Dim strSelect As String
            Dim strWhere As New List(Of String)

            strSelect = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                            "FROM [tblDestination]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If Not System.Text.RegularExpressions.Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then _
                Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)

                strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            If strWhere.Count > 0 Then _
            strSelect &= " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetRecord = New clsDstblDestination
                    sdaDataAdapter.Fill(GetRecord, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "GetRecordLike"

    ''' <summary>
    ''' <para>Gets all records from the 'tblDestination' table that have some values LIKE the given parameter maps.</para>
    ''' </summary>
    ''' <param name="scConnection">[in] An opened Sql connection to use.</param>
    ''' <param name="stTransaction">[in] An Sql transaction to use.</param>
    ''' <param name="aspParams">[in] The params object array to check the LIKE values for. Example { New SqlParameter ("@gid_Id", typeof (GUID))}</param>
    ''' <returns>A clsDstblDestination containing the records found.</returns>
    ''' <remarks>Only parameters of string values will be checked with LIKE syntax. Those parameters with non-string values will be checked with equal (=) syntax.</remarks>
    ''' 
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, _
                                        ByVal stTransaction As SqlClient.SqlTransaction, _
                                        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
                           As clsDstblDestination
        ' Uses the LIKE rules of GetDataTableLike. Despite the method name, more than one row can
        ' come back when several rows match.
        Try
            Dim strSelect As String
            Dim strWhere As New List(Of String)

            strSelect = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                                "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                            "FROM [tblDestination]"

            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not (spParam.ParameterName.StartsWith("@")) Then _
                Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If Not System.Text.RegularExpressions.Regex.IsMatch(spParam.ParameterName, "^@\w+$") Then _
                Throw New ApplicationException("Invalid parameter name. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    strWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            If strWhere.Count > 0 Then _
            strSelect &= " WHERE " & Join(strWhere.ToArray, " AND ")

            Using scmdTemp As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                scmdTemp.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                    ' Load the results of the query into the data set
                    GetRecordLike = New clsDstblDestination
                    sdaDataAdapter.Fill(GetRecordLike, "tblDestination")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Function
#End Region

#Region "Fill"
    ''' <summary>
    ''' <para>Fills the given DataSet with records from the 'tblDestination' table.</para>
    ''' </summary>
    ''' <param name="dsDataSet">[in] A DataSet object to be filled.</param>
    ''' <remarks></remarks>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        ' This method builds its own connection from g_strConnectionString, so it always runs
        ' outside any transaction the caller may hold.
        Try
            Dim strSelect As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                        "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                                      "FROM [tblDestination]"
            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                ' The connection is opened before Fill, so Fill leaves it open, and the Close or
                ' the end of Using below closes it.
                scnConnection.Open()
                Using scmdTemp As New SqlClient.SqlCommand(strSelect, scnConnection)
                    ' Fill adds to any existing "tblDestination" table in dsDataSet rather than
                    ' clearing it first. If that table has a primary key, fetched rows with a
                    ' matching key refresh the stored row instead of being added twice.
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                        ' Load the results of the query into the data set
                        sdaDataAdapter.Fill(dsDataSet, "tblDestination")
                    End Using
                End Using
                ' The Using block closes the connection even when Fill throws. This explicit Close
                ' only runs on the success path.
                scnConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.Fill: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Sub
#End Region

#Region "FillSort"
    ''' <summary>
    ''' <para>Fills the given DataSet with records from the 'tblDestination' table.</para>
    ''' </summary>
    ''' <param name="dsDataSet">[in] A DataSet object to be filled.</param>
    ''' <param name="strOrderBy">[in] The value of the order by clause for the SELECT statement.</param>
    ''' <remarks></remarks>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
        ' Uses the same own-connection, no-transaction rules as Fill, plus a sort.
        Try
            ' strOrderBy is appended as given and must be valid, non-empty ORDER BY text for
            ' tblDestination columns.
            Dim strSelect As String = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], " & _
                        "[SSMA_TimeStamp], [DestinationWeightResolution] " & _
                                      "FROM [tblDestination]" & _
                                      " ORDER BY " & strOrderBy
            Using scnConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scnConnection.Open()
                Using scmdTemp As New SqlClient.SqlCommand(strSelect, scnConnection)
                    ' The rows are added to dsDataSet's existing "tblDestination" table. Existing
                    ' rows are kept, and with a primary key present, matching rows are refreshed.
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scmdTemp)
                        ' Load the results of the query into the data set
                        sdaDataAdapter.Fill(dsDataSet, "tblDestination")
                    End Using
                End Using
                scnConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.Fill: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)
        End Try
    End Sub
#End Region
#End Region

End Class
