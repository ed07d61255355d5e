Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPalletStatus

#Region " Methods "

#Region " GetDataSet Methods "

    'Retrieves records from [tblPalletStatus], with WHERE clause built from the parameters but no ORDER BY clause
    Friend Shared Function GetDataSet(ParamArray aspParams As SqlParameter()) As clsDstblPalletStatus

        ' Each parameter names its column and also stays in the SQL as the placeholder, so
        ' "@PalletStatus" becomes "[PalletStatus] = @PalletStatus". Parameter names must therefore
        ' match column names. Several parameters are joined with AND, for example "[PalletStatus]
        ' = @PalletStatus AND [PalletstatusDescription] = @PalletstatusDescription". An empty
        ' array leaves out the WHERE clause and returns every row.
        Try

            ' The "@" check below matters because a name without it would appear in the SQL as a
            ' bare column. "PalletStatus" would give "[PalletStatus] = PalletStatus", which
            ' compares the column with itself. The ApplicationException it throws is caught by the
            ' handler at the end and wrapped again, so the message gains the method prefix.
            Dim strSQL As String
            ' Trim("@"c) strips every leading and trailing "@", so "@@PalletStatus" still maps to
            ' [PalletStatus], while the placeholder keeps both characters.
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                ' A SqlParameter can belong to only one parameter collection at a time. Once the
                ' command below adds these objects, passing the same objects to another call
                ' raises ArgumentException, which the handler wraps. Build new parameters for each
                ' call.
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Assign the parameter values
                    scCommand.Parameters.AddRange(aspParams)

                    'Retrieve the records into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        ' The result is created just before Fill, so a failure never hands back a
                        ' half-filled set: the handler throws instead of returning.
                        GetDataSet = New clsDstblPalletStatus
                        ' The table name picks which table of the typed data set receives the
                        ' rows. A name the set does not contain would make Fill add a new untyped
                        ' table and leave the typed one empty. When no row matches, the table is
                        ' simply left empty and nothing is thrown.
                        sdaAdapter.Fill(GetDataSet, "tblPalletStatus")
                    End Using
                End Using

                ' This line is skipped when Fill throws, and End Using still closes the connection
                ' in that case.
                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            ' Rethrown as it is, so that an aborting thread is not reported as a data retrieval
            ' error by the general handler below.
            Throw

        Catch ex As Exception
            ' Every other failure surfaces as ApplicationException with the original exception as
            ' InnerException. This includes an unknown column, a missing "@" or a type mismatch.
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try

    End Function

    'Retrieves records from [tblPalletStatus], with WHERE clause built from the parameters and ORDER BY clause
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ParamArray aspParams As SqlParameter()) As clsDstblPalletStatus

        ' The filter rules are the same as in GetDataSet. strOrderBy is appended as given after
        ' ORDER BY, so it must be a complete sort list such as "[PalletstatusDescription] DESC".
        ' An empty string leaves "ORDER BY " with nothing after it, which SQL Server rejects.
        ' Calling with only a sort string picks this overload, not the key overload, and returns
        ' the whole table sorted.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)

            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Add ORDER BY clause
            strSQL &= " ORDER BY " & strOrderBy

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Assign the parameter values
                    scCommand.Parameters.AddRange(aspParams)

                    'Retrieve the records into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetSort = New clsDstblPalletStatus
                        sdaAdapter.Fill(GetDataSetSort, "tblPalletStatus")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try

    End Function

    'Retrieves records from [tblPalletStatus], with LIKE condition in WHERE clause but no ORDER BY clause
    Friend Shared Function GetDataSetLike(ParamArray aspParams As SqlParameter()) As clsDstblPalletStatus

        ' A parameter whose Value is a String is compared with LIKE, so the caller supplies the
        ' wildcards. For example, "@PalletstatusDescription" set to "Froz%" matches every
        ' description starting with "Froz". Without "%", LIKE acts as an equality test, but "_"
        ' and "[" in the value are still pattern characters. The choice follows the runtime type
        ' of Value, not DbType, so an Integer or DBNull value gets "=" instead. "= NULL" matches
        ' no rows under the default ANSI_NULLS setting.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                If TypeOf spParam.Value Is String Then
                    'This is a string parameter, so should use the LIKE comparison
                    lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    'This is not a string, so LIKE could not be used
                    lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Assign the parameter values
                    scCommand.Parameters.AddRange(aspParams)

                    'Retrieve the records into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetLike = New clsDstblPalletStatus
                        sdaAdapter.Fill(GetDataSetLike, "tblPalletStatus")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try

    End Function

    'Retrieves records from [tblPalletStatus], with LIKE condition in WHERE clause and ORDER BY clause
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ParamArray aspParams As SqlParameter()) As clsDstblPalletStatus

        ' This combines the LIKE rules of GetDataSetLike with the ORDER BY of GetDataSetSort,
        ' where strOrderBy is appended as given.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                If TypeOf spParam.Value Is String Then
                    'This is a string parameter, so should use the LIKE comparison
                    lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    'This is not a string, so LIKE could not be used
                    lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Add ORDER BY clause
            strSQL &= " ORDER BY " & strOrderBy

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Assign the parameter values
                    scCommand.Parameters.AddRange(aspParams)

                    'Retrieve the records into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetLikeSort = New clsDstblPalletStatus
                        sdaAdapter.Fill(GetDataSetLikeSort, "tblPalletStatus")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try

    End Function

    'Retrieves a single record from [tblPalletStatus], with a query which accepts Primary Key as parameters
    Friend Shared Function GetDataSet(ByVal intPalletStatus As Integer) As clsDstblPalletStatus

        ' Key lookup: AddWithValue infers an Int parameter from the Integer argument. Passing an
        ' Integer selects this overload rather than the SqlParameter one. The set holds the
        ' matching row, or an empty table when the key does not exist.
        Try

            'Create the SQL statement
            Dim strSQL As String = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus] " &
                "WHERE [PalletStatus] = @PalletStatus"

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                    'Retrieve the record into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSet = New clsDstblPalletStatus
                        sdaAdapter.Fill(GetDataSet, "tblPalletStatus")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try
    End Function

    ''' <summary>
    ''' Filters on a single key value, so the ORDER BY only orders the rows that share that
    ''' PalletStatus. strOrderBy is inserted as given, and an empty string leaves an incomplete
    ''' statement that fails when it runs.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal intPalletStatus As Integer) As clsDstblPalletStatus

        Try

            'Create the SQL statement
            Dim strSQL As String = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus] " &
                "WHERE [PalletStatus] = @PalletStatus " &
                "ORDER BY " & strOrderBy

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                    'Retrieve the record into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetDataSetSort = New clsDstblPalletStatus
                        sdaAdapter.Fill(GetDataSetSort, "tblPalletStatus")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try
    End Function

