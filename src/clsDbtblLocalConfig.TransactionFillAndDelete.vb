' Builds and runs parameterised SELECT and DELETE statements against tblLocalConfig, and supplies
' the SqlParameter objects they filter on. Callers create parameters with the Param and LikeParam
' functions, whose names, such as "@LocalConfigKey", also serve as column names. Each Fill or
' Delete variant turns every parameter into a "[column] = @name" or "[column] LIKE @name"
' condition, joins them with AND, and binds the same parameter objects to the command. Fill
' variants load rows into the DataSet table named tblLocalConfig. Delete variants either open
' their own connection or use the caller's connection and, optionally, its transaction, and every
' failure is rethrown as a wrapping ApplicationException.
Option Strict Off
Option Explicit On


Imports System.Data.SqlClient


Partial Friend NotInheritable Class clsDbtblLocalConfig

    '''<summary>
    '''Retrieves rows matching the given parameters. 
    '''</summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        ' Everything runs inside this Try, including the '@' name check, so a bad parameter name
        ' also reaches the caller wrapped in the ApplicationException thrown below.
        Try

            Dim strSelect As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            ' The column list is fixed, and the WHERE text is appended to this string below.
            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"


            ' When the caller passes no parameters, aspParams is an empty array rather than
            ' Nothing, so the loop is skipped, no WHERE is added and every row is selected.
            For Each aspParam In aspParams

                ' The column name comes from stripping '@' off the parameter name, so the prefix
                ' is required; without it a name like "LocalConfigKey" would yield
                ' "[LocalConfigKey] = LocalConfigKey", which compares the column with itself.
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Trim removes '@' from both ends, so "@LocalConfigKey" becomes "[LocalConfigKey]
                ' = @LocalConfigKey"; a parameter name must therefore match a tblLocalConfig
                ' column exactly.
                aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

            Next

            If aslParams.Count > 0 Then

                ' Example: passing ParamLocalConfigMachine and ParamLocalConfigKey appends " WHERE
                ' [LocalConfigMachine] = @LocalConfigMachine AND [LocalConfigKey] =
                ' @LocalConfigKey", so only rows matching both values come back.
                strSelect = strSelect & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            ' The command carries no transaction, so this overload can't run on a connection that
            ' has a pending local transaction; the overloads taking an SqlTransaction cover that
            ' case.
            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection)

                ' The WHERE text was built from these same parameter objects, so placeholders and
                ' bound names agree. A SqlParameter can belong to only one command's collection,
                ' so callers should create fresh parameters for each call rather than reuse them.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    ' SqlDataAdapter.Fill opens a closed connection and closes it afterwards, but
                    ' leaves an open connection open. Rows are added to the table named
                    ' tblLocalConfig, which is created if absent, and existing rows stay, so
                    ' repeated calls accumulate rows unless that table has a primary key to merge
                    ' on.
                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            ' ThreadAbortException is rethrown as is, so the general handler below doesn't wrap
            ' it.
            Throw

        Catch ex As Exception

            ' Any other failure is wrapped with the table name and the original message, and the
            ' original stays available as InnerException, for example to read SqlException
            ' details.
            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves rows matching the given parameters, sorted. 
    '''</summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strSelect As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"

            ' Conditions are built exactly as in Fill, before the sort text is added.
            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

            Next

            If aslParams.Count > 0 Then

                strSelect = strSelect & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            ' strOrderBy is appended as written, after any WHERE clause, so it must be text valid
            ' after ORDER BY, for example "[LocalConfigKey] DESC". An empty string leaves a bare
            ' ORDER BY that fails at execution and comes back wrapped.
            strSelect = strSelect & " ORDER BY " & strOrderBy


            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    ' Rows arrive in the database's sort order, and DataAdapter.Fill adds them to
                    ' the DataTable in that order.
                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves rows matching the given parameters, using LIKE for strings. 
    '''</summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strSelect As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"


            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' The operator depends on the runtime type of Value. A String gets LIKE, while a
                ' Guid from ParamLocalConfigID, or a Nothing value, is compared with '='.
                If TypeOf aspParam.Value Is String Then

                    ' LIKE applies to any String value, not only those from the LikeParam
                    ' functions. A value from ParamLocalConfigKey without wildcards matches much
                    ' like equality, but any '%' or '_' it contains acts as a wildcard.
                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)

                Else

                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

                End If

            Next

            If aslParams.Count > 0 Then

                strSelect = strSelect & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection)

                ' The parameter values are sent unchanged; the LikeParam functions already added
                ' the wildcards and escapes.
                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves rows matching the given parameters, using LIKE for strings, sorted. 
    '''</summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strSelect As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"

            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' The choice is the same as in FillLike. For example,
                ' LikeParamLocalConfigKey("Th") yields "[LocalConfigKey] LIKE @LocalConfigKey"
                ' with the value "%Th%", which matches any key containing "Th".
                If TypeOf aspParam.Value Is String Then

                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)

                Else

                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

                End If

            Next

            If aslParams.Count > 0 Then

                strSelect = strSelect & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            ' The sort is appended after the mixed LIKE and '=' conditions, so it orders only the
            ' rows they keep.
            strSelect = strSelect & " ORDER BY " & strOrderBy


            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves all rows with Transaction options. 
    '''</summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction)

        Try

            Dim strSelect As String


            ' This overload takes no parameters and builds no WHERE, so every row is read within
            ' the transaction.
            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"


            ' Passing the transaction enlists the command in it, and the transaction must belong
            ' to scConnection. Because every command on a connection with a pending local
            ' transaction must carry that transaction, this is the overload to use inside one.
            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)


                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    ' Since the read runs in the caller's transaction, it sees rows that the
                    ' transaction itself has changed but not yet committed.
                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves all rows sorted, with Transaction options. 
    '''</summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction)

        Try

            Dim strSelect As String


            ' ORDER BY follows FROM directly because there is no WHERE; the trailing space after
            ' the table name keeps the two clauses apart.
            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig] " & _
                        "ORDER BY " & strOrderBy


            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)


                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves rows matching the given parameters with Transaction options. 
    '''</summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strSelect As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"


            ' Name checking and condition building are the same as in the non-transaction Fill;
            ' only the command construction differs.
            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

            Next

            If aslParams.Count > 0 Then

                strSelect = strSelect & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            ' Like the other transaction overloads, this needs stTransaction to belong to
            ' scConnection.
            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves rows matching the given parameters, sorted, with Transaction options. 
    '''</summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strSelect As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"


            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

            Next

            If aslParams.Count > 0 Then

                strSelect = strSelect & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            ' The sort is added last so that it follows the WHERE clause, as SQL requires.
            strSelect = strSelect & " ORDER BY " & strOrderBy


            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves rows matching the given parameters, using LIKE for strings, with Transaction options. 
    '''</summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strSelect As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"


            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' String values get LIKE and all others get '=', as in the non-transaction
                ' FillLike.
                If TypeOf aspParam.Value Is String Then

                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)

                Else

                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

                End If

            Next

            If aslParams.Count > 0 Then

                strSelect = strSelect & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            ' Enlisting in the transaction lets a LIKE search run alongside the caller's
            ' uncommitted changes on the same connection.
            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Retrieves rows matching the given parameters, using LIKE for strings, sorted, with Transaction options. 
    '''</summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strSelect As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strSelect = "SELECT [LocalConfigID], " & _
                                "[LocalConfigMachine], " & _
                                "[LocalConfigKey], " & _
                                "[LocalConfigValue] " & _
                        "FROM [tblLocalConfig]"


            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                ' Same LIKE or '=' choice as FillLike; the sort text is appended only after these
                ' conditions.
                If TypeOf aspParam.Value Is String Then

                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & aspParam.ParameterName)

                Else

                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

                End If

            Next

            If aslParams.Count > 0 Then

                strSelect = strSelect & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            ' strOrderBy is inserted verbatim here as well, so it must be valid ORDER BY text.
            strSelect = strSelect & " ORDER BY " & strOrderBy


            Using scCommand As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                Using daDataAdaptor As New SqlClient.SqlDataAdapter(scCommand)

                    daDataAdaptor.Fill(dsDataSet, "tblLocalConfig")

                End Using

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Fill: Error retrieving data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Deletes all rows in table overload. 
    '''</summary>
    Friend Shared Overloads Sub Delete()

        Try

            Dim strDelete As String


            ' There is no WHERE clause, so every row in tblLocalConfig is removed.
            strDelete = "DELETE FROM [tblLocalConfig]"

            ' A new connection is built from g_strConnectionString, so this delete is not part of
            ' any SqlTransaction the caller has begun on another connection, and it commits by
            ' itself.
            Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                ' ExecuteNonQuery needs an open connection; unlike the adapter in the Fill
                ' methods, it doesn't open one itself.
                scConnection.Open()

                Using scCommand As New SqlClient.SqlCommand(strDelete, scConnection)

                    scCommand.ExecuteNonQuery()

                End Using

                ' If an exception occurs first, disposing the connection at End Using still closes
                ' it.
                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Delete: Error deleting data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Deletes rows matching the given parameters. 
    '''</summary>
    Friend Shared Overloads Sub Delete(ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strDelete As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strDelete = "DELETE FROM [tblLocalConfig]"

            Using scConnection As New System.Data.SqlClient.SqlConnection(g_strConnectionString)

                scConnection.Open()

                ' Parameters are checked and turned into conditions exactly as in Fill. With none,
                ' no WHERE is built and every row is deleted, the same as Delete().
                For Each aspParam In aspParams

                    If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                    ' Example: ParamLocalConfigMachine("PC1") gives "[LocalConfigMachine] =
                    ' @LocalConfigMachine", so only that machine's rows are deleted.
                    aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

                Next

                If aslParams.Count > 0 Then

                    strDelete = strDelete & " WHERE " & Join(aslParams.ToArray, " AND ")

                End If

                Using scCommand As New SqlClient.SqlCommand(strDelete, scConnection)

                    scCommand.Parameters.AddRange(aspParams)

                    ' The returned count of affected rows is discarded, so a filter that matches
                    ' nothing completes without any error.
                    scCommand.ExecuteNonQuery()

                End Using

                scConnection.Close()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Delete: Error deleting data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Deletes all rows in table on the given connection. 
    '''</summary>
    Friend Shared Overloads Sub Delete(ByVal scConnection As System.Data.SqlClient.SqlConnection)

        Try

            Dim strDelete As String


            strDelete = "DELETE FROM [tblLocalConfig]"

            ' The caller must already have opened scConnection and remains its owner; this method
            ' neither opens nor closes it.
            Using scCommand As New SqlClient.SqlCommand(strDelete, scConnection)

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Delete: Error deleting data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Deletes rows matching the given parameters on the given connection. 
    '''</summary>
    Friend Shared Overloads Sub Delete(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strDelete As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strDelete = "DELETE FROM [tblLocalConfig]"

            ' The WHERE text is built the same way as in Fill; an empty ParamArray deletes every
            ' row.
            For Each aspParam In aspParams

                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

            Next

            If aslParams.Count > 0 Then

                strDelete = strDelete & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strDelete, scConnection)

                scCommand.Parameters.AddRange(aspParams)

                ' As in the overload above, the caller must have opened scConnection.
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Delete: Error deleting data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Deletes all rows in table with Transaction options. 
    '''</summary>
    Friend Shared Overloads Sub Delete(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction)

        Try

            Dim strDelete As String


            strDelete = "DELETE FROM [tblLocalConfig]"

            ' The delete runs in the caller's transaction, so rolling back stTransaction restores
            ' the rows.
            Using scCommand As New SqlClient.SqlCommand(strDelete, scConnection, stTransaction)

                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Delete: Error deleting data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Deletes rows matching the given parameters with Transaction options. 
    '''</summary>
    Friend Shared Overloads Sub Delete(ByVal scConnection As System.Data.SqlClient.SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As System.Data.SqlClient.SqlParameter)

        Try

            Dim strDelete As String
            Dim aspParam As SqlParameter
            Dim aslParams As New Generic.List(Of String)


            strDelete = "DELETE FROM [tblLocalConfig]"

            For Each aspParam In aspParams

                ' A bad name throws before any SQL is sent, so the transaction is left as it was.
                If Not aspParam.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & aspParam.ParameterName)
                aslParams.Add("[" & aspParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & aspParam.ParameterName)

            Next

            If aslParams.Count > 0 Then

                strDelete = strDelete & " WHERE " & Join(aslParams.ToArray, " AND ")

            End If

            Using scCommand As New SqlClient.SqlCommand(strDelete, scConnection, stTransaction)

                scCommand.Parameters.AddRange(aspParams)

                ' The deletion takes effect only when the caller commits stTransaction, and a
                ' rollback undoes it.
                scCommand.ExecuteNonQuery()

            End Using

        Catch ex As Threading.ThreadAbortException

            Throw

        Catch ex As Exception

            Throw New ApplicationException("clsDbtblLocalConfig.Delete: Error deleting data from table ""tblLocalConfig"": " & ex.Message, ex)

        End Try

    End Sub

    '''<summary>
    '''Get parameter 
    '''</summary>
    Friend Shared Function ParamLocalConfigID(ByVal guidLocalConfigID As Guid) As SqlParameter

        Dim aspParam As New SqlParameter

        ' The Fill and Delete builders use this name, minus '@', as the column name, so it must
        ' stay "@LocalConfigID".
        aspParam.ParameterName = "@LocalConfigID"
        ' The value is a Guid, not a String, so the FillLike variants compare it with '=' rather
        ' than LIKE.
        aspParam.SqlDbType = SqlDbType.UniqueIdentifier

        aspParam.Value = guidLocalConfigID

        Return aspParam


    End Function

    '''<summary>
    '''Get parameter 
    '''</summary>
    Friend Shared Function ParamLocalConfigMachine(ByVal strLocalConfigMachine As String) As SqlParameter

        Dim aspParam As New SqlParameter

        aspParam.ParameterName = "@LocalConfigMachine"
        ' No Size is set, so SqlParameter takes the size from the value it is given.
        aspParam.SqlDbType = SqlDbType.VarChar

        ' The value is passed unchanged, so in the FillLike variants any '%' or '_' in it works as
        ' a LIKE wildcard.
        aspParam.Value = strLocalConfigMachine

        Return aspParam


    End Function

    '''<summary>
    '''Get parameter For Like Search
    '''</summary>
    Friend Shared Function LikeParamLocalConfigMachine(ByVal strLocalConfigMachine As String) As SqlParameter

        Dim aspParam As New SqlParameter

        aspParam.ParameterName = "@LocalConfigMachine"
        aspParam.SqlDbType = SqlDbType.VarChar

        ' Each '[', '%' and '_' is wrapped in brackets so it matches literally, and the result is
        ' enclosed in '%' so it matches anywhere: "a_b" becomes "%a[_]b%". '[' must be replaced
        ' first, or it would also escape the brackets the later replacements add. A Nothing
        ' argument throws at Replace.
        aspParam.Value = "%" & strLocalConfigMachine.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"

        Return aspParam


    End Function

    '''<summary>
    '''Get parameter 
    '''</summary>
    Friend Shared Function ParamLocalConfigKey(ByVal strLocalConfigKey As String) As SqlParameter

        Dim aspParam As New SqlParameter

        ' This name maps to the [LocalConfigKey] column in the WHERE builders.
        aspParam.ParameterName = "@LocalConfigKey"
        aspParam.SqlDbType = SqlDbType.VarChar

        aspParam.Value = strLocalConfigKey

        Return aspParam


    End Function

    '''<summary>
    '''Get parameter For Like Search
    '''</summary>
    Friend Shared Function LikeParamLocalConfigKey(ByVal strLocalConfigKey As String) As SqlParameter

        Dim aspParam As New SqlParameter

        aspParam.ParameterName = "@LocalConfigKey"
        aspParam.SqlDbType = SqlDbType.VarChar

        ' Escaping and wrapping are the same as in LikeParamLocalConfigMachine: "50%" becomes
        ' "%50[%]%", which matches keys containing the literal text "50%".
        aspParam.Value = "%" & strLocalConfigKey.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"

        Return aspParam


    End Function

    '''<summary>
    '''Get parameter 
    '''</summary>
    Friend Shared Function ParamLocalConfigValue(ByVal strLocalConfigValue As String) As SqlParameter

        Dim aspParam As New SqlParameter

        ' This name maps to the [LocalConfigValue] column. The value is passed unescaped, so it
        ' matches by equality in Fill and as a raw LIKE pattern in FillLike.
        aspParam.ParameterName = "@LocalConfigValue"
        aspParam.SqlDbType = SqlDbType.VarChar

        aspParam.Value = strLocalConfigValue

        Return aspParam


    End Function

    '''<summary>
    '''Get parameter For Like Search
    '''</summary>
    Friend Shared Function LikeParamLocalConfigValue(ByVal strLocalConfigValue As String) As SqlParameter

        Dim aspParam As New SqlParameter

        aspParam.ParameterName = "@LocalConfigValue"
        aspParam.SqlDbType = SqlDbType.VarChar

        ' Bracket escaping makes '[', '%' and '_' in the value match literally, and the outer '%'
        ' signs turn the search into a "contains" match.
        aspParam.Value = "%" & strLocalConfigValue.Replace("[", "[[]").Replace("%", "[%]").Replace("_", "[_]") & "%"

        Return aspParam


    End Function


End Class
