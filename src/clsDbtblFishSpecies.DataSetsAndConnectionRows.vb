Imports System.Text.RegularExpressions
Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblFishSpecies
#Region " Public Methods "
#Region " GetDataSet(s) "
    ''' <summary>
    ''' Returns all "tblFishSpecies" records in a strongly typed DataSet.
    ''' </summary>
    ''' <returns>DataSet [clsDstblFishSpecies]</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblFishSpecies
        ' Every method here builds its SQL before using the database. Methods without a
        ' connection argument open their own connection from g_strConnectionString and dispose
        ' it on every path.
        Try
            Dim strSql As String
            Dim liWhere As New List(Of String)
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the WHERE clause.
            For Each sp As SqlParameter In aspParams
                ' Without the "@" the clause would read "[FishSpeciesKg] = FishSpeciesKg",
                ' comparing the column with itself instead of with the parameter, so such
                ' names are refused before any SQL is built. This exception is raised inside
                ' the Try, so the catch below wraps it again and it reaches callers as the
                ' InnerException.
                If sp.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' The parameter name serves as both column name and placeholder.
                ' "@FishSpeciesKg" becomes "[FishSpeciesKg] = @FishSpeciesKg", so every name
                ' must match a column of tblFishSpecies or the server rejects the query.
                liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            ' With no parameters the WHERE clause is left off and the whole table comes back.
            ' Two parameters give "WHERE [A] = @A AND [B] = @B", so a row must satisfy every
            ' filter.
            If liWhere.Count > 0 Then strSql &= " WHERE " & Join(liWhere.ToArray, " AND ")
            'Modify the ORDER BY clause.
            strSql &= " ORDER BY " & ValidateOrderByClause(strOrderBy)
            'Create SqlConnection object.
            Using scNWind As New SqlConnection(mdlDeclaration.g_strConnectionString)
                'Open connection.
                scNWind.Open()
                'Create SqlCommand.
                Using scCommand As New SqlCommand(strSql, scNWind)
                    'Add SqlParameters to SqlCommand.
                    scCommand.Parameters.AddRange(aspParams)
                    'Create DataAdapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create and fill DataSet.
                        GetDataSetSort = New clsDstblFishSpecies
                        ' The parameters passed in were attached to this command by AddRange.
                        ' A SqlParameter can belong to only one parameter collection, so
                        ' callers should build new instances for each call rather than passing
                        ' ones already added to another command. Filling under the name
                        ' "tblFishSpecies" puts the rows into the typed table of that name
                        ' instead of a new untyped one.
                        sdaAdapter.Fill(GetDataSetSort, "tblFishSpecies")
                    End Using
                End Using
                'Close connection.
                scNWind.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is rethrown as it is so it is not wrapped in the
            ' ApplicationException below. This catch has to stay ahead of the general one for
            ' that to work.
            Throw
        Catch ex As System.Exception
            ' Every other failure, including an open or connection error, reaches callers as
            ' ApplicationException with the original kept as InnerException.
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function


    ''' <summary>
    ''' Returns "tblFishSpecies" records in a strongly typed DataSet.
    ''' </summary>
    ''' <returns>DataSet [clsDstblFishSpecies]</returns>
    Friend Shared Function GetDataSetLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblFishSpecies
        ' Builds the same filter as GetDataSetLikeSort but with no ORDER BY, so rows arrive in
        ' whatever order the server returns them.
        Try
            Dim strSql As String
            Dim liWhere As New List(Of String)
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the WHERE clause.
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' String values are compared with LIKE, so the caller supplies the wildcards.
                ' "%Cod%" matches any value containing "Cod", while a value with no % or _
                ' matches only the same text. A literal % or _ in the value is still treated
                ' as a wildcard.
                If TypeOf sp.Value Is String Then
                    liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            ' Filters are combined with AND, so a string pattern and an exact value must both
            ' hold. No parameters returns the whole table.
            If liWhere.Count > 0 Then strSql &= " WHERE " & Join(liWhere.ToArray, " AND ")
            'Create SqlConnection object.
            Using scNWind As New SqlConnection(mdlDeclaration.g_strConnectionString)
                'Open connection.
                scNWind.Open()
                'Create SqlCommand.
                Using scCommand As New SqlCommand(strSql, scNWind)
                    'Add SqlParameters to SqlCommand.
                    scCommand.Parameters.AddRange(aspParams)
                    'Create DataAdapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create and fill DataSet.
                        GetDataSetLike = New clsDstblFishSpecies
                        sdaAdapter.Fill(GetDataSetLike, "tblFishSpecies")
                    End Using
                End Using
                'Close connection.
                scNWind.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns "tblFishSpecies" records in a strongly typed DataSet.
    ''' </summary>
    ''' <returns>DataSet [clsDstblFishSpecies]</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblFishSpecies
        ' Like GetDataSetLike, but the ORDER BY list is checked by ValidateOrderByClause
        ' before any connection is opened. A bad list therefore fails without touching the
        ' database.
        Try
            Dim strSql As String
            Dim liWhere As New List(Of String)
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the WHERE clause.
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liWhere.Count > 0 Then strSql &= " WHERE " & Join(liWhere.ToArray, " AND ")
            'Modify the ORDER BY clause.
            strSql &= " ORDER BY " & ValidateOrderByClause(strOrderBy)
            'Create SqlConnection object.
            Using scNWind As New SqlConnection(mdlDeclaration.g_strConnectionString)
                'Open connection.
                scNWind.Open()
                'Create SqlCommand.
                Using scCommand As New SqlCommand(strSql, scNWind)
                    'Add SqlParameters to SqlCommand.
                    scCommand.Parameters.AddRange(aspParams)
                    'Create DataAdapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create and fill DataSet.
                        GetDataSetLikeSort = New clsDstblFishSpecies
                        sdaAdapter.Fill(GetDataSetLikeSort, "tblFishSpecies")
                    End Using
                End Using
                'Close connection.
                scNWind.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns a "tblFishSpecies" record for the given "FishSpeciesID" in a strongly typed DataSet.
    ''' </summary>
    ''' <param name="intFishSpeciesID">Expects "tblFishSpecies.FishSpeciesID" as Integer.</param>
    ''' <returns>DataSet [clsDstblFishSpecies]</returns>
    Friend Shared Function GetDataSet(ByVal intFishSpeciesID As Integer) As clsDstblFishSpecies
        ' AddWithValue takes the parameter type from the Integer argument. An id with no row
        ' still returns the DataSet, just with an empty tblFishSpecies table, never Nothing.
        Try
            'Define SQL Select statement with parameter placeholders.
            Dim strSql As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"
            'Create SqlConnection object.
            Using scNWind As New SqlConnection(mdlDeclaration.g_strConnectionString)
                'Open connection.
                scNWind.Open()
                'Create SqlCommand.
                Using scCommand As New SqlCommand(strSql, scNWind)
                    'Add SqlParameter(s) to SqlCommand.
                    scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                    'Create DataAdapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create and fill DataSet.
                        GetDataSet = New clsDstblFishSpecies
                        sdaAdapter.Fill(GetDataSet, "tblFishSpecies")
                    End Using
                End Using
                'Close connection.
                scNWind.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns "tblFishSpecies" records .
    ''' </summary>
    ''' <returns>DataSet [clsDstblFishSpecies]</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intFishSpeciesID As Integer) As clsDstblFishSpecies
        ' An Integer second argument selects this overload over the ParamArray one, which
        ' takes only SqlParameter values. The ORDER BY list is validated while the SQL string
        ' is being built, before the connection opens.
        Try
            Dim strSql As String
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID" & " ORDER BY " & ValidateOrderByClause(strOrderBy)
            'Create SqlConnection object.
            Using scNWind As New SqlConnection(mdlDeclaration.g_strConnectionString)
                'Open connection.
                scNWind.Open()
                'Create SqlCommand.
                Using scCommand As New SqlCommand(strSql, scNWind)
                    'Add SqlParameter to SqlCommand.
                    scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                    'Create DataAdapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create and fill DataSet.
                        GetDataSetSort = New clsDstblFishSpecies
                        sdaAdapter.Fill(GetDataSetSort, "tblFishSpecies")
                    End Using
                End Using
                'Close connection.
                scNWind.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataSet: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region " GetRecord(s) "
    ''' <summary>
    ''' Returns a "tblFishSpecies" record for the given "FishSpeciesID" in a strongly typed DataSet.
    ''' </summary>
    ''' <param name="intFishSpeciesID">Expects "tblFishSpecies.FishSpeciesID" as Integer.</param>
    ''' <returns>DataSet [clsDstblFishSpecies]</returns>
    Friend Shared Function GetRecord(ByVal intFishSpeciesID As Integer) As clsDstblFishSpecies
        ' Runs the same query as GetDataSet(Integer). The only difference is the method name
        ' in the error message.
        Try
            'Define SQL Select statement with parameter placeholders.
            Dim strSql As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"
            'Create SqlConnection object.
            Using scNWind As New SqlConnection(mdlDeclaration.g_strConnectionString)
                'Open connection.
                scNWind.Open()
                'Create SqlCommand.
                Using scCommand As New SqlCommand(strSql, scNWind)
                    'Add SqlParameter(s) to SqlCommand.
                    scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                    'Create DataAdapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create and fill DataSet.
                        GetRecord = New clsDstblFishSpecies
                        sdaAdapter.Fill(GetRecord, "tblFishSpecies")
                    End Using
                End Using
                'Close connection.
                scNWind.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetRecord: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns "tblFishSpecies" records in a strongly typed DataSet.
    ''' </summary>
    ''' <returns>DataSet [clsDstblFishSpecies]</returns>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblFishSpecies
        ' Exact-match filter, as in GetDataSetSort, without sorting. No parameters returns
        ' every record.
        Try
            Dim strSql As String
            Dim liWhere As New List(Of String)
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the WHERE clause.
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liWhere.Count > 0 Then strSql &= " WHERE " & Join(liWhere.ToArray, " AND ")
            'Create SqlConnection object.
            Using scNWind As New SqlConnection(mdlDeclaration.g_strConnectionString)
                'Open connection.
                scNWind.Open()
                'Create SqlCommand.
                Using scCommand As New SqlCommand(strSql, scNWind)
                    'Add SqlParameters to SqlCommand.
                    scCommand.Parameters.AddRange(aspParams)
                    'Create DataAdapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create and fill DataSet.
                        GetRecord = New clsDstblFishSpecies
                        sdaAdapter.Fill(GetRecord, "tblFishSpecies")
                    End Using
                End Using
                'Close connection.
                scNWind.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetRecord: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns "tblFishSpecies" records in a strongly typed DataSet.
    ''' </summary>
    ''' <returns>DataSet [clsDstblFishSpecies]</returns>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblFishSpecies
        ' Uses LIKE for strings and equality for everything else, as in GetDataSetLike. Unlike
        ' its name suggests, it can return many rows.
        Try
            Dim strSql As String
            Dim liWhere As New List(Of String)
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the WHERE clause.
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liWhere.Count > 0 Then strSql &= " WHERE " & Join(liWhere.ToArray, " AND ")
            'Create SqlConnection object.
            Using scNWind As New SqlConnection(mdlDeclaration.g_strConnectionString)
                'Open connection.
                scNWind.Open()
                'Create SqlCommand.
                Using scCommand As New SqlCommand(strSql, scNWind)
                    'Add SqlParameters to SqlCommand.
                    scCommand.Parameters.AddRange(aspParams)
                    'Create DataAdapter
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        'Create and fill DataSet.
                        GetRecordLike = New clsDstblFishSpecies
                        sdaAdapter.Fill(GetRecordLike, "tblFishSpecies")
                    End Using
                End Using
                'Close connection.
                scNWind.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetRecord: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region " GetDataRow "
    ''' <summary>
    ''' Returns the first DataRow in the "tblFishSpecies" table.
    ''' </summary>
    ''' <param name="scConnection">Expects type [System.Data.SqlClient.SqlConnection].</param>
    ''' <returns>DataRow of type [clsDbtblFishSpecies.clsDrtblFishSpecies].</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection) As clsDrtblFishSpecies
        ' Starts as Nothing so that a query returning no rows falls through and returns
        ' Nothing. Callers must test for Nothing before reading fields.
        GetDataRow = Nothing
        ' With no WHERE and no ORDER BY, the "first" row is whichever one the server sends
        ' first, which is not a fixed record.
        Try
            ' The caller owns scConnection, and nothing here opens or closes it.
            ' SqlDataAdapter.Fill opens a closed connection for the call and closes it
            ' afterwards, and it leaves an already open connection open.
            Dim strSql As String
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Create SqlCommand.
            Using scCommand As New SqlCommand(strSql, scConnection)
                'Create DataAdapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create DataTable object.
                    Using dttblFishSpecies As New clsDttblFishSpecies
                        'Fill DataTable.
                        sdaAdapter.Fill(dttblFishSpecies)
                        'Return the first DataRow.
                        If dttblFishSpecies.Rows.Count > 0 Then Return dttblFishSpecies.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataRow: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first matching "tblFishSpecies" record.
    ''' </summary>
    ''' <returns>DataRow of type [clsDbtblFishSpecies.clsDrtblFishSpecies].</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDrtblFishSpecies
        ' Same as above, except that only the first row of the matches is returned. With no
        ' ORDER BY, which match comes first is not fixed when several rows qualify.
        GetDataRow = Nothing
        Try
            Dim strSql As String
            Dim liWhere As New List(Of String)
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the WHERE clause.
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Same name-to-column rule as in GetDataSetSort. "@FishSpeciesName" filters on
                ' [FishSpeciesName].
                liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liWhere.Count > 0 Then strSql &= " WHERE " & Join(liWhere.ToArray, " AND ")
            'Create SqlCommand.
            Using scCommand As New SqlCommand(strSql, scConnection)
                'Add SqlParameters to SqlCommand.
                scCommand.Parameters.AddRange(aspParams)
                'Create DataAdapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create DataTable object.
                    Using dttblFishSpecies As New clsDttblFishSpecies
                        'Fill DataTable.
                        sdaAdapter.Fill(dttblFishSpecies)
                        'Return the first DataRow.
                        If dttblFishSpecies.Rows.Count > 0 Then Return dttblFishSpecies.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataRow: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first matching "tblFishSpecies" record.
    ''' </summary>
    ''' <returns>DataRow of type [clsDbtblFishSpecies.clsDrtblFishSpecies].</returns>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDrtblFishSpecies
        ' Strings use LIKE and all other values use equality. Only the first of possibly many
        ' matches is returned, and Nothing is returned when none match.
        GetDataRowLike = Nothing
        Try
            Dim strSql As String
            Dim liWhere As New List(Of String)
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the WHERE clause.
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If liWhere.Count > 0 Then strSql &= " WHERE " & Join(liWhere.ToArray, " AND ")
            'Create SqlCommand.
            Using scCommand As New SqlCommand(strSql, scConnection)
                'Add SqlParameters to SqlCommand.
                scCommand.Parameters.AddRange(aspParams)
                'Create DataAdapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create DataTable object.
                    Using dttblFishSpecies As New clsDttblFishSpecies
                        'Fill DataTable.
                        sdaAdapter.Fill(dttblFishSpecies)
                        'Return the first DataRow.
                        If dttblFishSpecies.Rows.Count > 0 Then Return dttblFishSpecies.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataRow: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns a "tblFishSpecies" record for the given "FishSpeciesID".
    ''' </summary>
    ''' <param name="scConnection">Expects type [System.Data.SqlClient.SqlConnection].</param>
    ''' <param name="intFishSpeciesID">Expects "tblFishSpecies.FishSpeciesID" as Integer.</param>
    ''' <returns>DataRow of type [clsDbtblFishSpecies.clsDrtblFishSpecies].</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal intFishSpeciesID As Integer) As clsDrtblFishSpecies
        ' The typed table creates typed rows, so Rows(0) is returned as clsDrtblFishSpecies.
        ' An unknown id returns Nothing.
        GetDataRow = Nothing
        Try
            'Define SQL Select statement with parameter placeholders.
            Dim strSql As String = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies] WHERE [FishSpeciesID] = @FishSpeciesID"
            'Create SqlCommand.
            Using scCommand As New SqlCommand(strSql, scConnection)
                'Add SqlParameter(s) to SqlCommand.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)
                'Create DataAdapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create DataTable object.
                    Using dttblFishSpecies As New clsDttblFishSpecies
                        'Fill DataTable.
                        sdaAdapter.Fill(dttblFishSpecies)
                        'Return the first DataRow.
                        If dttblFishSpecies.Rows.Count > 0 Then Return dttblFishSpecies.Rows(0)
                    End Using
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataRow: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#Region " GetDataTable(s) "
    ''' <summary>
    ''' Returns all "tblFishSpecies" records in a strongly typed DataTable.
    ''' </summary>
    ''' <param name="scConnection">Expects type [System.Data.SqlClient.SqlConnection].</param>
    ''' <returns>DataTable of type [clsDbtblFishSpecies].clsDttblFishSpecies.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection) As clsDttblFishSpecies
        ' Returns the whole table on the caller's connection, which is left in the open or
        ' closed state it had before.
        Try
            Dim strSql As String
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Create SqlCommand.
            Using scCommand As New SqlCommand(strSql, scConnection)
                'Create DataAdapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create DataTable object.
                    GetDataTable = New clsDttblFishSpecies
                    'Fill DataTable.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns all "tblFishSpecies" records in a strongly typed DataTable.
    ''' </summary>
    ''' <param name="strOrderBy">Expects a valid list of SQL fieldnames, delimited by commas, in order to sort the data.</param>
    ''' <param name="scConnection">Expects type [System.Data.SqlClient.SqlConnection].</param>
    ''' <returns>DataTable of type [clsDbtblFishSpecies].clsDttblFishSpecies.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection) As clsDttblFishSpecies
        ' The ORDER BY list is validated before the command is created, so an invalid list
        ' throws before the connection is used.
        Try
            Dim strSql As String
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the ORDER BY clause.
            strSql &= " ORDER BY " & ValidateOrderByClause(strOrderBy)
            'Create SqlCommand.
            Using scCommand As New SqlCommand(strSql, scConnection)
                'Create DataAdapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create DataTable object.
                    GetDataTableSort = New clsDttblFishSpecies
                    'Fill DataTable.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
    ''' <summary>
    ''' Returns "tblFishSpecies" records in a strongly typed DataTable.
    ''' </summary>
    ''' <param name="scConnection">Expects type [System.Data.SqlClient.SqlConnection].</param>
    ''' <returns>DataTable of type [clsDbtblFishSpecies].clsDttblFishSpecies.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDttblFishSpecies
        ' Exact-match filter on the caller's connection. No parameters gives the same result
        ' as GetDataTable(scConnection).
        Try
            Dim strSql As String
            Dim liWhere As New List(Of String)
            'Modify the SELECT statement.
            strSql = "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], [FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] FROM [tblFishSpecies]"
            'Modify the WHERE clause.
            For Each sp As SqlParameter In aspParams
                If sp.ParameterName.StartsWith("@") = False Then Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                liWhere.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If liWhere.Count > 0 Then strSql &= " WHERE " & Join(liWhere.ToArray, " AND ")
            'Create SqlCommand.
            Using scCommand As New SqlCommand(strSql, scConnection)
                'Add SqlParameters to SqlCommand.
                scCommand.Parameters.AddRange(aspParams)
                'Create DataAdapter
                Using sdaAdapter As New SqlDataAdapter(scCommand)
                    'Create DataTable object.
                    GetDataTable = New clsDttblFishSpecies
                    'Fill DataTable.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As System.Exception
            Throw New System.ApplicationException("clsDbtblFishSpecies.GetDataTable: Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try
    End Function
#End Region
#End Region

#Region " Private Methods "
    ''' <summary>
    ''' Allows only field names, brackets, commas, dots and spaces in an ORDER BY list.
    ''' </summary>
    Private Shared Function ValidateOrderByClause(ByVal strOrderBy As String) As String
        ' Nothing, an empty and a blank string sort by the primary key.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "[FishSpeciesID]"
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New System.ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The string is returned unchanged and pasted into the SQL text, so the pattern alone
        ' decides what may appear there. "FishSpeciesName DESC, [FishSpeciesKg]" passes.
        ' Anything with a quote, semicolon, dash or parenthesis is refused. \w also admits
        ' underscores, digits and non-Latin letters.
        Return strOrderBy
    End Function
#End Region

End Class