#End Region 'GetDataset Methods

#Region " GetRecord Methods "

    'Retrieves a single record from [tblPalletStatus],
    '  with a query which accepts Primary Key as parameters,
    Friend Shared Function GetRecord(ByVal intPalletStatus As Integer) As clsDstblPalletStatus

        ' Same query and result as GetDataSet(Integer); only the prefix of the error message
        ' differs.
        Try

            'Create the SQL statement
            Dim strSQL As String = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus] " &
                "WHERE [PalletStatus] = @PalletStatus"

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                    'Retrieve the record into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecord = New clsDstblPalletStatus
                        sdaAdapter.Fill(GetRecord, "tblPalletStatus")

                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try
    End Function

    'Retrieves records from [tblPalletStatus], with WHERE clause built from the parameters but no ORDER BY clause
    Friend Shared Function GetRecord(ParamArray aspParams As SqlParameter()) As clsDstblPalletStatus

        ' Returns every row that matches the "=" conditions, not just one. With no parameters the
        ' whole table comes back.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Assign the parameter values
                    scCommand.Parameters.AddRange(aspParams)

                    'Retrieve the records into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecord = New clsDstblPalletStatus
                        sdaAdapter.Fill(GetRecord, "tblPalletStatus")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try

    End Function

    'Retrieves records from [tblPalletStatus], with LIKE condition in WHERE clause but no ORDER BY clause
    Friend Shared Function GetRecordLike(ParamArray aspParams As SqlParameter()) As clsDstblPalletStatus

        ' Same LIKE and "=" rules as GetDataSetLike, and every matching row is returned.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                If TypeOf spParam.Value Is String Then
                    'This is a string parameter, so should use the LIKE comparison
                    lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    'This is not a string, so LIKE could not be used
                    lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Connect to the database
            Using scConnection As New SqlClient.SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()

                'Now setup the command
                Using scCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                    'Assign the parameter values
                    scCommand.Parameters.AddRange(aspParams)

                    'Retrieve the records into a DataSet
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        GetRecordLike = New clsDstblPalletStatus
                        sdaAdapter.Fill(GetRecordLike, "tblPalletStatus")
                    End Using
                End Using

                scConnection.Close()
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try

    End Function

