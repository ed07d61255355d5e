' Builds SELECT statements over the six columns of tblSheets and loads the results into the
' "tblSheets" table of a caller's DataSet through SqlDataAdapter.Fill. The overloads vary in three
' ways. First, how rows are filtered: not at all, by a single SheetID, by equality on columns
' named after the parameters, or by LIKE for string-valued parameters. Second, whether a sort
' expression checked by EnsureSafeOrderBy is appended as ORDER BY. Third, whose connection runs
' the query: overloads without a connection argument open and close their own from
' g_strConnectionString, others use the caller's, and the last pair also runs inside the caller's
' transaction. Every failure except a thread abort is rethrown as an ApplicationException wrapping
' the original.
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblSheets
#Region "Fill"
    ''' <summary>
    ''' Checks a caller-supplied sort expression before it is pasted into ORDER BY. Only a
    ''' comma-separated list of column names, each optionally followed by ASC or DESC, is
    ''' allowed. For example, "[SheetDate] DESC, SheetID" passes, while text holding a quote,
    ''' semicolon, parenthesis or hyphen throws.
    ''' </summary>
    Private Shared Function EnsureSafeOrderBy(ByVal strOrderBy As String) As String
        ' Null, empty or blank text sorts by the primary key. The pattern check is not applied to it.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "[SheetID]"
        ' g_strOrderByPattern holds the pattern, and a mismatch throws here. Every caller invokes
        ' this while still building its SQL inside its Try block. The exception therefore reaches
        ' that caller's catch and comes back out wrapped in the retrieval ApplicationException,
        ' before any connection is opened.
        If Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
        ' Accepted text is returned unchanged, with its own spacing and case, and is concatenated
        ' straight after " ORDER BY " by each caller.
        Return strOrderBy
    End Function


    ''' <summary>
    ''' Loads every row of tblSheets sorted by strOrderBy, on a connection opened just for this
    ''' call. Nothing or blank text sorts by [SheetID].
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)

        Try
            Dim strSQL As String

            ' The sort text is checked while this string is built, before Open, so an invalid
            ' expression fails without a database round trip.
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            ' Dispose at End Using closes the connection even when Fill throws. When pooling is
            ' on, this hands the physical connection back to the pool.
            Using scConnection = New SqlConnection(g_strConnectionString)

                scConnection.Open()
                Using scCommand = New SqlCommand(strSQL, scConnection)
                    ' Fill appends rows to an existing "tblSheets" table in dsDataSet, or creates
                    ' that table if it is absent. Calling twice adds the rows again, unless the
                    ' table has a primary key, in which case rows with matching keys are refreshed
                    ' instead.
                    Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                        'Fill the DataSet.
                        sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                    End Using
                End Using
                ' Reached only on success. When an exception skips this line, the Using block's
                ' Dispose does the closing.
                scConnection.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            ' ThreadAbortException gets its own catch so it is rethrown as itself rather than
            ' being wrapped by the general handler below.
            Throw
        Catch ex As Exception

            ' Every overload here uses this same "clsDbtblSheets.Fill" prefix, including the sort
            ' and LIKE variants. The failing method has to be read from the stack trace of the
            ' inner exception, which is kept as ex.
            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Filters by equality on one column per parameter, joined with AND. Each parameter name, minus
    ''' its '@', is used as a tblSheets column name. With no parameters the query has no WHERE and
    ''' returns the whole table.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim astrWhereListItems As New List(Of String)
            Dim strWhere As String
            Dim strSQL As String
            Dim spParam As SqlParameter

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Example: @SheetEmployeeID = 7 followed by @SheetDate = some date builds
            ' "[SheetEmployeeID] = @SheetEmployeeID AND [SheetDate] = @SheetDate". Clause order
            ' follows the order of aspParams.
            For Each spParam In aspParams

                ' A name without '@' throws. Like every throw inside this Try, it is caught below
                ' and comes out wrapped in the retrieval ApplicationException.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim("@"c) strips '@' from both ends, so "@SheetDate" becomes "[SheetDate]".
                ' Only the placeholder enters the SQL text; the value travels separately as a
                ' parameter.
                astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' An empty ParamArray arrives as a zero-length array, so the list stays empty and no
            ' WHERE is added.
            If astrWhereListItems.Count > 0 Then

                strWhere = " WHERE " & Join(astrWhereListItems.ToArray, " AND ")
                strSQL = strSQL & strWhere
            End If

            Using scConnection = New SqlConnection(g_strConnectionString)

                scConnection.Open()
                Using scCommand = New SqlCommand(strSQL, scConnection)
                    ' The caller's own SqlParameter objects are attached. SqlClient throws
                    ' ArgumentException if any of them already belongs to another command's
                    ' parameter collection.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                        'Fill the DataSet.
                        sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                    End Using
                End Using
                ' Dispose at End Using would close the connection anyway; this line only runs on
                ' the success path.
                scConnection.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Same parameter-equality filter as the matching Fill overload, followed by ORDER BY. SQL
    ''' grammar requires that order, with WHERE first.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim astrWhereListItems As New List(Of String)
            Dim strWhere As String
            Dim strSQL As String
            Dim spParam As SqlParameter

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each spParam In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If astrWhereListItems.Count > 0 Then

                strWhere = " WHERE " & Join(astrWhereListItems.ToArray, " AND ")
                strSQL = strSQL & strWhere
            End If

            ' The sort text is checked only after the parameter loop. A bad parameter name is
            ' therefore reported before a bad sort expression, and both are reported before the
            ' connection opens.
            strSQL = strSQL & " ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            Using scConnection = New SqlConnection(g_strConnectionString)

                scConnection.Open()
                Using scCommand = New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                        'Fill the DataSet.
                        sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim astrWhereListItems As New List(Of String)
            Dim strWhere As String
            Dim strSQL As String
            Dim spParam As SqlParameter

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each spParam In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' The test is on the .NET type of Value, not on the parameter's SqlDbType.
                ' DBNull.Value and Nothing both fall to '=', and under SQL Server's default
                ' ANSI_NULLS setting, "= NULL" matches no rows.
                If TypeOf spParam.Value Is String Then
                    astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Example: @SheetEmployeeID with Integer value 7 produces "[SheetEmployeeID] =
                    ' @SheetEmployeeID".
                    astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If astrWhereListItems.Count > 0 Then

                strWhere = " WHERE " & Join(astrWhereListItems.ToArray, " AND ")
                strSQL = strSQL & strWhere
            End If

            Using scConnection = New SqlConnection(g_strConnectionString)

                scConnection.Open()
                Using scCommand = New SqlCommand(strSQL, scConnection)
                    ' Parameters are attached only after the whole statement is built, so their
                    ' names must match the placeholders generated in the loop above, which they do
                    ' by construction.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                        'Fill the DataSet.
                        sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' LIKE-or-equality filtering as in FillLike, followed by a checked ORDER BY on a connection
    ''' opened for this call.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim astrWhereListItems As New List(Of String)
            Dim strWhere As String
            Dim strSQL As String
            Dim spParam As SqlParameter

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each spParam In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If astrWhereListItems.Count > 0 Then

                strWhere = " WHERE " & Join(astrWhereListItems.ToArray, " AND ")
                strSQL = strSQL & strWhere
            End If

            ' Appended after any WHERE clause. Blank strOrderBy yields " ORDER BY [SheetID]".
            strSQL = strSQL & " ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            Using scConnection = New SqlConnection(g_strConnectionString)

                scConnection.Open()
                Using scCommand = New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                        'Fill the DataSet.
                        sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Loads the rows whose SheetID equals intSheetID. If nothing matches, no rows are added to the
    ''' DataSet.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intSheetID As Integer)

        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]" & _
                     " WHERE [SheetID] = @SheetID"

            Using scConnection = New SqlConnection(g_strConnectionString)

                scConnection.Open()
                Using scCommand = New SqlCommand(strSQL, scConnection)
                    ' AddWithValue infers SqlDbType.Int from the Integer argument. The name must
                    ' match the @SheetID placeholder in the text above.
                    scCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                    Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                        'Fill the DataSet.
                        sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Same SheetID lookup with an ORDER BY. The sort only affects the result when several rows
    ''' share that SheetID.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal intSheetID As Integer)

        Try
            Dim strSQL As String

            ' EnsureSafeOrderBy runs while this string is built, so a rejected sort fails before
            ' the connection opens.
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]" & _
                     " WHERE [SheetID] = @SheetID" & _
                     " ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            Using scConnection = New SqlConnection(g_strConnectionString)

                scConnection.Open()
                Using scCommand = New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                    Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                        'Fill the DataSet.
                        sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Uses the caller's connection, which is neither opened, closed nor disposed here.
    ''' DbDataAdapter.Fill opens a closed connection and closes it again afterwards, and it leaves
    ''' an already open one open. Precondition: the connection has no active local transaction,
    ''' because SqlClient refuses to run a command whose Transaction is unset on such a connection.
    ''' The transaction overloads below cover that case.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)

        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Only the command and adapter are disposed here, so the caller's connection stays
            ' usable after return.
            Using scCommand = New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Whole table, sorted, on the caller's connection. The open/close and no-pending-transaction
    ''' rules of the connection Fill overload apply.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)

        Try
            Dim strSQL As String

            ' Checked before the command is created. A rejected sort therefore never touches the
            ' caller's connection.
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            Using scCommand = New SqlCommand(strSQL, scConnection)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Equality filter from parameters on the caller's connection. Same placeholder building as the
    ''' self-connecting version; only connection ownership differs.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim astrWhereListItems As New List(Of String)
            Dim strWhere As String
            Dim strSQL As String
            Dim spParam As SqlParameter

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each spParam In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If astrWhereListItems.Count > 0 Then

                strWhere = " WHERE " & Join(astrWhereListItems.ToArray, " AND ")
                strSQL = strSQL & strWhere
            End If

            ' No transaction is passed to the command, so the connection must not have a pending
            ' local transaction.
            Using scCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Equality filter plus sort on the caller's connection, with WHERE built first and ORDER BY
    ''' appended after it.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim astrWhereListItems As New List(Of String)
            Dim strWhere As String
            Dim strSQL As String
            Dim spParam As SqlParameter

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each spParam In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If astrWhereListItems.Count > 0 Then

                strWhere = " WHERE " & Join(astrWhereListItems.ToArray, " AND ")
                strSQL = strSQL & strWhere
            End If

            ' Checked after every parameter name has passed the '@' test.
            strSQL = strSQL & " ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            Using scCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' LIKE-or-equality filter on the caller's connection, with the same connection rules as the
    ''' other caller-connection overloads.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim astrWhereListItems As New List(Of String)
            Dim strWhere As String
            Dim strSQL As String
            Dim spParam As SqlParameter

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each spParam In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                ' Within a string value, '%' and '_' act as wildcards. A literal percent or
                ' underscore must be escaped by the caller, for example as "[_]".
                If TypeOf spParam.Value Is String Then
                    astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If astrWhereListItems.Count > 0 Then

                strWhere = " WHERE " & Join(astrWhereListItems.ToArray, " AND ")
                strSQL = strSQL & strWhere
            End If

            Using scCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' LIKE-or-equality filter plus sort on the caller's connection.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)

        Try
            Dim astrWhereListItems As New List(Of String)
            Dim strWhere As String
            Dim strSQL As String
            Dim spParam As SqlParameter

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            For Each spParam In aspParams

                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If

                If TypeOf spParam.Value Is String Then
                    astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    astrWhereListItems.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If astrWhereListItems.Count > 0 Then

                strWhere = " WHERE " & Join(astrWhereListItems.ToArray, " AND ")
                strSQL = strSQL & strWhere
            End If

            ' The sort goes after the WHERE clause. Blank text falls back to [SheetID].
            strSQL = strSQL & " ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            Using scCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' SheetID lookup on the caller's connection. Fill opens and closes the connection only if it
    ''' was closed on entry.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal intSheetID As Integer)

        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]" & _
                     " WHERE [SheetID] = @SheetID"

            ' The command lives only for this call. The caller's connection is left in the open or
            ' closed state it had on entry.
            Using scCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' SheetID lookup with a sort, on the caller's connection.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intSheetID As Integer)

        Try
            Dim strSQL As String

            ' The WHERE clause precedes the ORDER BY, and the sort text is checked before any
            ' command exists.
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]" & _
                     " WHERE [SheetID] = @SheetID" & _
                     " ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            Using scCommand = New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Runs the unfiltered SELECT inside stTransaction. scConnection must be the connection that
    ''' transaction was started on, or SqlClient rejects the command when it executes. Rows written
    ''' earlier in the same transaction are visible to this read.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            ' Passing the transaction to the constructor sets Command.Transaction. SqlClient
            ' requires that whenever the connection has a pending local transaction.
            Using scCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub


    ''' <summary>
    ''' Sorted, unfiltered read inside the caller's transaction, on the connection that owns it.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)

        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY " & EnsureSafeOrderBy(strOrderBy)

            ' The sort was already checked above, so a rejected expression never reaches the
            ' transaction's connection.
            Using scCommand = New SqlCommand(strSQL, scConnection, stTransaction)
                Using sdaDataAdapter = New SqlDataAdapter(scCommand)

                    'Fill the DataSet.
                    sdaDataAdapter.Fill(dsDataSet, "tblSheets")

                End Using
            End Using
        Catch exThread As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception

            Throw New ApplicationException("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": " + ex.Message, ex)

        End Try

    End Sub
#End Region

End Class
