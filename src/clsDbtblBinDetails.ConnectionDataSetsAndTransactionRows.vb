' Reads rows of table tblBinDetails from SQL Server into a dataset, a data table or a single data
' row. It does this through a family of shared functions that each build a SELECT over the same
' seven columns and run it with a SqlDataAdapter. Filters come either from three integer arguments
' bound to fixed parameters, or from caller-supplied SqlParameters whose names, minus the leading
' '@', become column names in a WHERE clause joined by AND; the Like variants switch string-valued
' parameters to LIKE. The Sort variants append caller text after ORDER BY, and the DataRow and
' DataTable functions take a SqlTransaction so their commands can run inside a caller's open
' transaction. Every failure except a thread abort is rethrown as an ApplicationException that
' carries the original exception.
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDbtblBinDetails

#Region "Recordset Functions"
    ' GetDataSet - multiple records
    ' GetDataSet - multiple records with Sort Order
    ' GetDataSetLike - multiple records with Like criteria
    ' GetDataSetLike - multiple records with Like criteria and Sort Order
    ' GetDataSet - single record
    ' GetDataSet - single record with Sort Order

    ' GetRecord - single record
    ' GetRecordLike - single record with Like Criteria
    ' GetRecord - single record
#End Region

#Region "DataRow Functions"
    ' GetDataRow - single record (return DataRow)
    ' GetDataRowLike - single record with Like criteria (return DataRow)
    ' GetDataRow - single record (return DataRow)
#End Region

#Region "DataTable Functions"
    ' GetDataTable - multiple records (return Table)
    ' GetDataTableLike - multiple records with Like criteria (return DataTable)
#End Region

