Partial Friend NotInheritable Class clsDbtblPallets

#Region "Methods"

#Region "GetData"
#Region "DataRow Get"

        ''' <summary>
        ''' Returns a row from the "tblPallets" table
        ''' using one or more field values for a single row to identify the row.
        ''' </summary>
        ''' <param name="aspParams">
        ''' Expression(s) to compare field value(s) of the single-row query 
        ''' using one or more SqlParameter objects.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database 
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This method constructs a SELECT query (including a WHERE clause) string using the 
        ''' field names, comparison  operators and values contained within 
        ''' the passed in array of SqlParameters. Be sure to include the 
        ''' leading "@" for each parameter name.
        ''' Example: intPalletID 
        ''' The caller is responsible for opening and closing the connection.
        ''' </remarks>
        Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDrtblPallets

            Dim drFound As clsDrtblPallets = Nothing

            Try
                Dim strQuery As String
                Dim spCriterion As SqlClient.SqlParameter
                Dim lstrCriteria As New List(Of String)

                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                ' Pull specified rows from tblPallets 
                For Each spCriterion In aspParams
                    ' This check runs for every parameter before any command is built, so a bad
                    ' name fails before the database is contacted. The exception is thrown inside
                    ' the Try, so the caller receives it wrapped in the ApplicationException
                    ' below, with this text after the method prefix.
                    If spCriterion.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                            spCriterion.ParameterName)
                    End If
                    ' The .NET type of Value picks the operator, and only a String gets LIKE. The
                    ' caller puts any % or _ wildcards into the value itself: "%Salmon%" matches
                    ' any text containing Salmon, while "Salmon" with no wildcard acts like an
                    ' equality test. Dates, numbers, Booleans and DBNull all take the "=" branch.
                    ' Because "= NULL" is never true, a DBNull value matches no rows.
                    If TypeOf spCriterion.Value Is String Then
                        ' Trim removes every leading and trailing "@", so "@PalletFishSpecies"
                        ' becomes the column [PalletFishSpecies]. The name after "@" must be a
                        ' column of tblPallets, or the query fails when it runs.
                        lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] LIKE " & _
                            spCriterion.ParameterName)
                    Else
                        lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] = " & _
                            spCriterion.ParameterName)
                    End If
                Next
                ' Extend SELECT statement with a WHERE clause
                If lstrCriteria.Count > 0 Then
                    ' With no parameters the list is empty, no WHERE is added, and every row in
                    ' tblPallets is a candidate. Criteria are joined with AND only, so each
                    ' parameter narrows the match. For example, @PalletStatus and
                    ' @PalletDestinationID give "[PalletStatus] LIKE @PalletStatus AND
                    ' [PalletDestinationID] = @PalletDestinationID" when the status value is a
                    ' String.
                    strQuery &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
                End If

                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddRange with the passed in SqlParameters which
                ' allows the caller to specify the parameter names and the compare operator (which would otherwise be assumed '=')
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' AddRange attaches the caller's own SqlParameter objects to this command. A
                    ' parameter that another command's collection already holds is rejected, so
                    ' each call needs newly created parameter objects, not ones passed to an
                    ' earlier call.
                    scmdSelect.Parameters.AddRange(aspParams)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        Using dtblPallets As New clsDttblPallets
                            sdaSelect.Fill(dtblPallets)
                            If dtblPallets.Rows.Count > 0 Then
                                ' Only the first row is kept. With no ORDER BY, SQL Server returns
                                ' matching rows in no defined order, so when a pattern matches
                                ' several pallets, which one comes back is not fixed. The
                                ' assignment casts the DataRow to clsDrtblPallets and succeeds
                                ' only while clsDttblPallets creates rows of that type. Otherwise
                                ' the InvalidCastException is wrapped below.
                                drFound = dtblPallets.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

            Catch excthr As Threading.ThreadAbortException
                ' ThreadAbortException is rethrown unchanged so an aborting thread is not reported
                ' as a data error. Every other exception is wrapped with the method name and kept
                ' as InnerException, including the ones thrown above for a bad parameter name or
                ' sort expression.
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataRow: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return drFound

        End Function

        ''' <summary>
        ''' Returns a row from the "tblPallets" table
        ''' identified by a value for the "PalletID" field.
        ''' </summary>
        ''' <param name="intPalletID">
        ''' Value used to identify the single row to return.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database 
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This single-table select assumes that a single row is 
        ''' returned by the select statement being executed.  It 
        ''' returns zero rows or the first row of returned data.  
        ''' The caller is responsible for opening and closing the 
        ''' connection.
        ''' </remarks>
        Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal intPalletID As Integer) As clsDrtblPallets

            ' drFound stays Nothing when no row has this PalletID, and callers must test for
            ' Nothing before using the result.
            Dim drFound As clsDrtblPallets = Nothing

            Try
                Dim strQuery As String
                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID"

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddWithValue, which avoids having
                ' to specify the parameter types and size.
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' AddWithValue infers SqlDbType.Int from the Integer argument. The name must
                    ' match "@PalletID" in the query text exactly.
                    scmdSelect.Parameters.AddWithValue("@PalletID", intPalletID)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        ' This table lives only for the length of the call. The returned row is
                        ' not detached from it, so the caller gets a row whose Table is this
                        ' clsDttblPallets.
                        Using dtblPallets As New clsDttblPallets
                            sdaSelect.Fill(dtblPallets)
                            If dtblPallets.Rows.Count > 0 Then
                                ' The query filters on a single PalletID, so only the first row is
                                ' kept if more than one comes back. Zero rows leave drFound as
                                ' Nothing.
                                drFound = dtblPallets.Rows(0)
                            End If
                        End Using
                    End Using
                End Using

            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataRow: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return drFound

        End Function

