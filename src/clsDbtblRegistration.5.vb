Partial Friend NotInheritable Class clsDbtblRegistration

#Region "SQL SELECT Commands"

#Region "Get Methods - Table"

    ''' <summary>
    ''' Retrieves records from table.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the column name the records must be sorted by.</param>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <returns>Filled instance of a clsDttblRegistration class.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDttblRegistration

        ' Every method in this class selects the same eighteen columns in the same order, so a
        ' column change has to be made in each statement. The sort string is checked before use
        ' because it is joined into the SQL text as is; T-SQL cannot take ORDER BY column names as
        ' parameters.
        Try
            ' Allow only column names, separators and sort directions in the ORDER BY clause
            If Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "^[\w\[\]\.\s,]*$") Then
                ' The check admits only word characters, square brackets, dots, whitespace and
                ' commas. "[LastName] DESC, FirstName" passes, while anything with a quote,
                ' semicolon, dash or parenthesis fails. An empty string or Nothing also passes;
                ' the statement then ends in a bare ORDER BY, which the server rejects. This throw
                ' sits inside the Try, so callers receive it wrapped in an ApplicationException,
                ' not as an ArgumentException.
                Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration] ORDER BY " & strOrderBy

            ' Create and fill the data table
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)
                ' Fill opens the connection if it is closed and closes it again afterwards, and it
                ' leaves an already open connection open. If the connection has a pending local
                ' transaction, this command has none assigned and fails with
                ' InvalidOperationException. Use GetDataRow in that case.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDttblRegistration object
                    Dim dttblRegistration As New clsDttblRegistration

                    ' Fill the data table
                    sdaAdapter.Fill(dttblRegistration)

                    ' Return the filled data table
                    Return dttblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            ' This is caught ahead of the general handler so that a thread abort passes on
            ' unchanged instead of being wrapped.
            Throw

        Catch Ex As Exception
            ' The original exception is kept as InnerException, so SqlException details such as
            ' the error number stay reachable.
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves records from table specific by any parameters supplied.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects containing the parameters by which the data must be retrieved.</param>
    ''' <returns>Filled instance of a clsDttblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command with assumption of the 'AND' operator.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblRegistration

        ' Builds an exact-match filter from the parameters. Each parameter name, minus its '@', is
        ' taken as a column name, and all conditions are joined with AND.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            ' An empty ParamArray adds no WHERE clause, so calling with no parameters returns
            ' every row.
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' Names are checked while the WHERE text is built, so one bad name stops the whole
                ' call before anything is sent. Like every failure here, it reaches the caller as
                ' an ApplicationException.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' For example, a parameter named "@Company" yields "[Company] = @Company", so
                    ' parameter names must match column names exactly. Two parameters "@State" and
                    ' "@Postcode" give "[State] = @State AND [Postcode] = @Postcode". A value of
                    ' DBNull.Value gives "= NULL", which matches no row under the default
                    ' ANSI_NULLS setting.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Create and fill the data table
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                ' Every @name in the text needs a matching entry in the command's collection, so
                ' the parameters are added before Fill runs. A SqlParameter can belong to only one
                ' command's collection at a time, so callers must build fresh parameter objects
                ' for each call instead of reusing those from an earlier one.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDttblRegistration object
                    Dim dttblRegistration As New clsDttblRegistration

                    ' Fill the data table
                    sdaAdapter.Fill(dttblRegistration)

                    ' Return the filled data table
                    Return dttblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, as in GetDataTableSort.
            Throw

        Catch Ex As Exception
            ' Failures while building the filter or filling the table are wrapped here, with the
            ' cause kept as InnerException.
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves records from table specific by any parameters supplied.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the column name the records must be sorted by.</param>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects containing the parameters by which the data must be retrieved.</param>
    ''' <returns>Filled instance of a clsDttblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command with assumption of the 'AND' operator.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblRegistration

        ' The WHERE clause is built first and the checked sort string is appended after it,
        ' because SQL requires WHERE before ORDER BY. Swapping these two steps produces invalid
        ' SQL.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            ' With no parameters only the sort is applied, and every row comes back ordered.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' "@Country" becomes "[Country] = @Country". The name without '@' must be a
                    ' real column, or the server rejects the statement.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Allow only column names, separators and sort directions in the ORDER BY clause
            If Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "^[\w\[\]\.\s,]*$") Then
                ' The same character rule as in the unfiltered sort applies. An empty or Nothing
                ' sort string passes the check but leaves a bare ORDER BY that the server rejects.
                Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Add ORDER BY clause to SELECT command
            strSQLCmd &= " ORDER BY " & strOrderBy

            ' Create and fill the data table
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                ' Fill manages the connection state as described in GetDataTableSort.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDttblRegistration object
                    Dim dttblRegistration As New clsDttblRegistration

                    ' Fill the data table
                    sdaAdapter.Fill(dttblRegistration)

                    ' Return the filled data table
                    Return dttblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves records from table for which column values match the value of the corresponding parameter.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects specifying the search criteria.</param>
    ''' <returns>Filled instance of a clsDttblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command, with the '=' operator for non-string parameters and the 'LIKE' operator for string parameters.</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblRegistration

        ' This works like GetDataTable, except that string-valued parameters are compared with
        ' LIKE instead of "=".
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' The choice depends on the runtime type of Value, not on SqlDbType. A String
                    ' value gives LIKE, and anything else, including DBNull.Value, gives "=".
                    ' Wildcards come from the caller: "@Company" set to "Ocean%" matches every
                    ' company starting with "Ocean". A value without % or _ acts much like an
                    ' equality test. Any %, _ or [ typed into a value acts as a pattern character
                    ' unless the caller escapes it.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values keep exact matching, so an Integer or Boolean value gives
                    ' "[Name] = @Name".
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Create and fill the data table
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDttblRegistration object
                    Dim dttblRegistration As New clsDttblRegistration

                    ' Fill the data table
                    sdaAdapter.Fill(dttblRegistration)

                    ' Return the filled data table
                    Return dttblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves records from table for which column values match the value of the corresponding parameter.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the column name the records must be sorted by.</param>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects specifying the search criteria.</param>
    ''' <returns>Filled instance of a clsDttblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command, with the '=' operator for non-string parameters and the 'LIKE' operator for string parameters.</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblRegistration

        ' This is the LIKE filter of GetDataTableLike followed by the checked sort string, in that
        ' order.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' The operator is chosen as in GetDataTableLike: a String value gives LIKE,
                    ' and anything else gives "=".
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Allow only column names, separators and sort directions in the ORDER BY clause
            If Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "^[\w\[\]\.\s,]*$") Then
                ' The sort string must pass the same character rule; the ArgumentException is
                ' wrapped by the handler below.
                Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Add ORDER BY clause to SELECT command
            strSQLCmd &= " ORDER BY " & strOrderBy

            ' Create and fill the data table
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDttblRegistration object
                    Dim dttblRegistration As New clsDttblRegistration

                    ' Fill the data table
                    sdaAdapter.Fill(dttblRegistration)

                    ' Return the filled data table
                    Return dttblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataTable: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "Get Methods - Dataset"

    ''' <summary>
    ''' Retrieves records from table.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDstblRegistration

        ' There is no filter and no sort here, so the whole table is returned in whatever order
        ' the server produces.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)
                ' The source table name given to Fill decides which table in the dataset receives
                ' the rows. If the dataset has no table with that name, Fill adds a new one, so
                ' the name has to match the dataset's table.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration object
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves records from table.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the column name the records must be sorted by.</param>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDstblRegistration

        ' The sort string is checked before it is joined into the statement, as in
        ' GetDataTableSort.
        Try
            ' Allow only column names, separators and sort directions in the ORDER BY clause
            If Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "^[\w\[\]\.\s,]*$") Then
                ' This allows word characters, brackets, dots, whitespace and commas only. The
                ' thrown ArgumentException reaches callers wrapped in an ApplicationException.
                Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration] ORDER BY " & strOrderBy

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration object
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves records from table specific by any parameters supplied.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects containing the parameters by which the data must be retrieved.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command with assumption of the 'AND' operator.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        ' This is the exact-match filter of GetDataTable, with the result placed in the dataset's
        ' "tblRegistration" table.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' The column name comes from the parameter name: "@Email" gives "[Email] =
                    ' @Email".
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                ' Fill opens and closes a closed connection itself and leaves an open one open.
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration object
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves records from table specific by any parameters supplied.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the column name the records must be sorted by.</param>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects containing the parameters by which the data must be retrieved.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command with assumption of the 'AND' operator.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        ' The WHERE clause is built first and the checked ORDER BY is appended after it, because
        ' SQL requires that order.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' Each parameter adds one AND-joined equality test on the column named after
                    ' it.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Allow only column names, separators and sort directions in the ORDER BY clause
            If Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "^[\w\[\]\.\s,]*$") Then
                ' Empty or Nothing passes this check, but it leaves a bare ORDER BY that the
                ' server rejects.
                Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Add ORDER BY clause to SELECT command
            strSQLCmd &= " ORDER BY " & strOrderBy

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration object
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves records from table for which column values match the value of the corresponding parameter.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects specifying the search criteria.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command, with the '=' operator for non-string parameters and the 'LIKE' operator for string parameters.</remarks>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        ' String values are matched with LIKE and all other values with "=", as in
        ' GetDataTableLike.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' The caller supplies the wildcards in the value. Without % or _, the match
                    ' behaves much like equality.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration object
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves records from table for which column values match the value of the corresponding parameter.
    ''' </summary>
    ''' <param name="strOrderBy">String containing the column name the records must be sorted by.</param>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects specifying the search criteria.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command, with the '=' operator for non-string parameters and the 'LIKE' operator for string parameters.</remarks>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        ' The LIKE filter comes first and the checked sort string is appended after it.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' The operator choice follows the runtime type of Value, so a String value
                    ' always gives LIKE.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Allow only column names, separators and sort directions in the ORDER BY clause
            If Not Text.RegularExpressions.Regex.IsMatch(If(strOrderBy, ""), "^[\w\[\]\.\s,]*$") Then
                ' The sort string must pass the same character rule as the other sort methods.
                Throw New ArgumentException("Invalid ORDER BY clause: " & strOrderBy)
            End If

            ' Add ORDER BY clause to SELECT command
            strSQLCmd &= " ORDER BY " & strOrderBy

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration object
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetDataSet: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

