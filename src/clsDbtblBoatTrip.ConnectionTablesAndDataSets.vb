' Reads rows of the tblBoatTrip table through ADO.NET and returns them as a single typed row, a
' typed table or a typed dataset. Every reader builds one SELECT over the same six columns, may
' add a WHERE clause and an ORDER BY, binds parameters to a SqlCommand, and has a SqlDataAdapter
' fill a new typed container. Filters come either as two integer key values or as caller-built
' SqlParameter objects whose names, minus the '@', become column names; the Like variants compare
' string values with LIKE instead of '='. Sort text always passes through BoatTripSortClause,
' which accepts only the table's own column names. Any failure other than a thread abort is
' rethrown as an ApplicationException that wraps the original.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblBoatTrip
#Region " Typed DataAdapter GetData Methods "

#Region " Single-record GetData "

    ''' <summary>
    ''' Retrieves a single record from the table using a WHERE clause
    ''' </summary>
    ''' <remarks>If more than one record matches the WHERE clause, the first record is returned</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBoatTrip

        ' Stays Nothing unless the query returns at least one row, so callers must test for
        ' Nothing to detect that nothing matched.
        Dim recData As clsDrtblBoatTrip = Nothing

        ' Everything, including the '@' check below, runs inside this Try, so even the name-check
        ' ApplicationException reaches the caller wrapped in a second ApplicationException whose
        ' message starts with the method name.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Start off the SQL statement
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Add the WHERE clause for each parameter
            For Each spParam In aspParams

                ' The parameter name doubles as the column name, so it must carry the '@' that SQL
                ' Server needs for a parameter marker; a name such as "fldBoatTripTemp" stops the
                ' method before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Trim removes '@' from both ends, so "@fldBoatTripNoPots" yields the condition
                ' "[fldBoatTripNoPots] = @fldBoatTripNoPots"; the column comes from the caller's
                ' name as written and is not checked against the table's columns here.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next spParam

            ' With no parameters the list is empty and no WHERE is added, so the whole table is
            ' read and its first row returned; several parameters are ANDed, so two give "WHERE
            ' [x] = @x AND [y] = @y".
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create the command and bind the parameters
            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                ' The caller's own SqlParameter objects were attached to this command just above,
                ' so they must not already belong to another command's parameter collection when
                ' passed in.
                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    Using dtblData As New clsDttblBoatTrip

                        ' Fill opens the connection if it is closed and closes it again
                        ' afterwards, and leaves an already open connection open, so the method
                        ' works with either state.
                        sdaAdapter.Fill(dtblData)

                        ' No ORDER BY is added, so when several rows match, the server decides
                        ' which comes first. The cast relies on the typed table producing rows of
                        ' type clsDrtblBoatTrip.
                        If dtblData.Rows.Count > 0 Then
                            recData = CType(dtblData.Rows(0), clsDrtblBoatTrip)
                        End If

                    End Using

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            ' Listed before the general handler because catch clauses are tested in order;
            ' rethrowing keeps the abort as it is instead of turning it into an
            ' ApplicationException.
            Throw

        Catch exExcept As Exception

            ' The original exception is kept as InnerException and its message is appended, so SQL
            ' errors such as an unknown column taken from a parameter name surface here.
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try

        ' Reached only when no exception escaped; returns the first filled row or Nothing.
        Return recData

    End Function

    ''' <summary>
    ''' Retrieves a single record from the table using a WHERE .. LIKE clause
    ''' </summary>
    ''' <remarks>If more than one record matches the WHERE clause, the first record is returned</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDrtblBoatTrip

        ' As in GetDataRow, Nothing means that no row matched.
        Dim recData As clsDrtblBoatTrip = Nothing

        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Start off the SQL statement
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Add the WHERE clause for each parameter
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' String values are matched with LIKE, so the caller puts any wildcards inside the
                ' value: "Full%" matches values starting with "Full", while a value without '%' or
                ' '_' behaves much like equality.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Every non-string value, including Integer, Date and DBNull, is compared with
                    ' '='; under SQL Server's default ANSI_NULLS setting a comparison with NULL is
                    ' unknown, so a DBNull value matches no rows.
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next spParam

            ' Mixed parameters are joined with AND, so a string and an integer give "WHERE [x]
            ' LIKE @x AND [y] = @y".
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create the command and bind the parameters
            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    Using dtblData As New clsDttblBoatTrip

                        sdaAdapter.Fill(dtblData)

                        If dtblData.Rows.Count > 0 Then
                            ' As in GetDataRow, which of several matching rows comes first depends
                            ' on the server, since no ORDER BY is added.
                            recData = CType(dtblData.Rows(0), clsDrtblBoatTrip)
                        End If

                    End Using

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try

        Return recData

    End Function

