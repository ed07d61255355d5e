' Reads rows of tblFishSpecies into a caller's DataSet, always under the table name
' tblFishSpecies, and deletes rows by ID. The read overloads differ in four ways: where the
' connection comes from, whether a transaction is attached, how rows are filtered, and whether an
' ORDER BY is added. Filters come either from one integer bound as @FishSpeciesID or from
' SqlParameters whose names, minus the @, become column names in an AND-joined WHERE clause; the
' Like variants compare string values with LIKE. Every Sort variant first passes its sort text
' through IsSafeOrderBy, because that text is concatenated into the SQL rather than bound. The
' ID-only FillSort and Delete open their own connection from g_strConnectionString, while the rest
' use the connection and optional transaction the caller passes in, and every failure except a
' thread abort is rethrown as an ApplicationException wrapping the original.
Imports System.Data.SqlClient
Imports System.Collections.Generic
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblFishSpecies

    ''' <summary>
    ''' Unlike the other FillSort overloads, this one takes no connection. It builds its own from
    ''' g_strConnectionString, so it cannot take part in a caller's transaction. It adds the rows
    ''' whose FishSpeciesID equals intFishSpeciesID, ordered by strOrderBy, to the DataSet's
    ''' tblFishSpecies table.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
ByVal strOrderBy As String, _
ByVal intFishSpeciesID As Integer)

        ' ***************************************************************
        '  SubName: FillSort
        '
        '  Inputs:  ByVal dsDataSet As DataSet, _
        '           ByVal strOrderBy as string, _
        '           ByVal intFishSpeciesID As Int32
        '
        '  Returns: None
        '
        '  Description: - Fill tblFishSpecies records into the dataset.
        '               - FillSort uses sort expression inputs to sort the datasets
        ' ***************************************************************
        Try
            ' The check runs before any SQL or connection is created, so rejected sort text costs
            ' no database work. Because this Throw sits inside the Try, the general handler below
            ' catches it and wraps it again. Callers therefore see the "Invalid sort expression"
            ' text inside the outer message and again as its InnerException.
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' The ID is bound as a parameter, but strOrderBy is pasted in as text, which is why it
            ' must pass IsSafeOrderBy first. For strOrderBy "FishSpeciesName DESC" the statement
            ' ends "WHERE [FishSpeciesID] = @FishSpeciesID ORDER BY FishSpeciesName DESC".
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID ORDER BY " & strOrderBy
            ' The Using block owns this connection, so it is disposed, and thereby closed, even
            ' when Open, the command or Fill throws.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers the SQL type from the Integer argument, so the value
                    ' reaches the server as an int. For example, intFishSpeciesID 7 selects rows
                    ' whose FishSpeciesID is 7; an ID with no match adds no rows and raises no
                    ' error.
                    scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                    Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' SqlDataAdapter.Fill adds the result to the DataTable named
                        ' tblFishSpecies in dsDataSet and creates that table from the query's
                        ' columns if it is absent. An existing table is added to, not cleared, so
                        ' two calls on one DataSet can leave rows from both, unless the table has
                        ' a primary key, in which case matching rows are refreshed.
                        sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                    End Using
                End Using
                ' Closing here ends the connection on the normal path; the dispose at End Using
                ' covers the path where an exception is thrown.
                scConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            ' A ThreadAbortException is rethrown unchanged ahead of the general handler, so it
            ' keeps its own type instead of being wrapped in an ApplicationException.
            Throw
        Catch myException As System.Exception
            ' Every other exception, including a SqlException and the sort-text rejection above,
            ' is wrapped with the table name and the original message. The original stays
            ' available as InnerException for callers that need details such as the SQL error
            ' number.
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

End Class

Partial Friend NotInheritable Class clsDbtblFishSpecies

    ''' <summary>
    ''' Guards the sort text that every Sort overload concatenates into SQL. It splits on commas and
    ''' requires each piece to be one identifier, plain or in square brackets, optionally qualified
    ''' by one more identifier after a dot, and optionally followed by ASC or DESC in any letter
    ''' case, with only whitespace around it. It does not check that the names are real columns, so
    ''' an unknown name passes here and fails later at the server.
    ''' </summary>
    Private Shared Function IsSafeOrderBy(ByVal strOrderBy As String) As Boolean

        ' ***************************************************************
        '  FunctionName: IsSafeOrderBy
        '
        '  Inputs:  ByVal strOrderBy As String
        '  Returns: True when every sort item is a column name with an optional ASC or DESC
        ' ***************************************************************
        If strOrderBy Is Nothing Then Return False
        ' Splitting on commas lets a multi-column sort through item by item. For
        ' "[FishSpeciesName] asc, FishSpeciesID DESC" both items match and the function returns
        ' True. A trailing comma, as in "FishSpeciesName,", leaves an empty last item that fails
        ' the pattern.
        For Each strItem As String In strOrderBy.Split(","c)
            ' \w covers only letters, digits and underscore, so items that contain spaces, quotes,
            ' semicolons, parentheses or arithmetic fail. That includes "FishSpeciesKg * 2" and
            ' bracketed names with spaces such as "[Fish Name]". An empty or all-blank strOrderBy
            ' yields one item with no identifier and is rejected. "tblFishSpecies.FishSpeciesName
            ' DESC" passes through the dotted form.
            If Not Regex.IsMatch(strItem, "^\s*(\[\w+\]|\w+)(\.(\[\w+\]|\w+))?(\s+(ASC|DESC))?\s*$", RegexOptions.IgnoreCase) Then Return False
        Next
        ' Reached only when every comma-separated item matched.
        Return True

    End Function

    ''' <summary>
    ''' Reads every row of tblFishSpecies, unfiltered and unordered, on a connection the caller
    ''' owns. SqlDataAdapter.Fill opens scConnection itself if it is closed and closes it again
    ''' afterwards, but it leaves an already open connection open. The caller therefore keeps
    ''' control of the connection's lifetime, and this method never disposes it.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                        ByVal scConnection As SqlConnection)

        ' ***************************************************************
        '  SubName: Fill
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection
        '  Returns: None
        '
        '  Description: Fills tblFishSpecies records into the dataset.
        ' ***************************************************************
        Try
            ' There is no ORDER BY, so row order is whatever the server returns and should not be
            ' relied on.
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Same unfiltered read as the connection-only Fill, but sorted by the validated strOrderBy.
    ''' The adapter opens and closes the caller's connection only if it arrives closed.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                             ByVal strOrderBy As String, _
                             ByVal scConnection As SqlConnection)

        ' ***************************************************************
        '  SubName: FillSort
        '
        '  Inputs:  dsDataSet As DataSet, _
        '           strOrderBy As String _
        '           scConnection As SqlConnection
        '  Returns: None
        '
        '  Description: Fill all tblFishSpecies records to the dataset
        '               - FillSort uses sort expression inputs to sort the datasets
        ' ***************************************************************
        Try
            ' Validation happens before the command exists, so rejected sort text never reaches
            ' the server.
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            ' For strOrderBy "FishSpeciesKg DESC, FishSpeciesName" the statement ends "FROM
            ' [tblFishSpecies] ORDER BY FishSpeciesKg DESC, FishSpeciesName".
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] ORDER BY " & strOrderBy
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Builds an equality filter from the supplied parameters. Each parameter's name, with its @
    ''' removed, is taken as a column name, and the conditions are joined with AND. Parameter names
    ''' must therefore match column names of tblFishSpecies; a name with no matching column makes
    ''' the server reject the statement, which surfaces as the wrapped ApplicationException. With no
    ''' parameters the method reads every row.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                        ByVal scConnection As SqlConnection, _
                        ByVal ParamArray aspParams() As SqlParameter)

        ' ***************************************************************
        '  SubName: Fill
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, _
        '           ByVal ParamArray aspParams() As SqlParameter
        '  Returns: None
        '
        '  Description:  Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            Dim strSQL As String
            Dim aryWhereParams As New List(Of String)
            Dim spParam As SqlParameter

            ' The column list is the same in every read here, so all overloads produce a
            ' tblFishSpecies DataTable with identical columns.
            strSQL = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            ' The loop only builds SQL text. The values stay inside the SqlParameter objects and
            ' are bound later by AddRange, so no value is concatenated into the statement.
            For Each spParam In aspParams

                ' Must contain a parameter name
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' Trim with '@' strips @ from both ends of the name, so "@FishSpeciesName" yields
                ' "[FishSpeciesName] = @FishSpeciesName". The placeholder keeps the full name so
                ' that it lines up with the parameter added to the command below.
                aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            ' WHERE is added only when at least one condition exists, so an empty ParamArray
            ' produces no dangling keyword. With @FishSpeciesName and @FishSpeciesReject the
            ' clause becomes "WHERE [FishSpeciesName] = @FishSpeciesName AND [FishSpeciesReject] =
            ' @FishSpeciesReject".
            If aryWhereParams.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(aryWhereParams.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's own SqlParameter objects are attached to this command, so their
                ' names, types and values are sent as given. A SqlParameter that already belongs
                ' to another command's parameter collection is rejected by AddRange with an
                ' exception that is wrapped below.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Combines the parameter-built equality WHERE clause with a validated ORDER BY, on the
    ''' caller's connection.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                       ByVal strOrderBy As String, _
                       ByVal scConnection As SqlConnection, _
                       ByVal ParamArray aspParams() As SqlParameter)

        ' ***************************************************************
        '  SubName: FillSort
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal strOrderBy As String, _
        '           ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter
        '  Returns: None
        '
        '  Description:  Fill tblFishSpecies into the datasets using search criteria
        '               - FillSort uses sort expression inputs to sort the datasets and
        '                   Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            Dim strSQL As String
            Dim aryWhereParams As New List(Of String)
            Dim spParam As SqlParameter

            ' The sort text is checked before the loop, so bad sort text fails before any
            ' parameter name is inspected.
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            strSQL = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each spParam In aspParams

                ' Must contain a parameter name
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            If aryWhereParams.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(aryWhereParams.ToArray, " AND ")

            ' ORDER BY must follow WHERE in SQL, so it is appended after the optional WHERE
            ' clause. With one parameter @FishSpeciesReject and strOrderBy "FishSpeciesName", the
            ' tail reads "WHERE [FishSpeciesReject] = @FishSpeciesReject ORDER BY
            ' FishSpeciesName".
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, _
              ByVal scConnection As SqlConnection, _
              ByVal ParamArray aspParams() As SqlParameter)

        ' ***************************************************************
        '  SubName: FillLike
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, _
        '           ByVal ParamArray aspParams() As SqlParameter
        '  Returns: None
        '
        '  Description:  Fill tblFishSpecies into the datasets using search criteria
        '               - String criteria are matched with LIKE
        ' ***************************************************************
        Try
            Dim strSQL As String
            Dim aryWhereParams As New List(Of String)
            Dim spParam As SqlParameter

            strSQL = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each spParam In aspParams

                ' Must contain a parameter name
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' The choice follows the runtime type of Value, not the parameter's SqlDbType. A
                ' parameter declared as a text type whose Value is DBNull.Value or Nothing is not
                ' a String, so it takes the = branch. A string with no wildcard characters matches
                ' much like equality under LIKE.
                If TypeOf spParam.Value Is String Then
                    aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If

            Next

            If aryWhereParams.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(aryWhereParams.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Sorted form of FillLike: string values use LIKE, other values use =, and the validated
    ''' strOrderBy is appended after the WHERE clause.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
             ByVal strOrderBy As String, _
             ByVal scConnection As SqlConnection, _
             ByVal ParamArray aspParams() As SqlParameter)

        ' ***************************************************************
        '  SubName: FillLikeSort
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, _
        '           ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter
        '  Returns: None
        '
        '  Description:  Fill tblFishSpecies into the datasets using search criteria
        '               - FillSort uses sort expression inputs to sort the datasets
        ' ***************************************************************
        Try
            Dim strSQL As String
            Dim aryWhereParams As New List(Of String)
            Dim spParam As SqlParameter

            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            strSQL = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each spParam In aspParams

                ' Must contain a parameter name
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If

            Next

            If aryWhereParams.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(aryWhereParams.ToArray, " AND ")

            ' Appended last because ORDER BY must follow WHERE. With Value "Sal%" on
            ' @FishSpeciesName and strOrderBy "FishSpeciesKg DESC", the tail becomes "WHERE
            ' [FishSpeciesName] LIKE @FishSpeciesName ORDER BY FishSpeciesKg DESC".
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                        ByVal scConnection As SqlConnection, _
                        ByVal intFishSpeciesID As Int32)

        ' ***************************************************************
        '  SubName: Fill
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, _
        '           ByVal intFishSpeciesID As Int32
        '  Returns: None
        '
        '  Description:  Fill tblFishSpecies into the datasets using search criteria
        '               - Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' A match count of zero simply adds no rows; the method does not report how many
                ' rows were read.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' ID filter plus validated ORDER BY, run on the caller's connection rather than a private one.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
         ByVal strOrderBy As String, _
         ByVal scConnection As SqlConnection, _
         ByVal intFishSpeciesID As Int32)

        ' ***************************************************************
        '  SubName: FillSort
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal strOrderBy As String, _
        '           ByVal scConnection As SqlConnection, ByVal intFishSpeciesID As Int32
        '  Returns: None
        '
        '  Description: FillSort uses sort expression inputs to sort the datasets
        '               - Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID ORDER BY " & strOrderBy
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Reads all rows inside the caller's transaction. SqlClient requires a command on a connection
    ''' with a pending local transaction to carry that transaction. Passing it therefore lets this
    ''' read run between the caller's other statements and see their uncommitted changes. The
    ''' connection must already be open, because a transaction cannot exist on a closed one.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                        ByVal scConnection As SqlConnection, _
                        ByVal stTransaction As SqlTransaction)

        ' ***************************************************************
        '  SubName: Fill
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, _
        '           ByVal stTransaction As SqlTransaction
        '  Returns: None
        '
        '  Description: Fill all tblFishSpecies records to the dataset within the transaction
        ' ***************************************************************
        Try
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            ' The three-argument constructor binds the transaction to the command. If
            ' stTransaction belongs to a different connection, or has already been committed or
            ' rolled back, execution fails and the error is wrapped below.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Transactional counterpart of the connection-only FillSort: all rows, sorted by the validated
    ''' text, read within stTransaction.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                       ByVal strOrderBy As String, _
                       ByVal scConnection As SqlConnection, _
                       ByVal stTransaction As SqlTransaction)

        ' ***************************************************************
        '  SubName: FillSort
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal strOrderBy As String, _
        '           ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction
        '  Returns: None
        '
        '  Description: Fill dataset with all tblFishSpecies records
        '               - FillSort uses sort expression inputs to sort the datasets
        ' ***************************************************************
        Try
            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] ORDER BY " & strOrderBy
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' The sorted rows are added to whatever tblFishSpecies table already exists in
                    ' dsDataSet, following the same append rules as the other overloads.
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Transactional version of the parameter Fill. The WHERE clause is built from parameter names
    ''' exactly as in the non-transactional overload, and the read runs inside stTransaction.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                      ByVal scConnection As SqlConnection, _
                      ByVal stTransaction As SqlTransaction, _
                      ByVal ParamArray aspParams() As SqlParameter)

        ' ***************************************************************
        '  SubName: Fill
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, _
        '           ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter
        '  Returns: None
        '
        '  Description: Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            Dim strSQL As String
            Dim aryWhereParams As New List(Of String)
            Dim spParam As SqlParameter

            strSQL = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each spParam In aspParams

                ' Must contain a parameter name
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            If aryWhereParams.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(aryWhereParams.ToArray, " AND ")

            ' Both the transaction and the parameters must be on the command before the adapter
            ' executes it inside Fill.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Transactional equality filter with a validated ORDER BY. Validation comes first, then the
    ''' WHERE clause from the parameter names, then the sort.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, _
                      ByVal strOrderBy As String, _
                      ByVal scConnection As SqlConnection, _
                      ByVal stTransaction As SqlTransaction, _
                      ByVal ParamArray aspParams() As SqlParameter)

        ' ***************************************************************
        '  SubName: FillSort
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal strOrderBy As String _
        '           ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        '           ByVal ParamArray aspParams() As SqlParameter
        '  Returns: None
        '
        '  Description: Fill tblFishSpecies and
        '               - FillSort uses sort expression inputs to sort the datasets
        '               - Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            Dim strSQL As String
            Dim aryWhereParams As New List(Of String)
            Dim spParam As SqlParameter

            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            strSQL = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each spParam In aspParams

                ' Must contain a parameter name
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)

            Next

            If aryWhereParams.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(aryWhereParams.ToArray, " AND ")

            ' The sort is appended after any WHERE clause; with no parameters, the statement is
            ' the full table followed directly by ORDER BY.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Transactional version of FillLike: String values use LIKE with caller-supplied wildcards,
    ''' all other values use =, and the conditions are joined with AND.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, _
             ByVal scConnection As SqlConnection, _
             ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter)

        ' ***************************************************************
        '  SubName: FillLike
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, _
        '           ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter
        '  Returns: None
        '
        '  Description:  Fill tblFishSpecies and
        '                - String criteria are matched with LIKE
        '                - Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            Dim strSQL As String
            Dim aryWhereParams As New List(Of String)
            Dim spParam As SqlParameter

            strSQL = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each spParam In aspParams

                ' Must contain a parameter name
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                ' As in the non-transactional FillLike, the branch follows the runtime type of
                ' Value, so a null value takes the = form.
                If TypeOf spParam.Value Is String Then
                    aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If

            Next

            If aryWhereParams.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(aryWhereParams.ToArray, " AND ")

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Transactional version of FillLikeSort: validated sort, LIKE for string values and = for the
    ''' rest, all read within stTransaction.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, _
             ByVal strOrderBy As String, _
             ByVal scConnection As SqlConnection, _
             ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter)

        ' ***************************************************************
        '  SubName: FillLikeSort
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal strOrderBy As String, _
        '           ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
        '           ByVal ParamArray aspParams() As SqlParameter
        '  Returns: None
        '
        '  Description:  Fill tblFishSpecies and
        '                - FillSort uses sort expression inputs to sort the datasets
        '                - Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            Dim strSQL As String
            Dim aryWhereParams As New List(Of String)
            Dim spParam As SqlParameter

            If Not IsSafeOrderBy(strOrderBy) Then Throw New ApplicationException("Invalid sort expression: " & strOrderBy)

            strSQL = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each spParam In aspParams

                ' Must contain a parameter name
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                If TypeOf spParam.Value Is String Then
                    aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    aryWhereParams.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If

            Next

            If aryWhereParams.Count > 0 Then _
                strSQL = strSQL & " WHERE " & Join(aryWhereParams.ToArray, " AND ")

            ' With no parameters no condition is built, and the result is the whole table in the
            ' requested order.
            strSQL = strSQL & " ORDER BY " & strOrderBy

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub

    ''' <summary>
    ''' Single-ID read within the caller's transaction, so rows inserted or changed earlier in that
    ''' transaction are visible here before it commits.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, _
                     ByVal scConnection As SqlConnection, _
                     ByVal stTransaction As SqlTransaction, _
                     ByVal intFishSpeciesID As Int32)

        ' ***************************************************************
        '  SubName: Fill
        '
        '  Inputs:  ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, _
        '           ByVal stTransaction As SqlTransaction, ByVal intFishSpeciesID As Int32
        '  Returns: None
        '
        '  Description: Fill tblFishSpecies and
        '               - Fill to the datasets using search criteria
        ' ***************************************************************
        Try
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' The ID is bound as an int parameter. The transaction set on the command above is
                ' what allows this to run on a connection that has one pending.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                Using sdaDataAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    sdaDataAdapter.Fill(dsDataSet, "tblFishSpecies")
                End Using
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.Fill: Error retrieving data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub


End Class

Partial Friend NotInheritable Class clsDbtblFishSpecies

    ''' <summary>
    ''' Deletes by ID on a private connection opened from g_strConnectionString. It is therefore not
    ''' part of any transaction the caller holds on another connection, and it cannot be undone
    ''' together with that work.
    ''' </summary>
    Friend Shared Sub Delete(ByVal intFishSpeciesID As Int32)

        ' ***************************************************************
        '  SubName: Delete
        '
        '  Inputs:  ByVal intFishSpeciesID As Int32
        '  Returns: None
        '
        '  Comments: Performs Delete command on tblFishSpecies table
        ' ***************************************************************
        Try
            ' Every row whose FishSpeciesID equals the argument is removed; the ID is bound, not
            ' concatenated.
            Dim strSQL As String = "DELETE FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                    ' The affected-row count from ExecuteNonQuery is discarded, so deleting an ID
                    ' that does not exist completes without error.
                    scCommand.ExecuteNonQuery()
                End Using
                ' Closed on the success path; the surrounding Using disposes the connection if
                ' Open or the delete throws.
                scConnection.Close()
            End Using
        Catch myException As System.Threading.ThreadAbortException
            Throw
        Catch myException As System.Exception
            ' Failures, such as a constraint violation reported by the server, reach callers as an
            ' ApplicationException naming Delete, with the original exception as InnerException.
            Throw New System.ApplicationException("clsDbtblFishSpecies.Delete: Error deleting data from table ""tblFishSpecies"": " & myException.Message, myException)
        End Try

    End Sub
End Class