#End Region
#Region "DataTable Get"

        ''' <summary>
        ''' Returns all rows from the "tblPallets" table.
        ''' </summary>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database 
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' The caller is responsible for opening and closing the 
        ''' connection.
        ''' </remarks>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDttblPallets

            ' Any failure throws out of the method, so the Return below runs only after Fill has
            ' assigned a table.
            Dim dtblPallets As clsDttblPallets

            Try
                Dim strQuery As String
                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' SqlDataAdapter.Fill leaves an already open connection open, so closing it
                    ' stays with the caller.
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        ' The table is created here rather than in a Using block because it is
                        ' returned, and the caller owns and disposes it. No matching rows gives an
                        ' empty table, never Nothing.
                        dtblPallets = New clsDttblPallets
                        sdaSelect.Fill(dtblPallets)
                    End Using
                End Using

            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dtblPallets

        End Function

        ''' <summary>
        ''' Returns all rows from the "tblPallets" table.
        ''' </summary>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' The caller is responsible for opening and closing the
        ''' connection.
        ''' </remarks>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDttblPallets

            Dim dtblPallets As clsDttblPallets

            Try
                Dim strQuery As String
                ' The pattern allows only letters, digits, underscore, whitespace, square
                ' brackets, commas and periods, and needs at least one of them. "[PalletDate]
                ' DESC, [PalletTime]" passes, while a quote, semicolon, dash or parenthesis is
                ' rejected. A null strOrderBy is turned into "" and fails, as does an empty one,
                ' so every sort method needs a sort expression. Column names in the expression are
                ' not checked here, only when SQL Server runs the query.
                If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                ' The validated expression is appended as-is after the column list, with no WHERE,
                ' so every row is returned in that order.
                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] ORDER BY " &
                    strOrderBy

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dtblPallets = New clsDttblPallets
                        sdaSelect.Fill(dtblPallets)
                    End Using
                End Using

            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException(
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " &
                    excApp.Message, excApp)
            End Try

            Return dtblPallets

        End Function

