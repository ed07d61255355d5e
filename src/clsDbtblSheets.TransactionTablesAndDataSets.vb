' Reads rows of the tblSheets table into clsDttblSheets tables or clsDstblSheets data sets, either
' all rows, the rows for one SheetID, or the rows that match filters supplied as SqlParameter
' objects. Every query selects the same six columns. The filtered variants turn each parameter
' name into a column condition joined with AND, the Like variants compare string values with LIKE,
' and the Sort variants append the caller's ORDER BY text after any WHERE clause. All methods
' except Fill run on the caller's connection and transaction, while Fill opens its own connection
' from g_strConnectionString. Failures come back as an ApplicationException carrying the original
' as its inner exception, except ThreadAbortException, which passes through as itself.
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblSheets

#Region "Methods"

#Region "Get"

#Region "Datatable"

    ''' <summary>
    ''' Builds a filtered, sorted query in which each parameter's name, without its '@', must equal
    ''' a column name of tblSheets, then fills a new clsDttblSheets. With no parameters every row is
    ''' returned, sorted by strOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            For Each spSQLParameter As SqlParameter In aspParams
                ' The ApplicationException thrown here is caught by the general Catch below and
                ' wrapped again, so the caller sees the "Error retrieving data" prefix with this
                ' message appended and this exception as the inner exception.
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                ' The column name comes from the parameter name with '@' trimmed from both ends.
                ' For example, a parameter named "@SheetEmployeeID" yields "[SheetEmployeeID] =
                ' @SheetEmployeeID", so a name that matches no column fails at execution with an
                ' invalid column error.
                lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
            Next
            ' A WHERE clause is added only when at least one parameter was passed; an empty
            ' ParamArray leaves the query unfiltered.
            If lstParams.Count > 0 Then
                ' Two parameters, @SheetEmployeeID and @SheetDate, give " WHERE [SheetEmployeeID]
                ' = @SheetEmployeeID AND [SheetDate] = @SheetDate", so a row must satisfy every
                ' condition.
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Add ORDER BY
            strSQL &= " ORDER BY " & strOrderBy

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' The same SqlParameter objects named in the WHERE text are attached here, so the
                ' placeholders and the values line up by name. An SqlParameter can belong to only
                ' one command's parameter collection at a time.
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataTable
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    ' The result is returned by assigning the function name. An exception during
                    ' Fill leaves the Catch blocks to rethrow, so no partly filled table reaches
                    ' the caller.
                    GetDataTableSort = New clsDttblSheets
                    odaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            ' Caught before the general handler so a thread abort is rethrown unchanged instead of
            ' being wrapped in an ApplicationException.
            Throw
        Catch exError As Exception
            ' Wraps every other failure, including SQL errors, bad ORDER BY text and the '@' check
            ' above, keeping the original exception as InnerException for the full detail.
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' Same filter building as the other parameter overloads, but string-valued parameters are
    ''' matched with LIKE. No ORDER BY is added, so row order is whatever the server returns.
    ''' </summary>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            'This version of the GetDataTable/DataSet functions will used LIKE for comparing
            'string values instead of =
            For Each spSQLParameter As SqlParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                ' Only a value whose runtime type is String gets LIKE. No wildcards are added, so
                ' the caller must put any % or _ into the value; for example, "Sm%" matches values
                ' starting with "Sm".
                If TypeOf spSQLParameter.Value Is String Then
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spSQLParameter.ParameterName)
                Else
                    ' Non-string values, including Nothing and DBNull, use "=". A DBNull value
                    ' compared with "=" matches no rows under standard SQL null comparison.
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' Parameters are added only after the text is complete; the command reads them by
                ' name, so their order in the array does not matter.
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataTable
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataTableLike = New clsDttblSheets
                    odaAdapter.Fill(GetDataTableLike)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataTableLike with the ORDER BY of GetDataTableSort and
    ''' returns a clsDttblSheets.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDttblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            'This version of the GetDataTable/DataSet functions will used LIKE for comparing
            'string values instead of =
            For Each spSQLParameter As SqlParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                If TypeOf spSQLParameter.Value Is String Then
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spSQLParameter.ParameterName)
                Else
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
                End If
            Next
            ' The WHERE clause is added before ORDER BY, because SQL requires the filter to come
            ' first; reversing these two steps would produce invalid SQL.
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Add ORDER BY
            strSQL &= " ORDER BY " & strOrderBy

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' stTransaction is passed to the command above, so scConnection must be the
                ' connection that transaction was started on.
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataTable
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataTableLikeSort = New clsDttblSheets
                    odaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' Fetches the rows whose SheetID equals intSheetID into a new clsDttblSheets. When no row
    ''' matches, the table comes back empty rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intSheetID As Integer) As clsDttblSheets
        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers the SQL type from the Integer argument, so the parameter is
                ' sent as an int.
                odcCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataTable = New clsDttblSheets
                    ' The adapter opens scConnection if it is closed and closes it again
                    ' afterwards, but with a transaction the connection is normally already open.
                    odaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intSheetID As Integer) As clsDttblSheets
        Try
            Dim strSQL As String

            ' strOrderBy is inserted as raw SQL text, so it must be a valid column list. An empty
            ' string leaves "ORDER BY " dangling, and the resulting syntax error is wrapped by the
            ' Catch below.
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID ORDER BY " & strOrderBy
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                odcCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataTableSort = New clsDttblSheets
                    odaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataTable: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

