' Reads rows of the tblEmployees table into a DataSet and deletes rows from it, in overloads that
' differ by whether the caller supplies the connection, a transaction, a single EmployeeID, a list
' of SqlParameters, LIKE matching or a sort order. Parameter lists become a WHERE clause by
' turning each parameter name, minus its '@', into a bracketed column name, and joining the
' conditions with AND. The Param helpers at the end build parameters whose names map onto those
' columns in this way. Sort expressions are checked against the shared g_strOrderByPattern before
' being appended, and an empty one falls back to [EmployeeID]. Every Fill and Delete overload
' wraps failures in an ApplicationException that keeps the original as its inner exception, but
' lets ThreadAbortException pass through unchanged.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblEmployees

    ''' <summary>
    ''' Fills the tblEmployees table of dsDataSet with rows that match every supplied parameter.
    ''' String-valued parameters are matched with LIKE and all others with =. With no parameters the
    ''' WHERE clause is left out and the whole table is read. The adapter opens scConnection if it
    ''' is closed and closes it again afterwards, so the caller may pass it open or closed.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            ' The filled DataTable receives exactly these columns, and the same list is repeated
            ' in every Fill variant below.
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            For Each aconParam In aspParams
                ' A name without '@' would give a wrong column name and a placeholder with no
                ' matching parameter, so it is refused before any SQL is sent.
                If aconParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on SqlDbType.
                ' ParamFirstName("Ann") holds a String, so it also becomes a LIKE, and any %, _ or
                ' [ inside it acts as a wildcard. ParamEmployeeID(5) holds an Int32, so it becomes
                ' =.
                If TypeOf (aconParam.Value) Is String Then
                    ' Trim strips '@' from both ends of the name, so "@FirstName" gives
                    ' "[FirstName] LIKE @FirstName".
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " + aconParam.ParameterName)
                Else
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)

                End If
            Next
            If strWhere.Count > 0 Then
                ' Example: ParamEmployeeID(5) followed by LikeParamFirstName("an") gives "...
                ' WHERE [EmployeeID] = @EmployeeID AND [FirstName] LIKE @FirstName". Conditions
                ' follow the order of the arguments.
                strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
            End If
            Using ascmdSelect As New SqlCommand(strSQL, scConnection)
                ' The same parameter objects that named the columns also supply the values, so
                ' each placeholder in the text is bound to its own parameter.
                ascmdSelect.Parameters.AddRange(aspParams)
                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    ' Rows go into a DataTable named tblEmployees, which the adapter adds to the
                    ' DataSet if it is not there yet.
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            ' Rethrown as is, so it is not wrapped by the general handler below.
            Throw
        Catch exp As Exception
            ' Any other failure, including the '@' check above, is wrapped here with the original
            ' kept as InnerException.
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub


    ''' <summary>
    ''' Uses the same filtering as FillLike, followed by an ORDER BY clause. A Nothing sort
    ''' expression skips the pattern check and sorts by [EmployeeID]. Any other value, even an empty
    ''' or blank one, must match g_strOrderByPattern, or the call throws before the command is
    ''' created.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            For Each aconParam In aspParams
                If aconParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                End If
                If TypeOf (aconParam.Value) Is String Then
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " + aconParam.ParameterName)
                Else
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)

                End If
            Next
            If strWhere.Count > 0 Then
                strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
            End If
            ' The expression is pasted into the SQL text unchanged, so this pattern test decides
            ' what may reach the ORDER BY clause.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " + strOrderBy)
            ' Example: "[LastName] DESC", if it matches the pattern, gives "... ORDER BY
            ' [LastName] DESC". A blank value that passes the check gives "... ORDER BY
            ' [EmployeeID]".
            strSQL += " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
            Using ascmdSelect As New SqlCommand(strSQL, scConnection)
                ascmdSelect.Parameters.AddRange(aspParams)
                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the rows whose EmployeeID equals intEmployeeID through a fixed parameterised query.
    ''' When no row matches, nothing is added and no error is raised.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal intEmployeeID As Int32)
        Try
            Dim strSQL As String
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"

            Using ascmdSelect As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers SqlDbType.Int from the Int32 argument.
                ascmdSelect.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same ID filter as Fill above, plus a sort order. Here the sort expression is
    ''' validated before any SQL text is built.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intEmployeeID As Int32)
        Try
            Dim strSQL As String
            ' A Nothing value bypasses the pattern and sorts by [EmployeeID]. A non-Nothing value
            ' that fails the pattern throws, and the catch below wraps that exception.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " + strOrderBy)
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
            Using ascmdSelect As New SqlCommand(strSQL, scConnection)
                ascmdSelect.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole table, unfiltered, inside stTransaction, so the transaction's own
    ''' uncommitted changes are visible. stTransaction must belong to scConnection.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Try
            Dim strSQL As String
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            ' The transaction is attached to the command because SqlClient refuses to run a
            ' command on a connection with a pending local transaction unless the command is
            ' enlisted in it.
            Using ascmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the whole table within the transaction, sorted by a validated expression or by
    ''' [EmployeeID].
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Try
            Dim strSQL As String
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " + strOrderBy)
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
            Using ascmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)

                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' A filtered read bound to the transaction. Unlike FillLike, every parameter is compared with
    ''' =, so a value built by LikeParamFirstName would be matched literally, percent signs and
    ''' brackets included. Called with no parameters, overload resolution picks the three-argument
    ''' Fill above, which gives the same unfiltered result.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            For Each aconParam In aspParams
                If aconParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                End If
                strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)
            Next
            If strWhere.Count > 0 Then
                strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
            End If

            Using ascmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ascmdSelect.Parameters.AddRange(aspParams)
                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the equality filter of the transaction Fill above, plus the validated ORDER BY. The
    ''' sort check runs after the WHERE text is built but before the command exists.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            For Each aconParam In aspParams
                If aconParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                End If
                strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)
            Next
            If strWhere.Count > 0 Then
                strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
            End If
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " + strOrderBy)
            strSQL += " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
            Using ascmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ascmdSelect.Parameters.AddRange(aspParams)
                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Runs FillLike inside stTransaction. String values use LIKE and others use =, and an empty
    ''' parameter list reads every row.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            For Each aconParam In aspParams
                If aconParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                End If
                If TypeOf (aconParam.Value) Is String Then
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " + aconParam.ParameterName)
                Else
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)

                End If
            Next
            If strWhere.Count > 0 Then
                strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
            End If

            Using ascmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ascmdSelect.Parameters.AddRange(aspParams)
                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Runs FillLikeSort inside stTransaction. The sort expression follows the same rules: Nothing
    ''' sorts by [EmployeeID], and any other value must match g_strOrderByPattern.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees]"
            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            For Each aconParam In aspParams
                If aconParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                End If
                If TypeOf (aconParam.Value) Is String Then
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] LIKE " + aconParam.ParameterName)
                Else
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)

                End If
            Next
            If strWhere.Count > 0 Then
                strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
            End If
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid sort expression: " + strOrderBy)
            strSQL += " ORDER BY " + If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)
            Using ascmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ascmdSelect.Parameters.AddRange(aspParams)
                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Reads the rows for one EmployeeID inside stTransaction, so changes that transaction has made
    ''' to that employee are seen before commit.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intEmployeeID As Int32)
        Try
            Dim strSQL As String
            strSQL = "SELECT [EmployeeID], [FirstName], [LastName], [Address], [Suburb], [Post_Code], [State], [Country], [DateOfBirth], [HomePhone], [WorkPhone], [MobilePhone], [Email], [UserName], [Password], [Master], [Logged], [SSMA_TimeStamp] FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"
            Using ascmdSelect As New SqlCommand(strSQL, scConnection, stTransaction)
                ascmdSelect.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                Using asdaAdapter As New SqlDataAdapter(ascmdSelect)
                    asdaAdapter.Fill(dsDataSet, "tblEmployees")
                End Using
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Fill: Error retrieving data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub


    ''' <summary>
    ''' Deletes the rows with this EmployeeID on a connection of its own, built from
    ''' g_strConnectionString. The delete therefore completes independently and takes no part in any
    ''' transaction the caller holds. An ID with no row deletes nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Delete(ByVal intEmployeeID As Int32)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"
            Using sqlConnect As New SqlClient.SqlConnection(g_strConnectionString)
                ' Unlike the adapter in the Fill methods, ExecuteNonQuery needs an already open
                ' connection, so the connection is opened here.
                sqlConnect.Open()
                Using ascmdDelete As New SqlCommand(strSQL, sqlConnect)
                    ascmdDelete.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
                    ' The affected-row count is discarded, so the caller cannot tell whether a row
                    ' existed.
                    ascmdDelete.ExecuteNonQuery()
                End Using
                sqlConnect.Close()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Delete: Error deleting data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes every row that matches all parameters, each compared with =, on its own connection.
    ''' With no parameters the WHERE clause is omitted and every row of tblEmployees is deleted.
    ''' </summary>
    Friend Shared Sub Delete(ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblEmployees]"

            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            Using sqlConnect As New SqlConnection(g_strConnectionString)
                ' The '@' check runs after Open but inside the Using block, so a rejected name
                ' still disposes the connection as the exception leaves.
                sqlConnect.Open()
                For Each aconParam In aspParams
                    If aconParam.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                    End If
                    ' Example: ParamLastName("Smith") gives "DELETE FROM [tblEmployees] WHERE
                    ' [LastName] = @LastName". A string value is still compared with = here, never
                    ' LIKE.
                    strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)
                Next
                If strWhere.Count > 0 Then
                    strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
                End If
                Using ascmdDelete As New SqlCommand(strSQL, sqlConnect)
                    ascmdDelete.Parameters.AddRange(aspParams)
                    ascmdDelete.ExecuteNonQuery()
                End Using
                sqlConnect.Close()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Delete: Error deleting data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes on the caller's connection, which must already be open because ExecuteNonQuery does
    ''' not open it. If scConnection has a pending local transaction, use the overload that takes
    ''' stTransaction, since a command without it is refused.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal intEmployeeID As Int32)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"

            Using ascmdDelete As New SqlCommand(strSQL, scConnection)
                ascmdDelete.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
                ascmdDelete.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Delete: Error deleting data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter-list delete on the caller's open connection. The same empty-list rule applies, so
    ''' calling it with no parameters clears the table.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblEmployees]"
            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            For Each aconParam In aspParams
                If aconParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                End If
                strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)
            Next
            If strWhere.Count > 0 Then
                strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
            End If
            Using ascmdDelete As New SqlCommand(strSQL, scConnection)
                ascmdDelete.Parameters.AddRange(aspParams)
                ascmdDelete.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Delete: Error deleting data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes by EmployeeID inside stTransaction. The row is gone only once the caller commits,
    ''' and a rollback restores it.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intEmployeeID As Int32)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblEmployees] WHERE [EmployeeID] = @EmployeeID"
            Using ascmdDelete As New SqlCommand(strSQL, scConnection, stTransaction)
                ascmdDelete.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
                ascmdDelete.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Delete: Error deleting data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub

    ''' <summary>
    ''' Parameter-list delete inside stTransaction, using equality matching only. An empty list
    ''' deletes every row, subject to the caller's commit or rollback.
    ''' </summary>
    Friend Shared Sub Delete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter)
        Try
            Dim strSQL As String
            strSQL = "DELETE FROM [tblEmployees]"
            Dim aconParam As SqlParameter
            Dim strWhere As New List(Of String)
            For Each aconParam In aspParams
                If aconParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + aconParam.ParameterName)
                End If
                strWhere.Add("[" + aconParam.ParameterName.Trim(New Char() {"@"c}) + "] = " + aconParam.ParameterName)
            Next
            If strWhere.Count > 0 Then
                strSQL += " WHERE " + Join(strWhere.ToArray(), " AND ")
            End If
            Using ascmdDelete As New SqlCommand(strSQL, scConnection, stTransaction)
                ascmdDelete.Parameters.AddRange(aspParams)
                ascmdDelete.ExecuteNonQuery()
            End Using
        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblEmployees.Delete: Error deleting data from table ""tblEmployees"": " + exp.Message, exp)
        End Try
    End Sub


    Friend Shared Function ParamEmployeeID(ByVal intEmployeeID As Int32) As SqlParameter
        Return New SqlParameter With {.ParameterName = "@EmployeeID", .SqlDbType = SqlDbType.Int, .Value = intEmployeeID}
    End Function

    ''' <summary>
    ''' Nothing becomes DBNull.Value because SqlClient does not send a parameter whose Value is
    ''' Nothing, and the command would then be missing its value. A DBNull value is not a String, so
    ''' the Like methods compare it with =.
    ''' </summary>
    Friend Shared Function ParamFirstName(ByVal strFirstName As String) As SqlParameter
        Dim aspParam As New SqlParameter()
        aspParam.ParameterName = "@FirstName"
        aspParam.SqlDbType = SqlDbType.NVarChar
        If strFirstName Is Nothing Then
            aspParam.Value = DBNull.Value
        Else
            aspParam.Value = strFirstName
        End If
        Return aspParam
    End Function

    ''' <summary>
    ''' Escapes LIKE's special characters in brackets, then wraps the text in % so it matches
    ''' anywhere in FirstName. '[' is escaped first, because escaping it later would re-escape the
    ''' brackets added for % and _. Example: "50%_a[b" becomes "%50[%][_]a[[]b%". The argument must
    ''' not be Nothing, since Replace is called on it.
    ''' </summary>
    Friend Shared Function LikeParamFirstName(ByVal strFirstName As String) As SqlParameter
        Return New SqlParameter With {.ParameterName = "@FirstName", .SqlDbType = SqlDbType.NVarChar, .Value = "%" + strFirstName.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") + "%"}
    End Function

    ''' <summary>
    ''' Same rule as ParamFirstName, for the LastName column: Nothing is sent as DBNull.Value, and a
    ''' string value makes the Like methods use LIKE.
    ''' </summary>
    Friend Shared Function ParamLastName(ByVal strLastName As String) As SqlParameter
        Dim aspParam As New SqlParameter()
        aspParam.ParameterName = "@LastName"
        aspParam.SqlDbType = SqlDbType.NVarChar
        If strLastName Is Nothing Then
            aspParam.Value = DBNull.Value
        Else
            aspParam.Value = strLastName
        End If
        Return aspParam
    End Function

End Class
