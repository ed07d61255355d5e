Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsDbtblSheets

#Region " Read Methods "

#Region " Get Dataset Methods "

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="aspParams"> One or more name-value pair SQL parameters to build a WHERE clause.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    ''' <remarks>Method allows SQL parameters to be passed by name, for example: GetDataSet(ParamByText("@Name", "VAS"))</remarks>
    Friend Shared Function GetDataSet _
    (ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) _
    As clsDstblSheets

        ' Each parameter name does double duty as a column name and a parameter. For example,
        ' "@SheetEmployeeID" becomes "[SheetEmployeeID] = @SheetEmployeeID". Several parameters
        ' are joined with AND, and passing none returns every row.
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                ' This check runs inside Try, so the general catch below wraps it. Callers get an
                ' ApplicationException whose InnerException carries this message.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' Trim removes '@' from both ends of the name, so the parameter name without '@'
                ' must exactly match a column. A name that matches no column fails at the server,
                ' not here.
                strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next spParam
            ' An empty aspParams leaves the statement with no WHERE clause, so the whole table is
            ' read.
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                ' The caller's SqlParameter objects are attached as they are, not copied. A
                ' SqlParameter can sit in only one parameter collection at a time.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New clsDstblSheets
                    ' Fill opens scConnection if it is closed and closes it afterwards; an already
                    ' open connection stays open. Rows go into the table named "tblSheets". If
                    ' clsDstblSheets holds no table by that name, Fill adds a new one instead.
                    daAdapter.Fill(GetDataSet, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            ' A thread abort passes through as itself instead of being wrapped by the general
            ' catch below.
            Throw
        Catch e As Exception
            ' Every other failure is rethrown as an ApplicationException with the original kept as
            ' InnerException. This includes a missing '@', an unknown column, a closed or broken
            ' connection, and SQL errors.
            Throw New ApplicationException("clsDbtblSheets.GetDataSet: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL ORDER BY statement as a string.</param>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="aspParams"> One or more name-value pair SQL parameters to build a WHERE clause.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    ''' <remarks>Method allows SQL parameters to be passed by name, for example: GetDataSet(ParamByText("@Name", "VAS"))</remarks>
    Friend Shared Function GetDataSetSort _
    (ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter) _
    As clsDstblSheets

        ' Uses the same WHERE rules as GetDataSet, then appends strOrderBy as raw SQL. It must be
        ' an ORDER BY list without the keyword, for example "[SheetDate] DESC, [SheetID]". An
        ' empty or Nothing value leaves "ORDER BY " incomplete, and the server rejects the
        ' statement.
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                ' The error raised here is wrapped by the catch below like any other failure.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' The parameter name without '@' must be a column of tblSheets.
                strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Add ORDER BY
            strSql &= " ORDER BY " & strOrderBy

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                ' The parameters go in after the WHERE text is built, so every name used in the
                ' text has a value supplied.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDstblSheets
                    daAdapter.Fill(GetDataSetSort, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataSet: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="aspParams"> One or more name-value pair SQL parameters to build a WHERE clause.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    ''' <remarks>Method allows SQL parameters to be passed by name, for example: GetDataSet(ParamByText("@Name", "VAS"))</remarks>
    Friend Shared Function GetDataSetLike _
    (ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) _
    As clsDstblSheets

        ' Same as GetDataSet, except that string values are compared with LIKE instead of =.
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' Only String values use LIKE, so the caller must supply wildcards. For example,
                ' "A%" matches values starting with A. A string with no % or _ matches only whole
                ' values.
                If TypeOf spParam.Value Is String Then
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' Numbers, dates and other non-string values keep exact comparison. A DBNull
                    ' value also lands here, and "= NULL" matches no row under ANSI_NULLS.
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLike = New clsDstblSheets
                    daAdapter.Fill(GetDataSetLike, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataSet: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL ORDER BY statement as a string.</param>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="aspParams"> One or more name-value pair SQL parameters to build a WHERE clause.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    ''' <remarks>Method allows SQL parameters to be passed by name, for example: GetDataSet(ParamByText("@Name", "VAS"))</remarks>
    Friend Shared Function GetDataSetLikeSort _
    (ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
    ByVal ParamArray aspParams() As SqlParameter) _
    As clsDstblSheets

        ' Combines the LIKE rules of GetDataSetLike with the raw strOrderBy text of
        ' GetDataSetSort. An empty strOrderBy fails at the server.
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' As in GetDataSetLike, only String values get LIKE, and any wildcards come from
                ' the caller.
                If TypeOf spParam.Value Is String Then
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Add ORDER BY
            strSql &= " ORDER BY " & strOrderBy

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetLikeSort = New clsDstblSheets
                    daAdapter.Fill(GetDataSetLikeSort, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataSet: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="intSheetID">The value to be matched in the SheetID field.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    Friend Shared Function GetDataSet _
    (ByVal scConnection As SqlConnection, _
    ByVal intSheetID As Integer) _
    As clsDstblSheets

        ' Reads the rows whose SheetID equals intSheetID. No match gives an empty table, not an
        ' error or Nothing.
        Try
            Dim strSql As String

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]" _
                & " WHERE [SheetID] = @SheetID"

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                ' AddWithValue infers SqlDbType.Int from the Integer argument, so no conversion
                ' happens on the server side.
                scCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataSet = New clsDstblSheets
                    daAdapter.Fill(GetDataSet, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataSet: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL ORDER BY statement as a string.</param>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="intSheetID">The value to be matched in the SheetID field.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    Friend Shared Function GetDataSetSort _
    (ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
    ByVal intSheetID As Integer) As clsDstblSheets

        ' Same key filter as the SheetID overload of GetDataSet. strOrderBy is appended after the
        ' WHERE clause as raw SQL, so an empty value fails at the server.
        Try
            Dim strSql As String

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]" _
                & " WHERE [SheetID] = @SheetID ORDER BY " & strOrderBy

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                ' The parameter name must stay "@SheetID" to match the placeholder in strSql.
                scCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDstblSheets
                    daAdapter.Fill(GetDataSetSort, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataSet: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

#End Region

#Region " Get Record Methods "

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="intSheetID">The value to be matched in the SheetID field.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    Friend Shared Function GetRecord _
        (ByVal scConnection As SqlConnection, ByVal intSheetID As Integer) As clsDstblSheets

        ' Returns a whole dataset, not a single row. An unknown SheetID gives an empty table, and
        ' nothing here limits the result to one row.
        Try
            Dim strSql As String

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]" _
                & " WHERE [SheetID] = @SheetID"

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New clsDstblSheets
                    daAdapter.Fill(GetRecord, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            ' Failures are reported with the GetRecord prefix; the original exception is kept as
            ' InnerException.
            Throw New ApplicationException("clsDbtblSheets.GetRecord: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="aspParams">Name-value pair SQL parameters to build a WHERE clause.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    ''' <remarks>Method allows SQL parameters to be passed by name, for example: GetDataSet(ParamByText("@Name", "VAS"))</remarks>
    Friend Shared Function GetRecord _
        (ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblSheets

        ' Uses the same WHERE rules as GetDataSet and returns every matching row in a dataset.
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' The parameter name without '@' must be a column of tblSheets, for example
                ' "@SheetDate".
                strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetRecord = New clsDstblSheets
                    daAdapter.Fill(GetRecord, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetRecord: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDstblSheets containing a DataTable with the records from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="aspParams">Name-value pair SQL parameters to build a WHERE clause.</param>
    ''' <returns>A clsDstblSheets containing one DataTable of data from tblSheets.</returns>
    ''' <remarks>Method allows SQL parameters to be passed by name, for example: GetDataSet(ParamByText("@Name", "VAS"))</remarks>
    Friend Shared Function GetRecordLike _
    (ByVal scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) _
    As clsDstblSheets

        ' Uses the LIKE rules of GetDataSetLike and returns every matching row, not just one.
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' Only String values use LIKE; wildcards such as % or _ must be part of the value.
                If TypeOf spParam.Value Is String Then
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Return the dataset.
            Using scCommand As New SqlCommand(strSql, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetRecordLike = New clsDstblSheets
                    daAdapter.Fill(GetRecordLike, "tblSheets")
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetRecord: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

#End Region

#Region " Get DataRow Methods "

    ''' <summary>
    ''' Returns a clsDrtblSheets representing a single record from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the record.</param>
    ''' <param name="stTransaction">
    ''' A SQL transaction object to use in retrieving the record. 
    ''' If no transaction is to be used, then it must be explicitly declared as Nothing to disambiguate 
    ''' which overload is used. For example: GetDataRow(cn, Nothing, ...)
    ''' </param>
    ''' <returns>A clsDrtblSheets.</returns>
    Friend Shared Function GetDataRow _
    (ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) _
    As clsDbtblSheets.clsDrtblSheets

        ' drData stays Nothing when the table is empty, so callers must check it before use.
        Dim drData As clsDrtblSheets = Nothing
        Try
            Dim strSql As String

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the data row.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' stTransaction is set on the command. SqlClient rejects a command without its
                ' transaction when the connection has a pending local transaction. Passing Nothing
                ' runs outside any transaction.
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New clsDttblSheets
                        ' Fill reads every row of tblSheets, even though only one is returned.
                        daAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' Only the first row is kept. With no WHERE or ORDER BY, which row
                            ' comes first is up to the server.
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
        ' Returns after the Try, so Nothing comes back only for an empty result and never after an
        ' exception.
        Return drData
    End Function

    ''' <summary>
    ''' Returns a clsDrtblSheets representing a single record from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the record.</param>
    ''' <param name="stTransaction">
    ''' A SQL transaction object to use in retrieving the record. 
    ''' If no transaction is to be used, then it must be explicitly declared as Nothing to disambiguate 
    ''' which overload is used. For example: GetDataRow(cn, Nothing, ...)
    ''' </param>
    ''' <param name="aspParams">The parameters for the query.</param>
    ''' <returns>A clsDrtblSheets.</returns>
    Friend Shared Function GetDataRow _
    (ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As clsDbtblSheets.clsDrtblSheets

        ' Filters like GetDataSet and returns the first matching row, or Nothing when none match.
        ' Empty aspParams makes it read the whole table.
        Dim drData As clsDrtblSheets = Nothing
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                ' This error is raised inside Try and reaches callers wrapped in the GetDataRow
                ' ApplicationException.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Get the data row.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' The command carries stTransaction as well, so a filtered read inside a
                ' transaction sees that transaction's uncommitted changes.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New clsDttblSheets
                        daAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' When several rows match, only the first is returned and the rest are
                            ' dropped. With no ORDER BY, which one is first is not fixed.
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
        Return drData
    End Function

    ''' <summary>
    ''' Returns a clsDrtblSheets representing a single record from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the record.</param>
    ''' <param name="stTransaction">
    ''' A SQL transaction object to use in retrieving the record. 
    ''' If no transaction is to be used, then it must be explicitly declared as Nothing to disambiguate 
    ''' which overload is used. For example: GetDataRow(cn, Nothing, ...)
    ''' </param>
    ''' <param name="aspParams">The parameters for the query.</param>
    ''' <returns>A clsDrtblSheets.</returns>
    Friend Shared Function GetDataRowLike _
    (ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As clsDbtblSheets.clsDrtblSheets

        ' Filters like GetDataSetLike but returns at most one row. A broad pattern such as "%"
        ' still yields a single row.
        Dim drData As clsDrtblSheets = Nothing
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                ' String values use LIKE, so a pattern can match many rows, of which only the
                ' first is kept.
                If TypeOf spParam.Value Is String Then
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    ' Non-string values, including DBNull, use exact comparison; "= NULL" matches
                    ' no row under ANSI_NULLS.
                    strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next spParam
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Get the data row.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New clsDttblSheets
                        daAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' Which matching row is first is up to the server, because no ORDER BY
                            ' is added.
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
        Return drData
    End Function

    ''' <summary>
    ''' Returns a clsDrtblSheets representing a single record from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the record.</param>
    ''' <param name="stTransaction">
    ''' A SQL transaction object to use in retrieving the record. 
    ''' If no transaction is to be used, then it must be explicitly declared as Nothing to disambiguate 
    ''' which overload is used. For example: GetDataRow(cn, Nothing, ...)
    ''' </param>
    ''' <param name="intSheetID">The value to be matched in the SheetID field.</param>
    ''' <returns>A clsDrtblSheets.</returns>
    Friend Shared Function GetDataRow _
    (ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal intSheetID As Integer) As clsDbtblSheets.clsDrtblSheets

        ' Looks up one sheet by SheetID within stTransaction, or outside any transaction when it
        ' is Nothing. No match returns Nothing.
        Dim drData As clsDrtblSheets = Nothing
        Try
            Dim strSql As String

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]" _
                & " WHERE [SheetID] = @SheetID"

            'Get the data row.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' The name must stay "@SheetID" to match the placeholder in strSql.
                scCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    Using dtData As New clsDttblSheets
                        daAdapter.Fill(dtData)
                        If dtData.Rows.Count > 0 Then
                            ' Any further rows with the same SheetID are ignored; only the first
                            ' is returned.
                            drData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataRow: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
        Return drData
    End Function

#End Region

#Region " Get DataTable Methods "

    ''' <summary>
    ''' Returns a clsDttblSheets containing records from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="stTransaction">
    ''' A SQL transaction object to use in retrieving the records. 
    ''' If no transaction is to be used, then it must be explicitly declared as Nothing to disambiguate 
    ''' which overload is used. For example: GetDataTable(cn, Nothing, ...)
    ''' </param>
    ''' <returns>A clsDttblSheets.</returns>
    Friend Shared Function GetDataTable _
    (ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) _
    As clsDbtblSheets.clsDttblSheets

        ' Reads all of tblSheets into a typed table with no filter or order, inside stTransaction
        ' when it is given.
        Try
            Dim strSql As String

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Return the datatable.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New clsDttblSheets
                    ' Fill opens and closes scConnection itself only when it starts closed.
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDttblSheets containing records from tblSheets.
    ''' </summary>
    ''' <param name="strOrderBy">An SQL ORDER BY statement as a string.</param>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="stTransaction">
    ''' A SQL transaction object to use in retrieving the records. 
    ''' If no transaction is to be used, then it must be explicitly declared as Nothing to disambiguate 
    ''' which overload is used. For example: GetDataTable(cn, Nothing, ...)
    ''' </param>
    ''' <returns>A clsDttblSheets with data.</returns>
    Friend Shared Function GetDataTableSort _
    (ByVal strOrderBy As String, ByVal scConnection As SqlConnection, _
    ByVal stTransaction As SqlTransaction) As clsDbtblSheets.clsDttblSheets

        ' strOrderBy is appended as raw SQL after "ORDER BY". It must hold only the column list,
        ' and an empty value fails at the server.
        Try
            Dim strSql As String

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets] ORDER BY " & strOrderBy

            'Return the datatable.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDttblSheets
                    daAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

    ''' <summary>
    ''' Returns a clsDttblSheets containing records from tblSheets.
    ''' </summary>
    ''' <param name="scConnection">A SQL connection object to use in retrieving the records.</param>
    ''' <param name="stTransaction">
    ''' A SQL transaction object to use in retrieving the records. 
    ''' If no transaction is to be used, then it must be explicitly declared as Nothing to disambiguate 
    ''' which overload is used. For example: GetDataTable(cn, Nothing, ...)
    ''' </param>
    ''' <param name="aspParams">The parameters for the query.</param>
    ''' <returns>A clsDttblSheets.</returns>
    Friend Shared Function GetDataTable _
    (ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, _
    ByVal ParamArray aspParams() As SqlParameter) As clsDbtblSheets.clsDttblSheets

        ' Uses the same WHERE rules as GetDataSet but fills a typed table and honors
        ' stTransaction. Empty aspParams returns every row.
        Try
            Dim strSql As String
            Dim spParam As SqlParameter
            Dim strWhereClause As New List(Of String)

            'Build the SELECT statement.
            strSql = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot]" _
                & ", [SheetDailyStaff], [SSMA_TimeStamp]" _
                & " FROM [tblSheets]"

            'Get the WHERE clause
            For Each spParam In aspParams
                ' The missing-'@' error is wrapped by the GetDataTable catch below.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " _
                        & spParam.ParameterName)
                End If
                strWhereClause.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next spParam
            If strWhereClause.Count > 0 Then
                strSql &= " WHERE " & Join(strWhereClause.ToArray(), " AND ")
            End If

            'Return the datatable.
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' The parameter objects are attached to this command as they are. A SqlParameter
                ' can sit in only one parameter collection at a time.
                scCommand.Parameters.AddRange(aspParams)
                Using daAdapter As New SqlDataAdapter(scCommand)
                    GetDataTable = New clsDttblSheets
                    daAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch e As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException("clsDbtblSheets.GetDataTable: Error retrieving data from table " _
                & """tblSheets"": " & e.Message, e)
        End Try
    End Function

#End Region

#End Region

End Class