#End Region

#Region " Single-column, single-value GetData "

    ''' <summary>
    ''' Retrieves a single record from the table based on the table's primary key
    ''' </summary>
    ''' <remarks>If more than one record matches the PK, the first record is returned. Of course, there should never be more than one record with the same PK because it is...a PRIMARY key. Duh.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDrtblBoatTrip

        ' Stays Nothing when no row has this pair of key values.
        Dim recData As clsDrtblBoatTrip = Nothing

        Try

            Dim strSQL As String

            ' Both key columns are fixed in the text and only their values travel as parameters,
            ' so this overload never depends on caller-supplied names.
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"

            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' AddWithValue infers SqlDbType.Int from the Integer argument; the names must
                ' match the markers in the SQL text exactly.
                scmCommand.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                scmCommand.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    Using dtblData As New clsDttblBoatTrip

                        sdaAdapter.Fill(dtblData)

                        If dtblData.Rows.Count > 0 Then
                            ' The composite key should give at most one row, so Rows(0) is the
                            ' match; when there is none, recData keeps its Nothing.
                            recData = CType(dtblData.Rows(0), clsDrtblBoatTrip)
                        End If

                    End Using

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataRow: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try

        Return recData

    End Function

#End Region

#Region " Single-table GetData "

    ''' <summary>
    ''' Retrieves all the records in the table
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDttblBoatTrip

        ' Returns every row with no filter or order, in whatever sequence the server delivers
        ' them.
        Try

            Dim strSQL As String

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            Using scmCommand As New SqlCommand(strSQL, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    ' Assigning to the function name sets the return value, so the table is
                    ' created before Fill and Fill loads rows into it in place; no explicit Return
                    ' is needed.
                    GetDataTable = New clsDttblBoatTrip

                    ' On an empty table Fill adds no rows, and an empty typed table is returned
                    ' rather than Nothing.
                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            ' If Fill throws, the exception leaves through this handler, so callers never receive
            ' a partly filled table.
            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves all the records in the table
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDttblBoatTrip

        Try

            Dim strSQL As String

            ' The sort text never reaches the SQL as typed: BoatTripSortClause rebuilds it from
            ' known column names or throws, and because the call sits inside the Try, its
            ' exceptions are wrapped like any query error.
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] ORDER BY " & BoatTripSortClause(strOrderBy)

            Using scmCommand As New SqlCommand(strSQL, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    GetDataTableSort = New clsDttblBoatTrip

                    ' The server carries out the ORDER BY, so rows are added to the table in the
                    ' requested sequence.
                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves records from the table using a WHERE clause
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoatTrip

        ' Builds the WHERE clause the same way as GetDataRow, but returns every matching row
        ' instead of only the first.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Start off the SQL statement
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Add the WHERE clause for each parameter
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Each parameter becomes one equality test, so @fldBoatTripBoatID = 3 and
                ' @fldBoatTripNoPots = 10 give "WHERE [fldBoatTripBoatID] = @fldBoatTripBoatID AND
                ' [fldBoatTripNoPots] = @fldBoatTripNoPots", and only rows meeting both are
                ' returned.
                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next spParam

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create the command and bind the parameters
            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    ' The table is created inside the inner Using but returned after the adapter
                    ' and command are disposed; the filled table does not depend on them.
                    GetDataTable = New clsDttblBoatTrip

                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves records from the table using a WHERE clause
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoatTrip

        ' The sort text comes first, unlike the other overloads, because a ParamArray must be the
        ' last parameter.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Start off the SQL statement
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Add the WHERE clause for each parameter
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next spParam

            If lstWhere.Count > 0 Then
                ' The WHERE has to be appended before the ORDER BY below, since SQL requires that
                ' order of clauses.
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Sort this output
            strSQL &= " ORDER BY " & BoatTripSortClause(strOrderBy)

            ' Create the command and bind the parameters
            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    GetDataTableSort = New clsDttblBoatTrip

                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves records from the table using a WHERE .. LIKE clause
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoatTrip

        ' Returns every row that matches all parameters, with LIKE for string values and '=' for
        ' the rest, as in GetDataRowLike.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Start off the SQL statement
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Add the WHERE clause for each parameter
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' A string value with no wildcard still uses LIKE; to match a literal '%' or '_',
                ' the caller must escape it inside the value, for example as "[%]".
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next spParam

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create the command and bind the parameters
            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    ' Created before Fill through the function-name return variable, so the rows
                    ' land in the object that is returned.
                    GetDataTableLike = New clsDttblBoatTrip

                    sdaAdapter.Fill(GetDataTableLike)

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves records from the table using a WHERE .. LIKE clause
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBoatTrip

        ' Combines the LIKE filtering of GetDataTableLike with the checked ORDER BY of
        ' GetDataTableSort.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Start off the SQL statement
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Add the WHERE clause for each parameter
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The string test looks at the parameter's Value at call time, so the same
                ' parameter name can produce LIKE in one call and '=' in another.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If

            Next spParam

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Sort this output
            strSQL &= " ORDER BY " & BoatTripSortClause(strOrderBy)

            ' Create the command and bind the parameters
            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    ' The table is empty, not Nothing, when no row matches.
                    GetDataTableLikeSort = New clsDttblBoatTrip

                    sdaAdapter.Fill(GetDataTableLikeSort)

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

#End Region

#Region " Multiple-column, multiple-value GetData "

    ''' <summary>
    ''' Retrieves all the records in the table matching the PK
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDttblBoatTrip

        Try

            Dim strSQL As String

            ' Same key query as the single-row overload, but the result is a table holding zero or
            ' one rows for a unique key.
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID"

            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Parameters are created here from the two integers, so this overload needs no
                ' caller-built SqlParameter objects.
                scmCommand.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                scmCommand.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    GetDataTable = New clsDttblBoatTrip

                    sdaAdapter.Fill(GetDataTable)

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves all the records in the table matching the PK
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intfldBoatTripSheetID As Integer, ByVal intfldBoatTripBoatID As Integer) As clsDttblBoatTrip

        Try

            Dim strSQL As String

            ' The key values stay parameters while the ORDER BY text comes from
            ' BoatTripSortClause.
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] WHERE [fldBoatTripSheetID] = @fldBoatTripSheetID AND [fldBoatTripBoatID] = @fldBoatTripBoatID ORDER BY " & BoatTripSortClause(strOrderBy)

            Using scmCommand As New SqlCommand(strSQL, scConnection)

                scmCommand.Parameters.AddWithValue("@fldBoatTripSheetID", intfldBoatTripSheetID)
                scmCommand.Parameters.AddWithValue("@fldBoatTripBoatID", intfldBoatTripBoatID)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    ' As in the other overloads, the function name holds the table that Fill loads
                    ' and that is returned.
                    GetDataTableSort = New clsDttblBoatTrip

                    sdaAdapter.Fill(GetDataTableSort)

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataTable: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

