Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblEmployees


#Region "Select Methods"

#Region "1 Table Full Recordsets"

    ''' <summary>
    ''' The method fills a datatable of [tblEmployees] records
    ''' ordered by the supplied parameter. Returns a populated 
    ''' clsDttblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="strOrderBy">The ORDER BY clause.</param>
    ''' <returns>clsDttblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String) As clsDttblEmployees
        ' dt is assigned only after the connection opens, and every failure path throws. So the
        ' function never returns Nothing: it returns a filled table or raises an exception.
        Dim dt As clsDttblEmployees
        Try
            ' strOrderBy is placed as written after ORDER BY. It must be a non-empty column list
            ' in SQL syntax, such as "[LastName], [FirstName]" or "[EmployeeID] DESC". An empty
            ' string leaves "ORDER BY " with nothing after it, and the query fails.
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees] " _
            & "ORDER BY " & strOrderBy

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New clsDttblEmployees
                        ' The connection is already open, so Fill leaves it open. The Using blocks
                        ' close and dispose it even when Fill throws. Result columns are matched
                        ' to the table by name, so the names in the select list must stay in step
                        ' with the column names callers read.
                        da.Fill(dt)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            ' A thread abort is passed on as it is, not wrapped in an ApplicationException. This
            ' handler must stay ahead of the general Exception handler, or that handler would
            ' catch the abort first.
            Throw
        Catch ex As Exception
            ' Every other failure, including SQL errors and a bad ORDER BY text, is rethrown as an
            ' ApplicationException with the original kept as InnerException. Callers catch one
            ' exception type and read the inner one for the cause.
            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The method fills a datatable of [tblEmployees] records
    ''' that meet the supplied where parameters.
    ''' Returns a populated clsDttblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters that can be used
    ''' in the where clause where the parameter name begins with @.</param>
    ''' <returns>clsDttblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataTable(ParamArray aspParams() As SqlParameter) As clsDttblEmployees
        ' Without ORDER BY, SQL Server returns rows in no guaranteed order. Use GetDataTableSort
        ' when order matters.
        Dim dt As clsDttblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            Dim lstWhere As New List(Of String)
            ' Calling with no arguments gives an empty array, not Nothing. Passing Nothing
            ' explicitly makes For Each throw a NullReferenceException, which comes back wrapped
            ' in an ApplicationException.
            For Each par As SqlParameter In aspParams
                ' This check runs before any connection is opened, so a badly named parameter
                ' fails without touching the database. It is inside the Try, so the caller
                ' receives it wrapped by the general handler below, with that handler's prefix in
                ' front of this message.
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' The column name is the parameter name with the '@' removed, so each parameter
                ' must be named exactly after a column of [tblEmployees]. For example "@LastName"
                ' becomes "[LastName] = @LastName". Trim removes '@' from both ends, so "@State@"
                ' still maps to [State].
                lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                ' Filters are joined with AND, so a row must match every parameter. The parameters
                ' @LastName and @State give "WHERE [LastName] = @LastName AND [State] = @State".
                ' With no parameters the WHERE clause is left out and every row is returned.
                strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    ' A SqlParameter can belong to only one parameter collection, and it stays
                    ' attached after the command is disposed. Callers must pass new parameter
                    ' objects on each call. Reusing ones from an earlier call makes AddRange
                    ' throw, and that error comes back wrapped in an ApplicationException.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New clsDttblEmployees
                        da.Fill(dt)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The method fills a datatable of [tblEmployees] records
    ''' that meet the supplied where parameters.
    ''' Returns a populated clsDttblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters that can be used
    ''' in the where clause where the parameter name begins with @.</param>
    ''' <returns>clsDttblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDttblEmployees
        Dim dt As clsDttblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            Dim lstWhere As New List(Of String)
            ' Each parameter name must match a column of [tblEmployees], as in GetDataTable. A
            ' name without '@' is rejected before any connection is opened.
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' ORDER BY must be appended after the WHERE clause is added. Adding it earlier would
            ' put WHERE after ORDER BY, which is not valid SQL.
            strSQL &= " ORDER BY " & strOrderBy

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    ' The parameters join this command's collection, so the same objects cannot be
                    ' passed again on a later call.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New clsDttblEmployees
                        da.Fill(dt)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The method fills a datatable of [tblEmployees] records
    ''' that meet the supplied "LIKE" parameters where the parameter
    ''' is a string and = for non-string parameters.
    ''' Returns a populated clsDttblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters that can be used
    ''' in the where clause where the parameter name begins with @.</param>
    ''' <returns>clsDttblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataTableLike(ParamArray aspParams() As SqlParameter) As clsDttblEmployees
        ' The result has no ORDER BY, so row order is not guaranteed.
        Dim dt As clsDttblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            Dim lstWhere As New List(Of String)
            ' With no parameters, every row is returned, since the WHERE clause is left out.
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' The choice between LIKE and = depends on the runtime type of Value, not on the
                ' parameter's SqlDbType. A Nothing or DBNull value is not a String, so it gets
                ' "=", and under SQL Server's default null handling that matches no rows.
                If TypeOf par.Value Is String Then
                    ' Wildcards must be in the value itself, for example "Sm%" for names starting
                    ' with "Sm". Without them LIKE compares the whole value. A '%' or '_' in the
                    ' value is read as a wildcard, so matching it literally needs brackets, as in
                    ' "[_]".
                    lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
                Else
                    lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New clsDttblEmployees
                        da.Fill(dt)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The method fills a datatable of [tblEmployees] records
    ''' that meet the supplied "LIKE" parameters where the parameter
    ''' is a string and = for non-string parameters.
    ''' Returns a populated clsDttblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters that can be used
    ''' in the where clause where the parameter name begins with @.</param>
    ''' <returns>clsDttblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDttblEmployees
        Dim dt As clsDttblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            Dim lstWhere As New List(Of String)
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' String values use LIKE and all others use "=", so one call can mix partial and
                ' exact filters. "Sm%" for @LastName with an Integer for @EmployeeID gives
                ' "[LastName] LIKE @LastName AND [EmployeeID] = @EmployeeID".
                If TypeOf par.Value Is String Then
                    lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
                Else
                    lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' This must follow the WHERE clause, and strOrderBy must be a non-empty SQL column
            ' list.
            strSQL &= " ORDER BY " & strOrderBy

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    ' New parameter objects are needed on each call, since a parameter stays tied
                    ' to this command's collection.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New clsDttblEmployees
                        da.Fill(dt)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

#End Region

#Region "1 Table Single Record Datatables"

    ''' <summary>
    ''' The method fills a datatable of a single [tblEmployees] record
    ''' using the primary key field of [EmployeeID]. 
    ''' Returns a populated clsDttblEmployees containing the rerord.
    ''' </summary>
    ''' <returns>clsDttblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataTable(intEmployeeID As Integer) As clsDttblEmployees
        ' When no row has this EmployeeID, the result is an empty table, not Nothing. A caller
        ' must check Rows.Count before reading the first row.
        Dim dt As clsDttblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees] " _
            & "WHERE [EmployeeID] = @EmployeeID"

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    ' AddWithValue with an Integer sends the value as SQL int, matching the type
                    ' of intEmployeeID.
                    cmd.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New clsDttblEmployees
                        da.Fill(dt)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return dt
    End Function

    ''' <summary>
    ''' The method fills a datatable of a single [tblEmployees] record
    ''' using the primary key field of [EmployeeID]. 
    ''' Returns a populated clsDttblEmployees containing the rerord.
    ''' </summary>
    ''' <returns>clsDttblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataTableSort(strOrderBy As String, intEmployeeID As Integer) As clsDttblEmployees
        ' The filter is on the primary key, so at most one row comes back, and strOrderBy does not
        ' change which row is returned. It must still be valid SQL, or the query fails.
        Dim dt As clsDttblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees] " _
            & "WHERE [EmployeeID] = @EmployeeID " _
            & "ORDER BY " & strOrderBy

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    cmd.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
                    Using da As New SqlDataAdapter(cmd)
                        dt = New clsDttblEmployees
                        da.Fill(dt)
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataTable: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return dt
    End Function
#End Region

#Region "1 Table Full DataSets"

    ''' <summary>
    ''' The method fills a dataset of a all [tblEmployees] records
    ''' The TableName property is set to "tblEmployees".
    ''' Returns a populated clsDstblEmployees containing the rerord.
    ''' </summary>
    ''' <returns>clsDstblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataSet() As clsDstblEmployees
        ' Without ORDER BY, SQL Server returns rows in no guaranteed order. Use GetDataSetSort
        ' when order matters.
        Dim ds As clsDstblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            ' Each call opens its own connection from g_strConnectionString and closes it before
            ' returning, so no connection is held between calls.
            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New clsDstblEmployees
                        ' Fill puts the rows in the data set table named "tblEmployees". It
                        ' creates that table if the data set has none by that name, and otherwise
                        ' adds the rows to the existing one.
                        da.Fill(ds, "tblEmployees")
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' The method fills a dataset of a all [tblEmployees] records
    ''' The TableName property is set to "tblEmployees".
    ''' Returns a populated clsDstblEmployees containing the rerord.
    ''' </summary>
    ''' <returns>clsDstblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String) As clsDstblEmployees
        Dim ds As clsDstblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees] " _
            & "ORDER BY " & strOrderBy

            ' An empty or malformed strOrderBy makes the query fail here, and the error comes back
            ' wrapped in an ApplicationException.
            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New clsDstblEmployees
                        ' The rows go to the "tblEmployees" table of the data set, in the order
                        ' given by strOrderBy.
                        da.Fill(ds, "tblEmployees")
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' The method fills a dataset of a all [tblEmployees] records
    ''' that meet the supplied where parameters.
    ''' Returns a populated clsDstblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters that can be used
    ''' in the where clause where the parameter name begins with @.</param>
    ''' <returns>clsDstblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataSet(ParamArray aspParams() As SqlParameter) As clsDstblEmployees
        ' With no parameters, every row of the table is returned, in no guaranteed order.
        Dim ds As clsDstblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            ' Parameter names map to columns by removing '@', as in GetDataTable, and the filters
            ' are joined with AND.
            Dim lstWhere As New List(Of String)
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    ' Pass new parameter objects on each call, since each one stays tied to this
                    ' command's collection.
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New clsDstblEmployees
                        da.Fill(ds, "tblEmployees")
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' The method fills a dataset of a all [tblEmployees] records
    ''' that meet the supplied where parameters.
    ''' Returns a populated clsDstblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters that can be used
    ''' in the where clause where the parameter name begins with @.</param>
    ''' <returns>clsDstblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataSetSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDstblEmployees
        ' Each parameter name must match a column of [tblEmployees]. strOrderBy must be a
        ' non-empty SQL column list.
        Dim ds As clsDstblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            Dim lstWhere As New List(Of String)
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' ORDER BY must come after the WHERE clause, which is appended just above.
            strSQL &= " ORDER BY " & strOrderBy

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New clsDstblEmployees
                        da.Fill(ds, "tblEmployees")
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' The method fills a dataset of a all [tblEmployees] records
    ''' that meet the supplied "LIKE" parameters where the parameter
    ''' is a string and = for non-string parameters.
    ''' Returns a populated clsDstblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters that can be used
    ''' in the where clause where the parameter name begins with @.</param>
    ''' <returns>clsDstblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataSetLike(ParamArray aspParams() As SqlParameter) As clsDstblEmployees
        ' The result has no ORDER BY, so row order is not guaranteed.
        Dim ds As clsDstblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            Dim lstWhere As New List(Of String)
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' Only values whose runtime type is String use LIKE, and any wildcards must be in
                ' the value. A Nothing or DBNull value uses "=" and matches no rows.
                If TypeOf par.Value Is String Then
                    lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
                Else
                    lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New clsDstblEmployees
                        da.Fill(ds, "tblEmployees")
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

    ''' <summary>
    ''' The method fills a dataset of a all [tblEmployees] records
    ''' that meet the supplied "LIKE" parameters where the parameter
    ''' is a string and = for non-string parameters.
    ''' Returns a populated clsDstblEmployees containing the rerords.
    ''' </summary>
    ''' <param name="aspParams">An array of SqlParameters that can be used
    ''' in the where clause where the parameter name begins with @.</param>
    ''' <returns>clsDstblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, ParamArray aspParams() As SqlParameter) As clsDstblEmployees
        Dim ds As clsDstblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees]"

            Dim lstWhere As New List(Of String)
            For Each par As SqlParameter In aspParams
                If Not par.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & par.ParameterName)
                End If
                ' String values get LIKE and all others get "=", as in GetDataTableLikeSort.
                If TypeOf par.Value Is String Then
                    lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] LIKE " & par.ParameterName)
                Else
                    lstWhere.Add("[" & par.ParameterName.Trim("@"c) & "] = " & par.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lstWhere.ToArray(), " AND ")
            End If
            ' This must follow the WHERE clause. An empty strOrderBy leaves "ORDER BY " with
            ' nothing after it, and the query fails.
            strSQL &= " ORDER BY " & strOrderBy

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    cmd.Parameters.AddRange(aspParams)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New clsDstblEmployees
                        da.Fill(ds, "tblEmployees")
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return ds
    End Function

#End Region

#Region "1 Table Single Record DataSets"

    ''' <summary>
    ''' The method fills a dataset of a single [tblEmployees] record
    ''' using the primary key field of [EmployeeID]. 
    ''' The TableName property is set to "tblEmployees".
    ''' Returns a populated clsDstblEmployees containing the rerord.
    ''' </summary>
    ''' <returns>clsDstblEmployees</returns>
    ''' <remarks>This method, like all of the data access methods, opens 
    ''' its own connection using the global connection string.</remarks>
    Friend Shared Function GetDataSet(intEmployeeID As Integer) As clsDstblEmployees
        ' When no row has this EmployeeID, the "tblEmployees" table of the data set is left with
        ' no rows, and no exception is raised.
        Dim ds As clsDstblEmployees
        Try
            Dim strSQL As String =
                "SELECT " _
                & "[EmployeeID], " _
                & "[FirstName], " _
                & "[LastName], " _
                & "[Address], " _
                & "[Suburb], " _
                & "[Post_Code], " _
                & "[State], " _
                & "[Country], " _
                & "[DateOfBirth], " _
                & "[HomePhone], " _
                & "[WorkPhone], " _
                & "[MobilePhone], " _
                & "[Email], " _
                & "[UserName], " _
                & "[Password], " _
                & "[Master], " _
                & "[Logged], " _
                & "[SSMA_TimeStamp] " _
            & "FROM [tblEmployees] " _
            & "WHERE [EmployeeID] = @EmployeeID"

            Using conn As New SqlConnection(g_strConnectionString)
                conn.Open()
                Using cmd As New SqlCommand(strSQL, conn)
                    ' The value is sent as SQL int, the same as in the single-record GetDataTable.
                    cmd.Parameters.AddWithValue("@EmployeeID", intEmployeeID)
                    Using da As New SqlDataAdapter(cmd)
                        ds = New clsDstblEmployees
                        da.Fill(ds, "tblEmployees")
                    End Using
                End Using
                conn.Close()
            End Using
        Catch ex As System.Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblEmployees.GetDataSet: Error retrieving data from table ""tblEmployees"": " & ex.Message, ex)
        End Try
        Return ds
    End Function
#End Region

#End Region

End Class