#Region "tblBinDetails RecordSet"
    '------------------------------------------------------------------------------
    ' Name: GetDataSet
    ' Input: strOrderBy, scConnection, aspParams
    ' Output: clsDstblBinDetails
    ' Remarks: Returns a dataset containing zero or more rows from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(
                                    ByVal strOrderBy As String,
                                    ByVal scConnection As SqlConnection,
                                    ByVal ParamArray aspParams() As SqlParameter
                                    ) As _
                                    clsDstblBinDetails

        ' The SQL text is built in steps: first the fixed column list, then an optional WHERE
        ' clause from the parameters, then the ORDER BY text.
        Dim strSQL As String
        ' Holds one "[column] = @name" condition per supplied parameter, in the order the
        ' parameters were passed; they are joined with AND below.
        Dim al As New List(Of String)
        Dim sp As SqlParameter

        Try
            ' Build SQL SELECT statement to select all records
            '
            strSQL = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            ' Each parameter's name doubles as its column name, so a parameter must be named after
            ' a tblBinDetails column with a leading '@'. For example, "@BinDetailsBoatID" with
            ' value 7 yields the condition "[BinDetailsBoatID] = @BinDetailsBoatID", and the 7
            ' travels separately as the bound value.
            For Each sp In aspParams
                ' A name without '@' would produce SQL whose placeholder matches no parameter, so
                ' it is rejected before any query runs. Because this throw sits inside the Try,
                ' the caller receives it as the inner exception of the ApplicationException thrown
                ' by the general catch.
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name, so "@BinDetailsDate" becomes
                ' "[BinDetailsDate]" while the untrimmed name stays as the placeholder.
                al.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp
            ' With no parameters the list stays empty, no WHERE is added, and every row of the
            ' table is returned.
            If al.Count > 0 Then
                ' Two parameters, such as @BinDetailsBoatID and @BinDetailsFishSpeciesID, give "
                ' WHERE [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] =
                ' @BinDetailsFishSpeciesID", so a row must satisfy all of them.
                strSQL += " WHERE " & Join(al.ToArray, " AND ")
            End If

            ' strOrderBy is placed into the SQL text as written, not as a parameter, so it must be
            ' a valid ORDER BY list such as "[BinDetailsDate] DESC". Invalid text fails only when
            ' Fill runs, and is then reported through the general catch.
            strSQL += " ORDER BY " & strOrderBy

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' The same SqlParameter objects that produced the WHERE text are attached here, so
                ' placeholders and values line up by name. ADO.NET rejects a parameter that
                ' another command's collection already holds, so each call needs fresh parameter
                ' objects.
                scmdSelect.Parameters.AddRange(aspParams)
                Using sdaSelect As New SqlDataAdapter(scmdSelect)
                    ' The result object is created only after the command is ready; if Fill
                    ' throws, the function exits through the catch instead of returning it.
                    GetDataSetSort = New clsDstblBinDetails
                    ' Fill opens the connection if it is closed and closes it again afterwards,
                    ' but leaves an already open connection open. The rows go into the dataset
                    ' table named "tblBinDetails", which the adapter creates if the dataset has
                    ' none.
                    sdaSelect.Fill(DirectCast(GetDataSetSort, DataSet), "tblBinDetails")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is passed on unchanged, so it is not hidden inside an
            ' ApplicationException.
            Throw

        Catch ex As Exception
            ' Any other failure, including a bad parameter name or bad ORDER BY text, is rethrown
            ' with the table name prefixed to the original message, and the original exception is
            ' kept as InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataSet 
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetDataSet
    ' Input: scConnection, aspParams
    ' Output: clsDstblBinDetails
    ' Remarks: Returns a dataset containing zero or more rows from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike(
                                    ByVal scConnection As SqlConnection,
                                    ByVal ParamArray aspParams() As SqlParameter
                                    ) As _
                                    clsDstblBinDetails

        ' Builds the same query as the parameter-driven GetDataSetSort without an ORDER BY, except
        ' that string-valued parameters are compared with LIKE instead of equality.
        Dim strSQL As String
        Dim al As New List(Of String)
        Dim sp As SqlParameter

        Try
            ' Build SQL SELECT statement to select all records
            '
            strSQL = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            ' Parameter names must again be "@" plus a column name, because the trimmed name
            ' becomes the column in the condition.
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Only a String value switches the condition to LIKE, so SQL Server applies any
                ' wildcards in the value, such as "%" or "_". A value of "A%" matches every entry
                ' beginning with A, and a value without wildcards behaves like an equality test.
                If TypeOf sp.Value Is String Then
                    al.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Numbers, dates and any other non-string values take the equality branch.
                    ' DBNull.Value also lands here, and "= NULL" matches no rows under SQL
                    ' Server's default ANSI_NULLS setting.
                    al.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next sp
            ' Mixed input, for example a string "%x%" for one column and the integer 5 for
            ' another, yields "[col1] LIKE @col1 AND [col2] = @col2".
            If al.Count > 0 Then
                strSQL += " WHERE " & Join(al.ToArray, " AND ")
            End If

            ' This command carries no transaction, so it cannot run on a connection that has a
            ' pending local transaction. The DataRow and DataTable functions accept one for that
            ' case.
            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' The parameters are attached after the WHERE text is built; the LIKE or equality
                ' choice depends only on each value's type at that moment.
                scmdSelect.Parameters.AddRange(aspParams)
                Using sdaSelect As New SqlDataAdapter(scmdSelect)
                    ' Created right before filling; the function returns this object only when
                    ' Fill completes.
                    GetDataSetLike = New clsDstblBinDetails
                    sdaSelect.Fill(DirectCast(GetDataSetLike, DataSet), "tblBinDetails")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts bypass the wrapping below so they reach the caller unchanged.
            Throw

        Catch ex As Exception
            ' Wraps every other error, including the missing-'@' check above, with the table name
            ' and the original message.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataSet 
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetDataSet
    ' Input: strOrderBy, scConnection, aspParams
    ' Output: clsDstblBinDetails
    ' Remarks: Returns a dataset containing zero or more rows from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort(
                                    ByVal strOrderBy As String,
                                    ByVal scConnection As SqlConnection,
                                    ByVal ParamArray aspParams() As SqlParameter
                                    ) As _
                                    clsDstblBinDetails

        ' Combines the LIKE handling of GetDataSetLike with the caller-supplied ORDER BY of
        ' GetDataSetSort.
        Dim strSQL As String
        Dim al As New List(Of String)
        Dim sp As SqlParameter

        Try
            ' Build SQL SELECT statement to select all records
            '
            strSQL = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            ' Each parameter contributes exactly one condition, so passing the same column twice
            ' adds two conditions that must both hold.
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' A String value selects LIKE; the type test looks at the boxed value, not at the
                ' parameter's declared SqlDbType.
                If TypeOf sp.Value Is String Then
                    al.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Non-string values, integers and dates among them, are compared with "=".
                    al.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next sp
            ' The WHERE clause must be appended before ORDER BY, because SQL requires WHERE to
            ' come first.
            If al.Count > 0 Then
                strSQL += " WHERE " & Join(al.ToArray, " AND ")
            End If

            ' Example: one parameter @BinDetailsBoatID and strOrderBy "[BinDetailsDate]" give "...
            ' FROM [tblBinDetails] WHERE [BinDetailsBoatID] = @BinDetailsBoatID ORDER BY
            ' [BinDetailsDate]".
            strSQL += " ORDER BY " & strOrderBy

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' The values are bound here; the SQL text only names their placeholders.
                scmdSelect.Parameters.AddRange(aspParams)
                Using sdaSelect As New SqlDataAdapter(scmdSelect)
                    ' Filled into the table named "tblBinDetails" inside the returned dataset, so
                    ' callers find the rows under that table name.
                    GetDataSetLikeSort = New clsDstblBinDetails
                    sdaSelect.Fill(DirectCast(GetDataSetLikeSort, DataSet), "tblBinDetails")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown as is, so thread aborts are not converted.
            Throw

        Catch ex As Exception
            ' Other failures, including malformed ORDER BY text, arrive as an ApplicationException
            ' with the original as InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataSet 
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetDataSet
    ' Input: scConnection, intBinDetailsID, intBinDetailsBoatID, intBinDetailsFishSpeciesID
    ' Output: clsDstblBinDetails
    ' Remarks: Returns a dataset containing zero or more rows from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataSet(
                                    ByVal scConnection As SqlConnection,
                                    ByVal intBinDetailsID As Integer,
                                    ByVal intBinDetailsBoatID As Integer,
                                    ByVal intBinDetailsFishSpeciesID As Integer
                                    ) As _
                                    clsDstblBinDetails

        ' Uses a fixed filter on three columns, and a row is returned only when all three match
        ' the given integers.
        Dim strSQL As String

        Try
            ' Build SQL SELECT statement to select all records
            '
            strSQL = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails] " &
                             "WHERE [BinDetailsID] = " &
                                "@BinDetailsID " &
                            "AND [BinDetailsBoatID] = " &
                                "@BinDetailsBoatID " &
                            "AND [BinDetailsFishSpeciesID] = " &
                                "@BinDetailsFishSpeciesID"


            ' The placeholders in the fixed WHERE text are bound below, one for each integer
            ' argument.
            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers SqlDbType.Int from the Integer argument. A value of 0 is
                ' sent as an ordinary value and matches only rows whose column holds 0.
                scmdSelect.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scmdSelect.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                ' All three parameters are required by the SQL text; leaving one out would make
                ' the query fail with an unsupplied-parameter error.
                scmdSelect.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)


                Using sdaSelect As New SqlDataAdapter(scmdSelect)
                    ' A new dataset per call, so results from earlier calls are never mixed in.
                    GetDataSet = New clsDstblBinDetails
                    ' If no row matches the three values, the "tblBinDetails" table is still
                    ' present but empty.
                    sdaSelect.Fill(DirectCast(GetDataSet, DataSet), "tblBinDetails")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw

        Catch ex As Exception
            ' Other errors are wrapped with the table name, keeping the original as
            ' InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataSet 
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetDataSet
    ' Input: strOrderBy, scConnection, intBinDetailsID, intBinDetailsBoatID, intBinDetailsFishSpeciesID
    ' Output: clsDstblBinDetails
    ' Remarks: Returns a dataset containing zero or more rows from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort(
                                    ByVal strOrderBy As String,
                                    ByVal scConnection As SqlConnection,
                                    ByVal intBinDetailsID As Integer,
                                    ByVal intBinDetailsBoatID As Integer,
                                    ByVal intBinDetailsFishSpeciesID As Integer
                                    ) As _
                                    clsDstblBinDetails

        ' Same three-column filter as the integer GetDataSet, followed by the caller's sort text.
        Dim strSQL As String

        Try
            ' Build SQL SELECT statement to select all records
            '
            strSQL = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails] " &
                             "WHERE [BinDetailsID] = " &
                                "@BinDetailsID " &
                            "AND [BinDetailsBoatID] = " &
                                "@BinDetailsBoatID " &
                            "AND [BinDetailsFishSpeciesID] = " &
                                "@BinDetailsFishSpeciesID " &
                            "ORDER BY " & strOrderBy

            ' The ORDER BY text is appended after the third condition. For example,
            ' "[BinDetailsDate] DESC" yields "... AND [BinDetailsFishSpeciesID] =
            ' @BinDetailsFishSpeciesID ORDER BY [BinDetailsDate] DESC".
            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' Integer arguments are bound as Int parameters; only strOrderBy enters the SQL as
                ' text.
                scmdSelect.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scmdSelect.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scmdSelect.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)


                Using sdaSelect As New SqlDataAdapter(scmdSelect)
                    ' The result is created after the command is prepared and is filled directly
                    ' below.
                    GetDataSetSort = New clsDstblBinDetails
                    sdaSelect.Fill(DirectCast(GetDataSetSort, DataSet), "tblBinDetails")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw

        Catch ex As Exception
            ' Bad sort text or connection errors surface here as an ApplicationException with the
            ' original exception inside.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataSet 
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetRecord
    ' Input: scConnection, intBinDetailsID, intBinDetailsBoatID, intBinDetailsFishSpeciesID
    ' Output: clsDstblBinDetails
    ' Remarks: Returns a dataset containing zero or one row from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetRecord(
                                    ByVal scConnection As SqlConnection,
                                    ByVal intBinDetailsID As Integer,
                                    ByVal intBinDetailsBoatID As Integer,
                                    ByVal intBinDetailsFishSpeciesID As Integer
                                    ) As _
                                    clsDstblBinDetails

        ' Runs the same query with the same bindings as the three-integer GetDataSet. How many
        ' rows come back depends on whether those three columns are unique together in the table,
        ' which this query does not check.
        Dim strSQL As String

        Try
            ' Build SQL SELECT statement to select all records
            '
            strSQL = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails] " &
                             "WHERE [BinDetailsID] = " &
                                "@BinDetailsID " &
                            "AND [BinDetailsBoatID] = " &
                                "@BinDetailsBoatID " &
                            "AND [BinDetailsFishSpeciesID] = " &
                                "@BinDetailsFishSpeciesID"

            ' The command runs on the connection alone, with no transaction.
            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' The three arguments bind to the three placeholders by name, so their order here
                ' does not matter.
                scmdSelect.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                scmdSelect.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                scmdSelect.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)


                Using sdaSelect As New SqlDataAdapter(scmdSelect)
                    ' The dataset returned can hold more than one row if several rows share the
                    ' three values.
                    GetRecord = New clsDstblBinDetails
                    sdaSelect.Fill(DirectCast(GetRecord, DataSet), "tblBinDetails")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are passed through.
            Throw

        Catch ex As Exception
            ' The message prefix names GetRecord so that callers can tell which lookup failed.
            Throw New ApplicationException("clsDbtblBinDetails.GetRecord: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetRecord 
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetRecord
    ' Input: scConnection, aspParams
    ' Output: clsDstblBinDetails
    ' Remarks: Returns a dataset containing zero or one row from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetRecord(
                                    ByVal scConnection As SqlConnection,
                                    ByVal ParamArray aspParams() As SqlParameter
                                    ) As _
                                    clsDstblBinDetails

        ' Builds the WHERE clause from parameter names exactly as the parameter-driven
        ' GetDataSetSort does, but adds no ORDER BY.
        Dim strSQL As String
        Dim al As New List(Of String)
        Dim sp As SqlParameter

        Try
            ' Build SQL SELECT statement to select all records
            '
            strSQL = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            ' Each parameter must be named "@" plus a tblBinDetails column; otherwise the check
            ' below throws before any SQL is sent.
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                al.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp
            ' With an empty ParamArray the query has no WHERE and returns the whole table, despite
            ' the single-record name.
            If al.Count > 0 Then
                strSQL += " WHERE " & Join(al.ToArray, " AND ")
            End If

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' The parameters become owned by this command's collection. Reusing them in
                ' another call without removing them first makes AddRange throw.
                scmdSelect.Parameters.AddRange(aspParams)
                Using sdaSelect As New SqlDataAdapter(scmdSelect)
                    GetRecord = New clsDstblBinDetails
                    ' Rows land in the dataset's "tblBinDetails" table. With no matches that table
                    ' is empty, not Nothing.
                    sdaSelect.Fill(DirectCast(GetRecord, DataSet), "tblBinDetails")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Any failure, including a missing '@', is wrapped with the table name and the
            ' original message.
            Throw New ApplicationException("clsDbtblBinDetails.GetRecord: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetRecord 
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetRecordLike
    ' Input: scConnection, aspParams
    ' Output: clsDstblBinDetails
    ' Remarks: Returns a dataset containing zero or one row from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetRecordLike(
                                    ByVal scConnection As SqlConnection,
                                    ByVal ParamArray aspParams() As SqlParameter
                                    ) As _
                                    clsDstblBinDetails

        ' Same as the parameter-driven GetRecord, except that string values are matched with LIKE,
        ' so a pattern can match several rows.
        Dim strSQL As String
        Dim al As New List(Of String)
        Dim sp As SqlParameter

        Try
            ' Build SQL SELECT statement to select all records
            '
            strSQL = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' A String value selects LIKE, so "%" in the value matches any run of characters
                ' and "_" matches exactly one character.
                If TypeOf sp.Value Is String Then
                    al.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Other value types use equality, so integer keys still match exactly.
                    al.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next sp
            ' Conditions are joined with AND; there is no way to express OR through this function.
            If al.Count > 0 Then
                strSQL += " WHERE " & Join(al.ToArray, " AND ")
            End If

            Using scmdSelect As New SqlCommand(strSQL, scConnection)
                ' Values are bound here, so the pattern text itself never becomes part of the SQL
                ' string.
                scmdSelect.Parameters.AddRange(aspParams)
                Using sdaSelect As New SqlDataAdapter(scmdSelect)
                    GetRecordLike = New clsDstblBinDetails
                    ' All matching rows are loaded, not only the first one.
                    sdaSelect.Fill(DirectCast(GetRecordLike, DataSet), "tblBinDetails")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' Errors are wrapped under the GetRecord prefix, with the original as InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.GetRecord: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetRecord 
    '------------------------------------------------------------------------
