Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblEmployees

    '''<summary>
    '''Returns a strongly typed dataset containing a record from [tblEmployees].
    '''</summary>
    '''<param name="scConnection">The SqlConnection to use for the query.</param>
    '''<param name="stTransaction">The SqlTransaction to use for the query, or Nothing to not use a transaction.</param>
    '''<param name="intEmployeeID">A value for the [EmployeeID] field in the WHERE clause of the query.</param>
    '''<returns>A strongly typed dataset containing a record from [tblEmployees].</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection _
                                , ByVal stTransaction As SqlTransaction _
                                , ByVal intEmployeeID As Integer _
                                ) As clsDstblEmployees
        ' This runs the same query as GetRecord(scConnection, stTransaction, intEmployeeID) on
        ' the caller's connection and transaction.
        Try
            Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]" & _
                " WHERE [EmployeeID] = @EmployeeID"

            ' When scConnection has a pending local transaction, SqlClient requires the
            ' command to carry that same transaction, or execution throws
            ' InvalidOperationException. Nothing is only valid when no transaction is pending.
            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue with an Integer sends the value as SqlDbType.Int, matching an
                ' integer [EmployeeID] column.
                cmdCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Dim dstTemp As New clsDstblEmployees
                    ' Rows go into the "tblEmployees" table of a new typed dataset. If no row
                    ' matches intEmployeeID, the dataset is still returned with an empty
                    ' table, so callers must check the row count.
                    adpAdapter.Fill(dstTemp, "tblEmployees")
                    Return dstTemp
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so it is never wrapped as an
            ' ApplicationException. This Catch must stay ahead of the general one, because
            ' Visual Basic uses the first matching clause.
            Throw
        Catch exc As Exception
            ' Every other failure is wrapped with a method-name prefix, and the original is
            ' kept as InnerException so the SQL error details stay reachable.
            Throw New System.ApplicationException("clsDbtblEmployees.GetDataSet: " & _
                "Error retrieving data from table ""tblEmployees"": " & exc.Message, exc)
        End Try
    End Function

    '''<summary>
    '''Returns a strongly typed dataset containing a single record from [tblEmployees].
    '''</summary>
    '''<param name="scConnection">The SqlConnection to use for the query.</param>
    '''<param name="stTransaction">The SqlTransaction to use for the query, or Nothing to not use a transaction.</param>
    '''<param name="intEmployeeID">A value for the [EmployeeID] field in the WHERE clause of the query.</param>
    '''<returns>A strongly typed dataset containing a single record from [tblEmployees].</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection _
                                , ByVal stTransaction As SqlTransaction _
                                , ByVal intEmployeeID As Integer _
                                ) As clsDstblEmployees
        Try
            Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]" & _
                " WHERE [EmployeeID] = @EmployeeID"

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Dim dstTemp As New clsDstblEmployees
                    adpAdapter.Fill(dstTemp, "tblEmployees")
                    Return dstTemp
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.GetRecord: " & _
                "Error retrieving data from table ""tblEmployees"": " & exc.Message, exc)
        End Try
    End Function

    '''<summary>
    '''Returns a strongly typed dataset containing a single record from [tblEmployees].
    '''</summary>
    '''<param name="scConnection">The SqlConnection to use for the query.</param>
    '''<param name="stTransaction">The SqlTransaction to use for the query, or Nothing to not use a transaction.</param>
    '''<param name="aspParams">An array of parameters to be used in the WHERE clause of the query.</param>
    '''<returns>A strongly typed dataset containing a single record from [tblEmployees].</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection _
                                , ByVal stTransaction As SqlTransaction _
                                , ByVal ParamArray aspParams As SqlParameter() _
                                ) As clsDstblEmployees
        ' Builds an equality filter from the parameter names and runs it on the caller's
        ' connection and transaction. The parameters are bound after the SQL text is complete,
        ' so names and text must agree.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim asColumns As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            For Each aspParam In aspParams
                ' This check runs inside the Try, so the ApplicationException raised here
                ' reaches the caller wrapped by the general Catch, with the method prefix
                ' added and this exception as InnerException.
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' The column name is the parameter name with its '@' trimmed, so each
                ' parameter name must match a column of tblEmployees exactly. For example,
                ' "@LastName" becomes "[LastName] = @LastName". A name that matches no column
                ' is only rejected by the server when the query runs.
                asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next aspParam

            ' With no parameters no WHERE clause is added, so every row of tblEmployees is
            ' returned rather than a single record.
            If asColumns.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every parameter. For
                ' "@FirstName" and "@State" the clause reads "WHERE [FirstName] = @FirstName
                ' AND [State] = @State".
                strSQL &= " WHERE " & Join(asColumns.ToArray(), " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' A SqlParameter can belong to only one SqlParameterCollection, and disposing
                ' the command does not release it. Callers must therefore pass new
                ' SqlParameter objects on every call. Reusing one from an earlier call throws
                ' ArgumentException, which reaches the caller wrapped by the general Catch
                ' below.
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Dim dstTemp As New clsDstblEmployees
                    adpAdapter.Fill(dstTemp, "tblEmployees")
                    Return dstTemp
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.GetRecord: " & _
                "Error retrieving data from table ""tblEmployees"": " & exc.Message, exc)
        End Try
    End Function

    '''<summary>
    '''Returns a strongly typed dataset containing a single record from [tblEmployees].
    '''</summary>
    '''<param name="scConnection">The SqlConnection to use for the query.</param>
    '''<param name="stTransaction">The SqlTransaction to use for the query, or Nothing to not use a transaction.</param>
    '''<param name="aspParams">An array of parameters to be used in the WHERE LIKE clause of the query.</param>
    '''<returns>A strongly typed dataset containing a single record from [tblEmployees].</returns>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection _
                                , ByVal stTransaction As SqlTransaction _
                                , ByVal ParamArray aspParams As SqlParameter() _
                                ) As clsDstblEmployees
        ' Same as GetRecord with parameters, except that String values are compared with LIKE.
        ' Failures are reported with the GetRecord prefix.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim asColumns As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Only values typed as String get LIKE; DBNull, numbers, dates and Booleans
                ' fall through to "=". No wildcards are added, so callers supply their own. A
                ' value of "Sm%" for "@LastName" matches last names starting with Sm, while
                ' "Smith" alone acts as an equality test.
                If TypeOf aspParam.Value Is String Then
                    asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                Else
                    ' A parameter whose Value is DBNull.Value produces "= @Name". Under SQL
                    ' Server's default ANSI_NULLS setting this matches no rows, so this form
                    ' cannot select rows where the column is NULL.
                    asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next aspParam

            If asColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(asColumns.ToArray(), " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    Dim dstTemp As New clsDstblEmployees
                    adpAdapter.Fill(dstTemp, "tblEmployees")
                    Return dstTemp
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            ' The message prefix here reads GetRecord, so log searches for this method's
            ' failures must use that name.
            Throw New System.ApplicationException("clsDbtblEmployees.GetRecord: " & _
                "Error retrieving data from table ""tblEmployees"": " & exc.Message, exc)
        End Try
    End Function

    '''<summary>
    '''Fills a DataSet with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        Try
            Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

            ' Each call opens its own connection from g_strConnectionString. The Using block
            ' closes and disposes it even when Fill throws, so the Close below only matters on
            ' success.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        ' Fill adds to any rows already in the "tblEmployees" table of
                        ' dsDataSet. Calling it again on the same dataset appends the rows
                        ' again, unless that table has a primary key, in which case matching
                        ' rows are refreshed instead.
                        adpAdapter.Fill(dsDataSet, "tblEmployees")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet from [tblEmployees] with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    '''<param name="strOrderBy">String to be concatenated onto the end of the query, usually to apply a sort order to the returned records.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
        Try
            ' strOrderBy is inserted verbatim after ORDER BY and must be a valid sort list
            ' such as "[LastName], [FirstName]". An empty or Nothing value leaves a bare ORDER
            ' BY, and the query fails at the server.
            Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblEmployees")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet from [tblEmployees] with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams As SqlParameter())
        ' Builds the same equality filter as GetRecord on a new connection. Results are added
        ' to the caller's DataSet rather than returned.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim asColumns As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            ' Every parameter is checked before any connection is opened, so a badly named
            ' parameter fails without touching the database.
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next aspParam

            If asColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(asColumns.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblEmployees")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet from [tblEmployees] with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    '''<param name="strOrderBy">String to be concatenated onto the end of the query, usually to apply a sort order to the returned records.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter())
        ' Filters by equality on the parameters, then sorts by strOrderBy, on a new
        ' connection. The parameters follow the same naming rule as GetRecord.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim asColumns As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next aspParam

            If asColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(asColumns.ToArray(), " AND ")
            End If

            ' ORDER BY must follow the WHERE clause, so it is appended only after the filter
            ' is built. strOrderBy is inserted verbatim and must be a valid ORDER BY list such
            ' as "[LastName], [FirstName]". An empty or Nothing value leaves a bare ORDER BY,
            ' and the query fails at the server.
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblEmployees")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet from [tblEmployees] with a parameterized query.
    '''String field parameters are compared using WHERE LIKE instead of WHERE =.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams As SqlParameter())
        ' Applies the LIKE-or-equals rule of GetRecordLike on a new connection. Results are
        ' added to the caller's DataSet.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim asColumns As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                If TypeOf aspParam.Value Is String Then
                    asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                Else
                    asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next aspParam

            If asColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(asColumns.ToArray(), " AND ")
            End If

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblEmployees")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet from [tblEmployees] with a parameterized query.
    '''String field parameters are compared using WHERE LIKE instead of WHERE =.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    '''<param name="strOrderBy">String to be concatenated onto the end of the query, usually to apply a sort order to the returned records.</param>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter())
        ' Applies the LIKE-or-equals filter first, then the sort, on a new connection. The
        ' same parameter naming and wildcard rules apply.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim asColumns As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                If TypeOf aspParam.Value Is String Then
                    asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)
                Else
                    asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
                End If
            Next aspParam

            If asColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(asColumns.ToArray(), " AND ")
            End If

            ' The sort is appended after the filter, because ORDER BY must follow WHERE.
            ' strOrderBy is inserted verbatim, and an empty value makes the query fail.
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddRange(aspParams)
                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblEmployees")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub


    '''<summary>
    '''Fills a DataSet with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    '''<param name="intEmployeeID">A value for the [EmployeeID] field in the WHERE clause of the query.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet _
                                , ByVal intEmployeeID As Integer _
                                )
        ' Loads the rows matching one EmployeeID on a new connection. If no row matches,
        ' dsDataSet is left without new rows and no error is raised.
        Try
            Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]" & _
                " WHERE [EmployeeID] = @EmployeeID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblEmployees")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    '''<param name="strOrderBy">String to be concatenated onto the end of the query, usually to apply a sort order to the returned records.</param>
    '''<param name="intEmployeeID">A value for the [EmployeeID] field in the WHERE clause of the query.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet _
                                , ByVal strOrderBy As String _
                                , ByVal intEmployeeID As Integer _
                                )
        Try
            ' The ID filter comes before ORDER BY as SQL requires. strOrderBy is inserted
            ' verbatim, and an empty or Nothing value leaves a bare ORDER BY that the server
            ' rejects.
            Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]" & _
                " WHERE [EmployeeID] = @EmployeeID" & _
                " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using cmdCommand As New SqlCommand(strSQL, scConnection)
                    cmdCommand.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                    Using adpAdapter As New SqlDataAdapter(cmdCommand)
                        adpAdapter.Fill(dsDataSet, "tblEmployees")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet _
                                , ByVal scConnection As SqlConnection _
                                )
        ' Loads every row of tblEmployees on the caller's connection. Whether that connection
        ' is left open depends only on its state before the call.
        Try
            Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"

            ' No transaction is attached to this command, so this overload fails if
            ' scConnection has a pending local transaction. Only the GetDataSet and GetRecord
            ' methods accept one.
            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    ' The adapter opens scConnection if it is closed and closes it again
                    ' afterwards, and it leaves an already open connection open. The
                    ' connection is not disposed here; the caller keeps ownership of it.
                    adpAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet from [tblEmployees] with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    '''<param name="strOrderBy">String to be concatenated onto the end of the query, usually to apply a sort order to the returned records.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet _
                                , ByVal strOrderBy As String _
                                , ByVal scConnection As SqlConnection _
                                )
        ' Loads and sorts every row on the caller's connection. strOrderBy is inserted
        ' verbatim and must not be empty.
        Try
            Dim strSQL As String = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] ORDER BY " & strOrderBy

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    adpAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet _
                                    , ByVal scConnection As SqlConnection _
                                    , ByVal ParamArray aspParams As SqlParameter() _
                                    )
        ' Builds an equality filter on the caller's connection with no transaction attached.
        ' Each parameter name must be '@' followed by a column name.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim asColumns As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next aspParam

            If asColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(asColumns.ToArray(), " AND ")
            End If

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    adpAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub

    '''<summary>
    '''Fills a DataSet from [tblEmployees] with a parameterized query.
    '''</summary>
    '''<param name="dsDataSet">The DataSet to fill, must not be Nothing.</param>
    '''<param name="strOrderBy">String to be concatenated onto the end of the query, usually to apply a sort order to the returned records.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet _
                                    , ByVal strOrderBy As String _
                                    , ByVal scConnection As SqlConnection _
                                    , ByVal ParamArray aspParams As SqlParameter() _
                                    )
        ' Builds the equality filter, then appends the sort, on the caller's connection. New
        ' SqlParameter objects are needed on every call because AddRange binds them to this
        ' command.
        Try
            Dim strSQL As String
            Dim aspParam As SqlParameter
            Dim asColumns As New List(Of String)

            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            For Each aspParam In aspParams
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                asColumns.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)
            Next aspParam

            If asColumns.Count > 0 Then
                strSQL &= " WHERE " & Join(asColumns.ToArray(), " AND ")
            End If

            ' Appended after the WHERE clause so the statement stays valid. An empty
            ' strOrderBy leaves a bare ORDER BY, and the query fails at the server.
            strSQL &= " ORDER BY " & strOrderBy

            Using cmdCommand As New SqlCommand(strSQL, scConnection)
                cmdCommand.Parameters.AddRange(aspParams)
                Using adpAdapter As New SqlDataAdapter(cmdCommand)
                    adpAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch exc As System.Threading.ThreadAbortException
            Throw
        Catch exc As Exception
            Throw New System.ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " & _
                exc.Message, exc)
        End Try
    End Sub


End Class