#End Region

#Region " GetDataRow Methods "

    'Retrieves a single record from [tblPalletStatus], with no WHERE or ORDER BY clauses
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection) As clsDbtblPalletStatus.clsDrtblPalletStatus

        ' The result stays Nothing when no row comes back. The connection belongs to the caller
        ' and is neither opened nor disposed here. Fill opens a closed connection for the query
        ' and closes it again, while an open one is left open. With no WHERE or ORDER BY, which
        ' row comes first is up to the server.
        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                    'Retrieve the record into a DataTable
                    Using SelectDataTable As New clsDbtblPalletStatus.clsDttblPalletStatus
                        ' The DirectCast below relies on this typed table creating
                        ' clsDrtblPalletStatus rows. Any other row type raises
                        ' InvalidCastException, which the handler wraps.
                        sdaAdapter.Fill(SelectDataTable)

                        'Check to ensure that a record was retrieved
                        If SelectDataTable.Rows.Count > 0 Then _
                            GetDataRow = DirectCast(SelectDataTable.Rows(0), clsDbtblPalletStatus.clsDrtblPalletStatus)
                    End Using
                End Using
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataRow: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try
    End Function

    'Retrieves a single record from [tblPalletStatus], with WHERE clause built from the parameters but no ORDER BY clause
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblPalletStatus.clsDrtblPalletStatus

        ' Same parameter rules as GetDataSet, on the caller's connection. Of several matches only
        ' the first the server returns is kept, and without ORDER BY that choice is not fixed.
        GetDataRow = Nothing
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Now setup the command
            Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Assign the parameter values
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                    'Retrieve the record into a DataTable
                    Using SelectDataTable As New clsDbtblPalletStatus.clsDttblPalletStatus
                        sdaAdapter.Fill(SelectDataTable)

                        'Check to ensure that a record was retrieved
                        If SelectDataTable.Rows.Count > 0 Then _
                            GetDataRow = DirectCast(SelectDataTable.Rows(0), clsDbtblPalletStatus.clsDrtblPalletStatus)
                    End Using
                End Using
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataRow: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Function

    'Retrieves a single record from [tblPalletStatus], with LIKE condition in WHERE clause but no ORDER BY clause
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblPalletStatus.clsDrtblPalletStatus

        ' LIKE rules as in GetDataSetLike. A pattern that matches several rows yields just the
        ' first the server returns, or Nothing when none match.
        GetDataRowLike = Nothing
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                If TypeOf spParam.Value Is String Then
                    'This is a string parameter, so should use the LIKE comparison
                    lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    'This is not a string, so LIKE could not be used
                    lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Now setup the command
            Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Assign the parameter values
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                    'Retrieve the record into a DataTable
                    Using SelectDataTable As New clsDbtblPalletStatus.clsDttblPalletStatus
                        sdaAdapter.Fill(SelectDataTable)

                        'Check to ensure that a record was retrieved
                        If SelectDataTable.Rows.Count > 0 Then _
                            GetDataRowLike = DirectCast(SelectDataTable.Rows(0), clsDbtblPalletStatus.clsDrtblPalletStatus)
                    End Using
                End Using
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataRow: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)
        End Try

    End Function

    'Retrieves a single row from [tblPalletStatus], with a query which accepts Primary Key as parameters
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, ByVal intPalletStatus As Integer) As clsDbtblPalletStatus.clsDrtblPalletStatus

        ' Key lookup on the caller's connection; the result is Nothing when the key does not
        ' exist.
        GetDataRow = Nothing
        Try
            Dim strSQL As String = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus] " &
                "WHERE [PalletStatus] = @PalletStatus"

            Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                cmdSelect.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                    'Retrieve the record into a DataTable
                    Using SelectDataTable As New clsDbtblPalletStatus.clsDttblPalletStatus
                        sdaAdapter.Fill(SelectDataTable)

                        'Check to ensure that a record was retrieved
                        If SelectDataTable.Rows.Count > 0 Then _
                            GetDataRow = DirectCast(SelectDataTable.Rows(0), clsDbtblPalletStatus.clsDrtblPalletStatus)
                    End Using
                End Using
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataRow: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)
        End Try
    End Function

