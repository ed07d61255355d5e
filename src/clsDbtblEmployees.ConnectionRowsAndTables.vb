Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblEmployees

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a Typed Dataset with rows from the table "tblEmployees".
    ''' </summary>
    ''' <param name="strOrderBy">A string containing an SQL ORDER BY expression (multiple fields separated by commas).</param>
    ''' <param name="intEmployeeID">A value for the field "EmployeeID".</param>
    ''' <returns>Typed DataSet containing data from the Employees table.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intEmployeeID As Integer) As clsDstblEmployees

        Dim strSQL As String
        ' This is left as Nothing only when an exception occurs, and every catch rethrows, so
        ' callers never receive Nothing from this method.
        Dim dstTable As clsDstblEmployees = Nothing

        Try

            ' The pattern admits only letters, digits, underscores, square brackets, dots,
            ' whitespace and commas. "[LastName] DESC, [FirstName]" passes, while any text with a
            ' quote, semicolon, parenthesis or hyphen is rejected, so function calls cannot be
            ' used in a sort. An empty string also passes. The text is pasted into the SQL as is,
            ' because ORDER BY cannot take a query parameter.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid ORDER BY expression: " + strOrderBy)

            ' Select all records by the Primary Key(s)
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees] " & _
                "WHERE [EmployeeID] = @EmployeeID " & _
                "ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)

            ' This method owns its connection. It opens one from g_strConnectionString, and the
            ' Using block closes and disposes it even when Open or Fill throws.
            Using cxnDatabase As New SqlConnection(g_strConnectionString)
                cxnDatabase.Open()

                Using cmdSQL As New SqlCommand(strSQL, cxnDatabase)

                    ' AddWithValue infers the SQL type from the Integer, so the ID is sent as an
                    ' int parameter.
                    cmdSQL.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                    Using dtaTable As New SqlDataAdapter(cmdSQL)

                        dstTable = New clsDstblEmployees
                        ' Fill loads into the data set table with this name. If the typed data
                        ' set's table were named differently, Fill would add a separate untyped
                        ' table and leave the typed one empty.
                        dtaTable.Fill(dstTable, "tblEmployees")

                    End Using

                End Using

                ' This is reached only on success; after an exception the end of the Using block
                ' closes the connection instead.
                cxnDatabase.Close()
            End Using

        Catch exc As Threading.ThreadAbortException

            ' This catch comes before the general one so a thread abort is rethrown unchanged
            ' rather than wrapped. VB takes the first matching Catch, so moving it below would
            ' change that.
            Throw

        Catch exc As Exception

            ' Every other failure is rewrapped with a method name prefixed and the original kept
            ' as InnerException. That includes the ORDER BY check above, so callers find its
            ' message in the inner exception.
            Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dstTable

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a Typed Dataset with rows from the table "tblEmployees".
    ''' </summary>
    ''' <param name="intEmployeeID">A value for the field "EmployeeID".</param>
    ''' <returns>Typed DataSet containing data from the Employees table.</returns>
    Friend Shared Function GetRecord(ByVal intEmployeeID As Integer) As clsDstblEmployees

        Dim strSQL As String
        Dim dstTable As clsDstblEmployees = Nothing

        Try

            ' Select all records by the Primary Key(s)
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees] " & _
                "WHERE [EmployeeID] = @EmployeeID"

            ' This method owns its connection in the same way: the Using block closes it whether
            ' or not Fill succeeds.
            Using cxnDatabase As New SqlConnection(g_strConnectionString)
                cxnDatabase.Open()

                Using cmdSQL As New SqlCommand(strSQL, cxnDatabase)

                    cmdSQL.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                    Using dtaTable As New SqlDataAdapter(cmdSQL)

                        dstTable = New clsDstblEmployees
                        ' An ID that matches nothing yields a data set whose table has no rows,
                        ' not Nothing.
                        dtaTable.Fill(dstTable, "tblEmployees")

                    End Using

                End Using

                cxnDatabase.Close()
            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            ' The original exception is kept as InnerException so the server error text and stack
            ' are not lost.
            Throw New ApplicationException("clsDbtblEmployees.GetRecord: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dstTable

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a Typed Dataset with rows from the table "tblEmployees".
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects containing query parameters.</param>
    ''' <returns>Typed DataSet containing data from the Employees table.</returns>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDstblEmployees

        Dim strSQL As String
        Dim dstTable As clsDstblEmployees = Nothing
        ' This collects one condition per parameter; the conditions are joined into a single WHERE
        ' clause below.
        Dim aswhere As New List(Of String)

        Try

            ' Select records matching any arguments
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' Each parameter name doubles as the column name, so "@Suburb" becomes "[Suburb] =
            ' @Suburb". Names must therefore match a column of tblEmployees exactly, apart from
            ' the '@'. An unknown name fails at the server and arrives here wrapped.
            For Each spParam As SqlParameter In aspParams
                ' The SQL text refers to the parameter by this exact name, so a name without the
                ' leading '@' would not bind to any placeholder.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' Trim removes '@' from both ends of the name, not only from the start.
                aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            ' With no parameters there is no WHERE clause, and every row of the table is returned.
            If aswhere.Count > 0 Then
                ' The conditions are combined with AND, so a row must satisfy all of them. For
                ' example, @Suburb and @State together give "WHERE [Suburb] = @Suburb AND [State]
                ' = @State".
                strSQL += " WHERE " + Join(aswhere.ToArray(), " AND ")
            End If

            ' This method owns its connection, which is closed and disposed at the end of the
            ' Using block on every path.
            Using cxnDatabase As New SqlConnection(g_strConnectionString)
                cxnDatabase.Open()

                Using cmdSQL As New SqlCommand(strSQL, cxnDatabase)

                    ' The caller's parameter objects are attached to this command. An SqlParameter
                    ' can belong to only one parameter collection at a time, so callers must pass
                    ' new objects on each call rather than ones already added to another command.
                    cmdSQL.Parameters.AddRange(aspParams)

                    Using dtaTable As New SqlDataAdapter(cmdSQL)

                        dstTable = New clsDstblEmployees
                        dtaTable.Fill(dstTable, "tblEmployees")

                    End Using

                End Using

                cxnDatabase.Close()
            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetRecord: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dstTable

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a Typed Dataset with rows from the table "tblEmployees".
    ''' The queries are performed using the T-SQL LIKE operator for character columns, allowing parameters
    ''' to be made up of incomplete strings (as in "Like param1%"). The results are as per the parameters.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameter objects containing query parameters.</param>
    ''' <returns>Typed DataSet containing data from the Employees table.</returns>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams As SqlParameter()) As clsDstblEmployees

        Dim strSQL As String
        Dim dstTable As clsDstblEmployees = Nothing
        Dim aswhere As New List(Of String)

        Try

            ' Select records matching any arguments
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' Name rules match GetRecord: each name maps to a column, conditions are joined with
            ' AND, and no parameters means no WHERE clause.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' Only values whose runtime type is String are compared with LIKE; numbers, dates,
                ' booleans and DBNull use equality. The caller supplies any wildcards. "Sm%" for
                ' @LastName matches Smith and Smythe, while "Smith" with no wildcard acts as an
                ' exact match. Any '%' or '_' inside a value is treated as a wildcard too.
                If TypeOf spParam.Value Is String Then
                    aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            If aswhere.Count > 0 Then
                strSQL += " WHERE " + Join(aswhere.ToArray(), " AND ")
            End If

            Using cxnDatabase As New SqlConnection(g_strConnectionString)
                cxnDatabase.Open()

                Using cmdSQL As New SqlCommand(strSQL, cxnDatabase)

                    ' Each parameter can belong to only one command's collection, so the same
                    ' objects cannot be passed to another call while still attached here.
                    cmdSQL.Parameters.AddRange(aspParams)

                    Using dtaTable As New SqlDataAdapter(cmdSQL)

                        dstTable = New clsDstblEmployees
                        dtaTable.Fill(dstTable, "tblEmployees")

                    End Using

                End Using

                cxnDatabase.Close()
            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetRecord: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dstTable

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to retrieve a row from the table "tblEmployees".
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <returns>An clsDbtblEmployees.clsDrtblEmployees object containing one row from the Employees table in the database.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDbtblEmployees.clsDrtblEmployees

        ' There is no ORDER BY, so the row returned is whichever one the server sends first. That
        ' row is not guaranteed to be the same between calls.
        Dim strSQL As String
        Dim drtblEmployees As clsDrtblEmployees = Nothing

        Try

            ' Select the first record
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' The caller owns scConnection; this method neither opens nor closes it. If the
            ' connection is passed in closed, Fill opens it for the query and closes it again.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    Using dttblEmployees As New clsDttblEmployees
                        ' The whole table is loaded even though only one row is kept.
                        dtaTable.Fill(dttblEmployees)

                        ' An empty table leaves the result as Nothing, so callers must test for
                        ' Nothing before reading columns.
                        If dttblEmployees.Rows.Count > 0 Then
                            ' The cast succeeds only if the typed table creates rows of type
                            ' clsDrtblEmployees; otherwise the InvalidCastException is rewrapped
                            ' below.
                            drtblEmployees = CType(dttblEmployees.Rows(0), clsDrtblEmployees)
                        End If

                    End Using

                End Using

            End Using

        Catch exc As System.Threading.ThreadAbortException

            ' A thread abort is rethrown unchanged. This catch must stay above the general one,
            ' which would otherwise wrap it.
            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return drtblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to retrieve a row from the table "tblEmployees".
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <param name="aspParams">An array of SqlParameter objects containing query parameters.</param>
    ''' <returns>An clsDbtblEmployees.clsDrtblEmployees object containing one row from the Employees table in the database.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblEmployees.clsDrtblEmployees

        Dim strSQL As String
        Dim drtblEmployees As clsDrtblEmployees = Nothing
        Dim aswhere As New List(Of String)

        Try

            ' Select records matching any arguments
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' Name rules match GetRecord: each name maps to a column, conditions are joined with
            ' AND, and no parameters selects every row.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            If aswhere.Count > 0 Then
                strSQL += " WHERE " + Join(aswhere.ToArray(), " AND ")
            End If

            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                ' The parameters are attached here, so the same objects must not already belong to
                ' another command.
                cmdSQL.Parameters.AddRange(aspParams)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    Using dttblEmployees As New clsDttblEmployees
                        dtaTable.Fill(dttblEmployees)

                        ' When several rows match, all of them are loaded but only the first is
                        ' returned. Without an ORDER BY, which one comes first is up to the
                        ' server.
                        If dttblEmployees.Rows.Count > 0 Then
                            drtblEmployees = CType(dttblEmployees.Rows(0), clsDrtblEmployees)
                        End If

                    End Using

                End Using

            End Using

        Catch exc As System.Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return drtblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to retrieve a row from the table "tblEmployees".
    ''' The queries are performed using the T-SQL LIKE operator for character columns, allowing parameters
    ''' to be made up of incomplete strings (as in "Like param1%"). The results are as per the parameters.
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <param name="aspParams">An array of SqlParameter objects containing query parameters.</param>
    ''' <returns>An clsDbtblEmployees.clsDrtblEmployees object containing one row from the Employees table in the database.</returns>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblEmployees.clsDrtblEmployees

        Dim strSQL As String
        Dim drtblEmployees As clsDrtblEmployees = Nothing
        Dim aswhere As New List(Of String)

        Try

            ' Select records matching any arguments
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' Name rules match GetRecord, and each String value becomes a LIKE comparison as in
            ' GetRecordLike.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' A String value uses LIKE with caller-supplied wildcards; every other type of
                ' value uses equality.
                If TypeOf spParam.Value Is String Then
                    aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            If aswhere.Count > 0 Then
                strSQL += " WHERE " + Join(aswhere.ToArray(), " AND ")
            End If

            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                cmdSQL.Parameters.AddRange(aspParams)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    Using dttblEmployees As New clsDttblEmployees
                        dtaTable.Fill(dttblEmployees)

                        ' No matching row gives Nothing; several matches give only the first one
                        ' the server returns.
                        If dttblEmployees.Rows.Count > 0 Then
                            drtblEmployees = CType(dttblEmployees.Rows(0), clsDrtblEmployees)
                        End If

                    End Using

                End Using

            End Using

        Catch exc As System.Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return drtblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to retrieve a row from the table "tblEmployees".
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <param name="intEmployeeID">A value for the field "EmployeeID".</param>
    ''' <returns>An clsDbtblEmployees.clsDrtblEmployees object containing one row from the Employees table in the database.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal intEmployeeID As Integer) As clsDbtblEmployees.clsDrtblEmployees

        Dim strSQL As String
        Dim drtblEmployees As clsDrtblEmployees = Nothing

        Try

            ' Select first record by the Primary Key(s)
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees] " & _
                "WHERE [EmployeeID] = @EmployeeID"

            ' The caller owns scConnection. A closed connection is opened by Fill for this query
            ' and closed again; an open one is left open.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                cmdSQL.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    Using dttblEmployees As New clsDttblEmployees
                        dtaTable.Fill(dttblEmployees)

                        ' An unmatched ID returns Nothing rather than an empty row.
                        If dttblEmployees.Rows.Count > 0 Then
                            drtblEmployees = CType(dttblEmployees.Rows(0), clsDrtblEmployees)
                        End If

                    End Using

                End Using

            End Using

        Catch exc As System.Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataRow: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return drtblEmployees

    End Function

