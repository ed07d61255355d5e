Partial Friend NotInheritable Class clsDbtblBoatSplits

#Region "GET DATA METHODS"

#Region "Data Row Methods"

    ''' <summary>
    ''' Retrieves the one and only one row of data for the table, tblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <returns clsDrtblBoatSplits = >clsDrtblBoatSplits object.</returns>
    ''' <remarks>Will return Nothing if no record is found.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDrtblBoatSplits
        ' Returns the first row of the whole table, with no filter. There is no ORDER BY, so the
        ' server may return rows in any order, and which row comes back is not fixed when the
        ' table holds more than one.
        Dim drDataRow As clsDrtblBoatSplits = Nothing

        Try
            'SQL Statement used to retrieve the data.
            Dim strSQL As String = _
                "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    Using dtData As New clsDttblBoatSplits
                        'Fill the data table with the one and only one row.
                        daData.Fill(dtData)

                        'Check if a row is returned.
                        If dtData.Rows.Count > 0 Then
                            ' Only the first row is kept, and any further rows are dropped without
                            ' error. Disposing the table when the Using block ends does not clear
                            ' its rows, so the returned row keeps its values.
                            drDataRow = dtData.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            ' Rethrown unchanged so that an aborting thread sees the abort itself and not the
            ' ApplicationException built below.
            Throw

        Catch exError As Exception
            ' Every other failure, SQL errors included, reaches callers as an ApplicationException
            ' with the original error as InnerException. Code that needs the SqlException must
            ' look there.
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        ' Nothing when the query returned no rows.
        Return drDataRow

    End Function

    ''' <summary>
    ''' Retrieves the one and only one row of data for the table, tblBoatSplits, based on the
    ''' paramters passed.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <param name="aspParams">Array of SqlClient.SqlParameter objects.</param>
    ''' <returns clsDrtblBoatSplits = >clsDrtblBoatSplits object.</returns>
    ''' <remarks>Will return Nothing if no record is found.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblBoatSplits
        ' Each parameter becomes an equality filter on the column named by the parameter, and the
        ' filters are joined with AND. For example, @fldBoatID and @fldGraderBin give "WHERE
        ' [fldBoatID] = @fldBoatID AND [fldGraderBin] = @fldGraderBin". With no parameters, no
        ' WHERE clause is added and the first row of the whole table is returned. The given
        ' SqlParameter objects are added to this command's collection and stay attached to it, so
        ' passing the same objects to a later call can fail when they are added again.
        Dim drDataRow As clsDrtblBoatSplits = Nothing

        ' The name check runs inside this Try, so its ApplicationException is wrapped again by the
        ' catch below, and its text follows the method prefix in the message.
        Try
            'Declare a String variable to hold the SQL Statement.
            Dim strSQL As String

            'Define a generic List of Strings to hold the where clause.
            Dim lstWhereClause As New List(Of String)

            'SQL Statement used to retrieve the data.
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Loop thru the SqlClient.SqlParameter objects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check if the parameter name starts with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The column name comes from the parameter name, so the name must be the
                    ' column with a leading '@'. Without the '@', the placeholder in the SQL would
                    ' not be a variable reference. Trim strips '@' from both ends, so "@fldCount"
                    ' maps to [fldCount].
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If


                'Add the parameter to the where clause.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Check if parameters were added.
            If lstWhereClause.Count > 0 Then
                ' AND means every filter must match. A parameter whose Value is DBNull.Value
                ' matches no rows, because "= NULL" is never true under the default ANSI_NULLS
                ' setting.
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    Using dtData As New clsDttblBoatSplits
                        'Fill the data table with the one and only one row.
                        daData.Fill(dtData)

                        'Check if a row is returned.
                        If dtData.Rows.Count > 0 Then
                            ' Only the first matching row is returned. With no ORDER BY, which one
                            ' comes back is not fixed when several rows match.
                            drDataRow = dtData.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Retrieves the one and only one row of data for the table, tblBoatSplits, based on the
    ''' paramters passed.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <param name="aspParams">Array of SqlClient.SqlParameter objects.</param>
    ''' <returns clsDrtblBoatSplits = >clsDrtblBoatSplits object.</returns>
    ''' <remarks>Will return Nothing if no record is found.</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblBoatSplits
        ' Works like GetDataRow with parameters, except that a parameter whose Value is a String
        ' is compared with LIKE, so the caller's value can carry wildcards. For example,
        ' @fldGraderBin set to "A%" gives "[fldGraderBin] LIKE @fldGraderBin" and matches every
        ' bin that starts with A.
        Dim drDataRow As clsDrtblBoatSplits = Nothing

        Try
            'Declare a String variable to hold the SQL Statement.
            Dim strSQL As String

            'Define a generic List of Strings to hold the where clause.
            Dim lstWhereClause As New List(Of String)

            'SQL Statement used to retrieve the data.
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Loop thru the SqlClient.SqlParameter objects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check if the parameter name starts with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Check if the value of the parameter is a string.
                If TypeOf spParam.Value Is String Then
                    ' The choice depends on the runtime type of Value, not on SqlDbType. A string
                    ' value gets LIKE even when the column is not text, and any %, _ or [
                    ' characters in it act as wildcards.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Every value that is not a string, such as a Guid or a number, keeps an exact
                    ' comparison.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Check if parameters were added.
            If lstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    Using dtData As New clsDttblBoatSplits
                        'Fill the data table with the one and only one row.
                        daData.Fill(dtData)

                        'Check if a row is returned.
                        If dtData.Rows.Count > 0 Then
                            ' Only the first matching row is returned. With no ORDER BY, which one
                            ' comes back is not fixed when several rows match the patterns.
                            drDataRow = dtData.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return drDataRow

    End Function

    ''' <summary>
    ''' Retrieves a clsDrtblBoatSplits data row.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <returns clsDrtblBoatSplits = >clsDrtblBoatSplits object.</returns>
    ''' <remarks>Will return Nothing if no record is found.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidfldBoatSplitID As Guid) As clsDrtblBoatSplits
        ' Looks the row up by fldBoatSplitID alone. Guid is a value type, so a key is always sent.
        Dim drDataRow As clsDrtblBoatSplits = Nothing

        Try
            'SQL Statement used to retrieve the data.
            Dim strSQL As String = _
                "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits] " & _
                "WHERE [fldBoatSplitID] = @fldBoatSplitID"

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Guid, so the parameter is sent as
                ' uniqueidentifier.
                scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    Using dtData As New clsDttblBoatSplits
                        'Fill the data table with the one and only one row.
                        daData.Fill(dtData)

                        'Check if a row is returned.
                        If dtData.Rows.Count > 0 Then
                            ' If more than one row has this ID, only the first is kept.
                            drDataRow = dtData.Rows(0)
                        End If

                    End Using

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataRow: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return drDataRow

    End Function