#End Region

#Region "Get Single Record"

    ''' <summary>
    ''' Retrieves single record from table.  A dataset is used to return the record to overcome any problems with columns containing NULL values, as may be the case if the record is returned as an instance of a DataRow class.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection) As clsDstblRegistration

        ' Nothing in the statement limits the result to one row. The dataset receives every row of
        ' the table, and the caller decides which one to use.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration class
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetRecord: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves single record from table specific by any parameters supplied.  A dataset is used to return the record to overcome any problems with columns containing NULL values, as may be the case if the record is returned as an instance of a DataRow class.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects containing the parameters by which the data must be retrieved.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command, with assumption of the 'AND' operator.</remarks>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        ' The parameters alone decide how many rows come back. Only a filter on columns whose
        ' values are unique makes the result a single row.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                Else
                    ' "@LastName" gives "[LastName] = @LastName". With no parameters there is no
                    ' WHERE clause, and every row is returned.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration class
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetRecord: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function

    ''' <summary>
    ''' Retrieves single record from table using the LIKE operator for selecting the records. A dataset is used to return the record to overcome any problems with columns containing NULL values, as may be the case if the record is returned as an instance of a DataRow class.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="aspParams">List of SqlClient.SqlParameter objects containing the parameters by which the data must be retrieved.</param>
    ''' <returns>Filled instance of a clsDstblRegistration class.</returns>
    ''' <remarks>The parameters will be inserted into the WHERE clause of the SELECT command, with the '=' operator for non-string parameters and the 'LIKE' operator for string parameters.</remarks>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblRegistration

        ' LIKE patterns can match many rows, and all of them are returned in the dataset.
        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' Create a select list for the WHERE clause from the specified parameters 
            Dim lstWhere As New Generic.List(Of String)
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ElseIf TypeOf spParam.Value Is String Then
                    ' A String value gives LIKE and anything else gives "=", so wildcards in the
                    ' value decide how wide the match is.
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next

            If lstWhere.Count > 0 Then
                ' Add WHERE clause to SELECT command
                strSQLCmd &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            ' Create and fill the data set
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection)

                ' Add the parameters to the command's parameter collection
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    ' Create an instance of a clsDstblRegistration class
                    Dim dstblRegistration As New clsDstblRegistration

                    ' Fill the data table in the data set
                    sdaAdapter.Fill(dstblRegistration, "tblRegistration")

                    ' Return the filled data set
                    Return dstblRegistration

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            Throw New ApplicationException("clsDbtblRegistration.GetRecord: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)

        End Try

    End Function


    ''' <summary>
    ''' Retrieves the first record from table, as an instance of a DataRow class.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection to the database.</param>
    ''' <param name="stTransaction">SqlTransaction to the processing transaction.</param>
    ''' <returns>Filled instance of a clsDrtblRegistration class if successful; Nothing if not.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction) _
                                                As clsDrtblRegistration

        ' This stays Nothing when the table is empty. Nothing is the not-found result that callers
        ' must check.
        Dim drtblRegistration As clsDrtblRegistration = Nothing

        Try
            ' Create the SQL SELECT command
            Dim strSQLCmd As String = "SELECT [Title], [FirstName], [LastName], [Company], [Address], [Suburb], [State], [Country], [Postcode], [Tel], [Fax], [Email], [Note], [Tax], [Password], [Expired], [SnapshotPassword], [SSMA_TimeStamp] FROM [tblRegistration]"

            ' The transaction has to be passed when the connection has a pending local
            ' transaction, or SqlCommand throws InvalidOperationException. Pass Nothing when no
            ' transaction is open.
            Using scmCommand As New SqlClient.SqlCommand(strSQLCmd, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    Using dttblRegistration As New clsDttblRegistration
                        ' Create an instance of a data table and fill it
                        sdaAdapter.Fill(dttblRegistration)

                        ' The statement has no ORDER BY, so which row comes first is up to the
                        ' server. When the table holds more than one row, the chosen row may
                        ' differ between calls.
                        If dttblRegistration.Rows.Count > 0 Then

                            ' Return a reference to the retrieved data row
                            drtblRegistration = CType(dttblRegistration.Rows(0), clsDrtblRegistration)

                        End If
                    End Using

                End Using
            End Using

        Catch erThread As Threading.ThreadAbortException
            Throw

        Catch Ex As Exception
            ' Failures are wrapped as in the other methods. An empty result is not an error, so
            ' execution continues below and returns Nothing.
            Throw New ApplicationException("clsDbtblRegistration.GetDataRow: Error retrieving data from table ""tblRegistration"": " & Ex.Message, Ex)
        End Try

        ' Return the row
        Return drtblRegistration

    End Function

#End Region

#End Region

End Class