#End Region

#Region "tblBinDetails DataRow"
    '------------------------------------------------------------------------------
    ' Name: GetDataRow
    ' Input: scConnection, stTransaction
    ' Output: clsDbtblBinDetails.clsDrtblBinDetails
    ' Remarks: Returns a datarow containing zero or one row from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(
                                    ByVal scConnection As SqlConnection,
                                    ByVal stTransaction As SqlTransaction
                                    ) As _
                                    clsDbtblBinDetails.clsDrtblBinDetails

        ' Returns the first row of the whole table, or Nothing when the table is empty.
        Dim strSql As String

        ' Stays Nothing unless the query returns at least one row.
        GetDataRow = Nothing

        Try
            ' There is no WHERE and no ORDER BY, so which row counts as first is left to the
            ' server; SQL guarantees no row order without ORDER BY.
            strSql = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            ' Passing stTransaction enlists the command in the caller's transaction, which is
            ' required when the connection has one pending. Nothing is accepted when no
            ' transaction is open.
            Using sqlCmd As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaSelect As New SqlDataAdapter(sqlCmd)
                    ' The rows are loaded into a new clsDttblBinDetails table, and the row
                    ' returned below belongs to it.
                    Using dt As New clsDttblBinDetails
                        ' Fill loads every row of the table even though only one is kept.
                        sdaSelect.Fill(dt)
                        ' Guards against an empty result, in which case the Nothing set earlier is
                        ' returned.
                        If dt.Rows.Count > 0 Then
                            ' Only the first row is taken; any further rows are dropped.
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unwrapped.
            Throw

        Catch ex As Exception
            ' Other errors are rethrown with the table name and the original exception as
            ' InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataRow
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetDataRow
    ' Input: scConnection, stTransaction, aspParams
    ' Output: clsDbtblBinDetails.clsDrtblBinDetails
    ' Remarks: Returns a datarow containing zero or one row from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(
                                    ByVal scConnection As SqlConnection,
                                    ByVal stTransaction As SqlTransaction,
                                    ByVal ParamArray aspParams() As SqlParameter
                                    ) As _
                                    clsDbtblBinDetails.clsDrtblBinDetails

        ' Filters by caller-named parameters, as GetDataSetSort does, and runs inside the given
        ' transaction, returning only the first matching row.
        Dim strSql As String
        Dim al As New List(Of String)
        Dim sp As SqlParameter

        ' Nothing signals that no row matched.
        GetDataRow = Nothing

        Try
            strSql = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            ' A parameter such as "@BinDetailsID" with value 12 adds "[BinDetailsID] =
            ' @BinDetailsID".
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' Trimming '@' turns the parameter name into the bracketed column name.
                al.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next sp
            ' With no parameters the whole table is read and its first row returned.
            If al.Count > 0 Then
                strSql += " WHERE " & Join(al.ToArray, " AND ")
            End If

            ' The transaction argument lets this lookup see rows written earlier in the same
            ' uncommitted transaction.
            Using sqlCmd As New SqlCommand(strSql, scConnection, stTransaction)
                ' Parameter objects bound here cannot be attached to another command while this
                ' collection still holds them.
                sqlCmd.Parameters.AddRange(aspParams)
                Using sdaSelect As New SqlDataAdapter(sqlCmd)
                    Using dt As New clsDttblBinDetails
                        ' Loads all matches into the typed table before one is picked.
                        sdaSelect.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            ' When several rows match, the first one the server returns is used;
                            ' no sort order is applied.
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw

        Catch ex As Exception
            ' Wraps other failures, a missing '@' included, with the original as InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataRow
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetDataRowLike
    ' Input: scConnection, stTransaction, aspParams
    ' Output: clsDbtblBinDetails.clsDrtblBinDetails
    ' Remarks: Returns a datarow containing zero or one row from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataRowLike(
                                    ByVal scConnection As SqlConnection,
                                    ByVal stTransaction As SqlTransaction,
                                    ByVal ParamArray aspParams() As SqlParameter
                                    ) As _
                                    clsDbtblBinDetails.clsDrtblBinDetails

        ' Works like the parameter-driven GetDataRow, with LIKE for string values, so a pattern
        ' returns the first of possibly many matches.
        Dim strSql As String
        Dim al As New List(Of String)
        Dim sp As SqlParameter

        ' Returned unchanged when nothing matches the pattern.
        GetDataRowLike = Nothing

        Try
            strSql = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                End If
                ' A String value such as "%abc%" produces "[column] LIKE @column".
                If TypeOf sp.Value Is String Then
                    al.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Non-string values keep exact matching with "=".
                    al.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next sp
            ' Without parameters there is no filter, and the table's first row is returned.
            If al.Count > 0 Then
                strSql += " WHERE " & Join(al.ToArray, " AND ")
            End If

            ' The command joins the caller's transaction, so it runs on the same connection state
            ' as the caller's other commands.
            Using sqlCmd As New SqlCommand(strSql, scConnection, stTransaction)
                ' Values are bound by name to the placeholders built above.
                sqlCmd.Parameters.AddRange(aspParams)
                Using sdaSelect As New SqlDataAdapter(sqlCmd)
                    Using dt As New clsDttblBinDetails
                        sdaSelect.Fill(dt)
                        If dt.Rows.Count > 0 Then
                            ' The first returned row is kept; with LIKE patterns several rows may
                            ' match and the rest are discarded.
                            GetDataRowLike = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are rethrown directly.
            Throw

        Catch ex As Exception
            ' Other errors are wrapped with the GetDataRow prefix and the original exception.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataRow
    '------------------------------------------------------------------------
    '------------------------------------------------------------------------------
    ' Name: GetDataRow
    ' Input: scConnection, stTransaction, intBinDetailsID, intBinDetailsBoatID, intBinDetailsFishSpeciesID
    ' Output: clsDbtblBinDetails.clsDrtblBinDetails
    ' Remarks: Returns a datarow containing zero or one row from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataRow(
                                    ByVal scConnection As SqlConnection,
                                    ByVal stTransaction As SqlTransaction,
                                    ByVal intBinDetailsID As Integer,
                                    ByVal intBinDetailsBoatID As Integer,
                                    ByVal intBinDetailsFishSpeciesID As Integer
                                    ) As _
                                    clsDbtblBinDetails.clsDrtblBinDetails

        ' Looks up one row by the three integer columns inside the caller's transaction.
        Dim strSql As String

        ' Stays Nothing when no row has all three values.
        GetDataRow = Nothing

        Try
            strSql = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails] " &
                             "WHERE [BinDetailsID] = " &
                                "@BinDetailsID " &
                            "AND [BinDetailsBoatID] = " &
                                "@BinDetailsBoatID " &
                            "AND [BinDetailsFishSpeciesID] = " &
                                "@BinDetailsFishSpeciesID"


            ' The fixed WHERE text requires all three parameters below, so every argument takes
            ' part in the match.
            Using sqlCmd As New SqlCommand(strSql, scConnection, stTransaction)
                ' Bound as Int values inferred from the Integer arguments.
                sqlCmd.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                sqlCmd.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                sqlCmd.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)

                Using sdaSelect As New SqlDataAdapter(sqlCmd)
                    Using dt As New clsDttblBinDetails
                        sdaSelect.Fill(dt)
                        ' An empty result leaves the return value as Nothing instead of raising an
                        ' error.
                        If dt.Rows.Count > 0 Then
                            ' If several rows share the three values, the first one returned is
                            ' kept.
                            GetDataRow = dt.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through.
            Throw

        Catch ex As Exception
            ' Other failures are wrapped with the table name and the original exception.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataRow: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataRow
    '------------------------------------------------------------------------
