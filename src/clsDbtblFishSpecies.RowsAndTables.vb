' Reads rows of the tblFishSpecies table from SQL Server and returns them as a single typed row, a
' typed table or a typed dataset. Every method builds a SELECT of the same seven columns, opens
' its own SqlConnection from the shared g_strConnectionString, fills a new clsDttblFishSpecies or
' clsDstblFishSpecies through a SqlDataAdapter and closes the connection before returning.
' Filtered overloads turn each caller-supplied SqlParameter into a WHERE condition, and the Like
' overloads use LIKE for string values. Sorted overloads pass the caller's ORDER BY text through
' CheckOrderBy before appending it. Failures come back as an ApplicationException that wraps the
' original error, except for thread aborts.
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Partial Friend NotInheritable Class clsDbtblFishSpecies

#Region " Table Retrieval Methods "

    ''' <summary>
    ''' Retrieves a single record from [tblFishSpecies] based on the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">SqlParameters containing column names and values to query.</param>
    ''' <returns>clsDrtblFishSpecies</returns>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams As SqlParameter()) As clsDrtblFishSpecies
        ' Builds a filter from the parameters, fills a temporary typed table and hands back only
        ' its first row. The result is Nothing when nothing matches. With several matches there is
        ' no ORDER BY, so which row comes first is up to the server.
        Dim drReturn As clsDrtblFishSpecies = Nothing

        Try
            Dim astrWhere As New List(Of String)
            ' This seven-column list is repeated in every method and must match the columns
            ' clsDttblFishSpecies expects, so a column change has to be made in each copy.
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            ' Each parameter adds one condition, and the conditions are joined with AND. With zero
            ' parameters no WHERE is added and the first row of the whole table is returned.
            For Each pParam As SqlParameter In aspParams
                ' Because this check runs inside the Try, the exception is caught by the general
                ' Catch below and reaches the caller wrapped a second time with the retrieval
                ' message prefix.
                If Not pParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                ' The parameter name doubles as the column name, so "@FishSpeciesName" becomes
                ' "[FishSpeciesName] = @FishSpeciesName". Trim strips '@' from both ends of the
                ' name, and a name that matches no column fails on the server, not here.
                astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next : If astrWhere.Count > 0 Then strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")

            ' A fresh connection is opened for every call, so no connection or transaction is
            ' shared between calls or with the caller.
            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    ' The caller's own SqlParameter objects are attached to this command. ADO.NET
                    ' lets a SqlParameter belong to only one parameter collection at a time, so a
                    ' caller should pass new parameter objects on each call rather than reuse ones
                    ' already handed in.
                    cmdLocal.Parameters.AddRange(aspParams)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        Using dtlocal As New clsDttblFishSpecies
                            daLocal.Fill(dtlocal)
                            ' Only index 0 is read. An empty result leaves drReturn as Nothing,
                            ' and no exception is raised for "not found".
                            If dtlocal.Rows.Count > 0 Then drReturn = dtlocal.Rows(0)
                        End Using
                    End Using
                End Using
                ' The explicit Close runs only on success. The Using block still disposes the
                ' connection when Open, Fill or the SQL throws.
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            ' A thread abort is rethrown as-is so that it is not turned into an
            ' ApplicationException by the general handler below.
            Throw
        Catch ex As Exception
            ' Every other failure is wrapped, keeping the original exception as InnerException.
            ' That covers connection errors, bad column names, bad parameter names and SQL errors.
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataRow: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function

    ''' <summary>
    ''' Retrieves a single record from [tblFishSpecies] based on the supplied parameters.
    ''' </summary>
    ''' <param name="aspParams">SqlParameters containing column names and values to query.</param>
    ''' <remarks>Supports the wildcard character "%" in the WHERE condition.</remarks>
    ''' <returns>clsDrtblFishSpecies</returns>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams As SqlParameter()) As clsDrtblFishSpecies
        ' Same flow as the parameter-based GetDataRow. The only difference is that string-valued
        ' parameters are compared with LIKE, so the caller puts '%' into the value itself.
        Dim drReturn As clsDrtblFishSpecies = Nothing

        Try
            Dim astrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                ' The operator depends on the runtime type of Value. For example, @FishSpeciesName
                ' = "Salm%" gives "[FishSpeciesName] LIKE @FishSpeciesName", while @FishSpeciesID
                ' = 5 gives "[FishSpeciesID] = @FishSpeciesID".
                If TypeOf pParam.Value Is String Then
                    astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    ' Any non-string value takes this branch, including a number, DBNull or
                    ' Nothing, so those are matched with "=" even in the Like variant.
                    astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next : If astrWhere.Count > 0 Then strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    cmdLocal.Parameters.AddRange(aspParams)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        Using dtlocal As New clsDttblFishSpecies
                            daLocal.Fill(dtlocal)
                            If dtlocal.Rows.Count > 0 Then drReturn = dtlocal.Rows(0)
                        End Using
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataRow: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function


    ''' <summary>
    ''' Retrieves a single record from [tblFishSpecies] based on primary keys.
    ''' </summary>
    ''' <param name="intFishSpeciesID">Filter exact value for [FishSpeciesID].</param>
    ''' <returns>clsDrtblFishSpecies</returns>
    Friend Shared Function GetDataRow(ByVal intFishSpeciesID As Integer) As clsDrtblFishSpecies
        ' Exact lookup on FishSpeciesID with a fixed WHERE, so no parameter-name checking is
        ' needed. It returns Nothing when no row has that ID.
        Dim drReturn As clsDrtblFishSpecies = Nothing

        Try
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    ' AddWithValue infers the SQL type from the Integer argument, so the
                    ' comparison is sent as an int parameter.
                    cmdLocal.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        Using dtlocal As New clsDttblFishSpecies
                            daLocal.Fill(dtlocal)
                            ' When several rows share the ID, only the first one filled is
                            ' returned.
                            If dtlocal.Rows.Count > 0 Then drReturn = dtlocal.Rows(0)
                        End Using
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataRow: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return drReturn
    End Function


    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDttblFishSpecies object.
    ''' </summary>
    ''' <returns>clsDttblFishSpecies</returns>
    Friend Shared Function GetDataTable() As clsDttblFishSpecies
        ' Returns every row of the table, unfiltered and unsorted. The table is created here but
        ' not disposed, so the caller owns it.
        Dim dtReturn As clsDttblFishSpecies
        Try
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dtReturn = New clsDttblFishSpecies
                        ' Fill adds the rows to the typed table. An empty table is returned, not
                        ' Nothing, when the source has no rows.
                        daLocal.Fill(dtReturn)
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        ' This line is reached only after Fill has run, because every failure path above throws.
        ' dtReturn is therefore always assigned when it is returned.
        Return dtReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDttblFishSpecies object.
    ''' </summary>
    ''' <param name="strOrderBy">Required ORDER BY clause.</param>
    ''' <returns>clsDttblFishSpecies</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblFishSpecies
        ' Whole table sorted by the caller's clause. strOrderBy is required, and Nothing or an
        ' empty string is rejected by CheckOrderBy.
        Dim dtReturn As clsDttblFishSpecies
        Try
            ' CheckOrderBy runs inside the Try, so an invalid clause reaches the caller as a
            ' wrapped ApplicationException and no connection is opened.
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] ORDER BY " & CheckOrderBy(strOrderBy)
            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dtReturn = New clsDttblFishSpecies
                        daLocal.Fill(dtReturn)
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDttblFishSpecies object.
    ''' </summary>
    ''' <param name="aspParams">SqlParameters containing column names and values to query.</param>
    ''' <returns>clsDttblFishSpecies</returns>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams As SqlParameter()) As clsDttblFishSpecies
        ' Returns all rows matching every parameter with "=". No parameters means the whole table,
        ' and no matches gives an empty table.
        Dim dtReturn As clsDttblFishSpecies
        Try
            Dim astrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                ' The column is named after the parameter, for example "@FishSpeciesReject"
                ' becomes "[FishSpeciesReject] = @FishSpeciesReject".
                astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next : If astrWhere.Count > 0 Then strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    cmdLocal.Parameters.AddRange(aspParams)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dtReturn = New clsDttblFishSpecies
                        daLocal.Fill(dtReturn)
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDttblFishSpecies object.
    ''' </summary>
    ''' <param name="strOrderBy">Required ORDER BY clause.</param>
    ''' <param name="aspParams">SqlParameters containing column names and values to query.</param>
    ''' <returns>clsDttblFishSpecies</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDttblFishSpecies
        Dim dtReturn As clsDttblFishSpecies
        Try
            Dim astrWhere As New List(Of String)
            ' Filtering is built exactly as in GetDataTable(aspParams), and the sort is added
            ' afterwards.
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next : If astrWhere.Count > 0 Then strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")

            ' ORDER BY must follow the WHERE clause in SQL, so it is appended only after the
            ' filter loop has finished.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    cmdLocal.Parameters.AddRange(aspParams)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dtReturn = New clsDttblFishSpecies
                        daLocal.Fill(dtReturn)
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDttblFishSpecies object.
    ''' </summary>
    ''' <param name="aspParams">SqlParameters containing column names and values to query.</param>
    ''' <remarks>Supports the wildcard character "%" in the WHERE condition.</remarks>
    ''' <returns>clsDttblFishSpecies</returns>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams As SqlParameter()) As clsDttblFishSpecies
        ' Table version of GetDataRowLike: string values use LIKE and everything else uses "=".
        ' All matching rows are returned, not just the first.
        Dim dtReturn As clsDttblFishSpecies
        Try
            Dim astrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                ' A string value without '%' or '_' still goes through LIKE and then behaves like
                ' an exact comparison.
                If TypeOf pParam.Value Is String Then
                    astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next : If astrWhere.Count > 0 Then strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    cmdLocal.Parameters.AddRange(aspParams)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dtReturn = New clsDttblFishSpecies
                        daLocal.Fill(dtReturn)
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDttblFishSpecies object.
    ''' </summary>
    ''' <param name="strOrderBy">Required ORDER BY clause.</param>
    ''' <param name="aspParams">SqlParameters containing column names and values to query.</param>
    ''' <remarks>Supports the wildcard character "%" in the WHERE condition.</remarks>
    ''' <returns>clsDttblFishSpecies</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams As SqlParameter()) As clsDttblFishSpecies
        ' Combines the LIKE-or-equals filter with a validated sort. The clause is checked only
        ' after the WHERE has been built.
        Dim dtReturn As clsDttblFishSpecies
        Try
            Dim astrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                If TypeOf pParam.Value Is String Then
                    astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] LIKE " & pParam.ParameterName)
                Else
                    astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
                End If
            Next : If astrWhere.Count > 0 Then strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")

            ' A rejected clause throws here, before any connection is opened.
            strSQL &= " ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    cmdLocal.Parameters.AddRange(aspParams)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dtReturn = New clsDttblFishSpecies
                        daLocal.Fill(dtReturn)
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] using primary keys.
    ''' </summary>
    ''' <param name="intFishSpeciesID">Filter exact value for [FishSpeciesID].</param>
    ''' <returns>clsDttblFishSpecies</returns>
    Friend Shared Function GetDataTable(ByVal intFishSpeciesID As Integer) As clsDttblFishSpecies
        ' Same query as GetDataRow(intFishSpeciesID), but it returns the whole filled table, so an
        ' unknown ID gives an empty table, not Nothing.
        Dim dtReturn As clsDttblFishSpecies
        Try
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    cmdLocal.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dtReturn = New clsDttblFishSpecies
                        daLocal.Fill(dtReturn)
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] using primary keys.
    ''' </summary>
    ''' <param name="intFishSpeciesID">Filter exact value for [FishSpeciesID].</param>
    ''' <returns>clsDttblFishSpecies</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal intFishSpeciesID As Integer) As clsDttblFishSpecies
        ' Exact-ID filter plus a validated sort. The sort only matters if more than one row
        ' carries the same ID.
        Dim dtReturn As clsDttblFishSpecies
        Try
            ' The ORDER BY text is appended straight into the SQL after passing CheckOrderBy. The
            ' ID itself goes in as a parameter.
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID ORDER BY " & CheckOrderBy(strOrderBy)

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    cmdLocal.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dtReturn = New clsDttblFishSpecies
                        daLocal.Fill(dtReturn)
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dtReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDstblFishSpecies object.
    ''' </summary>
    ''' <returns>clsDstblFishSpecies</returns>
    Friend Shared Function GetDataSet() As clsDstblFishSpecies
        ' Same unfiltered query as GetDataTable(), but the result lands in a typed dataset. The
        ' caller owns the dataset.
        Dim dsReturn As clsDstblFishSpecies
        Try
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dsReturn = New clsDstblFishSpecies
                        ' Fill with a table name maps the result to the dataset table called
                        ' "tblFishSpecies", so that name must stay in step with
                        ' clsDstblFishSpecies.
                        daLocal.Fill(dsReturn, "tblFishSpecies")
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDstblFishSpecies object.
    ''' </summary>
    ''' <param name="strOrderBy">Required ORDER BY clause.</param>
    ''' <returns>clsDstblFishSpecies</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblFishSpecies
        ' Sorted dataset version. The clause is validated before any connection is opened.
        Dim dsReturn As clsDstblFishSpecies
        Try
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] ORDER BY " & CheckOrderBy(strOrderBy)
            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dsReturn = New clsDstblFishSpecies
                        ' Rows go into the "tblFishSpecies" table of the new dataset, in the order
                        ' given by the validated clause.
                        daLocal.Fill(dsReturn, "tblFishSpecies")
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Retrieves data from [tblFishSpecies] and returns a clsDstblFishSpecies object.
    ''' </summary>
    ''' <param name="aspParams">SqlParameters containing column names and values to query.</param>
    ''' <returns>clsDstblFishSpecies</returns>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams As SqlParameter()) As clsDstblFishSpecies
        ' Dataset version of the "=" parameter filter. It applies the same '@' rule and the same
        ' parameter-name-to-column mapping.
        Dim dsReturn As clsDstblFishSpecies
        Try
            Dim astrWhere As New List(Of String)
            Dim strSQL As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"

            For Each pParam As SqlParameter In aspParams
                If Not pParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & pParam.ParameterName)
                astrWhere.Add("[" & pParam.ParameterName.Trim("@"c) & "] = " & pParam.ParameterName)
            Next : If astrWhere.Count > 0 Then strSQL &= " WHERE " & Join(astrWhere.ToArray(), " AND ")

            Using cnLocal As New SqlConnection(g_strConnectionString)
                cnLocal.Open()
                Using cmdLocal As New SqlCommand(strSQL, cnLocal)
                    cmdLocal.Parameters.AddRange(aspParams)

                    Using daLocal As New SqlDataAdapter(cmdLocal)
                        dsReturn = New clsDstblFishSpecies
                        ' Filtered rows are loaded into the dataset's "tblFishSpecies" table,
                        ' which stays empty when nothing matches.
                        daLocal.Fill(dsReturn, "tblFishSpecies")
                    End Using
                End Using
                cnLocal.Close()
            End Using
        Catch tae As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

        Return dsReturn
    End Function

    ''' <summary>
    ''' Accepts an ORDER BY clause made only of column names, commas and ASC/DESC.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' The clause must be one or more comma-separated items built from letters, digits, '_',
        ' '.', '[' and ']', each optionally followed by ASC or DESC (any case). For example,
        ' "FishSpeciesName DESC, [FishSpeciesID]" passes, while "FishSpeciesName;" and "1 + 1"
        ' fail. Nothing and an empty string also fail. Column existence is not checked here and is
        ' left to the server.
        If strOrderBy Is Nothing OrElse Not Regex.IsMatch(strOrderBy, "^\s*[\w\.\[\]]+(\s+(ASC|DESC))?(\s*,\s*[\w\.\[\]]+(\s+(ASC|DESC))?)*\s*$", RegexOptions.IgnoreCase) Then
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The accepted text is returned unchanged, including any leading or trailing whitespace
        ' the pattern allowed.
        Return strOrderBy
    End Function

#End Region

End Class