#Region "Using Command Parameters"

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' using one or more field values to identify one or more rows.
        ''' </summary>
        ''' <param name="aspParams">
        ''' Expression(s) to compare field value(s) using one or more 
        ''' SqlParameter objects.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This method constructs a SELECT query (including a WHERE clause) string using the 
        ''' field names, comparison operators and values contained within 
        ''' the passed in array of SqlParameters. Be sure to include the 
        ''' leading "@" for each parameter name.
        ''' Example: intPalletID 
        ''' The caller is responsible for opening and closing the connection.
        ''' </remarks>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDttblPallets

            Dim dtblPallets As clsDttblPallets

            Try
                Dim strQuery As String
                Dim spCriterion As SqlClient.SqlParameter
                Dim lstrCriteria As New List(Of String)

                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                For Each spCriterion In aspParams
                    If spCriterion.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                            spCriterion.ParameterName)
                    End If
                    ' Unlike the Like methods, every criterion here uses "=" whatever the value's
                    ' type. A string such as "%Cod%" is compared as literal text, not as a
                    ' pattern.
                    lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] = " & _
                        spCriterion.ParameterName)
                Next
                ' Extend SELECT statement with a WHERE clause
                If lstrCriteria.Count > 0 Then
                    strQuery &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
                End If

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddRange with the passed in SqlParameters which
                ' allows the caller to specify the parameter names and the compare operator (which would otherwise be assumed '=')
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' Each call needs its own SqlParameter objects, because AddRange rejects a
                    ' parameter that another command's collection still holds.
                    scmdSelect.Parameters.AddRange(aspParams)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dtblPallets = New clsDttblPallets
                        sdaSelect.Fill(dtblPallets)
                    End Using
                End Using


            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dtblPallets

        End Function

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' using one or more field values to identify one or more rows.
        ''' </summary>
        ''' <param name="strOrderBy">
        ''' Field(s) to sort resulting rows on (may specify ASC or DESC for each field).
        ''' </param>
        ''' <param name="aspParams">
        ''' Expression(s) to compare field value(s) using one or more 
        ''' SqlParameter objects.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This method constructs a SELECT query (including a WHERE clause and ORDER BY clause) 
        ''' string using the 
        ''' field names, comparison operators and values contained within 
        ''' the passed in array of SqlParameters. Be sure to include the 
        ''' leading "@" for each parameter name. And the field names in the
        ''' Order By string are not parameterized.
        ''' Example: intPalletID 
        ''' The caller is responsible for opening and closing the connection.
        ''' </remarks>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDttblPallets

            Dim dtblPallets As clsDttblPallets

            Try
                Dim strQuery As String
                Dim spCriterion As SqlClient.SqlParameter
                Dim lstrCriteria As New List(Of String)

                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                For Each spCriterion In aspParams
                    If spCriterion.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                            spCriterion.ParameterName)
                    End If
                    ' Every criterion uses "=" here, so a string containing % or _ is matched
                    ' literally.
                    lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] = " & _
                        spCriterion.ParameterName)
                Next
                ' Extend SELECT statement with a WHERE clause
                If lstrCriteria.Count > 0 Then
                    strQuery &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
                End If
                ' Extend SELECT statement with ORDER BY
                If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                strQuery &= " ORDER BY " & strOrderBy

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddRange with the passed in SqlParameters which
                ' allows the caller to specify the parameter names and the compare operator (which would otherwise be assumed '=')
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' The caller's parameter objects join this command's collection, so they
                    ' cannot be passed again to a later call.
                    scmdSelect.Parameters.AddRange(aspParams)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dtblPallets = New clsDttblPallets
                        sdaSelect.Fill(dtblPallets)
                    End Using
                End Using


            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dtblPallets

        End Function

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' using one or more field values for one or more rows (using compare phrases 
        ''' provided where applicable).
        ''' </summary>
        ''' <param name="aspParams">
        ''' Expression(s) to compare field value(s) using one or more 
        ''' SqlParameter objects.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database 
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This method constructs a SELECT query (including a WHERE clause) string using the 
        ''' field names, comparison operators and values contained within 
        ''' the passed in array of SqlParameters. However, in this method
        ''' values in string fields will be matched using the LIKE operator.
        ''' Values in numeric fields will be matched using an equal expression.
        ''' Be sure to include the leading "@" for each parameter name.
        ''' Example: intPalletID 
        ''' The caller is responsible for opening and closing the connection.
        ''' </remarks>
        Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDttblPallets

            Dim dtblPallets As clsDttblPallets

            Try
                Dim strQuery As String
                Dim spCriterion As SqlClient.SqlParameter
                Dim lstrCriteria As New List(Of String)

                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                ' Pull specified rows from tblPallets 
                For Each spCriterion In aspParams
                    If spCriterion.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                            spCriterion.ParameterName)
                    End If
                    ' Only String values use LIKE, with wildcards supplied by the caller. Every
                    ' other type, including DBNull, uses "=", and DBNull matches no rows.
                    If TypeOf spCriterion.Value Is String Then
                        lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] LIKE " & _
                            spCriterion.ParameterName)
                    Else
                        lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] = " & _
                            spCriterion.ParameterName)
                    End If
                Next
                ' Extend SELECT statement with a WHERE clause
                If lstrCriteria.Count > 0 Then
                    ' With no parameters no WHERE is added and all rows are returned. Several
                    ' parameters are combined with AND.
                    strQuery &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
                End If

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddRange with the passed in SqlParameters which
                ' allows the caller to specify the parameter names and the compare operator (which would otherwise be assumed '=')
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' Each call needs its own SqlParameter objects, because AddRange rejects a
                    ' parameter that another command's collection still holds.
                    scmdSelect.Parameters.AddRange(aspParams)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        ' The returned table is owned by the caller. No match gives an empty
                        ' table.
                        dtblPallets = New clsDttblPallets
                        sdaSelect.Fill(dtblPallets)
                    End Using
                End Using

            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dtblPallets

        End Function

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' using one or more field values for one or more rows (using compare phrases 
        ''' provided where applicable).
        ''' </summary>
        ''' <param name="strOrderBy">
        ''' Field(s) to sort resulting rows on (may specify ASC or DESC for each field).
        ''' </param>
        ''' <param name="aspParams">
        ''' Expression(s) to compare field value(s) using one or more 
        ''' SqlParameter objects.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This method constructs a SELECT query (including a WHERE clause and ORDER BY clause) 
        ''' string using the 
        ''' field names, comparison operators and values contained within 
        ''' the passed in array of SqlParameters. However, in this method
        ''' values in string fields will be matched using the LIKE operator.
        ''' Values in numeric fields will be matched using an equal expression.
        ''' Be sure to include the leading "@" for each parameter name.
        ''' Field names specified in the Order By string are not parameterized.
        ''' Example: intPalletID 
        ''' The caller is responsible for opening and closing the connection.
        ''' </remarks>
        Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDttblPallets

            Dim dtblPallets As clsDttblPallets

            Try
                Dim strQuery As String
                Dim spCriterion As SqlClient.SqlParameter
                Dim lstrCriteria As New List(Of String)

                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                ' Pull specified rows from tblPallets 
                For Each spCriterion In aspParams
                    If spCriterion.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                            spCriterion.ParameterName)
                    End If
                    ' Only String values use LIKE, with wildcards supplied by the caller. Every
                    ' other type uses "=".
                    If TypeOf spCriterion.Value Is String Then
                        lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] LIKE " & _
                            spCriterion.ParameterName)
                    Else
                        lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] = " & _
                            spCriterion.ParameterName)
                    End If
                Next
                ' Extend SELECT statement with a WHERE clause
                If lstrCriteria.Count > 0 Then
                    strQuery &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
                End If
                ' Extend SELECT statement with ORDER BY
                If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                strQuery &= " ORDER BY " & strOrderBy

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddRange with the passed in SqlParameters which
                ' allows the caller to specify the parameter names and the compare operator (which would otherwise be assumed '=')
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' Each call needs its own SqlParameter objects, because AddRange rejects a
                    ' parameter that another command's collection still holds.
                    scmdSelect.Parameters.AddRange(aspParams)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dtblPallets = New clsDttblPallets
                        sdaSelect.Fill(dtblPallets)
                    End Using
                End Using


            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dtblPallets

        End Function