#End Region

#Region "tblBinDetails DataTable"

    '------------------------------------------------------------------------------
    ' Name: GetDataTable
    ' Input: scConnection, stTransaction
    ' Output: clsDbtblBinDetails.clsDttblBinDetails
    ' Remarks: Returns a datatable containing zero or more rows from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataTable(
                                    ByVal scConnection As SqlConnection,
                                    ByVal stTransaction As SqlTransaction
                                    ) As _
                                    clsDbtblBinDetails.clsDttblBinDetails

        ' Reads every row of the table, unfiltered and unsorted, through the caller's transaction.
        Dim strSql As String

        ' Replaced by a new table before Fill; an error exits through the catch, so callers get
        ' either a table or an exception.
        GetDataTable = Nothing

        Try
            strSql = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails]"

            ' The transaction argument enlists the command when the connection has a pending
            ' transaction; Nothing is accepted when none is open.
            Using sqlCmd As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaSelect As New SqlDataAdapter(sqlCmd)
                    ' A fresh typed table per call; an empty database table yields an empty one,
                    ' not Nothing.
                    GetDataTable = New clsDttblBinDetails
                    ' Fill opens and closes the connection itself when it starts closed, and
                    ' leaves it open when it was already open.
                    sdaSelect.Fill(GetDataTable)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts are not wrapped.
            Throw

        Catch ex As Exception
            ' Other errors are rethrown with the table name and the original exception as
            ' InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataTable
    '------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    ' Name: GetDataTable Sort
    ' Input: strOrderBY, scConnection, stTransaction
    ' Output: clsDbtblBinDetails.clsDttblBinDetails
    ' Remarks: Returns a datatable containing zero or more rows from table tblBinDetails.
    ' Revisions:
    ' 2021.0.109    Initial Release
    '------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(
                                    ByVal strOrderBy As String,
                                    ByVal scConnection As SqlConnection,
                                    ByVal stTransaction As SqlTransaction
                                    ) As _
                                    clsDbtblBinDetails.clsDttblBinDetails

        ' Reads every row of the table in the order given by strOrderBy, through the caller's
        ' transaction.
        Dim strSql As String

        ' Replaced by the filled table below; an exception is the only other way out.
        GetDataTableSort = Nothing

        Try
            strSql = "SELECT " &
                            "[BinDetailsID], " &
                            "[BinDetailsBoatID], " &
                            "[BinDetailsFishSpeciesID], " &
                            "[BinDetailsBoatCount], " &
                            "[BinDetailsBoatWeight], " &
                            "[BinDetailsDate], " &
                            "[SSMA_TimeStamp] " &
                             "FROM [tblBinDetails] ORDER BY " & strOrderBy

            ' For example, strOrderBy "[BinDetailsBoatID], [BinDetailsDate]" yields "... FROM
            ' [tblBinDetails] ORDER BY [BinDetailsBoatID], [BinDetailsDate]". The text is inserted
            ' as written, so it must be valid SQL.
            Using sqlCmd As New SqlCommand(strSql, scConnection, stTransaction)
                Using sdaSelect As New SqlDataAdapter(sqlCmd)
                    GetDataTableSort = New clsDttblBinDetails
                    ' The rows keep the server's sorted order in the table's Rows collection.
                    sdaSelect.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Thread aborts pass through unchanged.
            Throw

        Catch ex As Exception
            ' Errors such as an unknown column in the sort text arrive wrapped, with the original
            ' exception inside.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: " &
                "Error retrieving data from table ""tblBinDetails"": " & ex.Message, ex)

        End Try

    End Function  ' GetDataTable
    '------------------------------------------------------------------------
#End Region
End Class