#End Region

#Region "Data Table Methods"

    ''' <summary>
    ''' Retrieves all of the rows for the table, tblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <returns clsDttblBoatSplits = >clsDttblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDttblBoatSplits
        ' The table is created inside the adapter's Using block but is not disposed, because it is
        ' returned and the caller owns it. If Fill fails, the table is dropped and the wrapped
        ' exception is thrown instead. Rows come back in no fixed order.
        Dim dtDataTable As clsDttblBoatSplits

        Try
            'SQL Statement used to retrieve the data.
            Dim strSQL As String = _
                "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    dtDataTable = New clsDttblBoatSplits

                    'Fill the data table with the data.
                    daData.Fill(dtDataTable)

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Retrieves all of the rows for the table, tblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <returns clsDttblBoatSplits = >clsDttblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDttblBoatSplits
        ' The order clause goes into the SQL text because ORDER BY columns cannot be passed as SQL
        ' parameters. CheckOrderByClause runs first so that only column names and directions reach
        ' the text.
        Dim dtDataTable As clsDttblBoatSplits

        ' An invalid order clause throws ArgumentException inside this Try, so callers receive it
        ' wrapped in an ApplicationException.
        Try
            'SQL Statement used to retrieve the data.
            Dim strSQL As String = _
                "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits] " & _
                "ORDER BY " & CheckOrderByClause(strOrderBy)

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    dtDataTable = New clsDttblBoatSplits

                    'Fill the data table with the data.
                    daData.Fill(dtDataTable)

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Retrieves rows based on the parameters for the table, tblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <param name="aspParams">Array of SqlClient.SqlParameter objects.</param>
    ''' <returns clsDttblBoatSplits = >clsDttblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoatSplits
        ' Uses the same equality filter as GetDataRow with parameters, but keeps every matching
        ' row. With no parameters, the whole table is returned, and with no match the table is
        ' empty.
        Dim dtDataTable As clsDttblBoatSplits

        Try
            'Declare a String variable to hold the SQL Statement.
            Dim strSQL As String

            'Define a generic List of Strings to hold the where clause.
            Dim lstWhereClause As New List(Of String)

            'SQL Statement used to retrieve the data.
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Loop thru the SqlClient.SqlParameter objects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check if the parameter name starts with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    ' The parameter name must be '@' plus the column name, because the column in
                    ' the filter is taken from it.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If


                'Add the parameter to the where clause.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Check if parameters were added.
            If lstWhereClause.Count > 0 Then
                ' Every filter must match. A DBNull.Value parameter matches no rows.
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If


            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    dtDataTable = New clsDttblBoatSplits

                    'Fill the data table with the data.
                    daData.Fill(dtDataTable)

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Retrieves rows based on the parameters for the table, tblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <param name="aspParams">Array of SqlClient.SqlParameter objects.</param>
    ''' <returns clsDttblBoatSplits = >clsDttblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoatSplits
        ' Combines the equality filters with a checked ORDER BY.
        Dim dtDataTable As clsDttblBoatSplits

        Try
            'Declare a String variable to hold the SQL Statement.
            Dim strSQL As String

            'Define a generic List of Strings to hold the where clause.
            Dim lstWhereClause As New List(Of String)

            'SQL Statement used to retrieve the data.
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Loop thru the SqlClient.SqlParameter objects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check if the parameter name starts with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If


                'Add the parameter to the where clause.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Check if parameters were added.
            If lstWhereClause.Count > 0 Then
                ' SQL requires WHERE to come before ORDER BY, so the order clause is appended only
                ' after the filters are in place.
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            'Append the Order By clause.
            strSQL &= " ORDER BY " & CheckOrderByClause(strOrderBy)

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    dtDataTable = New clsDttblBoatSplits

                    'Fill the data table with the data.
                    daData.Fill(dtDataTable)

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Retrieves rows based on the parameters for the table, tblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <param name="aspParams">Array of SqlClient.SqlParameter objects.</param>
    ''' <returns clsDttblBoatSplits = >clsDttblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoatSplits
        ' Returns every row that matches. String values are compared with LIKE and all other
        ' values with equality, so wildcards in a string value widen the match.
        Dim dtDataTable As clsDttblBoatSplits

        Try
            'Declare a String variable to hold the SQL Statement.
            Dim strSQL As String

            'Define a generic List of Strings to hold the where clause.
            Dim lstWhereClause As New List(Of String)

            'SQL Statement used to retrieve the data.
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Loop thru the SqlClient.SqlParameter objects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check if the parameter name starts with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Check if the value of the parameter is a string.
                If TypeOf spParam.Value Is String Then
                    ' The decision rests on the runtime type of Value. Wildcard characters in a
                    ' string value are not escaped.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Check if parameters were added.
            If lstWhereClause.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    dtDataTable = New clsDttblBoatSplits

                    'Fill the data table with the data.
                    daData.Fill(dtDataTable)

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Retrieves rows based on the parameters for the table, tblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <param name="aspParams">Array of SqlClient.SqlParameter objects.</param>
    ''' <returns clsDttblBoatSplits = >clsDttblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoatSplits
        ' Applies the LIKE and equality filters first, then the checked ORDER BY, in that order so
        ' the SQL stays valid.
        Dim dtDataTable As clsDttblBoatSplits

        Try
            'Declare a String variable to hold the SQL Statement.
            Dim strSQL As String

            'Define a generic List of Strings to hold the where clause.
            Dim lstWhereClause As New List(Of String)

            'SQL Statement used to retrieve the data.
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Loop thru the SqlClient.SqlParameter objects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check if the parameter name starts with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                'Check if the value of the parameter is a string.
                If TypeOf spParam.Value Is String Then
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'Check if parameters were added.
            If lstWhereClause.Count > 0 Then
                ' With no parameters, only the ORDER BY is added, and the whole table comes back
                ' sorted.
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            'Append the Order By clause.
            strSQL &= " ORDER BY " & CheckOrderByClause(strOrderBy)

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    dtDataTable = New clsDttblBoatSplits

                    'Fill the data table with the data.
                    daData.Fill(dtDataTable)

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Retrieves zero or more clsDrtblBoatSplits datarows.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <returns clsDttblBoatSplits = >clsDttblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no rows are found.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidfldBoatSplitID As Guid) As clsDttblBoatSplits
        ' Returns a table rather than one row, so every row with this ID is kept. No match gives
        ' an empty table.
        Dim dtDataTable As clsDttblBoatSplits

        Try
            'SQL Statement used to retrieve the data.
            Dim strSQL As String = _
                "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits] " & _
                "WHERE [fldBoatSplitID] = @fldBoatSplitID"

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    dtDataTable = New clsDttblBoatSplits

                    'Fill the data table with the data.
                    daData.Fill(dtDataTable)

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dtDataTable

    End Function

    ''' <summary>
    ''' Retrieves zero or more clsDrtblBoatSplits datarows.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <returns clsDttblBoatSplits = >clsDttblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no rows are found.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal guidfldBoatSplitID As Guid) As clsDttblBoatSplits
        ' The sort only changes the result when more than one row shares the ID.
        Dim dtDataTable As clsDttblBoatSplits

        ' An invalid order clause fails before the command is created, and the caller receives it
        ' wrapped in an ApplicationException.
        Try
            'SQL Statement used to retrieve the data.
            Dim strSQL As String = _
                "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits] " & _
                "WHERE [fldBoatSplitID] = @fldBoatSplitID " & _
                "ORDER BY " & CheckOrderByClause(strOrderBy)

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddWithValue("@fldBoatSplitID", guidfldBoatSplitID)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data table object.
                    dtDataTable = New clsDttblBoatSplits

                    'Fill the data table with the data.
                    daData.Fill(dtDataTable)

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataTable: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dtDataTable

    End Function