#End Region

#End Region

#Region " Typed DataTable GetData Methods "

#Region " Single-table GetData "

    ''' <summary>
    ''' Retrieves all the records in the table
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection) As clsDstblBoatTrip

        ' The DataSet variants run the same queries but fill a table inside a typed dataset
        ' instead of returning the table itself.
        Try

            Dim strSQL As String

            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            Using scmCommand As New SqlCommand(strSQL, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    GetDataSet = New clsDstblBoatTrip

                    ' Fill puts the rows into the dataset table named "tblBoatTrip", and creates
                    ' that table if the dataset does not already hold one by that name.
                    sdaAdapter.Fill(GetDataSet, "tblBoatTrip")

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves all the records in the table
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDstblBoatTrip

        Try

            Dim strSQL As String

            ' Unfiltered, like GetDataSet, but ordered through the checked sort clause.
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip] ORDER BY " & BoatTripSortClause(strOrderBy)

            Using scmCommand As New SqlCommand(strSQL, scConnection)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    GetDataSetSort = New clsDstblBoatTrip

                    ' The same source table name is given here, so the rows land in the same
                    ' dataset table as with the unsorted overload.
                    sdaAdapter.Fill(GetDataSetSort, "tblBoatTrip")

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves records from the table using a WHERE clause
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip

        ' The WHERE clause is built as in GetDataTable with parameters; only the container
        ' differs.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Start off the SQL statement
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Add the WHERE clause for each parameter
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next spParam

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Create the command and bind the parameters
            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    GetDataSet = New clsDstblBoatTrip

                    ' An empty result still returns the dataset, with its tblBoatTrip table
                    ' holding no rows.
                    sdaAdapter.Fill(GetDataSet, "tblBoatTrip")

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

    ''' <summary>
    ''' Retrieves records from the table using a WHERE clause
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBoatTrip

        ' The sort text comes first because the ParamArray must stay last.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWhere As New List(Of String)

            ' Start off the SQL statement
            strSQL = "SELECT [fldBoatTripSheetID], [fldBoatTripBoatID], [fldBoatTripNoPots], [fldBoatTripMoonPhase], [fldBoatTripTemp], [SSMA_TimeStamp] FROM [tblBoatTrip]"

            ' Add the WHERE clause for each parameter
            For Each spParam In aspParams

                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                lstWhere.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next spParam

            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If

            ' Sort this output
            strSQL &= " ORDER BY " & BoatTripSortClause(strOrderBy)

            ' Create the command and bind the parameters
            Using scmCommand As New SqlCommand(strSQL, scConnection)

                ' Add the parameters
                scmCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlDataAdapter(scmCommand)

                    GetDataSetSort = New clsDstblBoatTrip

                    ' The rows arrive already ordered by the server, so the dataset table holds
                    ' them in the requested sequence.
                    sdaAdapter.Fill(GetDataSetSort, "tblBoatTrip")

                End Using

            End Using

        Catch exExcept As System.Threading.ThreadAbortException

            Throw

        Catch exExcept As Exception

            Throw New ApplicationException("clsDbtblBoatTrip.GetDataSet: Error retrieving data from table ""tblBoatTrip"": " & exExcept.Message, exExcept)

        End Try


    End Function

