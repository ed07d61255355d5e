Partial Friend Class clsDbtblPalletAuto

#Region " Update Methods "

    ''' <summary>
    ''' This sub updates a record in the tblPalletAuto table.
    ''' </summary>
    ''' <param name="scConnection">Connection to use for database operation.</param>
    ''' <param name="stTransaction">Transaction to use for database operation.</param>
    ''' <param name="drRow">Record to update.</param>
    ''' <remarks>If transaction is passed, connection must be too.</remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal stTransaction As SqlClient.SqlTransaction, _
                      ByVal drRow As clsDrtblPalletAuto)
        ' The UPDATE has no WHERE clause, so every row in tblPalletAuto receives drRow's five
        ' values. ExecuteNonQuery's row count is discarded, so an empty table raises no error. The
        ' caller owns the connection. It must already be open, this sub never opens or closes it,
        ' and stTransaction, when passed, has to belong to scConnection.
        Try
            'Build SQL statement string.
            Dim strSQL As String = _
                    "UPDATE [tblPalletAuto] " & _
                    "SET [fldPalletAutoQTY] = @fldPalletAutoQTY, [fldPalletAutoMinSize] = @fldPalletAutoMinSize, [fldPalletAutoMaxSize] = @fldPalletAutoMaxSize, [fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID, [fldPalletAutoCompleted] = @fldPalletAutoCompleted"

            'Create command object.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add parameters.
                scCommand.Parameters.Add("@fldPalletAutoQTY", SqlDbType.BigInt).Value = drRow.Item("fldPalletAutoQTY")
                scCommand.Parameters.Add("@fldPalletAutoMinSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletAutoMinSize")
                scCommand.Parameters.Add("@fldPalletAutoMaxSize", SqlDbType.BigInt).Value = drRow.Item("fldPalletAutoMaxSize")
                scCommand.Parameters.Add("@fldPalletAutoSpeciesID", SqlDbType.BigInt).Value = drRow.Item("fldPalletAutoSpeciesID")
                ' Values are sent typed as BigInt or Bit. A DBNull in drRow is written as NULL. A
                ' value that cannot convert to Int64 or Boolean fails when the command executes
                ' and is rethrown wrapped.
                scCommand.Parameters.Add("@fldPalletAutoCompleted", SqlDbType.Bit).Value = drRow.Item("fldPalletAutoCompleted")

                'Execute command.
                scCommand.ExecuteNonQuery()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try
    End Sub

    ''' <summary>
    ''' This sub updates a record in the tblPalletAuto table.
    ''' </summary>
    ''' <param name="scConnection">Connection to use for database operation.</param>
    ''' <param name="stTransaction">Transaction to use for database operation.</param>
    ''' <param name="aspParams">Parameters identifying records to update and the values to update them with.</param>
    ''' <remarks>If transaction is passed, connection must be too.
    ''' Do not use this sub to update Null values.</remarks>
    Friend Shared Sub Update(ByVal scConnection As SqlClient.SqlConnection, _
                      ByVal stTransaction As SqlClient.SqlTransaction, _
                      ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Each parameter names its own column, so "@fldPalletAutoQTY" becomes "[fldPalletAutoQTY]
        ' = @fldPalletAutoQTY". The name without its "@" must match a column exactly. As in the
        ' other Update, no WHERE is added and every row is changed. The connection must already be
        ' open and is left open.
        Dim strSQL As String
        Dim listFields As New List(Of String)

        ' An empty aspParams leaves the SET list empty. The server then rejects "UPDATE
        ' [tblPalletAuto] SET ", and the error arrives wrapped in an ApplicationException.
        Try
            'Build list of fields to update.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Ensure parameter name is valid.
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' This is thrown inside the Try, so the general catch wraps it a second time.
                    ' Callers find this message in the InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add field=value string.
                listFields.Add("[" & spParam.ParameterName.TrimStart("@") & "] = " & spParam.ParameterName)
            Next

            'Build SQL string.
            strSQL = "UPDATE [tblPalletAuto] SET " & String.Join(", ", listFields.ToArray) & ""

            'Create command object.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                'Add parameters.
                scCommand.Parameters.AddRange(aspParams)

                'Execute command.
                scCommand.ExecuteNonQuery()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.Update: Error updating record in table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try
    End Sub

#End Region

#Region " Select Methods "

    ''' <summary>
    ''' This sub ensures a sort expression holds only field names, separators and sort directions.
    ''' </summary>
    ''' <param name="strOrderBy">Field(s) to sort by.</param>
    Private Shared Sub CheckOrderByClause(ByVal strOrderBy As String)
        ' The pattern allows only letters, digits, underscore, square brackets, dots, commas and
        ' whitespace. For example, "[fldPalletAutoQTY] DESC, fldPalletAutoMinSize" passes, while
        ' text containing a semicolon, quote, parenthesis or hyphen is rejected. The sort text is
        ' pasted into the SQL exactly as given, so every character this pattern admits reaches the
        ' statement. An empty string matches, but callers skip this check for blank input anyway.
        If Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
    End Sub

    ''' <summary>
    ''' This function returns a single row from the tblPalletAuto table.
    ''' </summary>
    ''' <returns>First data row (clsDrtblPalletAuto) from tblPalletAuto. Returns Nothing if not found.</returns>
    Friend Shared Function GetDataRow() As clsDrtblPalletAuto
        ' There is no ORDER BY, so the "first" row is whichever row the server returns first.
        ' Every row is still fetched and all but one are dropped.
        Dim drRow As clsDrtblPalletAuto = Nothing

        Try
            Dim strSQL As String = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        Using dtTable As New clsDttblPalletAuto
                            'Fill data table.
                            sdaAdapter.Fill(dtTable)
                            'Retrieve first row.
                            If dtTable.Rows.Count > 0 Then
                                ' The cast relies on clsDttblPalletAuto creating its rows as
                                ' clsDrtblPalletAuto.
                                drRow = CType(dtTable.Rows(0), clsDrtblPalletAuto)
                            End If
                        End Using
                    End Using
                End Using

                ' This line runs only on success. When an exception is thrown, the Using block's
                ' Dispose closes the connection instead.
                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' This function returns a single row from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="aspParams">The parameters on which to filter.</param>
    ''' <returns>First data row (clsDrtblPalletAuto) from tblPalletAuto. Returns Nothing if not found.</returns>
    ''' <remarks>Do not use this sub to filter on Null values.</remarks>
    Friend Shared Function GetDataRow(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblPalletAuto
        ' Filters are joined with AND and compared with "=", so a DBNull value matches no rows,
        ' because NULL never equals anything under default settings. With no parameters the whole
        ' table is read and its first row is returned. AddRange attaches the caller's parameter
        ' objects to this command, and a SqlParameter can belong to only one collection, so
        ' callers pass new parameters on each call.
        Dim drRow As clsDrtblPalletAuto = Nothing

        Try
            Dim strSQL As String
            Dim listFields As New List(Of String)

            strSQL = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Build list of fields to query against.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Ensure parameter name is valid.
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' This is thrown before the connection is opened, so a bad name costs no round
                    ' trip. The column name is taken with Trim("@"), which strips "@" from both
                    ' ends of the name.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add field=value string.
                listFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            'Append where clause to sql command.
            If listFields.Count > 0 Then
                ' With @fldPalletAutoSpeciesID and @fldPalletAutoCompleted this appends " WHERE
                ' [fldPalletAutoSpeciesID] = @fldPalletAutoSpeciesID AND [fldPalletAutoCompleted]
                ' = @fldPalletAutoCompleted".
                strSQL = strSQL & " WHERE " & Join(listFields.ToArray, " AND ")
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Add parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        Using dtTable As New clsDttblPalletAuto
                            'Fill data table.
                            sdaAdapter.Fill(dtTable)
                            'Retrieve first row.
                            If dtTable.Rows.Count > 0 Then
                                drRow = CType(dtTable.Rows(0), clsDrtblPalletAuto)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' This function returns a single row from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="aspParams">The parameters on which to filter.</param>
    ''' <returns>First data row (clsDrtblPalletAuto) from tblPalletAuto. Returns Nothing if not found.</returns>
    ''' <remarks>All string parameters are filtered using like.
    ''' Do not use this sub to filter on Null values.</remarks>
    Friend Shared Function GetDataRowLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblPalletAuto
        ' Only parameters whose Value is a .NET String use LIKE. Numbers, booleans and DBNull
        ' still use "=". No wildcards are added here, so the caller puts % or _ in the value; for
        ' example, "12%" matches text starting with 12. A value without wildcards compares much
        ' like "=".
        Dim drRow As clsDrtblPalletAuto = Nothing

        Try
            Dim strSQL As String
            Dim listFields As New List(Of String)

            strSQL = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Build list of fields to query against.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Ensure parameter name is valid.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add field=value string.
                If TypeOf spParam.Value Is String Then
                    ' A text value held in any type other than String, such as SqlString, falls to
                    ' the "=" branch.
                    listFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    listFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            'Append where clause to sql command.
            If listFields.Count > 0 Then
                ' As with the exact-match filters, the conditions are ANDed together, and an empty
                ' aspParams leaves the query unfiltered.
                strSQL = strSQL & " WHERE " & Join(listFields.ToArray, " AND ")
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Add parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        Using dtTable As New clsDttblPalletAuto
                            'Fill data table.
                            sdaAdapter.Fill(dtTable)
                            'Retrieve first row.
                            If dtTable.Rows.Count > 0 Then
                                drRow = CType(dtTable.Rows(0), clsDrtblPalletAuto)
                            End If
                        End Using
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataRow: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return drRow
    End Function

    ''' <summary>
    ''' This function returns a table of data from the tblPalletAuto table.
    ''' </summary>
    ''' <returns>A data table (clsDttblPalletAuto) with records from tblPalletAuto.</returns>
    Friend Shared Function GetDataTable() As clsDttblPalletAuto
        ' Both catch blocks always throw, so Return is reached only after dtTable has been created
        ' and filled.
        Dim dtTable As clsDttblPalletAuto

        Try
            Dim strSQL As String = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        dtTable = New clsDttblPalletAuto
                        'Fill data table.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        ' The table is returned undisposed, and the caller owns it from here.
        Return dtTable
    End Function

    ''' <summary>
    ''' This function returns a table of data from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="strOrderBy">Field(s) to sort by or empty string to use default sort.</param>
    ''' <returns>A data table (clsDttblPalletAuto) with records from tblPalletAuto.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblPalletAuto
        ' A blank or Nothing strOrderBy skips both the check and the ORDER BY, leaving the row
        ' order to the server.
        Dim dtTable As clsDttblPalletAuto

        Try
            Dim strSQL As String = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"
            'Append order by clause to sql command.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then
                CheckOrderByClause(strOrderBy)
                ' The sort text is concatenated into the SQL, so CheckOrderByClause has to run
                ' before this line. The check is only about which characters appear, so an unknown
                ' column name still fails at the server and comes back wrapped.
                strSQL = strSQL & " ORDER BY " & strOrderBy
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        dtTable = New clsDttblPalletAuto
                        'Fill data table.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return dtTable
    End Function

    ''' <summary>
    ''' This function returns a table of data from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="aspParams">The parameters on which to filter.</param>
    ''' <returns>A data table (clsDttblPalletAuto) with records from tblPalletAuto.</returns>
    ''' <remarks>Do not use this sub to filter on Null values.</remarks>
    Friend Shared Function GetDataTable(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblPalletAuto
        ' This uses the same filter rules as GetDataRow(aspParams), but every matching row is
        ' returned. With no parameters it returns the whole table.
        Dim dtTable As clsDttblPalletAuto

        Try
            Dim strSQL As String
            Dim listFields As New List(Of String)

            strSQL = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Build list of fields to query against.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Ensure parameter name is valid.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add field=value string.
                listFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            'Append where clause to sql command.
            If listFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(listFields.ToArray, " AND ")
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Add parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        dtTable = New clsDttblPalletAuto
                        'Fill data table.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return dtTable
    End Function

    ''' <summary>
    ''' This function returns a table of data from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="strOrderBy">Field(s) to sort by or empty string to use default sort.</param>
    ''' <param name="aspParams">The parameters on which to filter.</param>
    ''' <returns>A data table (clsDttblPalletAuto) with records from tblPalletAuto.</returns>
    ''' <remarks>Do not use this sub to filter on Null values.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblPalletAuto
        ' The filters are built first and the sort second. SQL requires WHERE before ORDER BY, so
        ' swapping the two blocks produces invalid SQL.
        Dim dtTable As clsDttblPalletAuto

        Try
            Dim strSQL As String
            Dim listFields As New List(Of String)

            strSQL = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Build list of fields to query against.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Ensure parameter name is valid.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add field=value string.
                listFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            'Append where clause to sql command.
            If listFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(listFields.ToArray, " AND ")
            End If
            'Append order by clause to sql command.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then
                ' This is only reached for non-blank text, so the regex never sees Nothing.
                CheckOrderByClause(strOrderBy)
                strSQL = strSQL & " ORDER BY " & strOrderBy
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Add parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        dtTable = New clsDttblPalletAuto
                        'Fill data table.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return dtTable
    End Function

    ''' <summary>
    ''' This function returns a table of data from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="aspParams">The parameters on which to filter.</param>
    ''' <returns>A data table (clsDttblPalletAuto) with records from tblPalletAuto.</returns>
    ''' <remarks>All string parameters are filtered using like.
    ''' Do not use this sub to filter on Null values.</remarks>
    Friend Shared Function GetDataTableLike(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblPalletAuto
        ' String values are compared with LIKE and all other values with "=". The caller supplies
        ' any wildcards in the value itself.
        Dim dtTable As clsDttblPalletAuto

        Try
            Dim strSQL As String
            Dim listFields As New List(Of String)

            strSQL = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Build list of fields to query against.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Ensure parameter name is valid.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add field=value string.
                If TypeOf spParam.Value Is String Then
                    listFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    listFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            'Append where clause to sql command.
            If listFields.Count > 0 Then
                strSQL = strSQL & " WHERE " & Join(listFields.ToArray, " AND ")
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Add parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        dtTable = New clsDttblPalletAuto
                        'Fill data table.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return dtTable
    End Function

    ''' <summary>
    ''' This function returns a table of data from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="strOrderBy">Field(s) to sort by or empty string to use default sort.</param>
    ''' <param name="aspParams">The parameters on which to filter.</param>
    ''' <returns>A data table (clsDttblPalletAuto) with records from tblPalletAuto.</returns>
    ''' <remarks>All string parameters are filtered using like.
    ''' Do not use this sub to filter on Null values.</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblPalletAuto
        ' This combines the LIKE filter with sorting. The WHERE clause must be appended before the
        ' ORDER BY.
        Dim dtTable As clsDttblPalletAuto

        Try
            Dim strSQL As String
            Dim listFields As New List(Of String)

            strSQL = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Build list of fields to query against.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Ensure parameter name is valid.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add field=value string.
                If TypeOf spParam.Value Is String Then
                    listFields.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    listFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            'Append where clause to sql command.
            If listFields.Count > 0 Then
                ' Example: "@fldX" = "A%" and "@fldPalletAutoCompleted" = True give " WHERE [fldX]
                ' LIKE @fldX AND [fldPalletAutoCompleted] = @fldPalletAutoCompleted".
                strSQL = strSQL & " WHERE " & Join(listFields.ToArray, " AND ")
            End If
            'Append order by clause to sql command.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then
                CheckOrderByClause(strOrderBy)
                strSQL = strSQL & " ORDER BY " & strOrderBy
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Add parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data table.
                        dtTable = New clsDttblPalletAuto
                        'Fill data table.
                        sdaAdapter.Fill(dtTable)
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataTable: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return dtTable
    End Function

    ''' <summary>
    ''' This function returns a data set of data from the tblPalletAuto table.
    ''' </summary>
    ''' <returns>Returns a data set with records from tblPalletAuto.</returns>
    Friend Shared Function GetDataSet() As clsDstblPalletAuto
        ' Fill is given the name "tblPalletAuto", so rows go into the data set's table of that
        ' name, and Fill adds a table with that name if none exists. The data set is returned
        ' undisposed for the caller to own.
        Dim dsTables As clsDstblPalletAuto

        Try
            Dim strSQL As String = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data set.
                        dsTables = New clsDstblPalletAuto
                        'Fill data set.
                        sdaAdapter.Fill(dsTables, "tblPalletAuto")
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return dsTables
    End Function

    ''' <summary>
    ''' This function returns a data set of data from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="strOrderBy">Field(s) to sort by or empty string to use default sort.</param>
    ''' <returns>Returns a data set with records from tblPalletAuto.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblPalletAuto
        ' A blank strOrderBy leaves the order to the server. Non-blank text must pass
        ' CheckOrderByClause or an exception is thrown.
        Dim dsTables As clsDstblPalletAuto

        Try
            Dim strSQL As String = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"
            'Append order by clause to sql command.
            If Not String.IsNullOrWhiteSpace(strOrderBy) Then
                ' The check has to run before the text is appended, because the sort text goes
                ' into the SQL unchanged.
                CheckOrderByClause(strOrderBy)
                strSQL = strSQL & " ORDER BY " & strOrderBy
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data set.
                        dsTables = New clsDstblPalletAuto
                        'Fill data set.
                        sdaAdapter.Fill(dsTables, "tblPalletAuto")
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return dsTables
    End Function

    ''' <summary>
    ''' This function returns a data set of data from the tblPalletAuto table.
    ''' </summary>
    ''' <param name="aspParams">The parameters on which to filter.</param>
    ''' <returns>Returns a data set with records from tblPalletAuto.</returns>
    ''' <remarks>Do not use this sub to filter on Null values.</remarks>
    Friend Shared Function GetDataSet(ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletAuto
        ' The filter rules match GetDataTable(aspParams): conditions are joined with AND, "="
        ' never matches DBNull, and no parameters returns every row. Callers should pass fresh
        ' parameter objects, since AddRange attaches them to this command.
        Dim dsTables As clsDstblPalletAuto

        Try
            Dim strSQL As String
            Dim listFields As New List(Of String)

            strSQL = _
                    "SELECT [fldPalletAutoQTY], [fldPalletAutoMinSize], [fldPalletAutoMaxSize], [fldPalletAutoSpeciesID], [fldPalletAutoCompleted] " & _
                    "FROM [tblPalletAuto]"

            'Build list of fields to query against.
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Ensure parameter name is valid.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add field=value string.
                listFields.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            'Append where clause to sql command.
            If listFields.Count > 0 Then
                ' With a single parameter, no " AND " is produced, so the clause is just " WHERE
                ' [column] = @column".
                strSQL = strSQL & " WHERE " & Join(listFields.ToArray, " AND ")
            End If

            'Create connection.
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()

                'Create command object.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Add parameters.
                    scCommand.Parameters.AddRange(aspParams)

                    'Create data adapter using command object.
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        'Create data set.
                        dsTables = New clsDstblPalletAuto
                        'Fill data set.
                        sdaAdapter.Fill(dsTables, "tblPalletAuto")
                    End Using
                End Using

                scConnection.Close()
            End Using
        Catch Exec As Threading.ThreadAbortException
            'Ignore thread abort exceptions.
            Throw

        Catch Exec As Exception
            'Raise more specific error.
            Throw New ApplicationException("clsDbtblPalletAuto.GetDataSet: Error retrieving data from table ""tblPalletAuto"": " & Exec.Message, Exec)
        End Try

        Return dsTables
    End Function

#End Region

End Class