#End Region 'GetDataRow methods

#Region " GetDataTable Methods "

    'Retrieves all records from [tblPalletStatus] table, with no WHERE or ORDER BY clauses
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDbtblPalletStatus.clsDttblPalletStatus

        ' The caller owns both the connection and the returned table. Fill opens and closes the
        ' connection itself only when it is passed in closed.
        Try

            Dim strSQL As String = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Now setup the command
            Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                    ' The table is assigned before Fill; if Fill throws, the handler raises
                    ' instead of returning it.
                    GetDataTable = New clsDbtblPalletStatus.clsDttblPalletStatus
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try
    End Function

    'Retrieves all records from [tblPalletStatus], with no WHERE clause but including ORDER BY clause
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDbtblPalletStatus.clsDttblPalletStatus

        ' strOrderBy comes before the connection in this signature and is appended as given. An
        ' empty string makes the statement fail when it runs.
        Try

            Dim strSQL As String = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus] " &
                "ORDER BY " & strOrderBy

            'Now setup the command
            Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                    GetDataTableSort = New clsDbtblPalletStatus.clsDttblPalletStatus
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try
    End Function

    'Retrieves all records from [tblPalletStatus], with no ORDER BY clause
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams As SqlParameter()) As clsDbtblPalletStatus.clsDttblPalletStatus

        ' The parameters filter rows with "=", following the same rules as GetDataSet. An empty
        ' array returns the whole table, and the caller owns both the connection and the returned
        ' table.
        Try

            Dim strSQL As String
            Dim spParam As SqlParameter
            Dim lstWHERE As New List(Of String)

            'Create the SQL statement
            strSQL = "SELECT [PalletStatus], [PalletstatusDescription] " &
                "FROM [tblPalletStatus]"

            'Loop through the collection of parameters provided, and generate the WHERE clause
            For Each spParam In aspParams
                'Ensure that the parameter name provided is prefixed with an @ symbol
                If spParam.ParameterName.StartsWith("@") = False Then _
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)

                'Add the condition into the WHERE clause
                lstWHERE.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next

            'If there are conditions for the WHERE clause, then add them
            If lstWHERE.Count > 0 Then _
                strSQL &= " WHERE " & String.Join(" AND ", lstWHERE.ToArray)

            'Now setup the command
            Using cmdSelect As New SqlClient.SqlCommand(strSQL, scConnection)
                'Assign the parameter values
                cmdSelect.Parameters.AddRange(aspParams)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(cmdSelect)
                    'Retrieve the records into a DataTable
                    GetDataTable = New clsDbtblPalletStatus.clsDttblPalletStatus
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using

        Catch err As System.Threading.ThreadAbortException
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " & ex.Message, ex)

        End Try
    End Function

#End Region 'GetDataTable Methods

#End Region 'Methods

End Class