#End Region

#Region " Multiple-table GetData Combined business object GetData "

#End Region

#Region " Naturally joined GetData "

#End Region

#End Region

    ''' <summary>
    ''' Lists the only accepted sort columns; its spellings are what appear in the final SQL, so a
    ''' name typed in any case comes out as written here, and a column added to the SELECT lists
    ''' becomes sortable only once it is listed here too.
    ''' </summary>
    Private Shared ReadOnly astrBoatTripSortColumns() As String = {"fldBoatTripSheetID", "fldBoatTripBoatID", "fldBoatTripNoPots", "fldBoatTripMoonPhase", "fldBoatTripTemp", "SSMA_TimeStamp"}

    ''' <summary>
    ''' Builds an ORDER BY list from the table's own columns, each optionally followed by ASC or DESC
    ''' </summary>
    Private Shared Function BoatTripSortClause(ByVal strOrderBy As String) As String

        Dim lstTerms As New List(Of String)

        ' Each comma-separated term is checked on its own; an empty string or a trailing comma
        ' leaves an empty term that fails below, and a Nothing argument throws
        ' NullReferenceException in Split.
        For Each strTerm As String In strOrderBy.Split(","c)

            ' Splitting on any whitespace with empty entries removed lets "fldBoatTripTemp   desc"
            ' or a line break between column and direction parse as two parts.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)

            ' A term must be a column alone or a column with a direction; "" gives zero parts and
            ' "fldBoatTripTemp DESC NULLS" gives three, and both are rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then
                Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
            End If

            ' Brackets are stripped from both ends, so "[fldBoatTripTemp]" and "fldBoatTripTemp"
            ' are treated alike.
            Dim strColumn As String = astrParts(0).Trim("["c, "]"c)
            ' The ordinal case-insensitive comparison finds the listed spelling; Array.Find
            ' returns Nothing when no element matches.
            Dim strMatch As String = Array.Find(astrBoatTripSortColumns, Function(s) String.Equals(s, strColumn, StringComparison.OrdinalIgnoreCase))

            If strMatch Is Nothing Then
                Throw New ApplicationException("Invalid sort column: " & astrParts(0))
            End If

            ' An empty direction leaves the server's default ascending order.
            Dim strDirection As String = ""

            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) OrElse String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    ' Only ASC or DESC pass, and they are upper-cased, so "desc" becomes " DESC".
                    strDirection = " " & astrParts(1).ToUpperInvariant()
                Else
                    Throw New ApplicationException("Invalid sort direction: " & astrParts(1))
                End If
            End If

            ' The column is rebuilt from the listed entry, never from caller text, so
            ' "fldboattriptemp desc, [fldBoatTripNoPots]" becomes "[fldBoatTripTemp] DESC,
            ' [fldBoatTripNoPots]".
            lstTerms.Add("[" & strMatch & "]" & strDirection)

        Next strTerm

        ' Joining with ", " restores the list form; there is always at least one term, since empty
        ' input throws earlier.
        Return Join(lstTerms.ToArray, ", ")

    End Function

End Class
