Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblBinDetails

#Region " Retrieval Methods "
    ''' <summary>
    ''' This sub checks that an order by clause holds only field names, sort keywords and separators.
    ''' </summary>
    ''' <param name="strOrderBy">Represents the field list of fields making up the order by component of the query to be built.</param>
    Private Shared Sub CheckOrderBy(ByVal strOrderBy As String)
        ' A null order by becomes an empty string, so it fails the pattern below and raises the
        ' ApplicationException rather than an argument error from Regex. The pattern needs at
        ' least one character, and the whole string may hold only word characters, square
        ' brackets, white space, commas and dots. For example, "[BinDetailsDate] DESC,
        ' BinDetailsID" passes, while any value with a quote, semicolon, parenthesis or minus sign
        ' fails.
        If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            ' Every caller runs this check inside its own Try, so this exception reaches the
            ' caller wrapped in a second ApplicationException, with this message kept in the inner
            ' exception.
            Throw New ApplicationException("Invalid order by clause: " & strOrderBy)
        End If
    End Sub

    ''' <summary>
    ''' This function returns a filled datatable based on the passed in parameter name/value pairs provided in the aspParams parameter array.
    ''' </summary>
    ''' <param name="strOrderBy">Represents the field list of fields making up the order by component of the query to be built.</param>
    ''' <param name="aspParams">Represents the parameter name/value pairs to be searched for to build the where clause of the
    ''' query to be built.</param>
    ''' <returns>clsDttblBinDetails - Datatable object filled with any returned data.</returns>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDttblBinDetails
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aslWhereClauses As New System.Collections.Generic.List(Of String)()

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

            ' Construct the where clause
            For Each spParam In aspParams
                ' One name serves as both the column name and the placeholder, so the leading '@'
                ' is required for the placeholder to bind to the parameter.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only String values get LIKE. The caller must put any % or _ wildcards into the
                ' value, because none are added here. A value of Nothing or DBNull is not a
                ' String, so it gets "=", which matches no row under SQL Server's default null
                ' handling.
                If TypeOf spParam.Value Is String Then
                    ' The parameter name without its '@' becomes the bracketed column name, so it
                    ' must spell a real column. For example, @BinDetailsDate with a string value
                    ' gives "[BinDetailsDate] LIKE @BinDetailsDate".
                    aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters, no WHERE clause is added and every row in the table is returned,
            ' still sorted.
            If Not (aslWhereClauses.Count = 0) Then
                strSQL += " WHERE " & Join(aslWhereClauses.ToArray(), " AND ")
            End If
            ' The order by check comes after the where clause is built but before any connection
            ' is opened. A rejected sort string therefore never reaches the database.
            CheckOrderBy(strOrderBy)
            strSQL += " ORDER BY " & strOrderBy

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    ' The caller's own SqlParameter objects are attached to this command. ADO.NET
                    ' lets a parameter belong to only one parameter collection, so parameters
                    ' already attached to another command cause a failure here.
                    espCommand.Parameters.AddRange(aspParams)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        ' The result is assigned before Fill. If Fill throws, the catch below
                        ' throws as well, so a partly filled table is never returned.
                        GetDataTableLikeSort = New clsDttblBinDetails()
                        espAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so that callers still see it as a
            ' ThreadAbortException and not as a wrapped ApplicationException.
            Throw
        Catch espError As Exception
            ' Every other failure, including a rejected parameter name or order by, is wrapped
            ' with the original exception kept as InnerException.
            Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled datatable based on the passed in primary key.
    ''' </summary>
    ''' <param name="intBinDetailsID">Represents BinDetailsID .</param>
    ''' <returns>clsDttblBinDetails - Datatable object filled with any returned data.</returns>
    Friend Shared Function GetDataTable(ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer) As clsDttblBinDetails
        Try

            ' All three key columns must match. A zero argument is compared as the value 0 and is
            ' never treated as "any".
            Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    ' AddWithValue with an Integer sends the value as an SQL int.
                    espCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    espCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    espCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataTable = New clsDttblBinDetails()
                        espAdapter.Fill(GetDataTable)
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled datatable based on the passed in primary key.
    ''' </summary>
    ''' <param name="intBinDetailsID">Represents BinDetailsID .</param>
    ''' <returns>clsDttblBinDetails - Datatable object filled with any returned data.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer) As clsDttblBinDetails
        Try

            ' The sort string is checked before the query text is built, so an invalid value
            ' throws before any connection is opened.
            CheckOrderBy(strOrderBy)
            ' The order by here only arranges rows that match the full three column key.
            Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID ORDER BY " & strOrderBy

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    espCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    espCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataTableSort = New clsDttblBinDetails()
                        espAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataTable: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled dataset with all records from the table.
    ''' </summary>
    ''' <returns>clsDstblBinDetails - Dataset filled with any returned data.</returns>
    Friend Shared Function GetDataSet() As clsDstblBinDetails
        Try

            ' This query has no filter and no sort, so the whole table is loaded in the order the
            ' server returns it.
            Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataSet = New clsDstblBinDetails()
                        ' Rows are loaded into the table named "tblBinDetails" inside the data
                        ' set. Callers must look the table up by that name.
                        espAdapter.Fill(GetDataSet, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled dataset with all records from the table.
    ''' </summary>
    ''' <returns>clsDstblBinDetails - Dataset filled with any returned data.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblBinDetails
        Try

            ' The sort string is checked before the query text is built and before any connection
            ' is opened.
            CheckOrderBy(strOrderBy)
            ' There is no WHERE clause here, so the whole table is returned in the given order.
            Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] ORDER BY " & strOrderBy

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataSetSort = New clsDstblBinDetails()
                        espAdapter.Fill(GetDataSetSort, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled dataset based on the passed in parameter name value pairs provided in the aspParams parameter array.
    ''' </summary>
    ''' <param name="aspParams">Represents the parameter name/value pairs to be searched for to build the where clause of the
    ''' query to be built.</param>
    ''' <returns>clsDstblBinDetails - Dataset filled with any returned data.</returns>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aslWhereClauses As New System.Collections.Generic.List(Of String)()

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

            ' Construct the where clause
            For Each spParam In aspParams
                ' The same name is used as both the column name and the placeholder, so the
                ' leading '@' is required.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Every value is compared with "=", strings included, so a string must match the
                ' whole column value. For example, "Snap" does not find "Snapper".
                aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            ' With no parameters, the query returns every row in the table.
            If Not (aslWhereClauses.Count = 0) Then
                strSQL += " WHERE " & Join(aslWhereClauses.ToArray(), " AND ")
            End If

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    ' The caller's parameter objects are attached to this command, so they must
                    ' not already belong to another command's collection.
                    espCommand.Parameters.AddRange(aspParams)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        ' The result is assigned before Fill, but a failure during Fill is
                        ' rethrown, so a partly filled data set never reaches the caller.
                        GetDataSet = New clsDstblBinDetails()
                        espAdapter.Fill(GetDataSet, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            ' A thread abort passes through unwrapped.
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled dataset based on the passed in parameter name value pairs provided in the aspParams parameter array.
    ''' </summary>
    ''' <param name="aspParams">Represents the parameter name/value pairs to be searched for to build the where clause of the
    ''' query to be built.</param>
    ''' <returns>clsDstblBinDetails - Dataset filled with any returned data.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aslWhereClauses As New System.Collections.Generic.List(Of String)()

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

            ' Construct the where clause
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Every comparison uses equality. For example, @BinDetailsBoatID = 7 and
                ' @BinDetailsFishSpeciesID = 3 give "WHERE [BinDetailsBoatID] = @BinDetailsBoatID
                ' AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID".
                aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            If Not (aslWhereClauses.Count = 0) Then
                strSQL += " WHERE " & Join(aslWhereClauses.ToArray(), " AND ")
            End If
            ' The check runs after the where clause is built, and it throws before a connection is
            ' opened.
            CheckOrderBy(strOrderBy)
            strSQL += " ORDER BY " & strOrderBy

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddRange(aspParams)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataSetSort = New clsDstblBinDetails()
                        espAdapter.Fill(GetDataSetSort, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled dataset based on the passed in parameter name value pairs provided in the aspParams parameter array.
    ''' </summary>
    ''' <param name="aspParams">Represents the parameter name/value pairs to be searched for to build the where clause of the
    ''' query to be built. This function uses a Like comparison for string parameter values.</param>
    ''' <returns>clsDstblBinDetails - Dataset filled with any returned data.</returns>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aslWhereClauses As New System.Collections.Generic.List(Of String)()

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

            ' Construct the where clause
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE with the caller's own wildcards, and all other values use
                ' "=". Nothing or DBNull gets "=", which matches no row under SQL Server's default
                ' null handling.
                If TypeOf spParam.Value Is String Then
                    aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters, no WHERE clause is added and every row is returned.
            If Not (aslWhereClauses.Count = 0) Then
                strSQL += " WHERE " & Join(aslWhereClauses.ToArray(), " AND ")
            End If

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddRange(aspParams)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataSetLike = New clsDstblBinDetails()
                        espAdapter.Fill(GetDataSetLike, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled dataset based on the passed in parameter name value pairs provided in the aspParams parameter array.
    ''' </summary>
    ''' <param name="aspParams">Represents the parameter name/value pairs to be searched for to build the where clause of the
    ''' query to be built. This function uses a Like comparison for string parameter values.</param>
    ''' <returns>clsDstblBinDetails - Dataset filled with any returned data.</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aslWhereClauses As New System.Collections.Generic.List(Of String)()

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

            ' Construct the where clause
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE and all other values use "=". Wildcards must already be
                ' in the string value.
                If TypeOf spParam.Value Is String Then
                    aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            If Not (aslWhereClauses.Count = 0) Then
                strSQL += " WHERE " & Join(aslWhereClauses.ToArray(), " AND ")
            End If
            ' An invalid sort string throws here, before the connection is opened, and is wrapped
            ' by the catch below.
            CheckOrderBy(strOrderBy)
            strSQL += " ORDER BY " & strOrderBy

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddRange(aspParams)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataSetLikeSort = New clsDstblBinDetails()
                        espAdapter.Fill(GetDataSetLikeSort, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled dataset based on the passed in primary key.
    ''' </summary>
    ''' <param name="intBinDetailsID">Represents BinDetailsID .</param>
    ''' <returns>clsDstblBinDetails - Dataset filled with any returned data.</returns>
    Friend Shared Function GetDataSet(ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer) As clsDstblBinDetails
        Try

            ' All three key columns must match for a row to be returned.
            Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    espCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    espCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataSet = New clsDstblBinDetails()
                        espAdapter.Fill(GetDataSet, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function returns a filled dataset based on the passed in primary key.
    ''' </summary>
    ''' <param name="intBinDetailsID">Represents BinDetailsID .</param>
    ''' <returns>clsDstblBinDetails - Dataset filled with any returned data.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer) As clsDstblBinDetails
        Try

            ' The sort string is checked before the query text is built.
            CheckOrderBy(strOrderBy)
            Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID ORDER BY " & strOrderBy

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    espCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    espCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetDataSetSort = New clsDstblBinDetails()
                        espAdapter.Fill(GetDataSetSort, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetDataSet: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function reads a single row based on the primary key passed in.
    ''' </summary>
    ''' <param name="intBinDetailsID">Represents BinDetailsID .</param>
    ''' <returns>clsDstblBinDetails - Filled dataset with single matching record, or an empty dataset if no matches found.</returns>
    Friend Shared Function GetRecord(ByVal intBinDetailsID As Integer, ByVal intBinDetailsBoatID As Integer, ByVal intBinDetailsFishSpeciesID As Integer) As clsDstblBinDetails
        Try

            ' All three key columns must match. With no match, the data set is returned with an
            ' empty tblBinDetails table.
            Dim strSQL As String = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails] WHERE [BinDetailsID] = @BinDetailsID AND [BinDetailsBoatID] = @BinDetailsBoatID AND [BinDetailsFishSpeciesID] = @BinDetailsFishSpeciesID"

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddWithValue("@BinDetailsID", intBinDetailsID)
                    espCommand.Parameters.AddWithValue("@BinDetailsBoatID", intBinDetailsBoatID)
                    espCommand.Parameters.AddWithValue("@BinDetailsFishSpeciesID", intBinDetailsFishSpeciesID)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetRecord = New clsDstblBinDetails()
                        ' Fill loads every row that matches; nothing in this query limits the
                        ' result to one row.
                        espAdapter.Fill(GetRecord, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetRecord: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function reads a single row based on the parameter name value pairs passed in through the aspParams parameter array. If more than
    ''' one match is found only the first returned row is used.
    ''' </summary>
    ''' <param name="aspParams">Represents the parameter name/value pairs to be searched for to build the where clause of the
    ''' query to be built.</param>
    ''' <returns>clsDstblBinDetails - Filled dataset with single matching record, or an empty dataset if no matches found.</returns>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aslWhereClauses As New System.Collections.Generic.List(Of String)()

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

            ' Construct the where clause
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Every value, string or not, is compared with "=", so strings must match exactly.
                aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next

            ' With no parameters, there is no WHERE clause, and Fill loads the whole table.
            If Not (aslWhereClauses.Count = 0) Then
                strSQL += " WHERE " & Join(aslWhereClauses.ToArray(), " AND ")
            End If

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddRange(aspParams)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetRecord = New clsDstblBinDetails()
                        ' Fill loads every row that matches; nothing in this query limits the
                        ' result to one row.
                        espAdapter.Fill(GetRecord, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetRecord: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

    ''' <summary>
    ''' This function reads a single row based on the parameter name value pairs passed in through the aspParams parameter array. If more than
    ''' one match is found only the first returned row is used. This function uses a Like comparison for string parameter values.
    ''' </summary>
    ''' <param name="aspParams">Represents the parameter name/value pairs to be searched for to build the where clause of the
    ''' query to be built.</param>
    ''' <returns>clsDstblBinDetails - Filled dataset with single matching record, or an empty dataset if no matches found.</returns>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As SqlParameter) As clsDstblBinDetails
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim aslWhereClauses As New System.Collections.Generic.List(Of String)()

            strSQL = "SELECT [BinDetailsID], [BinDetailsBoatID], [BinDetailsFishSpeciesID], [BinDetailsBoatCount], [BinDetailsBoatWeight], [BinDetailsDate], [SSMA_TimeStamp] FROM [tblBinDetails]"

            ' Construct the where clause
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' String values use LIKE with the caller's wildcards, so several rows may match.
                ' Every matching row is loaded below.
                If TypeOf spParam.Value Is String Then
                    aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    aslWhereClauses.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next

            ' With no parameters, every row in the table is loaded.
            If Not (aslWhereClauses.Count = 0) Then
                strSQL += " WHERE " & Join(aslWhereClauses.ToArray(), " AND ")
            End If

            Using espConnection As New SqlConnection(g_strConnectionString)
                espConnection.Open()
                Using espCommand As New SqlCommand(strSQL, espConnection)
                    espCommand.Parameters.AddRange(aspParams)
                    Using espAdapter As New SqlDataAdapter(espCommand)
                        GetRecordLike = New clsDstblBinDetails()
                        ' The data set holds every matching row under the table name
                        ' "tblBinDetails".
                        espAdapter.Fill(GetRecordLike, "tblBinDetails")
                    End Using
                End Using
                espConnection.Close()
            End Using

        Catch espError As Threading.ThreadAbortException
            Throw
        Catch espError As Exception
            Throw New ApplicationException("clsDbtblBinDetails.GetRecord: Error retrieving data from table """ & "tblBinDetails" & """: " & espError.Message, espError)
        End Try
    End Function

#End Region


End Class