#End Region

#Region "Data Set Methods"

    ''' <summary>
    ''' Retrieves all of the rows for the data structure clsDstblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <returns clsDstblBoatSplits = >clsDstblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDstblBoatSplits
        ' Fill writes into the data set table named "tblBoatSplits". If the typed data set has no
        ' table by that name, Fill adds a new one, and the typed table stays empty.
        Dim dsDataSet As clsDstblBoatSplits

        Try
            'SQL Statement used to retrieve the data.
            Dim strSQL As String = _
                "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data set object.
                    dsDataSet = New clsDstblBoatSplits

                    'Fill the data set with the data.
                    daData.Fill(dsDataSet, "tblBoatSplits")

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Retrieves all of the rows for the data structure clsDstblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <returns clsDstblBoatSplits = >clsDstblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) As clsDstblBoatSplits
        ' The order clause is checked before any SQL runs, and the results go into the same named
        ' table as GetDataSet.
        Dim dsDataSet As clsDstblBoatSplits

        Try
            'SQL Statement used to retrieve the data.
            Dim strSQL As String = _
                "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits] " & _
                "ORDER BY " & CheckOrderByClause(strOrderBy)

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data set object.
                    dsDataSet = New clsDstblBoatSplits

                    'Fill the data set with the data.
                    daData.Fill(dsDataSet, "tblBoatSplits")

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Retrieves rows based on the parameters for the data structure clsDstblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <param name="aspParams">Array of SqlClient.SqlParameter objects.</param>
    ''' <returns clsDstblBoatSplits = >clsDstblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits
        ' Uses the same equality filter as the table methods, with the results loaded into the
        ' data set table named "tblBoatSplits".
        Dim dsDataSet As clsDstblBoatSplits

        Try
            'Declare a String variable to hold the SQL Statement.
            Dim strSQL As String

            'Define a generic List of Strings to hold the where clause.
            Dim lstWhereClause As New List(Of String)

            'SQL Statement used to retrieve the data.
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Loop thru the SqlClient.SqlParameter objects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check if the parameter name starts with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If


                'Add the parameter to the where clause.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Check if parameters were added.
            If lstWhereClause.Count > 0 Then
                ' With no parameters, no WHERE clause is added and the data set receives every
                ' row.
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If


            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data set object.
                    dsDataSet = New clsDstblBoatSplits

                    'Fill the data set with the data.
                    daData.Fill(dsDataSet, "tblBoatSplits")

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dsDataSet

    End Function

    ''' <summary>
    ''' Retrieves rows based on the parameters for the data structure clsDstblBoatSplits.
    ''' </summary>
    ''' <param name="scConnection">SqlClient.SqlConnection object.</param>
    ''' <param name="stTransaction">SqlClient.SqlTransaction object.</param>
    ''' <param name="aspParams">Array of SqlClient.SqlParameter objects.</param>
    ''' <returns clsDstblBoatSplits = >clsDstblBoatSplits object.</returns>
    ''' <remarks>Will return an empty table if no records are found.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoatSplits
        ' Applies the equality filters, then the checked ORDER BY, and loads the results into the
        ' data set table named "tblBoatSplits".
        Dim dsDataSet As clsDstblBoatSplits

        Try
            'Declare a String variable to hold the SQL Statement.
            Dim strSQL As String

            'Define a generic List of Strings to hold the where clause.
            Dim lstWhereClause As New List(Of String)

            'SQL Statement used to retrieve the data.
            strSQL = "SELECT [fldBoatSplitID], [fldBoatID], [fldGraderBin], [fldWeight], [fldCount] " & _
                "FROM [tblBoatSplits]"

            'Loop thru the SqlClient.SqlParameter objects.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check if the parameter name starts with @.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If


                'Add the parameter to the where clause.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'Check if parameters were added.
            If lstWhereClause.Count > 0 Then
                ' Every filter must match before sorting. A DBNull.Value parameter matches no
                ' rows.
                strSQL &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If

            'Append the Order By clause.
            strSQL &= " ORDER BY " & CheckOrderByClause(strOrderBy)

            'Create the sql command object using the sql string and database connection.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add the parameter objects.
                scCommand.Parameters.AddRange(aspParams)

                'Create the data adapter object using the sql command
                Using daData As New SqlClient.SqlDataAdapter(scCommand)
                    'Create the data set object.
                    dsDataSet = New clsDstblBoatSplits

                    'Fill the data set with the data.
                    daData.Fill(dsDataSet, "tblBoatSplits")

                End Using

            End Using

        Catch exError As Threading.ThreadAbortException
            Throw

        Catch exError As Exception
            Throw New ApplicationException( _
                "clsDbtblBoatSplits.GetDataSet: Error retrieving data from table ""tblBoatSplits"": " & exError.Message, exError)

        End Try

        Return dsDataSet

    End Function

#End Region 'Data Set Methods

#End Region 'GET DATA METHODS

    ''' <summary>
    ''' Checks that an order by clause holds only column names, each with an optional sort direction.
    ''' </summary>
    ''' <param name="strOrderBy">The order by clause.</param>
    ''' <returns>The order by clause unchanged.</returns>
    Private Shared Function CheckOrderByClause(ByVal strOrderBy As String) As String
        ' One entry is a column name, bare as in fldWeight or bracketed as in [fldWeight],
        ' optionally with one prefix and a dot as in tblBoatSplits.fldWeight, optionally followed
        ' by ASC or DESC. Spaces are allowed around each entry. For example, "fldWeight DESC,
        ' [fldCount]" passes, while "fldWeight DESC; fldCount" fails because ';' is not in the
        ' pattern.
        Const strColumn As String = "\s*(\[\w+\]|\w+)(\.(\[\w+\]|\w+))?(\s+(ASC|DESC))?\s*"

        ' The whole string must be one or more entries separated by commas, and IgnoreCase lets
        ' asc and desc pass in any case. A Nothing value, a blank value or a string of spaces
        ' fails, because each entry needs at least one word character.
        If strOrderBy Is Nothing OrElse _
            Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, "^" & strColumn & "(," & strColumn & ")*$", _
                Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            ' The callers build their SQL inside a Try, so this ArgumentException reaches their
            ' callers wrapped in an ApplicationException.
            Throw New ArgumentException("Invalid order by clause: " & strOrderBy)
        End If

        ' The text is returned unchanged and pasted into the SQL, so anything this pattern accepts
        ' ends up in the ORDER BY clause as written.
        Return strOrderBy

    End Function

End Class