#Region " DataAdapter Methods "

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a DataTable with rows from the table "tblEmployees".
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <returns>A clsDbtblEmployees.clsDttblEmployees object containing data from the Employees table.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDbtblEmployees.clsDttblEmployees

        Dim strSQL As String
        ' This variable is not initialised, but every catch rethrows, so the return below is
        ' reached only after the table has been created and filled.
        Dim dttblEmployees As clsDttblEmployees

        Try

            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' The caller owns scConnection, and its open or closed state is the same after the
            ' call as before.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    dttblEmployees = New clsDttblEmployees
                    ' There is no WHERE or ORDER BY, so every row is returned in whatever order
                    ' the server produces.
                    dtaTable.Fill(dttblEmployees)

                End Using

            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dttblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a DataTable with rows from the table "tblEmployees".
    ''' </summary>
    ''' <param name="strOrderBy">A string containing an SQL ORDER BY expression (multiple fields separated by commas).</param>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <returns>A clsDbtblEmployees.clsDttblEmployees object containing data from the Employees table.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDbtblEmployees.clsDttblEmployees

        Dim strSQL As String
        Dim dttblEmployees As clsDttblEmployees

        Try

            ' This is the same character check as in GetDataSetSort; the validated text is
            ' appended to the SQL as is.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid ORDER BY expression: " + strOrderBy)

            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees] " & _
                "ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)

            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    ' Rows come back in the order given by strOrderBy; ties are returned in no
                    ' fixed order.
                    dttblEmployees = New clsDttblEmployees
                    dtaTable.Fill(dttblEmployees)

                End Using

            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dttblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a DataTable with rows from the table "tblEmployees".
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <param name="aspParams">An array of SqlParameter objects containing query parameters.</param>
    ''' <returns>A clsDbtblEmployees.clsDttblEmployees object containing data from the Employees table.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblEmployees.clsDttblEmployees

        Dim strSQL As String
        Dim dttblEmployees As clsDttblEmployees
        Dim aswhere As New List(Of String)

        Try

            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' Name rules match GetRecord: each name maps to a column, conditions are joined with
            ' AND, and no parameters returns the whole table.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            If aswhere.Count > 0 Then
                strSQL += " WHERE " + Join(aswhere.ToArray(), " AND ")
            End If

            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                ' Each parameter can belong to only one command's collection, so the objects
                ' passed in must not already be attached elsewhere.
                cmdSQL.Parameters.AddRange(aspParams)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    dttblEmployees = New clsDttblEmployees
                    dtaTable.Fill(dttblEmployees)

                End Using

            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dttblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a DataTable with rows from the table "tblEmployees".
    ''' </summary>
    ''' <param name="strOrderBy">A string containing an SQL ORDER BY expression (multiple fields separated by commas).</param>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <param name="aspParams">An array of SqlParameter objects containing query parameters.</param>
    ''' <returns>A clsDbtblEmployees.clsDttblEmployees object containing data from the Employees table.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblEmployees.clsDttblEmployees

        Dim strSQL As String
        Dim dttblEmployees As clsDttblEmployees
        Dim aswhere As New List(Of String)

        Try

            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' Each name maps to a column and the conditions are joined with AND, as in GetRecord.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
            Next

            If aswhere.Count > 0 Then
                strSQL += " WHERE " + Join(aswhere.ToArray(), " AND ")
            End If

            ' The check must stay before the append below. By this point the WHERE clause is
            ' already in place, and the sort text is added after it unchanged.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid ORDER BY expression: " + strOrderBy)

            ' T-SQL requires ORDER BY to follow WHERE, so these two appends cannot swap places.
            ' With @State and "[LastName]" the result ends in "WHERE [State] = @State ORDER BY
            ' [LastName]".
            strSQL += " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)

            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                ' The parameters are attached only after the full text is built. Any exception
                ' before this point leaves them unattached to any command.
                cmdSQL.Parameters.AddRange(aspParams)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    dttblEmployees = New clsDttblEmployees
                    dtaTable.Fill(dttblEmployees)

                End Using

            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dttblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a DataTable with rows from the table "tblEmployees".
    ''' The queries are performed using the T-SQL LIKE operator for character columns, allowing parameters
    ''' to be made up of incomplete strings (as in "Like param1%"). The results are as per the parameters.
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <param name="aspParams">An array of SqlParameter objects containing query parameters.</param>
    ''' <returns>A clsDbtblEmployees.clsDttblEmployees object containing data from the Employees table.</returns>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblEmployees.clsDttblEmployees

        Dim strSQL As String
        Dim dttblEmployees As clsDttblEmployees
        Dim aswhere As New List(Of String)

        Try

            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' Name rules match GetRecord, and the comparison rule depends on the type of each
            ' value, as in GetRecordLike.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                ' String values use LIKE with wildcards supplied by the caller, so "Sm%" matches
                ' Smith and Smythe. Every other type of value uses equality.
                If TypeOf spParam.Value Is String Then
                    aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            If aswhere.Count > 0 Then
                strSQL += " WHERE " + Join(aswhere.ToArray(), " AND ")
            End If

            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                cmdSQL.Parameters.AddRange(aspParams)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    dttblEmployees = New clsDttblEmployees
                    dtaTable.Fill(dttblEmployees)

                End Using

            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dttblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a DataTable with rows from the table "tblEmployees".
    ''' The queries are performed using the T-SQL LIKE operator for character columns, allowing parameters
    ''' to be made up of incomplete strings (as in "Like param1%"). The results are as per the parameters.
    ''' </summary>
    ''' <param name="strOrderBy">A string containing an SQL ORDER BY expression (multiple fields separated by commas).</param>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <param name="aspParams">An array of SqlParameter objects containing query parameters.</param>
    ''' <returns>A clsDbtblEmployees.clsDttblEmployees object containing data from the Employees table.</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblEmployees.clsDttblEmployees

        Dim strSQL As String
        Dim dttblEmployees As clsDttblEmployees
        Dim aswhere As New List(Of String)

        Try

            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees]"

            ' The WHERE clause is built exactly as in GetDataTableLike. Only the ORDER BY handling
            ' below differs.
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " + spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] LIKE " + spParam.ParameterName)
                Else
                    aswhere.Add("[" + spParam.ParameterName.Trim("@"c) + "] = " + spParam.ParameterName)
                End If
            Next

            If aswhere.Count > 0 Then
                strSQL += " WHERE " + Join(aswhere.ToArray(), " AND ")
            End If

            ' The sort text must pass this character check before it is appended after the WHERE
            ' clause.
            If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid ORDER BY expression: " + strOrderBy)

            ' ORDER BY must come after WHERE in T-SQL, so this append stays last.
            strSQL += " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[EmployeeID]", strOrderBy)

            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                cmdSQL.Parameters.AddRange(aspParams)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    dttblEmployees = New clsDttblEmployees
                    dtaTable.Fill(dttblEmployees)

                End Using

            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dttblEmployees

    End Function

    ''' <summary>
    ''' This method uses an SqlDataAdapter to fill a DataTable with rows from the table "tblEmployees".
    ''' </summary>
    ''' <param name="scConnection">A valid, open SqlConnection object.</param>
    ''' <param name="intEmployeeID">A value for the field "EmployeeID".</param>
    ''' <returns>A clsDbtblEmployees.clsDttblEmployees object containing data from the Employees table.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal intEmployeeID As Integer) As clsDbtblEmployees.clsDttblEmployees

        Dim strSQL As String
        Dim dttblEmployees As clsDttblEmployees

        Try

            ' Select all records by the Primary Key(s)
            strSQL = "SELECT " & _
                "[EmployeeID], " & _
                "[FirstName], " & _
                "[LastName], " & _
                "[Address], " & _
                "[Suburb], " & _
                "[Post_Code], " & _
                "[State], " & _
                "[Country], " & _
                "[DateOfBirth], " & _
                "[HomePhone], " & _
                "[WorkPhone], " & _
                "[MobilePhone], " & _
                "[Email], " & _
                "[UserName], " & _
                "[Password], " & _
                "[Master], " & _
                "[Logged], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblEmployees] " & _
                "WHERE [EmployeeID] = @EmployeeID"

            ' The caller owns scConnection; this method leaves its state as it found it.
            Using cmdSQL As New SqlCommand(strSQL, scConnection)

                cmdSQL.Parameters.AddWithValue("@EmployeeID", intEmployeeID)

                Using dtaTable As New SqlDataAdapter(cmdSQL)

                    dttblEmployees = New clsDttblEmployees
                    ' An unmatched ID yields an empty table, not Nothing, so callers test
                    ' Rows.Count rather than comparing with Nothing.
                    dtaTable.Fill(dttblEmployees)

                End Using

            End Using

        Catch exc As Threading.ThreadAbortException

            Throw

        Catch exc As Exception

            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " + exc.Message, exc)

        End Try

        Return dttblEmployees

    End Function

#End Region

End Class
