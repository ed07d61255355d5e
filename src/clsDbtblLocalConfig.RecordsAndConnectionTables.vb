Partial Friend NotInheritable Class clsDbtblLocalConfig

    ''' <summary>
    ''' Checks that an ORDER BY argument holds only column names, brackets,
    ''' commas, dots, spaces and sort keywords.
    ''' </summary>
    Private Shared Function CheckOrderBy(ByVal strOrderBy As String) As String
        ' Nothing, the empty string and blank text sort by the primary key. The pattern allows
        ' only a comma-separated list of column names, plain or bracketed and optionally dotted,
        ' each optionally followed by ASC or DESC. That lets
        ' "[LocalConfigKey] DESC, LocalConfigMachine" through, but "LEN(LocalConfigKey)" fails on
        ' its parentheses. Quotes, semicolons and dashes are refused too, because the argument is
        ' joined into the SQL text rather than sent as a parameter.
        If strOrderBy IsNot Nothing AndAlso _
                Not Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New ApplicationException( _
                "Invalid ORDER BY argument: " & strOrderBy)
        End If
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "[LocalConfigID]"
        ' The string is returned unchanged, so the column names in it are not checked against the
        ' table here. An unknown column fails only when the server runs the query.
        Return strOrderBy
    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table and returns all rows. Returning a 
    ''' clsDstblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetRecord() As clsDstblLocalConfig
        ' Unlike the overloads that take a connection, this one opens and disposes its own
        ' connection built from g_strConnectionString.
        Const strSQL As String = _
            "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                "[LocalConfigValue] " & _
            "FROM [tblLocalConfig]"

        Try
            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Fill the data set.
                        GetRecord = New clsDstblLocalConfig
                        ' The table name makes Fill load the rows into the data set's own
                        ' tblLocalConfig table. Without it, Fill would add a new table named
                        ' "Table" and leave the typed one empty.
                        sdaAdapter.Fill(GetRecord, "tblLocalConfig")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            ' A thread abort is caught ahead of the general handler so it is rethrown as it is. It
            ' is never wrapped in the ApplicationException below.
            Throw

        Catch ex2 As Exception
            ' Every other failure is rethrown as an ApplicationException whose message names this
            ' method and table. The original exception is kept as InnerException, so callers
            ' inspect that for the SQL error number.
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetRecord: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table and returns the rows matching the WHERE
    ''' clause arguments. Returning a clsDstblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal ParamArray aspParams() _
            As SqlClient.SqlParameter) As clsDstblLocalConfig

        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        ' With no parameters, no WHERE clause is added and all rows come back, as in the
        ' parameterless overload.
        Try
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"

            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                ' Each parameter name doubles as the column name and as the placeholder. Both uses
                ' need the leading "@", and the check fails before any SQL is sent.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                ' The column name is the parameter name with its "@" characters trimmed from both
                ' ends. For example "@LocalConfigMachine" gives "[LocalConfigMachine] =
                ' @LocalConfigMachine", so names must match the table's column names exactly.
                aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                    spParam.ParameterName)

            Next spParam

            If aWhere.Count > 0 Then
                ' Conditions are joined with AND, so every parameter must match. Two parameters,
                ' @LocalConfigMachine and @LocalConfigKey, give "WHERE [LocalConfigMachine] =
                ' @LocalConfigMachine AND [LocalConfigKey] = @LocalConfigKey".
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' A SqlParameter can belong to only one command's parameter collection at a time.
                ' Disposing the command does not release it, so callers pass new parameter objects
                ' on each call. Reusing one fails at AddRange and surfaces as the wrapped
                ' ApplicationException.
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Add the parameter collection to the command object.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Fill the data set.
                        GetRecord = New clsDstblLocalConfig
                        ' The typed data set is created before Fill. If Fill throws, the catch
                        ' below rethrows, so a half-filled data set is never returned.
                        sdaAdapter.Fill(GetRecord, "tblLocalConfig")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetRecord: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)


        End Try
    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table and returns the rows matching the WHERE
    ''' clause arguments. Returning a clsDstblLocalConfig object. Like comparison
    ''' is used for string values in the WHERE clause.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal ParamArray aspParams() _
            As SqlClient.SqlParameter) As clsDstblLocalConfig

        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            ' Same query building as GetRecord, except that string values are compared with LIKE.
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"

            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                ' If the parameter contains a string then use the LIKE operator,
                ' else use = operator.
                If TypeOf spParam.Value Is String Then
                    ' The value itself must carry any wildcards, such as "%" or "_". Without them
                    ' LIKE behaves much like an equality test. A literal "%" or "_" in the value
                    ' acts as a wildcard unless the caller escapes it.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & _
                        spParam.ParameterName)
                Else
                    ' Only values whose .NET type is String take the LIKE branch. Numbers, dates,
                    ' Nothing and DBNull are compared with =. Under the default ANSI_NULLS
                    ' setting, a DBNull value matches no rows here, because a comparison with NULL
                    ' is never true.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                        spParam.ParameterName)
                End If

            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    ' Add the parameter collection to the command object.
                    scCommand.Parameters.AddRange(aspParams)

                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)

                        ' Fill the data set.
                        GetRecordLike = New clsDstblLocalConfig
                        sdaAdapter.Fill(GetRecordLike, "tblLocalConfig")

                    End Using

                End Using

                scConnection.Close()
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetRecord: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)


        End Try
    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table and returns the first row. Returning a
    ''' clsDrtblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataRow _
            (ByVal scConnection As System.Data.SqlClient.SqlConnection _
            ) As clsDrtblLocalConfig
        ' Stays Nothing unless a row is found, and Nothing is what callers get when the query
        ' returns no rows.
        Dim drtblLocalConfig As clsDrtblLocalConfig = Nothing
        Const strSQL As String = _
            "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                "[LocalConfigValue] " & _
            "FROM [tblLocalConfig]"

        Try
            ' This overload uses the caller's connection and does not open or close it. Fill opens
            ' a closed connection and closes it again afterwards, and leaves an already open
            ' connection open, so either state works.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dttblLocalConfig As New clsDttblLocalConfig()
                        sdaAdapter.Fill(dttblLocalConfig)
                        ' All rows are fetched and only the first is kept. With no ORDER BY, the
                        ' server decides which row comes first.
                        If dttblLocalConfig.Rows.Count > 0 Then
                            ' The cast relies on clsDttblLocalConfig creating its rows as
                            ' clsDrtblLocalConfig. Any other row type would throw
                            ' InvalidCastException, which is wrapped below.
                            drtblLocalConfig = CType( _
                                dttblLocalConfig.Rows(0), _
                                clsDrtblLocalConfig)
                        End If
                    End Using
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataRow: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

        Return drtblLocalConfig
    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table and returns the first row after
    ''' applying the WHERE clause arguments. Returning a 
    ''' clsDrtblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataRow _
            (ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As _
            System.Data.SqlClient.SqlParameter) As clsDrtblLocalConfig

        ' Stays Nothing when no row matches the parameters.
        Dim drtblLocalConfig As clsDrtblLocalConfig = Nothing
        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"

            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                ' The "@" check applies here as in GetRecord. A Nothing entry in the parameter
                ' list fails on ParameterName and is wrapped below.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                    spParam.ParameterName)

            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If



            ' The caller's connection is used as is. Fill opens and closes it only when it arrives
            ' closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameter collection to the command object.
                scCommand.Parameters.AddRange(aspParams)


                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dttblLocalConfig As New clsDttblLocalConfig()
                        sdaAdapter.Fill(dttblLocalConfig)
                        ' Several rows may match, and without an ORDER BY the one returned is
                        ' whichever the server lists first.
                        If dttblLocalConfig.Rows.Count > 0 Then
                            drtblLocalConfig = CType( _
                                dttblLocalConfig.Rows(0), _
                                clsDrtblLocalConfig)
                        End If
                    End Using
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataRow: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

        Return drtblLocalConfig
    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table and returns the first row after
    ''' applying the WHERE clause arguments. Returning a 
    ''' clsDrtblLocalConfig object. Like comparison is used for string values
    ''' in the WHERE clause.
    ''' </summary>
    Friend Shared Function GetDataRowLike _
            (ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As _
            System.Data.SqlClient.SqlParameter) As clsDrtblLocalConfig

        ' Stays Nothing when no row matches.
        Dim drtblLocalConfig As clsDrtblLocalConfig = Nothing
        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"

            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                ' If the parameter contains a string then use the LIKE operator,
                ' else use = operator.
                If TypeOf spParam.Value Is String Then
                    ' String values use LIKE, so wildcards in the value can match several rows,
                    ' and only the first is returned.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & _
                        spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                        spParam.ParameterName)
                End If


            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If



            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameter collection to the command object.
                scCommand.Parameters.AddRange(aspParams)


                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    Using dttblLocalConfig As New clsDttblLocalConfig()
                        sdaAdapter.Fill(dttblLocalConfig)
                        ' The first of possibly several LIKE matches, in the order the server
                        ' returns them.
                        If dttblLocalConfig.Rows.Count > 0 Then
                            drtblLocalConfig = CType( _
                                dttblLocalConfig.Rows(0), _
                                clsDrtblLocalConfig)
                        End If
                    End Using
                End Using
            End Using


        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataRow: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

        Return drtblLocalConfig
    End Function
    ''' <summary>
    ''' Queries the tblLocalConfig table and returns all rows. Returning a 
    ''' clsDttblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataTable _
            (ByVal scConnection As System.Data.SqlClient.SqlConnection _
            ) As clsDttblLocalConfig
        ' Every row of the table is returned, in whatever order the server produces.
        Const strSQL As String = _
            "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                "[LocalConfigValue] " & _
            "FROM [tblLocalConfig]"

        Try
            ' Fill opens the caller's connection if it is closed and restores that state
            ' afterwards.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New clsDttblLocalConfig()
                    ' Fill loads into the typed table directly, so no table name is needed here,
                    ' unlike the data set overloads.
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataTable: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table and returns all rows sorted by the 
    ''' strOrderBy argument. Returning a clsDttblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataTableSort _
            (ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection _
            ) As clsDttblLocalConfig

        Dim strSQL As String

        Try
            ' CheckOrderBy runs inside the Try, so its ApplicationException for a rejected
            ' argument is wrapped again below. The original is then found in InnerException.
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig] " & _
                "ORDER BY " & CheckOrderBy(strOrderBy)

            ' The sort string has already been checked. Column names in it are still resolved only
            ' by the server.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDttblLocalConfig()
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataTable: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table applying the arguments to the WHERE clause.
    ''' Returning a clsDttblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataTable _
            (ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDttblLocalConfig

        ' With no parameters, this returns the same rows as the overload taking only a connection.
        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"


            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                ' Each parameter name must start with "@", and after trimming it names the column
                ' to compare.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                ' Every condition is an equality test, and they are joined with AND.
                aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                    spParam.ParameterName)

            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If

            ' The parameter objects must not already belong to another command, or AddRange fails.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameter collection to the command object.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTable = New clsDttblLocalConfig()
                    sdaAdapter.Fill(GetDataTable)
                End Using

            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataTable: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table applying the arguments to the WHERE clause.
    ''' Returning a clsDttblLocalConfig object. The returned data is ordered by the 
    ''' strOrderBy argument.
    ''' </summary>
    Friend Shared Function GetDataTableSort _
            (ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDttblLocalConfig

        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            ' The WHERE clause is built before the ORDER BY, because SQL requires that order.
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"


            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                ' Each trimmed parameter name becomes a column in an equality test.
                aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                    spParam.ParameterName)

            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If

            ' The ORDER BY is appended only after any WHERE clause. Appending it earlier would put
            ' the conditions after the sort and the server would reject the statement.
            strSQL += " ORDER BY " & CheckOrderBy(strOrderBy)

            ' The parameters are added only after the SQL text is complete. The names in the text
            ' and in the collection must agree.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameter collection to the command object.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableSort = New clsDttblLocalConfig()
                    sdaAdapter.Fill(GetDataTableSort)
                End Using

            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataTable: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table applying the arguments to the WHERE clause.
    ''' Like comparison is used for string values in the WHERE clause. Returning a 
    ''' clsDttblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataTableLike _
            (ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDttblLocalConfig

        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            ' Same building as GetDataTable, with LIKE for string values.
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"


            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                ' If the parameter contains a string then use the LIKE operator,
                ' else use = operator.
                If TypeOf spParam.Value Is String Then
                    ' Wildcards come from the value, so "%Key%" matches any value containing
                    ' "Key".
                    aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & _
                        spParam.ParameterName)
                Else
                    ' Values that are not strings, including DBNull, use =.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                        spParam.ParameterName)
                End If

            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If

            ' The caller's connection is opened by Fill only if it is closed.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameter collection to the command object.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLike = New clsDttblLocalConfig()
                    sdaAdapter.Fill(GetDataTableLike)
                End Using

            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataTable: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table applying the arguments to the WHERE clause.
    ''' Like comparison is used for string values in the WHERE clause. Returning a 
    ''' clsDttblLocalConfig object. The returned data is ordered by the strOrderBy 
    ''' argument.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort _
            (ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDttblLocalConfig

        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            ' Built in this order: LIKE or = conditions, then ORDER BY.
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"


            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                ' If the parameter contains a string then use the LIKE operator,
                ' else use = operator.
                If TypeOf spParam.Value Is String Then
                    ' A string value is compared with LIKE, so wildcards must be in the value.
                    aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & _
                        spParam.ParameterName)
                Else
                    aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                        spParam.ParameterName)
                End If

            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If

            ' The ORDER BY follows the WHERE clause, and the CheckOrderBy rules apply to its
            ' argument.
            strSQL += " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameter collection to the command object.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataTableLikeSort = New clsDttblLocalConfig()
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using

            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataTable: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function
    ''' <summary>
    ''' Queries the tblLocalConfig table and returns all rows. Returning a 
    ''' clsDstblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataSet _
            (ByVal scConnection As System.Data.SqlClient.SqlConnection _
            ) As clsDstblLocalConfig
        ' Returns all rows in a typed data set, using the caller's connection.
        Const strSQL As String = _
            "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                "[LocalConfigValue] " & _
            "FROM [tblLocalConfig]"

        Try
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New clsDstblLocalConfig()
                    ' The table name targets the data set's typed tblLocalConfig table rather than
                    ' a new one named "Table".
                    sdaAdapter.Fill(GetDataSet, "tblLocalConfig")
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataSet: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table and returns all rows sorted by the 
    ''' strOrderBy argument. Returning a clsDstblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataSetSort _
            (ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection _
            ) As clsDstblLocalConfig

        Dim strSQL As String

        Try
            ' A rejected sort argument is wrapped a second time by the catch below.
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig] " & _
                "ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDstblLocalConfig()
                    ' Rows are loaded in the server's sorted order into the typed tblLocalConfig
                    ' table.
                    sdaAdapter.Fill(GetDataSetSort, "tblLocalConfig")
                End Using
            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataSet: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table applying the arguments to the WHERE clause.
    ''' Returning a clsDstblLocalConfig object.
    ''' </summary>
    Friend Shared Function GetDataSet _
            (ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDstblLocalConfig

        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            ' With no parameters, no WHERE clause is added and all rows are returned.
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"


            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                ' Each parameter becomes "[column] = @column", and the conditions are joined with
                ' AND.
                aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                    spParam.ParameterName)

            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If

            ' The parameter objects must be new to this call, since each can belong to only one
            ' command.
            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameter collection to the command object.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSet = New clsDstblLocalConfig()
                    sdaAdapter.Fill(GetDataSet, "tblLocalConfig")
                End Using

            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataSet: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

    ''' <summary>
    ''' Queries the tblLocalConfig table applying the arguments to the WHERE clause.
    ''' Returning a clsDstblLocalConfig object. The returned data is ordered by the 
    ''' strOrderBy argument.
    ''' </summary>
    Friend Shared Function GetDataSetSort _
            (ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, _
            ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter _
            ) As clsDstblLocalConfig

        Dim strSQL As String
        Dim spParam As SqlClient.SqlParameter
        Dim aWhere As New List(Of String)

        Try
            ' The WHERE clause comes first, then the checked ORDER BY.
            strSQL = _
                "SELECT [LocalConfigID], [LocalConfigMachine], [LocalConfigKey], " & _
                    "[LocalConfigValue] " & _
                "FROM [tblLocalConfig]"


            ' Build the WHERE clause based on the arguments that are passed in
            ' as parameters. Check that a parameter starts with "@".
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                            spParam.ParameterName)
                End If

                aWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & _
                    spParam.ParameterName)

            Next spParam

            If aWhere.Count > 0 Then
                strSQL += " WHERE " & Join(aWhere.ToArray(), " AND ")
            End If

            ' The ORDER BY goes after the WHERE clause, as SQL requires.
            strSQL += " ORDER BY " & CheckOrderBy(strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)

                ' Add the parameter collection to the command object.
                scCommand.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    GetDataSetSort = New clsDstblLocalConfig()
                    ' The table name loads the rows into the typed tblLocalConfig table.
                    sdaAdapter.Fill(GetDataSetSort, "tblLocalConfig")
                End Using

            End Using

        Catch ex1 As Threading.ThreadAbortException
            Throw

        Catch ex2 As Exception
            Throw New ApplicationException( _
                "clsDbtblLocalConfig.GetDataSet: " & _
                "Error retrieving data from table ""tblLocalConfig"": " & _
                ex2.Message, _
                ex2)

        End Try

    End Function

End Class