#End Region
#Region "Using Values as a Criteria"

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' identified by a value for the "PalletID" field.
        ''' </summary>
        ''' <param name="intPalletID">
        ''' Value used to identify the row(s) to return.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database 
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' The caller is responsible for opening and closing the 
        ''' connection.
        ''' </remarks>
        Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal intPalletID As Integer) As clsDttblPallets

            Dim dtblPallets As clsDttblPallets

            Try
                Dim strQuery As String
                ' The result holds either no rows or the rows whose PalletID equals the argument.
                ' It is an empty table rather than Nothing when none match.
                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID"

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddWithValue, which avoids having
                ' to specify the parameter types and size.
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' AddWithValue infers SqlDbType.Int from the Integer argument, and the name
                    ' must match "@PalletID" in the query text.
                    scmdSelect.Parameters.AddWithValue("@PalletID", intPalletID)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dtblPallets = New clsDttblPallets
                        sdaSelect.Fill(dtblPallets)
                    End Using
                End Using


            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dtblPallets

        End Function

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' identified by a value for the "PalletID" field.
        ''' </summary>
        ''' <param name="strOrderBy">
        ''' Field(s) to sort resulting rows on (may specify ASC or DESC for each field).
        ''' </param>
        ''' <param name="intPalletID">
        ''' Value used to identify the row(s) to return.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database 
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' The caller is responsible for opening and closing the 
        ''' connection.
        ''' </remarks>
        Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal intPalletID As Integer) As clsDttblPallets

            Dim dtblPallets As clsDttblPallets

            Try
                Dim strQuery As String
                ' The expression is validated before it is pasted into the SQL text, so a rejected
                ' value never reaches the database.
                If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                ' ORDER BY here only orders rows that share the requested PalletID.
                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] WHERE [PalletID] = @PalletID ORDER BY " & _
                strOrderBy

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataTable instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddWithValue, which avoids having
                ' to specify the parameter types and size.
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    scmdSelect.Parameters.AddWithValue("@PalletID", intPalletID)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dtblPallets = New clsDttblPallets
                        sdaSelect.Fill(dtblPallets)
                    End Using
                End Using


            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataTable: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dtblPallets

        End Function

#End Region
#End Region
#Region "DataSet Get"

        ''' <summary>
        ''' Returns all rows from the "tblPallets" table.
        ''' </summary>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' The caller is responsible for opening and closing the
        ''' connection. This method does not return any constraint
        ''' information from the database.
        ''' </remarks>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDstblPallets

            Dim dstblPallets As clsDstblPallets

            Try
                Dim strQuery As String
                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataSet instead of the ExecuteReader method.
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        ' The data set is created outside any Using because it is returned, and
                        ' the caller owns and disposes it.
                        dstblPallets = New clsDstblPallets
                        ' Rows go into the data set table named "tblPallets". If clsDstblPallets
                        ' has no table of that name, the adapter's default MissingSchemaAction
                        ' adds a new untyped table instead of filling the typed one, so this name
                        ' must match the typed table.
                        sdaSelect.Fill(dstblPallets, "tblPallets")
                    End Using
                End Using


            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException(
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " &
                    excApp.Message, excApp)
            End Try

            Return dstblPallets

        End Function

        ''' <summary>
        ''' Returns all rows from the "tblPallets" table.
        ''' </summary>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' The caller is responsible for opening and closing the
        ''' connection. This method does not return any constraint
        ''' information from the database.
        ''' </remarks>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection) As clsDstblPallets

            Dim dstblPallets As clsDstblPallets

            Try
                Dim strQuery As String
                ' The same pattern applies as in the table methods: letters, digits, underscore,
                ' whitespace, brackets, commas and periods only, with at least one character.
                If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] ORDER BY " & _
                    strOrderBy

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataSet instead of the ExecuteReader method.
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dstblPallets = New clsDstblPallets
                        ' Rows go into the data set table named "tblPallets". A different name
                        ' would make Fill add a new untyped table.
                        sdaSelect.Fill(dstblPallets, "tblPallets")
                    End Using
                End Using


            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException(
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " &
                    excApp.Message, excApp)
            End Try

            Return dstblPallets

        End Function

#Region "Using Command Parameters"

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' using one or more field values that are specified using
        ''' one or more SqlParameter objects.
        ''' </summary>
        ''' <param name="aspParams">
        ''' Expression(s) to compare field value(s) using one or more 
        ''' SqlParameter objects.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This method constructs a SELECT query (including a WHERE clause) string using the 
        ''' field names, comparison  operators and values contained within 
        ''' the passed in array of SqlParameters. Be sure to include the 
        ''' leading "@" for each parameter name.
        ''' Example: intPalletID 
        ''' The caller is responsible for opening and closing the connection.
        ''' </remarks>
        Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

            Dim dstblPallets As clsDstblPallets

            Try
                Dim strQuery As String
                Dim spCriterion As SqlClient.SqlParameter
                Dim lstrCriteria As New List(Of String)

                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                ' Pull specified rows from tblPallets 
                For Each spCriterion In aspParams
                    If spCriterion.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                            spCriterion.ParameterName)
                    End If
                    ' Every criterion uses "=" here, so a string containing % or _ is matched
                    ' literally.
                    lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] = " & _
                        spCriterion.ParameterName)
                Next
                ' Extend SELECT statement with a WHERE clause
                If lstrCriteria.Count > 0 Then
                    ' With no parameters no WHERE is added and the data set receives every row.
                    strQuery &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
                End If

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataSet instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddRange with the passed in SqlParameters which
                ' allows the caller to specify the parameter names and the compare operator (which would otherwise be assumed '=')
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' Each call needs its own SqlParameter objects, because AddRange rejects a
                    ' parameter that another command's collection still holds.
                    scmdSelect.Parameters.AddRange(aspParams)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dstblPallets = New clsDstblPallets
                        sdaSelect.Fill(dstblPallets, "tblPallets")
                    End Using
                End Using

            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dstblPallets

        End Function

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' using one or more field values that are specified using
        ''' one or more SqlParameter objects.
        ''' </summary>
        ''' <param name="strOrderBy">
        ''' Field(s) to sort resulting rows on (may specify ASC or DESC for each field).
        ''' </param>
        ''' <param name="aspParams">
        ''' Expression(s) to compare field value(s) using one or more 
        ''' SqlParameter objects.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This method constructs a SELECT query (including a WHERE clause and ORDER BY clause) 
        ''' string using the 
        ''' field names, comparison  operators and values contained within 
        ''' the passed in array of SqlParameters. Be sure to include the 
        ''' leading "@" for each parameter name.
        ''' Field names specified in the Order By string are not parameterized.
        ''' Example: intPalletID 
        ''' The caller is responsible for opening and closing the connection.
        ''' </remarks>
        Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

            Dim dstblPallets As clsDstblPallets

            Try
                Dim strQuery As String
                Dim spCriterion As SqlClient.SqlParameter
                Dim lstrCriteria As New List(Of String)

                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                ' Pull specified rows from tblPallets 
                For Each spCriterion In aspParams
                    If spCriterion.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                            spCriterion.ParameterName)
                    End If
                    ' Every criterion uses "=" here, so a string containing % or _ is matched
                    ' literally.
                    lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] = " & _
                        spCriterion.ParameterName)
                Next
                ' Extend SELECT statement with a WHERE clause
                If lstrCriteria.Count > 0 Then
                    strQuery &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
                End If
                ' Extend SELECT statement with ORDER BY
                If String.IsNullOrWhiteSpace(strOrderBy) OrElse Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                    Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
                strQuery &= " ORDER BY " & strOrderBy

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataSet instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddRange with the passed in SqlParameters which
                ' allows the caller to specify the parameter names and the compare operator (which would otherwise be assumed '=')
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' Each call needs its own SqlParameter objects, because AddRange rejects a
                    ' parameter that another command's collection still holds.
                    scmdSelect.Parameters.AddRange(aspParams)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dstblPallets = New clsDstblPallets
                        sdaSelect.Fill(dstblPallets, "tblPallets")
                    End Using
                End Using

            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dstblPallets

        End Function

        ''' <summary>
        ''' Returns rows from the "tblPallets" table
        ''' using one or more field values that are specified using
        ''' one or more SqlParameter objects.
        ''' </summary>
        ''' <param name="aspParams">
        ''' Expression(s) to compare field value(s) using one or more 
        ''' SqlParameter objects.
        ''' </param>
        ''' <param name="scConnection">
        ''' A SqlConnection object to use to connect to the database.
        ''' (Connection must be open when calling this method).
        ''' </param>
        ''' <remarks>
        ''' This method constructs a SELECT query (including a WHERE clause) string using the 
        ''' field names, comparison  operators and values contained within 
        ''' the passed in array of SqlParameters. However, in this method
        ''' values in string fields will be matched using the LIKE operator.
        ''' Values in numeric fields will be matched using an equal expression.
        ''' Be sure to include the leading "@" for each parameter name.
        ''' Example: intPalletID 
        ''' The caller is responsible for opening and closing the connection.
        ''' </remarks>
        Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter) As clsDstblPallets

            Dim dstblPallets As clsDstblPallets

            Try
                Dim strQuery As String
                Dim spCriterion As SqlClient.SqlParameter
                Dim lstrCriteria As New List(Of String)

                strQuery = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], [PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], [PalletDate], [PalletTime], [PalletFinished], [PalletStatus], [PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

                ' Pull specified rows from tblPallets 
                For Each spCriterion In aspParams
                    If spCriterion.ParameterName.StartsWith("@") = False Then
                        Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & _
                            spCriterion.ParameterName)
                    End If
                    ' Only String values use LIKE, with wildcards supplied by the caller. Every
                    ' other type, including DBNull, uses "=", and DBNull matches no rows.
                    If TypeOf spCriterion.Value Is String Then
                        lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] LIKE " & _
                            spCriterion.ParameterName)
                    Else
                        lstrCriteria.Add("[" & spCriterion.ParameterName.Trim("@"c) & "] = " & _
                            spCriterion.ParameterName)
                    End If
                Next
                ' Extend SELECT statement with a WHERE clause
                If lstrCriteria.Count > 0 Then
                    ' With no parameters no WHERE is added and all rows are returned. Several
                    ' parameters are combined with AND.
                    strQuery &= " WHERE " & Join(lstrCriteria.ToArray, " AND ")
                End If

                ' Pull specified rows from tblPallets 
                ' To get multiple rows of data, use a SqlDataAdapter and a DataSet instead of the ExecuteReader method.
                ' If the SqlCommand were going to be used more than once, it should be paramterized. In this case
                ' since it is only used once, it is easier to use Parameters.AddRange with the passed in SqlParameters which
                ' allows the caller to specify the parameter names and the compare operator (which would otherwise be assumed '=')
                Using scmdSelect As New SqlClient.SqlCommand(strQuery, scConnection)
                    ' Each call needs its own SqlParameter objects, because AddRange rejects a
                    ' parameter that another command's collection still holds.
                    scmdSelect.Parameters.AddRange(aspParams)
                    Using sdaSelect As New SqlClient.SqlDataAdapter(scmdSelect)
                        dstblPallets = New clsDstblPallets
                        ' Rows go into the data set table named "tblPallets", which must match the
                        ' typed table's name for the typed table to be filled.
                        sdaSelect.Fill(dstblPallets, "tblPallets")
                    End Using
                End Using


            Catch excthr As Threading.ThreadAbortException
                Throw
            Catch excApp As Exception
                Throw New ApplicationException( _
                "clsDbtblPallets.GetDataSet: Error retrieving data from table ""tblPallets"": " & _
                    excApp.Message, excApp)
            End Try

            Return dstblPallets

        End Function

#End Region
#End Region

#End Region
#End Region

#Region "Properties"

#End Region

End Class
