Partial Friend NotInheritable Class clsDbtblFishSpecies
    '''------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve a <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table from
    ''' table "tblFishSpecies" via SQL filtered and sorted by user specification. 
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' A <see cref="String">String</see> specifying the column(s) and sort direction(s) for ordering the returned  rows.
    ''' example:
    ''' 
    ''' "Date DESC"
    ''' 
    ''' "Name"
    ''' 
    ''' "Amount, Number ASC"
    ''' 
    ''' "Product, Price DESC"
    ''' </param>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="aspParams">
    ''' List of selection parameters (as pairs of database column names and matching values) that
    ''' specify which rows are to be retrieved.
    ''' </param>
    ''' <returns>Filled <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table instance.</returns>
    ''' <example>
    ''' <code>
    ''' Dim dt As clsDttblFishSpecies = GetDataTableSort ( _
    '''         "Product, Price DESC", ConnectionForThread, _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value1", 123 ), _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value2", "abc" ))
    ''' </code>
    ''' </example>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
            As clsDttblFishSpecies

        Try
            Dim strSQL As String
            Dim param As System.Data.SqlClient.SqlParameter
            Dim slValues As New System.Collections.Generic.List(Of String)

            ' Construct SELECT command

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                      "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"
            For Each param In aspParams
                ' This check must come before the name is used, because the same name is written
                ' into the SQL as both column and placeholder. Without the '@' the right-hand side
                ' would not be a placeholder in the statement text.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' The parameter name doubles as the column name, so "@FishSpeciesKg" becomes
                ' "[FishSpeciesKg] = @FishSpeciesKg". Trim strips every leading and trailing '@'.
                ' The rest of the name must match a column of tblFishSpecies, or the server
                ' rejects the whole query.
                slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] = " & param.ParameterName)
            Next

            ' WHERE clause needed ?

            If slValues.Count > 0 Then
                ' Conditions are joined with AND, so a row must satisfy every parameter. With no
                ' parameters the WHERE clause is left out and every row of the table comes back.
                strSQL &= " WHERE " & Join(slValues.ToArray(), " AND ")
            End If

            ' Add the ORDER BY clause.

            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create the  SqlCommand object and if needed, fill it with the parameters provided.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's SqlParameter objects are added to this command's collection as they
                ' are. SqlClient allows a parameter to sit in only one parameter collection at a
                ' time.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data table.

                    Dim dt = New clsDttblFishSpecies
                    ' Fill opens scConnection if it is closed and closes it again afterwards. An
                    ' already open connection is left open. When no row matches, the table comes
                    ' back empty and no exception is raised.
                    sdaAdapter.Fill(dt)
                    GetDataTableSort = dt
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' ThreadAbortException is caught ahead of the general handler and rethrown unchanged.
            ' This keeps it from being wrapped, so callers can still catch it by its own type, as
            ' documented.
            Throw

        Catch ex As Exception
            ' Every other failure becomes an ApplicationException, including a rejected parameter
            ' name or ORDER BY list. The original exception is kept as InnerException and its
            ' message is appended.
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTableSort (strOrderBy, scConnection, ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDttblFishSpecies


    '''------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve a <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table from
    ''' table "tblFishSpecies" via SQL filtered as specified by user. 
    ''' </summary>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="aspParams">
    ''' List of selection parameters (as pairs of database column names and matching values) that
    ''' specify which rows are to be retrieved.
    ''' </param>
    ''' <returns>Filled <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table instance.</returns>
    ''' <example>
    ''' <code>
    ''' Dim dt As clsDttblFishSpecies = GetDataTableLike ( _
    '''         ConnectionForThread, _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value1", 123 ), _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value2", "abc" ))
    ''' </code>
    ''' </example>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLike( _
              ByVal scConnection As System.Data.SqlClient.SqlConnection, _
              ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
              As clsDttblFishSpecies

        Try
            Dim strSQL As String
            Dim param As System.Data.SqlClient.SqlParameter
            Dim slValues As New System.Collections.Generic.List(Of String)

            ' Construct SELECT command

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                     "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"
            For Each param In aspParams
                ' The name is written into the SQL as both column and placeholder, so it must
                ' start with '@' before it is used below.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' String values are compared with LIKE, so '%', '_' and '[' in the value keep
                ' their LIKE meanings. For example "Sal%" for FishSpeciesCommonName matches every
                ' name starting with "Sal". All other values, numbers and booleans included, are
                ' compared with "=". A DBNull value also takes the "=" path, which matches no row
                ' while ANSI_NULLS is on, the SQL Server default.
                If TypeOf (param.Value) Is String Then
                    ' The '@' is trimmed to get the column name, so "@FishSpeciesName" becomes
                    ' "[FishSpeciesName] LIKE @FishSpeciesName".
                    slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & param.ParameterName)
                Else
                    slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] = " & param.ParameterName)
                End If
            Next

            ' WHERE clause needed ?

            If slValues.Count > 0 Then
                ' All conditions must hold. With no parameters the WHERE clause is omitted and all
                ' rows are returned.
                strSQL &= " WHERE " & Join(slValues.ToArray(), " AND ")
            End If

            ' Create the  SqlCommand object and if needed, fill it with the parameters provided.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' This query has no ORDER BY, so SQL Server guarantees no row order.
                ' GetDataTableLikeSort returns the same rows in a given order.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data table.

                    Dim dt = New clsDttblFishSpecies
                    ' Fill opens a closed connection and closes it again afterwards, and leaves an
                    ' open one open. No match gives an empty table.
                    sdaAdapter.Fill(dt)
                    GetDataTableLike = dt
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown unchanged so the general handler does not wrap it.
            Throw

        Catch ex As Exception
            ' Other failures are wrapped here, with the original exception kept as InnerException.
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTableLike (ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDttblFishSpecies


    '''------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve a <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table from
    ''' table "tblFishSpecies" via SQL filtered as specified by user. 
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' A <see cref="String">String</see> specifying the column(s) and sort direction(s) for ordering the returned  rows.
    ''' example:
    ''' 
    ''' "Date DESC"
    ''' 
    ''' "Name"
    ''' 
    ''' "Amount, Number ASC"
    ''' 
    ''' "Product, Price DESC"
    ''' </param>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="aspParams">
    ''' List of selection parameters (as pairs of database column names and matching values) that
    ''' specify which rows are to be retrieved.
    ''' </param>
    ''' <returns>Filled <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table instance.</returns>
    ''' <example>
    ''' <code>
    ''' Dim dt As clsDttblFishSpecies = GetDataTableLikeSort ( _
    '''         "Amount DESC, Product", _
    '''         ConnectionForThread, _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value1", 123 ), _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value2", "abc" ))
    ''' </code>
    ''' </example>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableLikeSort _
    (ByVal strOrderBy As String, _
            ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
            As clsDttblFishSpecies

        Try
            Dim strSQL As String
            Dim param As System.Data.SqlClient.SqlParameter
            Dim slValues As New System.Collections.Generic.List(Of String)

            ' Construct SELECT command

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                      "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"
            For Each param In aspParams
                ' '@' is required because the name serves as both column and placeholder.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' As in GetDataTableLike, string values use LIKE with its wildcards, and every
                ' other value uses "=".
                If TypeOf (param.Value) Is String Then
                    slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & param.ParameterName)
                Else
                    slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] = " & param.ParameterName)
                End If
            Next

            ' WHERE clause needed ?

            If slValues.Count > 0 Then
                ' Conditions are ANDed. Without parameters every row is returned, sorted.
                strSQL &= " WHERE " & Join(slValues.ToArray(), " AND ")
            End If

            ' Add the ORDER BY clause.

            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create the  SqlCommand object and if needed, fill it with the parameters provided.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The parameter objects passed in are attached to this command. A SqlParameter can
                ' belong to only one collection at a time.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data table.

                    Dim dt = New clsDttblFishSpecies
                    ' An empty result gives an empty table, not an exception.
                    sdaAdapter.Fill(dt)
                    GetDataTableLikeSort = dt
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Kept out of the wrapping below so it surfaces as itself.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try


    End Function ' GetDataTableLikeSort (strOrderBy, scConnection, ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDttblFishSpecies


    '''------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve a <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table from
    ''' table "tblFishSpecies" via SQL filtered by "FishSpeciesID".
    ''' </summary>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="intFishSpeciesID">
    ''' <see cref="Integer">Integer</see> containing the row's existing "primary key" value.
    ''' </param>
    ''' <returns>Filled <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table instance.</returns>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTable( _
          ByVal scConnection As System.Data.SqlClient.SqlConnection, _
          ByVal intFishSpeciesID As Integer) As clsDttblFishSpecies

        ' A call with a connection and an Integer reaches this method directly. An Integer cannot
        ' bind to a SqlParameter list.
        Try
            Dim strSQL As String

            ' Construct SELECT command (SELECT * is forbidden)

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                        "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies] " & _
                 "WHERE [FishSpeciesID] = @FishSpeciesID"

            ' Create SQL command object and fill it with parameter values.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue infers SqlDbType.Int from the Integer argument. An ID that no row
                ' has gives an empty table rather than an exception.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                ' Create the SqlDataAdapter

                Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data table.

                    Dim dt = New clsDttblFishSpecies
                    daAdapter.Fill(dt)
                    GetDataTable = dt
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTable (scConnection, intFishSpeciesID) As clsDttblFishSpecies


    '==========================================================================================
    ' Sorted
    '------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve a <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table from
    ''' table "tblFishSpecies" via SQL filtered by "FishSpeciesID".
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' A <see cref="String">String</see> specifying the column(s) and sort direction(s) for
    ''' ordering the returned  rows.
    ''' example:
    ''' 
    ''' "Date DESC"
    ''' 
    ''' "Name"
    ''' 
    ''' "Amount, Number ASC"
    ''' 
    ''' "Product, Price DESC"
    ''' </param>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="intFishSpeciesID">
    ''' <see cref="Integer">Integer</see> containing the row's existing "primary key" value.
    ''' </param>
    ''' <returns>Filled <see cref="clsDttblFishSpecies">clsDttblFishSpecies</see> data table instance.</returns>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataTableSort( _
          ByVal strOrderBy As String, _
          ByVal scConnection As System.Data.SqlClient.SqlConnection, _
          ByVal intFishSpeciesID As Integer) As clsDttblFishSpecies

        ' When the arguments are an ORDER BY list, a connection and an Integer, this overload is
        ' chosen rather than the SqlParameter list. The list is checked while the SQL string is
        ' built, before any database access, so an invalid list fails without a query. Because the
        ' filter is on FishSpeciesID alone, the order only matters when more than one row shares
        ' that ID.
        Try
            Dim strSQL As String

            ' Construct SELECT command (SELECT * is forbidden)

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                        "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies] " & _
                 "WHERE [FishSpeciesID] = @FishSpeciesID" & _
                 " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create SQL command object and fill it with parameter values.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The placeholder name must match "@FishSpeciesID" in the WHERE text above.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                ' Create the SqlDataAdapter

                Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data table.

                    Dim dt = New clsDttblFishSpecies
                    ' Fill opens and closes a closed connection itself. No row with this ID gives
                    ' an empty table.
                    daAdapter.Fill(dt)
                    GetDataTableSort = dt
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataTable: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataTableSort (strOrderBy, scConnection, intFishSpeciesID) As clsDttblFishSpecies

    '==========================================================================================
    ' clsDstblFishSpecies
    '-----------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve all rows from table "tblFishSpecies".
    ''' </summary>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <returns>Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance.</returns>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    ''' ----------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet _
        (ByVal scConnection As System.Data.SqlClient.SqlConnection) _
        As clsDstblFishSpecies

        ' GetDataSet(scConnection) with no further arguments binds to this overload in preference
        ' to the ParamArray one. With an empty list, that overload builds the same unfiltered
        ' query.
        Try
            Dim strSQL As String

            ' Construct SELECT command (SELECT * is forbidden)

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                        "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]"

            ' Create SQL command object and fill it with parameter values.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)

                ' Create the SqlDataAdapter

                Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetDataSet = New clsDstblFishSpecies
                    ' The source table name "tblFishSpecies" decides which table of the data set
                    ' receives the rows. If clsDstblFishSpecies holds a table of that name, the
                    ' rows go there. Otherwise Fill adds a new table with that name.
                    daAdapter.Fill(GetDataSet, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Rethrown unchanged so callers see the abort itself.
            Throw

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is appended to
            ' this one.
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSet(scConnection) As clsDstblFishSpecies

    '------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve all rows from table "tblFishSpecies" ordered as specified.
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' A <see cref="String">String</see> specifying the column(s) and sort direction(s) for
    ''' ordering the returned  rows.
    ''' Example:
    ''' 
    ''' "Date DESC"
    ''' 
    ''' "Name"
    ''' 
    ''' "Amount, Number ASC"
    ''' 
    ''' "Product, Price DESC"
    ''' </param>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <returns>Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance.</returns>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    ''' ----------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
        (ByVal strOrderBy As String, _
         ByVal scConnection As System.Data.SqlClient.SqlConnection) _
        As clsDstblFishSpecies

        ' Returns every row, in the order given by strOrderBy. An invalid list fails here before
        ' any database access, wrapped as an ApplicationException.
        Try
            Dim strSQL As String

            ' Construct SELECT command (SELECT * is forbidden)

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                        "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies]" & _
                 " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create SQL command object and fill it with parameter values.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)

                ' Create the SqlDataAdapter

                Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetDataSetSort = New clsDstblFishSpecies
                    ' "tblFishSpecies" must match the name of the data set's table for the rows to
                    ' land in it.
                    daAdapter.Fill(GetDataSetSort, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetSort(strOrderBy, scConnection) As clsDstblFishSpecies

    '-----------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set from
    ''' table "tblFishSpecies" via SQL filtered as specified by user. 
    ''' </summary>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="aspParams">
    ''' List of selection parameters (as pairs of database column names and matching values) that
    ''' specify which rows are to be retrieved.
    ''' </param>
    ''' <returns>Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance.</returns>
    ''' <example>
    ''' <code>
    ''' <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> ds = GetDataSet ( _
    '''         ConnectionForThread, _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value1", 123 ), _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value2", "abc" ))
    ''' </code>
    ''' </example>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet( _
              ByVal scConnection As System.Data.SqlClient.SqlConnection, _
              ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
              As clsDstblFishSpecies

        Try
            Dim strSQL As String
            Dim param As System.Data.SqlClient.SqlParameter
            Dim slValues As New System.Collections.Generic.List(Of String)

            ' Construct SELECT command

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                             "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"
            For Each param In aspParams
                ' '@' is required because the same name becomes both column and placeholder.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Strings are compared with "=" here, so '%' and '_' are ordinary characters,
                ' unlike in GetDataSetLike.
                slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] = " & param.ParameterName)
            Next

            ' WHERE clause needed ?

            If slValues.Count > 0 Then
                ' All parameters must match. With none, the WHERE clause is left out and all rows
                ' are returned.
                strSQL &= " WHERE " & Join(slValues.ToArray(), " AND ")
            End If

            ' Create the  SqlCommand object and if needed, fill it with the parameters provided.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are attached to this command; a SqlParameter may
                ' belong to only one collection at a time.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetDataSet = New clsDstblFishSpecies

                    ' Rows go to the data set's table named "tblFishSpecies". An empty result
                    ' leaves that table empty.
                    sdaAdapter.Fill(GetDataSet, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Not wrapped, so the abort propagates as its own type.
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSet (scConnection, aspParams()) As clsDstblFishSpecies

    '------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set from
    ''' table "tblFishSpecies" via SQL filtered as specified by user. 
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' A <see cref="String">String</see> specifying the column(s) and sort direction(s) for
    ''' ordering the returned  rows.
    ''' Example:
    ''' 
    ''' "Date DESC"
    ''' 
    ''' "Name"
    ''' 
    ''' "Amount, Number ASC"
    ''' 
    ''' "Product, Price DESC"
    ''' </param>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="aspParams">
    ''' List of selection parameters (as pairs of database column names and matching values) that
    ''' specify which rows are to be retrieved.
    ''' </param>
    ''' <returns>Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance.</returns>
    ''' <example>
    ''' <code>
    ''' <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> ds = GetDataSetSort ( _
    '''         "Amount DESC, Product", _
    '''         ConnectionForThread, _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value1", 123 ), _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value2", "abc" ))
    ''' </code>
    ''' </example>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort _
            (ByVal strOrderBy As String, _
             ByVal scConnection As System.Data.SqlClient.SqlConnection, _
             ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
             As clsDstblFishSpecies

        Try
            Dim strSQL As String
            Dim param As System.Data.SqlClient.SqlParameter
            Dim slValues As New System.Collections.Generic.List(Of String)

            ' Construct SELECT command

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                        "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Exact matching with "=". Strings get no wildcard handling here.
                slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] = " & param.ParameterName)
            Next

            ' WHERE clause needed ?

            If slValues.Count > 0 Then
                ' Conditions are ANDed. Without parameters every row is returned, sorted.
                strSQL &= " WHERE " & Join(slValues.ToArray(), " AND ")
            End If

            ' Add the ORDER BY clause.

            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create the  SqlCommand object and if needed, fill it with the parameters provided.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' These are the same parameter objects the caller passed in, now part of this
                ' command.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetDataSetSort = New clsDstblFishSpecies

                    ' An empty result leaves the table empty and raises no error.
                    sdaAdapter.Fill(GetDataSetSort, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetSort(strOrderBy, scConnection, aspParams()) As clsDstblFishSpecies

    '------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set from
    ''' table "tblFishSpecies" via SQL filtered as specified by user. 
    ''' </summary>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="aspParams">
    ''' List of selection parameters (as pairs of database column names and matching values) that
    ''' specify which rows are to be retrieved.
    ''' </param>
    ''' <returns>Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance.</returns>
    ''' <example>
    ''' <code>
    ''' <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> ds = GetDataSetLike _
    '''         ( ConnectionForThread, _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value1", 123 ), _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value2", "abc" ))
    ''' </code>
    ''' </example>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLike( _
              ByVal scConnection As System.Data.SqlClient.SqlConnection, _
              ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
              As clsDstblFishSpecies

        Try
            Dim strSQL As String
            Dim param As System.Data.SqlClient.SqlParameter
            Dim slValues As New System.Collections.Generic.List(Of String)

            ' Construct SELECT command

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                         "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Strings use LIKE, so "Sal%" matches every value starting with "Sal". Every other
                ' value, including DBNull, uses "=".
                If TypeOf (param.Value) Is String Then
                    slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & param.ParameterName)
                Else
                    slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] = " & param.ParameterName)
                End If
            Next

            ' WHERE clause needed ?

            If slValues.Count > 0 Then
                ' All conditions must hold. Without parameters all rows are returned.
                strSQL &= " WHERE " & Join(slValues.ToArray(), " AND ")
            End If

            ' Create the  SqlCommand object and if needed, fill it with the parameters provided.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' No ORDER BY is added, so the row order is whatever the server returns.
                ' GetDataSetLikeSort adds a checked order.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetDataSetLike = New clsDstblFishSpecies

                    ' The rows are filled into the data set's table named "tblFishSpecies".
                    sdaAdapter.Fill(GetDataSetLike, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetLike(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblFishSpecies

    '------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set from
    ''' table "tblFishSpecies" via SQL filtered as specified by user. 
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' A <see cref="String">String</see> specifying the column(s) and sort direction(s) for
    ''' ordering the returned  rows.
    ''' Example:
    ''' 
    ''' "Date DESC"
    ''' 
    ''' "Name"
    ''' 
    ''' "Amount, Number ASC"
    ''' 
    ''' "Product, Price DESC"
    ''' </param>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="aspParams">
    ''' List of selection parameters (as pairs of database column names and matching values) that
    ''' specify which rows are to be retrieved.
    ''' </param>
    ''' <returns>Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance.</returns>
    ''' <example>
    ''' <code>
    ''' <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> ds = GetDataSetLikeSort _
    '''         ( "Amount DESC, Product", _
    '''         ConnectionForThread, _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value1", 123 ), _
    '''         New System.Data.SqlClient.SqlParameter ( "@Value2", "abc" ))
    ''' </code>
    ''' </example>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetLikeSort _
    (ByVal strOrderBy As String, _
             ByVal scConnection As System.Data.SqlClient.SqlConnection, _
             ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
             As clsDstblFishSpecies

        Try
            Dim strSQL As String
            Dim param As System.Data.SqlClient.SqlParameter
            Dim slValues As New System.Collections.Generic.List(Of String)

            ' Construct SELECT command

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                        "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"
            For Each param In aspParams
                ' '@' is required because the name serves as both column and placeholder.
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' String values use LIKE with '%', '_' and '[' as wildcards. Every other value
                ' uses "=".
                If TypeOf (param.Value) Is String Then
                    slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] LIKE " & param.ParameterName)
                Else
                    slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] = " & param.ParameterName)
                End If
            Next

            ' WHERE clause needed ?

            If slValues.Count > 0 Then
                ' Conditions are ANDed. Without parameters every row is returned, sorted.
                strSQL &= " WHERE " & Join(slValues.ToArray(), " AND ")
            End If

            ' Add the ORDER BY clause.

            strSQL &= " ORDER BY " & CheckedOrderBy(strOrderBy)

            ' Create the  SqlCommand object and if needed, fill it with the parameters provided.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The caller's parameter objects are attached to this command.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetDataSetLikeSort = New clsDstblFishSpecies

                    sdaAdapter.Fill(GetDataSetLikeSort, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetLikeSort(strOrderBy, scConnection, aspParams()) As clsDstblFishSpecies

    '-------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set for
    ''' a specific record from table "tblFishSpecies" corresponding
    ''' to user primary key values. 
    ''' </summary>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="intFishSpeciesID"> 
    ''' The existing "FishSpeciesID" value of the record to be fetched.
    ''' </param>
    ''' <returns>
    ''' Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance
    ''' containing the requested record.
    ''' </returns>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSet( _
          ByVal scConnection As System.Data.SqlClient.SqlConnection, _
          ByVal intFishSpeciesID As Integer) As clsDstblFishSpecies

        ' When the arguments are a connection and an Integer, this overload is chosen rather than
        ' the ParamArray one. The Integer is read as the FishSpeciesID value.
        Try
            Dim strSQL As String

            ' Construct SELECT command (SELECT * is forbidden)

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                       "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies] " & _
                 "WHERE [FishSpeciesID] = @FishSpeciesID"
            ' Create SQL command object and fill it with parameter values.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue infers SqlDbType.Int. An unknown ID leaves the table empty.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                ' Create the SqlDataAdapter

                Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetDataSet = New clsDstblFishSpecies

                    ' The rows go to the table named "tblFishSpecies". No matching row leaves it
                    ' empty without an error.
                    daAdapter.Fill(GetDataSet, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSet (scConnection, intFishSpeciesID) As clsDstblFishSpecies

    '-------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set for
    ''' a specific record from table "tblFishSpecies" corresponding
    ''' to user primary key values. 
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' A <see cref="String">String</see> specifying the column(s) and sort direction(s) for
    ''' ordering the returned  rows.
    ''' Example:
    ''' 
    ''' "Date DESC"
    ''' 
    ''' "Name"
    ''' 
    ''' "Amount, Number ASC"
    ''' 
    ''' "Product, Price DESC"
    ''' </param>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="intFishSpeciesID"> 
    ''' The existing "FishSpeciesID" value of the record to be fetched.
    ''' </param>
    ''' <returns>
    ''' Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance
    ''' containing the requested record.
    ''' </returns>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    '''------------------------------------------------------------------------------------------
    Friend Shared Function GetDataSetSort( _
          ByVal strOrderBy As String, _
          ByVal scConnection As System.Data.SqlClient.SqlConnection, _
          ByVal intFishSpeciesID As Integer) As clsDstblFishSpecies

        ' The ORDER BY list is checked while the SQL string is built, before any database access.
        ' The order only matters when more than one row shares the ID.
        Try
            Dim strSQL As String

            ' Construct SELECT command (SELECT * is forbidden)

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                       "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies] " & _
                 "WHERE [FishSpeciesID] = @FishSpeciesID" & _
                 " ORDER BY " & CheckedOrderBy(strOrderBy)
            ' Create SQL command object and fill it with parameter values.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                ' Create the SqlDataAdapter

                Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetDataSetSort = New clsDstblFishSpecies
                    ' No row with this ID leaves the table empty.
                    daAdapter.Fill(GetDataSetSort, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetDataSet: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetDataSetSort (strOrderBy, scConnection, intFishSpeciesID) As clsDstblFishSpecies

    '-------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set for
    ''' a specific record from table "tblFishSpecies" corresponding
    ''' to user primary key values. 
    ''' </summary>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="intFishSpeciesID"> 
    ''' The existing "FishSpeciesID" value of the record to be fetched.
    ''' </param>
    ''' <returns>
    ''' Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance
    ''' containing the requested record.
    ''' </returns>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    ''' ----------------------------------------------------------------------------------------
    Friend Shared Function GetRecord( _
              ByVal scConnection As System.Data.SqlClient.SqlConnection, _
              ByVal intFishSpeciesID As Integer) As clsDstblFishSpecies

        ' Runs the same query as GetDataSet(scConnection, intFishSpeciesID). Only the method name
        ' in the error message differs.
        Try
            Dim strSQL As String

            ' Construct SELECT command (SELECT * is forbidden)

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                        "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                 "FROM [tblFishSpecies] " & _
                 "WHERE [FishSpeciesID] = @FishSpeciesID"


            'Create SQL command object and fill it with parameter values.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' No row with this ID gives an empty data set, not an exception.
                scCommand.Parameters.AddWithValue("@FishSpeciesID", intFishSpeciesID)

                ' Create the SqlDataAdapter

                Using daAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)


                    ' Create and fill the data set.

                    GetRecord = New clsDstblFishSpecies
                    daAdapter.Fill(GetRecord, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblFishSpecies.GetRecord: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal intFishSpeciesID As Integer) As clsDstblFishSpecies

    '-------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Retrieve <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set for
    ''' a specific record from table "tblFishSpecies" corresponding
    ''' to user primary key values. 
    ''' </summary>
    ''' <param name="scConnection">
    ''' <see cref="System.Data.SqlClient.SqlConnection">SqlConnection</see> object for accessing
    ''' the database from which the row is to be fetched.
    ''' </param>
    ''' <param name="aspParams">
    ''' List of selection parameters (as pairs of database column names and matching values) that
    ''' specify which rows are to be retrieved.
    ''' </param>
    ''' <returns>
    ''' Filled <see cref="clsDstblFishSpecies">clsDstblFishSpecies</see> data set instance
    ''' containing the requested record.
    ''' </returns>
    ''' <exception cref="ApplicationException">When the database query fails.</exception>
    ''' <exception cref="System.Threading.ThreadAbortException">When multi-threading is aborted, e.g. application shutdown.</exception>
    ''' ----------------------------------------------------------------------------------------
    Friend Shared Function GetRecord( _
              ByVal scConnection As System.Data.SqlClient.SqlConnection, _
              ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) _
              As clsDstblFishSpecies

        ' Nothing here limits the result to a single row. Every row that matches all the
        ' parameters is returned, and with no parameters the whole table comes back.
        Try
            Dim strSQL As String
            Dim param As System.Data.SqlClient.SqlParameter
            Dim slValues As New System.Collections.Generic.List(Of String)

            ' Construct SELECT command

            strSQL = _
                "SELECT [FishSpeciesID], [FishSpeciesCommonName], [FishSpeciesName], [FishSpeciesKg], " & _
                   "[FishSpeciesIDMatch], [FishSpeciesReject], [SSMA_TimeStamp] " & _
                "FROM [tblFishSpecies]"
            For Each param In aspParams
                If Not param.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException _
                        ("Parameter name missing leading '@'. Parameter: " & param.ParameterName)
                End If
                ' Strings are compared with "=", so wildcard characters in a value are matched
                ' literally.
                slValues.Add("[" & param.ParameterName.Trim(New Char() {"@"}) & "] = " & param.ParameterName)
            Next

            ' WHERE clause needed ?

            If slValues.Count > 0 Then
                ' All conditions must hold for a row to be returned.
                strSQL &= " WHERE " & Join(slValues.ToArray(), " AND ")
            End If

            ' Create the  SqlCommand object and if needed, fill it with the parameters provided.

            Using scCommand As New System.Data.SqlClient.SqlCommand(strSQL, scConnection)
                ' The parameter objects passed in are attached to this command; a SqlParameter may
                ' belong to only one collection at a time.
                scCommand.Parameters.AddRange(aspParams)

                ' Create the SqlDataAdapter

                Using sdaAdapter As New System.Data.SqlClient.SqlDataAdapter(scCommand)

                    ' Create and fill the data set.

                    GetRecord = New clsDstblFishSpecies

                    sdaAdapter.Fill(GetRecord, "tblFishSpecies")
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            ' The original exception is kept as InnerException, and its message is appended.
            Throw New ApplicationException("clsDbtblFishSpecies.GetRecord: " & _
                     "Error retrieving data from table ""tblFishSpecies"": " & ex.Message, ex)
        End Try

    End Function ' GetRecord(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblFishSpecies

    '-------------------------------------------------------------------------------------------
    ''' <summary>
    ''' Accept an ORDER BY list only if it consists of column names, each optionally followed
    ''' by ASC or DESC, separated by commas.
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY list to be checked.</param>
    ''' <returns>The unchanged ORDER BY list.</returns>
    ''' <exception cref="ApplicationException">When the list contains anything else.</exception>
    '''------------------------------------------------------------------------------------------
    Private Shared Function CheckedOrderBy(ByVal strOrderBy As String) As String
        ' Each item is a name, either plain or in square brackets, made of letters, digits and
        ' underscores. It may be qualified once with a dot and may be followed by ASC or DESC. For
        ' example "[FishSpeciesName] DESC, tblFishSpecies.FishSpeciesKg" passes. "FishSpeciesKg;
        ' x", "LEN(FishSpeciesName)" and "FishSpeciesKg DESC," all fail. A bare number also
        ' passes, and SQL Server reads it as a position in the select list, so "2 DESC" sorts by
        ' FishSpeciesCommonName, the second selected column.
        Const strColumn As String = "(\[\w+\]|\w+)(\.(\[\w+\]|\w+))?(\s+(ASC|DESC))?"
        ' Nothing is rejected, and so is an empty or blank string, because the pattern needs at
        ' least one name. Callers that want no sorting must use a variant without strOrderBy.
        ' IgnoreCase lets "asc" and "Desc" through. Names are not compared with the columns of
        ' tblFishSpecies, so an unknown column passes here and fails only when the server runs the
        ' query.
        If strOrderBy Is Nothing OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, _
                "^\s*" & strColumn & "(\s*,\s*" & strColumn & ")*\s*$", _
                System.Text.RegularExpressions.RegexOptions.IgnoreCase) Then
            ' Every caller runs this check inside its own Try block. This exception therefore
            ' reaches the caller wrapped in a second ApplicationException, with this message kept
            ' in InnerException.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' Only the shape of the list is checked. The string goes into the SQL exactly as given,
        ' surrounding whitespace included.
        Return strOrderBy
    End Function ' CheckedOrderBy(strOrderBy) As String

End Class
