Partial Friend NotInheritable Class clsDbtblPalletStatus


    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY criteria, e.g. "[FieldName] ASC
    ''' </param>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDttblPalletStatus">clsDttblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' All parameters are related by an AND condition and evaluated for equality.
    ''' </remarks>
    Friend Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDttblPalletStatus
        ' Builds a SELECT from the parameter names, appends the caller's sort text and fills a new
        ' typed table. Every parameter is an equality test, so a string value containing % is
        ' matched as literal text, not as a pattern.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            ' Each parameter name without its @ is used as the column name. Callers must therefore
            ' name parameters after columns: "@PalletStatus" filters [PalletStatus].
            For Each spParam As SqlClient.SqlParameter In aspParams
                ' A name without a leading @ is rejected before any SQL is built. The outer Catch
                ' then wraps this exception like any other failure.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Trim removes @ from both ends of the name. Example: "@PalletStatus" yields
                ' "[PalletStatus] = @PalletStatus".
                aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the WHERE clause is left out and every row of the table is
            ' returned.
            If aColumns.Count > 0 Then
                ' Example with two parameters: " WHERE [PalletStatus] = @PalletStatus AND
                ' [PalletstatusDescription] = @PalletstatusDescription".
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            ' The sort text is appended exactly as given, after the WHERE clause. It must be a
            ' complete sort list such as "[PalletStatus] ASC". An empty string leaves a bare ORDER
            ' BY and the query fails.
            strSelect &= " ORDER BY " & strOrderBy

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                ' The caller's SqlParameter objects become members of this command's collection. A
                ' parameter that already belongs to another command's collection is rejected here.
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    ' A new table is created on every call, so rows never build up across calls.
                    GetDataTableSort = New clsDttblPalletStatus
                    ' Fill opens the connection if it is closed and closes it again afterwards. A
                    ' connection that is already open is left open.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so it is not wrapped in ApplicationException.
            Throw
        Catch exp As Exception
            ' Any other failure, including the missing-@ check, is wrapped with the table name in
            ' the message and the original kept as InnerException.
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDttblPalletStatus">clsDttblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' All parameters are related by an AND condition and string parameters must have a leading '%'.
    ''' </remarks>
    Friend Shared Function GetDataTableLike( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDttblPalletStatus
        ' Same filter building as GetDataTableSort, but string values are compared with LIKE and
        ' no ORDER BY is added. Row order is therefore not fixed.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' Only values whose runtime type is String use LIKE. The caller supplies any
                ' wildcards: "Froz%" matches every value starting with "Froz". Without a wildcard,
                ' LIKE behaves as an exact match.
                If TypeOf spParam.Value Is String Then
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    ' Numbers, DBNull and an unset value all take the equality branch.
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aColumns.Count > 0 Then
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataTableLike = New clsDttblPalletStatus
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY criteria, e.g. "[FieldName] ASC
    ''' </param>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDttblPalletStatus">clsDttblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Friend Shared Function GetDataTableLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDttblPalletStatus
        ' Combines the LIKE rule for string values with the caller's sort text. The same parameter
        ' naming and @ rules apply.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aColumns.Count > 0 Then
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            ' ORDER BY must follow the WHERE clause, so it is appended only after all filters are
            ' joined.
            strSelect &= " ORDER BY " & strOrderBy

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataTableLikeSort = New clsDttblPalletStatus
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function



    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="intPalletStatus">
    ''' Field [PalletStatus].
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDttblPalletStatus">clsDttblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' All parameters are related by an AND condition and evaluated for equality.
    ''' </remarks>
    Friend Shared Function GetDataTable( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intPalletStatus As Integer _
            ) As clsDttblPalletStatus

        ' Lookup by one status code. If no row has this code, the result is an empty table, not
        ' Nothing.
        Try
            'set the select command
            Dim strSelect As String = _
                "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] " & _
                "WHERE [PalletStatus] = @PalletStatus"

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                'add select command parameters
                scmCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataTable = New clsDttblPalletStatus
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY criteria, e.g. "[FieldName] ASC
    ''' </param>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="intPalletStatus">
    ''' Field [PalletStatus].
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDttblPalletStatus">clsDttblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' All parameters are related by an AND condition and evaluated for equality.
    ''' </remarks>
    Friend Shared Function GetDataTableSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal intPalletStatus As Integer _
        ) As clsDttblPalletStatus

        ' Same code filter as GetDataTable, followed by the caller's sort text appended exactly as
        ' given.
        Try
            'set the select command
            Dim strSelect As String = _
                "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] " & _
                "WHERE [PalletStatus] = @PalletStatus" _
                & " ORDER BY " & strOrderBy

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                'add select command parameters
                scmCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataTableSort = New clsDttblPalletStatus
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataTable: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection _
            ) As clsDstblPalletStatus

        ' No filter: every row is loaded into a new typed data set.
        Try
            'set the select command
            Dim strSelect As String = _
                "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataSet = New clsDstblPalletStatus
                    ' Rows go into the table named "tblPalletStatus". If the data set has no table
                    ' by that name, Fill adds a new untyped one instead.
                    sdaAdapter.Fill(GetDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY criteria, e.g. "[FieldName] ASC
    ''' </param>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Friend Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection _
        ) As clsDstblPalletStatus

        ' Whole table, sorted by the caller's text. An empty sort string makes the statement
        ' invalid.
        Try
            'set the select command
            Dim strSelect As String = _
                "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]" _
                & " ORDER BY " & strOrderBy

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataSetSort = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetDataSetSort, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' All parameters are related by an AND condition and evaluated for equality.
    ''' </remarks>
    Friend Shared Function GetDataSet( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDstblPalletStatus

        ' Equality filters built from the parameter names, as in GetDataTableSort, but the result
        ' is a data set.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            ' Calling with no arguments gives an empty array and no WHERE. Passing Nothing
            ' explicitly makes the loop throw, and that surfaces as ApplicationException.
            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aColumns.Count > 0 Then
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataSet = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY criteria, e.g. "[FieldName] ASC
    ''' </param>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' All parameters are related by an AND condition and evaluated for equality.
    ''' </remarks>
    Friend Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDstblPalletStatus

        ' Equality filters plus sort text, loaded into a data set. The sort must come last, after
        ' any WHERE clause.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aColumns.Count > 0 Then
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            strSelect &= " ORDER BY " & strOrderBy

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataSetSort = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetDataSetSort, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' To specify a string parameter use a single leading '%'.
    ''' </remarks>
    Friend Shared Function GetDataSetLike( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDstblPalletStatus

        ' String values are matched with LIKE and other values with equality. The result goes into
        ' the data set's "tblPalletStatus" table.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The branch is chosen by the value's runtime type, not by SqlDbType. A string
                ' held in a parameter typed as a number still gets LIKE.
                If TypeOf spParam.Value Is String Then
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aColumns.Count > 0 Then
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataSetLike = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetDataSetLike, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY criteria, e.g. "[FieldName] ASC
    ''' </param>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' To specify a string parameter use a single leading '%'.
    ''' </remarks>
    Friend Shared Function GetDataSetLikeSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDstblPalletStatus

        ' LIKE filtering for strings, equality for the rest, then the caller's sort text. The
        ' result is a data set.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aColumns.Count > 0 Then
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            strSelect &= " ORDER BY " & strOrderBy

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataSetLikeSort = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetDataSetLikeSort, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function


    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="intPalletStatus">
    ''' Field [PalletStatus].
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Friend Shared Function GetDataSet( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intPalletStatus As Integer _
            ) As clsDstblPalletStatus

        ' Lookup by one status code into a data set. The data set table is empty when no row has
        ' this code.
        Try
            'set the select command
            Dim strSelect As String = _
                "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] " & _
                "WHERE [PalletStatus] = @PalletStatus"

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                'add select command parameters
                scmCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataSet = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetDataSet, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="strOrderBy">
    ''' SQL ORDER BY criteria, e.g. "[FieldName] ASC
    ''' </param>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="intPalletStatus">
    ''' Field [PalletStatus].
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Friend Shared Function GetDataSetSort( _
        ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal intPalletStatus As Integer _
        ) As clsDstblPalletStatus

        ' Same code filter as the integer GetDataSet with the caller's sort text appended.
        Try
            'set the select command
            Dim strSelect As String = _
                "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] " & _
                "WHERE [PalletStatus] = @PalletStatus" _
                & " ORDER BY " & strOrderBy

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                'add select command parameters
                scmCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetDataSetSort = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetDataSetSort, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataSet: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function


    ''' <summary>
    ''' Get data from table tblPalletStatus.  (Same as GetDataSet but provided to match potential generic code usage.)
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="intPalletStatus">
    ''' Field [PalletStatus].
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' </remarks>
    Friend Shared Function GetRecord( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal intPalletStatus As Integer _
            ) As clsDstblPalletStatus

        ' Same query and result as the integer GetDataSet. The result is a data set, not a row,
        ' and may hold zero rows.
        Try
            'set the select command
            Dim strSelect As String = _
                "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus] " & _
                "WHERE [PalletStatus] = @PalletStatus"

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                'add select command parameters
                scmCommand.Parameters.AddWithValue("@PalletStatus", intPalletStatus)

                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetRecord = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetRecord, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.  (Same as GetDataSet but provided to match potential generic code usage.)
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' All parameters are related by an AND condition and evaluated for equality.
    ''' </remarks>
    Friend Shared Function GetRecord( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDstblPalletStatus

        ' Same as the parameter-array GetDataSet: equality filters joined with AND, no sort.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
            Next
            If aColumns.Count > 0 Then
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetRecord = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetRecord, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.  (Same as GetDataSet but provided to match potential generic code usage.)
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="aspParams">
    ''' Variable length SqlParameter array.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDstblPalletStatus">clsDstblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' To specify a string parameter use a single leading '%'.
    ''' </remarks>
    Friend Shared Function GetRecordLike( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDstblPalletStatus

        ' Same as GetDataSetLike: LIKE for string values, equality for the rest, no sort.
        Try
            Dim strSelect As String
            Dim aColumns As New List(Of String)
            strSelect = "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"


            For Each spParam As SqlClient.SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] LIKE " & spParam.ParameterName)
                Else
                    aColumns.Add("[" & spParam.ParameterName.Trim("@"c) & "] = " & spParam.ParameterName)
                End If
            Next
            If aColumns.Count > 0 Then
                strSelect &= " WHERE " & Join(aColumns.ToArray, " AND ")
            End If

            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection)
                scmCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)
                    GetRecordLike = New clsDstblPalletStatus
                    sdaAdapter.Fill(GetRecordLike, "tblPalletStatus")
                End Using
            End Using
        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetRecord: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

    End Function

    ''' <summary>
    ''' Get data from table tblPalletStatus.
    ''' </summary>
    ''' <param name="scConnection">
    ''' Sql Connection.
    ''' </param>
    ''' <param name="stTransaction">
    ''' Sql Transaction.
    ''' </param>
    ''' <returns>
    ''' Instance of <see cref="clsDrtblPalletStatus">clsDrtblPalletStatus</see> with loaded data.
    ''' </returns>
    ''' <remarks>
    ''' This function is used in situations where the calling procedure requires a return
    ''' data row. It is intended to be called within the en bloc action of a database 
    ''' transaction. To avoid deadlocks it always expects that the referencing database
    ''' transaction object will be passed in inclusive Sql Connection object.
    ''' </remarks>
    Friend Shared Function GetDataRow( _
            ByVal scConnection As SqlClient.SqlConnection, _
            ByVal stTransaction As SqlClient.SqlTransaction _
            ) As clsDrtblPalletStatus

        ' Stays Nothing when the table has no rows, so callers must check it before use.
        Dim drReturn As clsDrtblPalletStatus = Nothing

        ' Reads the whole table with no WHERE clause and returns only the first row. Any other
        ' rows are discarded.
        Try
            'set the select command
            Dim strSelect As String = _
                "SELECT [PalletStatus], [PalletstatusDescription] FROM [tblPalletStatus]"

            ' The transaction is given to the command because SqlClient refuses to run a command
            ' on a connection with a pending local transaction unless the command is enlisted in
            ' it.
            Using scmCommand As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scmCommand)

                    Using dtReturnTable As New clsDttblPalletStatus
                        sdaAdapter.Fill(dtReturnTable)
                        ' There is no ORDER BY, so which row comes first is decided by the server.
                        If dtReturnTable.Rows.Count > 0 Then
                            drReturn = dtReturnTable.Rows(0)
                        End If
                    End Using
                End Using
            End Using

        Catch exp As Threading.ThreadAbortException
            Throw
        Catch exp As Exception
            Throw New ApplicationException("clsDbtblPalletStatus.GetDataRow: Error retrieving data from table ""tblPalletStatus"": " & exp.Message, exp)
        End Try

        ' Nothing here means the table had no rows. Failures throw instead of returning Nothing.
        Return drReturn

    End Function

End Class