#End Region

#Region "Dataset"

    ''' <summary>
    ''' Reads every row of tblSheets, with no filter and no sort, into a new clsDstblSheets.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblSheets
        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataSet = New clsDstblSheets
                    ' Rows go into the data set's table named "tblSheets". The adapter fills that
                    ' table if it exists in the data set and creates it otherwise.
                    odaAdapter.Fill(GetDataSet, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' Unfiltered read like GetDataSet, with strOrderBy appended verbatim after ORDER BY.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDstblSheets
        Try
            Dim strSQL As String

            ' Because there is no WHERE clause, the ORDER BY text follows the FROM clause
            ' directly.
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] ORDER BY " & strOrderBy
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataSetSort = New clsDstblSheets
                    odaAdapter.Fill(GetDataSetSort, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' The DataSet form of the equality-filtered query. Each parameter name maps to a column, and
    ''' all conditions must hold.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            For Each spSQLParameter As SqlParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataSet
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataSet = New clsDstblSheets
                    ' The target table name is the same as in the other DataSet methods, so
                    ' callers can always read the result from the "tblSheets" table of the
                    ' returned set.
                    odaAdapter.Fill(GetDataSet, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter plus caller-supplied ORDER BY, returned as a clsDstblSheets.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            For Each spSQLParameter As SqlParameter In aspParams
                ' This check runs before any SQL is sent, so a missing '@' fails the call without
                ' touching the database.
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Add ORDER BY
            strSQL &= " ORDER BY " & strOrderBy

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataSet
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataSetSort = New clsDstblSheets
                    odaAdapter.Fill(GetDataSetSort, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' The DataSet form of GetDataTableLike: string values use LIKE, every other value uses "=",
    ''' and there is no sort.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            'This version of the GetDataTable/DataSet functions will used LIKE for comparing
            'string values instead of =
            For Each spSQLParameter As SqlParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                ' The choice depends on Value's runtime type, not on the parameter's declared
                ' SqlDbType. A parameter declared as text but holding a non-string value is
                ' therefore compared with "=".
                If TypeOf spSQLParameter.Value Is String Then
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spSQLParameter.ParameterName)
                Else
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataSet
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataSetLike = New clsDstblSheets
                    odaAdapter.Fill(GetDataSetLike, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' LIKE filtering and ORDER BY together, returned as a clsDstblSheets.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            'This version of the GetDataTable/DataSet functions will used LIKE for comparing
            'string values instead of =
            For Each spSQLParameter As SqlParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                If TypeOf spSQLParameter.Value Is String Then
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spSQLParameter.ParameterName)
                Else
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
                End If
            Next
            ' Conditions are joined with AND, so a LIKE condition and an "=" condition must both
            ' hold for a row to be included.
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Add ORDER BY
            strSQL &= " ORDER BY " & strOrderBy

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataSet
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataSetLikeSort = New clsDstblSheets
                    odaAdapter.Fill(GetDataSetLikeSort, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' The DataSet counterpart of GetDataTable by SheetID; its query text is identical, and only
    ''' the result container differs.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intSheetID As Integer) As clsDstblSheets
        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                odcCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetDataSet = New clsDstblSheets
                    odaAdapter.Fill(GetDataSet, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetDataSet: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

#End Region

#Region "Record"

    ''' <summary>
    ''' Returns a clsDstblSheets, not a single row, holding the rows for intSheetID in its
    ''' "tblSheets" table. The table is empty when the ID is not found, so callers must check the
    ''' row count.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intSheetID As Integer) As clsDstblSheets
        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets] WHERE [SheetID] = @SheetID"
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                odcCommand.Parameters.AddWithValue("@SheetID", intSheetID)
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetRecord = New clsDstblSheets
                    ' Uses the same query and fill steps as GetDataSet by SheetID; only the
                    ' error-message prefix differs.
                    odaAdapter.Fill(GetRecord, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetRecord: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' Same equality-filter building as GetDataSet with parameters. Nothing limits the result to
    ''' one row, so every matching row is returned.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            For Each spSQLParameter As SqlParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
            Next
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataSet
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetRecord = New clsDstblSheets
                    odaAdapter.Fill(GetRecord, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetRecord: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

    ''' <summary>
    ''' LIKE-based record lookup: a string value such as "%abc%" can match several rows, and all of
    ''' them are returned.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDstblSheets
        Try
            Dim strSQL As String
            Dim lstParams As New List(Of String)

            'Build the initial query
            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"

            'Add parameters. Check that each parameter begins with @
            'This version of the GetDataTable/DataSet functions will used LIKE for comparing
            'string values instead of =
            For Each spSQLParameter As SqlParameter In aspParams
                If Not spSQLParameter.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spSQLParameter.ParameterName)
                End If
                If TypeOf spSQLParameter.Value Is String Then
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spSQLParameter.ParameterName)
                Else
                    lstParams.Add("[" & spSQLParameter.ParameterName.Trim(New Char() {"@"c}) & "] = " & spSQLParameter.ParameterName)
                End If
            Next
            If lstParams.Count > 0 Then
                strSQL &= " WHERE " & Join(lstParams.ToArray, " AND ")
            End If

            'Create command and add parameters
            Using odcCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                ' stTransaction may be Nothing, in which case the command runs outside any
                ' transaction on scConnection.
                odcCommand.Parameters.AddRange(aspParams)

                'Create adapter and fill DataSet
                Using odaAdapter As New SqlDataAdapter(odcCommand)
                    GetRecordLike = New clsDstblSheets
                    odaAdapter.Fill(GetRecordLike, "tblSheets")
                End Using
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New ApplicationException(String.Concat("clsDbtblSheets.GetRecord: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Function

#End Region

#End Region

    ''' <summary>
    ''' Loads every row of tblSheets into the caller's DataSet. It uses its own connection rather
    ''' than a caller's connection and transaction, so it does not see the uncommitted changes of
    ''' any caller transaction.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As System.Data.DataSet)
        Try
            Dim strSQL As String

            strSQL = "SELECT [SheetID], [SheetDate], [SheetEmployeeID], [SheetSnapshot], [SheetDailyStaff], [SSMA_TimeStamp] FROM [tblSheets]"
            ' The connection comes from the connection string held in g_strConnectionString, which
            ' must be set before this is called.
            Using dbConnection As New SqlConnection(g_strConnectionString)
                dbConnection.Open()
                Using dbCommand As New SqlCommand(strSQL, dbConnection)
                    Using dbAdapter As New SqlDataAdapter(dbCommand)
                        ' Rows are merged into whatever the caller's "tblSheets" table already
                        ' holds: appended, or updated by primary key if the table has one. Call
                        ' Clear first for a fresh load.
                        dbAdapter.Fill(dsDataSet, "tblSheets")
                    End Using
                End Using
                ' The Using block disposes the connection even when Fill throws, so this explicit
                ' Close matters only on the success path.
                dbConnection.Close()
            End Using

        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            ' The message carries the Fill prefix, and connection failures from Open are wrapped
            ' the same way as query failures.
            Throw New ApplicationException(String.Concat("clsDbtblSheets.Fill: Error retrieving data from table ""tblSheets"": ", exError.Message), exError)
        End Try

    End Sub

#End Region

End Class
