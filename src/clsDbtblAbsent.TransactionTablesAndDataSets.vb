Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDbtblAbsent

    ''' <summary>
    ''' Retrieves and returns a DataTable object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause of the SELECT statement to retrieve data from the database table.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataTable object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetDataTableSort _
            (ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter) As clsDttblAbsent
        ' Filters tblAbsent by exact match on every parameter in aspParams, then sorts the rows by
        ' strOrderBy.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], [AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
                    "FROM [tblAbsent]"
            For Each drParams In aspParams
                ' The column name is built by stripping '@' from the parameter name, and the full
                ' name is also the SQL placeholder. A name without the leading '@' is refused
                ' before any SQL runs. This exception is raised inside the Try, so the general
                ' Catch below wraps it like any other failure.
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name " & _
                            "missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                ' Example: "@AbsentBoatID" yields "[AbsentBoatID] = @AbsentBoatID". The text after
                ' '@' must be one of the five selected column names, or the server rejects the
                ' statement with an invalid column error.
                lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                 New Char() {"@"c}) & "] = " & _
                                 drParams.ParameterName)
            Next

            ' With no parameters there is no WHERE clause, and every row of tblAbsent is returned.
            ' Several parameters are joined with AND, so a row must meet all of them.
            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            ' ORDER BY must come after the WHERE clause, so it is appended only once the filter is
            ' complete. strOrderBy is inserted as SQL text, for example "[AbsentDate] DESC,
            ' [AbsentBoatID]". An empty string leaves "ORDER BY " with nothing after it, and the
            ' command fails.
            strSQLCommand &= " ORDER BY " & strOrderBy
            ' scConnection may be closed. SqlDataAdapter.Fill opens a closed connection and closes
            ' it again afterwards, but it leaves an already open connection open. If stTransaction
            ' is given, scConnection must be its open connection. If the connection has a pending
            ' local transaction, stTransaction must be that transaction, or SqlCommand refuses to
            ' execute.
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' Each SqlParameter can belong to only one SqlParameterCollection at a time, and
                ' AddRange throws if any of aspParams is already held by another command's
                ' collection. Callers therefore pass parameter objects that are not in use by
                ' another command.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    ' Fill matches the selected columns to the table's columns by name. If the
                    ' query returns no rows, the result is an empty table, not Nothing.
                    Dim dtData As New clsDttblAbsent
                    daData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged, so it is not reported to callers as a data
            ' error by the wrapper below.
            Throw
        Catch exp As Exception
            ' Any other failure reaches callers as an ApplicationException with the original
            ' exception as InnerException. This covers a closed or wrong connection, bad sort
            ' text, an unknown column, and the '@' check above.
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataTable object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataTable object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetDataTableLike _
            (ByVal scConnection As SqlConnection, _
             ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter) As clsDttblAbsent
        ' Same filter as GetDataTableSort, except that string values match by pattern. There is no
        ' ORDER BY, so row order is whatever the server returns.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], [AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
                    "FROM [tblAbsent]"
            For Each drParams In aspParams
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name " & _
                            "missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                ' String values are compared with LIKE, so the caller puts any wildcard in the
                ' value itself. Every other value type uses "=", and so does a value of Nothing or
                ' DBNull. Example: @AbsentNote = "%engine%" with @AbsentBoatID = 3 gives "WHERE
                ' [AbsentNote] LIKE @AbsentNote AND [AbsentBoatID] = @AbsentBoatID".
                If TypeOf (drParams.Value) Is String Then
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] LIKE " & _
                                     drParams.ParameterName)
                Else
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] = " & _
                                     drParams.ParameterName)
                End If
            Next

            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' Same ownership rule as in GetDataTableSort: the parameters must not already
                ' belong to another command's collection.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dtData As New clsDttblAbsent
                    daData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataTable object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause of the SELECT statement to retrieve data from the database table.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataTable object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetDataTableLikeSort _
            (ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDttblAbsent
        ' Pattern filter as in GetDataTableLike, followed by the sort given in strOrderBy.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], [AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], [AbsentNote] " & _
                    "FROM [tblAbsent]"
            For Each drParams In aspParams
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name " & _
                            "missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                ' A String value gets LIKE and anything else gets "=", as in GetDataTableLike.
                If TypeOf (drParams.Value) Is String Then
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] LIKE " & _
                                     drParams.ParameterName)
                Else
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] = " & _
                                     drParams.ParameterName)
                End If
            Next

            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            ' Appended after the WHERE clause, as the statement requires. An empty strOrderBy
            ' makes the command fail.
            strSQLCommand &= " ORDER BY " & strOrderBy
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' The parameters must not already belong to another command's collection.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dtData As New clsDttblAbsent
                    daData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataTable object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="intAbsentID">Value of the primary key to be used to retrieve the data from the database table.</param>
    ''' <returns>A DataTable object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    Friend Shared Function GetDataTable _
            (ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal intAbsentID As Int32) As clsDttblAbsent
        ' Returns the rows whose AbsentID equals intAbsentID. If none match, the result is an
        ' empty table.
        Try
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent] " & _
                    "WHERE [AbsentID] = @AbsentID"
            Using cmdData As New SqlCommand _
                    (strSQLCommand, scConnection, stTransaction)
                ' AddWithValue takes the SQL type from the Int32 value, so @AbsentID is sent as
                ' int.
                cmdData.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dtData As New clsDttblAbsent
                    daData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataTable object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause of the SELECT statement to retrieve data from the database table.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="intAbsentID">Value of the primary key to be used to retrieve the data from the database table.</param>
    ''' <returns>A DataTable object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    Friend Shared Function GetDataTableSort _
            (ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal intAbsentID As Int32) As clsDttblAbsent
        ' The ORDER BY only orders rows that share this one AbsentID. strOrderBy must still be
        ' valid sort text, or the command fails.
        Try
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent] " & _
                    "WHERE [AbsentID] = @AbsentID " & _
                    "ORDER BY " & strOrderBy
            Using cmdData As New SqlCommand _
                    (strSQLCommand, scConnection, stTransaction)
                ' Sent as int, taken from the Int32 value.
                cmdData.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dtData As New clsDttblAbsent
                    daData.Fill(dtData)
                    Return dtData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataTable: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <returns>A DataSet object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    Friend Shared Function GetDataSet _
            (ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As clsDstblAbsent
        ' Returns the whole table with no filter and no defined row order.
        Try
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent]"
            Using cmdData As New SqlCommand(strSQLCommand, _
                    scConnection, stTransaction)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    ' Rows go into the table named "tblAbsent" in the new data set. Fill creates
                    ' that table if the data set does not already have one.
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause of the SELECT statement to retrieve data from the database table.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <returns>A DataSet object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    Friend Shared Function GetDataSetSort _
            (ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction) As clsDstblAbsent
        ' Returns the whole table, sorted by strOrderBy.
        Try
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent] " & _
                    "ORDER BY " & strOrderBy
            Using cmdData As New SqlCommand(strSQLCommand, _
                    scConnection, stTransaction)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    ' The target table name "tblAbsent" is the same one the other data set methods
                    ' use.
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataSet object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetDataSet _
            (ByVal scConnection As SqlConnection, _
             ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
        ' Exact-match filter as in GetDataTableSort, with the result returned in a data set. With
        ' no parameters, the whole table is returned.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent]"
            For Each drParams In aspParams
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name " & _
                            "missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                 New Char() {"@"c}) & "] = " & _
                                 drParams.ParameterName)
            Next

            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' The parameters must not already belong to another command's collection.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause of the SELECT statement to retrieve data from the database table.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataSet object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetDataSetSort _
            (ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
             ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
        ' Exact-match filter followed by the sort given in strOrderBy. The WHERE clause is
        ' completed before ORDER BY is appended.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent]"
            For Each drParams In aspParams
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name " & _
                            "missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                 New Char() {"@"c}) & "] = " & _
                                 drParams.ParameterName)
            Next

            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            ' This must stay after the WHERE clause is built.
            strSQLCommand &= " ORDER BY " & strOrderBy
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' The parameters must not already belong to another command's collection.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataSet object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetDataSetLike _
            (ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
        ' Strings match by pattern and other values by "=", and the result is returned in a data
        ' set with no defined row order.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent]"
            For Each drParams In aspParams
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name " & _
                            "missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                ' Wildcards for a LIKE match must be inside the string value. A value of Nothing
                ' or DBNull takes the "=" branch.
                If TypeOf (drParams.Value) Is String Then
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] LIKE " & _
                                     drParams.ParameterName)
                Else
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] = " & _
                                     drParams.ParameterName)
                End If
            Next

            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' The parameters must not already belong to another command's collection.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause of the SELECT statement to retrieve data from the database table.</param>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataSet object containing the data from the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetDataSetLikeSort _
            (ByVal strOrderBy As String, _
            ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
        ' Pattern filter followed by the sort given in strOrderBy, returned in a data set.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent]"
            For Each drParams In aspParams
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name " & _
                            "missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                ' A String value gets LIKE and anything else gets "=".
                If TypeOf (drParams.Value) Is String Then
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] LIKE " & _
                                     drParams.ParameterName)
                Else
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] = " & _
                                     drParams.ParameterName)
                End If
            Next

            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            ' Appended after the WHERE clause. An empty strOrderBy makes the command fail.
            strSQLCommand &= " ORDER BY " & strOrderBy
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' The parameters must not already belong to another command's collection.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="intAbsentID">Value of the primary key to be used to retrieve the data from the database table.</param>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    Friend Shared Function GetDataSet _
            (ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal intAbsentID As Int32) As clsDstblAbsent
        ' Returns the rows whose AbsentID equals intAbsentID, in a data set. If none match, the
        ' result holds an empty "tblAbsent" table.
        Try
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent] " & _
                    "WHERE [AbsentID] = @AbsentID"
            Using cmdData As New SqlCommand _
                    (strSQLCommand, scConnection, stTransaction)
                ' Sent as int, taken from the Int32 value.
                cmdData.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetDataSet: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing data on one record of the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="intAbsentID">Value of the primary key to be used to retrieve data from the database table.</param>
    ''' <returns>A DataSet object containing data on one record of the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    Friend Shared Function GetRecord _
            (ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal intAbsentID As Int32) As clsDstblAbsent
        ' Runs the same query as GetDataSet with intAbsentID, and the result is identical.
        Try
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent] " & _
                    "WHERE [AbsentID] = @AbsentID"
            Using cmdData As New SqlCommand _
                    (strSQLCommand, scConnection, stTransaction)
                ' Sent as int, taken from the Int32 value.
                cmdData.Parameters.AddWithValue("@AbsentID", intAbsentID)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetRecord: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing data on one record of the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataSet object containing data on one record of the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetRecord _
            (ByVal scConnection As SqlConnection, _
            ByVal stTransaction As SqlTransaction, _
            ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
        ' Nothing here limits the result to one row. It holds every row that matches all the
        ' parameters, and with no parameters it holds the whole table.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent]"
            ' Every parameter name must start with '@'. The text after it becomes the column name
            ' in an exact "=" test.
            For Each drParams In aspParams
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name " & _
                            "missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                 New Char() {"@"c}) & "] = " & _
                                 drParams.ParameterName)
            Next

            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' The parameters must not already belong to another command's collection.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetRecord: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Retrieves and returns a DataSet object containing data on one record of the database table "tblAbsent"
    ''' </summary>
    ''' <param name="scConnection">A <see cref="SqlConnection"/> object used to connect to the database.</param>
    ''' <param name="stTransaction">An optional <see cref="SqlTransaction"/> object used to execute the command within an ongoing transaction.</param>
    ''' <param name="aspParams">An aray of <see cref="SqlParameter"/> used to restrict the data to be retrieved from the database table.</param>
    ''' <returns>A DataSet object containing data on one record of the database table "tblAbsent"</returns>
    ''' <exception cref="Exception">Thrown when an error occur while executing the command.</exception>
    ''' <remarks>Parameter names of aspParams must match the database table column name.</remarks>
    Friend Shared Function GetRecordLike _
            (ByVal scConnection As SqlConnection, _
             ByVal stTransaction As SqlTransaction, _
             ByVal ParamArray aspParams() As SqlParameter) As clsDstblAbsent
        ' Like GetRecord with parameters, except that string values match by pattern. The result
        ' can still hold many rows.
        Try
            Dim drParams As SqlParameter
            Dim lstStrFields As New List(Of String)
            Dim strSQLCommand As String = "SELECT [AbsentID], " & _
                    "[AbsentDate], " & _
                    "[AbsentBoatID], [AbsentReasonID], " & _
                    "[AbsentNote] " & _
                    "FROM [tblAbsent]"
            For Each drParams In aspParams
                If Not drParams.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " & _
                            "Parameter: " & drParams.ParameterName)
                End If
                ' A String value gets LIKE and anything else gets "=". Wildcards must be inside
                ' the value.
                If TypeOf (drParams.Value) Is String Then
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] LIKE " & _
                                     drParams.ParameterName)
                Else
                    lstStrFields.Add("[" & drParams.ParameterName.Trim( _
                                     New Char() {"@"c}) & "] = " & _
                                     drParams.ParameterName)
                End If
            Next

            If lstStrFields.Count > 0 Then
                strSQLCommand &= " WHERE " & Join(lstStrFields.ToArray, " AND ")
            End If
            Using cmdData As New SqlCommand _
                (strSQLCommand, scConnection, stTransaction)
                ' The parameters must not already belong to another command's collection.
                cmdData.Parameters.AddRange(aspParams)
                Using daData As New SqlDataAdapter(cmdData)
                    Dim dsData As New clsDstblAbsent
                    daData.Fill(dsData, "tblAbsent")
                    Return dsData
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.GetRecord: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Function

    ''' <summary>
    ''' Fills the specified DataSet object with the data from the database table "tblAbsent"
    ''' </summary>
    ''' <param name="dsDataSet">The DataSet object to be filled with data from the database table "tblAbsent"</param>
    ''' <exception cref="Exception">Thrown when an error occur while executing the process.</exception>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        ' Loads the whole table into the caller's data set rather than returning a new one. A
        ' failure is wrapped in an ApplicationException like the other methods.
        Try
        Dim strSQLCommand As String = "SELECT [AbsentID], " & _
               "[AbsentDate], " & _
               "[AbsentBoatID], [AbsentReasonID], " & _
               "[AbsentNote] " & _
               "FROM [tblAbsent]"
            ' This method takes no connection or transaction from the caller, unlike every other
            ' method here. It opens its own connection from g_strConnectionString and disposes it
            ' before returning.
            Using cnConnection As New SqlConnection(g_strConnectionString)
                cnConnection.Open()
                Using cmdData As New SqlCommand(strSQLCommand, cnConnection)
                    Using daData As New SqlDataAdapter(cmdData)
                        ' Rows are added to the table named "tblAbsent" in the caller's data set,
                        ' and Fill creates that table if it is missing. Rows already there are
                        ' kept. If that table has a primary key, an incoming row with a matching
                        ' key updates the existing row instead of adding a second one.
                        daData.Fill(dsDataSet, "tblAbsent")
                    End Using
                End Using
                cnConnection.Close()
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblAbsent.Fill: " & _
                    "Error retrieving data from table ""tblAbsent"": " & _
                    exp.Message, exp)
        End Try
    End Sub

End Class
