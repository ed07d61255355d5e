' Builds and runs SELECT queries over the four columns of tblProduct through ADO.NET, returning
' rows either in a clsDttblProduct or in the "tblProduct" table of a clsDstblProduct. Callers pass
' a SqlConnection plus either a ProductID key or a list of SqlParameters whose names, minus '@',
' become column names in an AND-joined WHERE clause; the Like variants switch string-valued
' parameters to LIKE. Sort variants append an ORDER BY produced by BuildOrderBy, which accepts
' only the four known columns and ASC or DESC. Each query method creates and disposes its own
' command and adapter, keeps no shared state, and rethrows any failure other than a thread abort
' as an ApplicationException carrying the original as its inner exception.
Partial Friend NotInheritable Class clsDbtblProduct

    ''' <summary>
    ''' Turns a caller's comma-separated sort list into an ORDER BY body that names only the four
    ''' columns of tblProduct, so the result can be concatenated into SQL text rather than passed as
    ''' a parameter. For "productdescription desc, [ProductID]" it returns "[ProductDescription]
    ''' DESC, [ProductID]": each item is split on whitespace, optional brackets are removed, the
    ''' column is matched case-insensitively and rewritten in its canonical spelling, and the
    ''' direction is upper-cased. Any unknown column, unknown direction or extra token throws
    ''' ApplicationException.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        ' The whitelist of sortable names; a column added to the SELECT lists below can only be
        ' sorted on once it is added here too.
        Dim astrColumns() As String = {"ProductID", "ProductDescription", "ProductFrozen", "SSMA_TimeStamp"}
        Dim listOrder As New List(Of String)
        ' Only Nothing is rejected here; an empty string is not, but it splits into one empty item
        ' and then fails the length check below with "Invalid sort expression".
        If strOrderBy Is Nothing Then Throw New ApplicationException("Sort expression missing.")
        For Each strItem As String In strOrderBy.Split(","c)
            ' Tab, CR and LF count as separators as well as spaces, and RemoveEmptyEntries drops
            ' runs of them, so "ProductID   DESC" yields two parts. A trailing comma, as in
            ' "ProductID,", leaves an empty item that yields zero parts.
            Dim astrParts() As String = strItem.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            ' One part is a bare column, which the server sorts ascending by default; two parts
            ' are column and direction; zero parts, or three or more such as "ProductID DESC X",
            ' are rejected.
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then Throw New ApplicationException( _
                "Invalid sort expression: " & strOrderBy)
            Dim strColumn As String = astrParts(0)
            ' Accepts a bracketed name like "[ProductID]". The length must exceed 2, so "[]" is
            ' left as is and then fails the column match.
            If strColumn.Length > 2 AndAlso strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") Then _
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            Dim strMatch As String = Nothing
            ' The loop checks all four names without stopping early; the names differ even
            ' ignoring case, so at most one can match.
            For Each strName As String In astrColumns
                If String.Equals(strName, strColumn, StringComparison.OrdinalIgnoreCase) Then strMatch = strName
            Next
            ' The message quotes the token as the caller wrote it, brackets included.
            If strMatch Is Nothing Then Throw New ApplicationException( _
                "Invalid sort column: " & astrParts(0))
            ' The output uses the whitelist's spelling rather than the caller's text, so only
            ' known identifiers reach the SQL.
            Dim strEntry As String = "[" & strMatch & "]"
            If astrParts.Length = 2 Then
                ' ToUpperInvariant lets "desc" or "Desc" through and normalises them to DESC
                ' before the check.
                Dim strDirection As String = astrParts(1).ToUpperInvariant()
                If strDirection <> "ASC" AndAlso strDirection <> "DESC" Then Throw New ApplicationException( _
                    "Invalid sort direction: " & astrParts(1))
                strEntry = strEntry & " " & strDirection
            End If
            listOrder.Add(strEntry)
        Next
        ' With a single item the join adds no separator, so "productid asc" returns just
        ' "[ProductID] ASC".
        Return Join(listOrder.ToArray, ", ")
    End Function

#Region "Table Data Retrievers"

#Region "Get All Records as a DataTable"

    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            ' With an empty ParamArray the loop does nothing, no WHERE clause is added and
            ' AddRange below adds nothing.
            For Each spParam In aspParams
                ' The '@' prefix is needed both for the placeholder in the SQL to match the
                ' parameter and for the column name to be extracted; this exception is thrown
                ' inside the Try and so reaches the caller wrapped by the outer catch.
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' Trim removes '@' from both ends, so "@ProductID" gives "[ProductID]". The
                ' conditions are joined with AND, so two parameters give "WHERE [ProductID] =
                ' @ProductID AND [ProductFrozen] = @ProductFrozen".
                listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            ' Using disposes the command and adapter when the block ends, also on exceptions; the
            ' connection itself is not disposed here and stays with the caller.
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                ' The same parameter objects are attached to the command, so their values travel
                ' separately from the SQL text and line up with the placeholders written into the
                ' WHERE clause.
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    ' Assigning to the function name sets the return value; if Fill throws, the
                    ' catch rethrows, so a caller never receives a partly filled table.
                    GetDataTable = New clsDttblProduct
                    ' Fill opens the connection itself if it is closed and closes it again
                    ' afterwards; an already open connection is left open.
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged rather than wrapped, so it keeps its type for
            ' code further up the stack.
            Throw
        Catch ex As Exception
            ' All other failures, including the ApplicationExceptions raised above for bad
            ' parameter names, are wrapped with the table name and the original message, and the
            ' original is kept as InnerException.
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Same equality filtering as the parameter-list GetDataTable, followed by an ORDER BY from
    ''' BuildOrderBy. strOrderBy comes first because a ParamArray must be the last parameter in the
    ''' signature.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            ' ORDER BY is appended after WHERE, as SQL requires; BuildOrderBy runs before any
            ' database work, so a bad sort string fails without a query being sent and is wrapped
            ' by the catch below.
            strSQL = String.Concat(strSQL, " ORDER BY ", BuildOrderBy(strOrderBy))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataTableSort = New clsDttblProduct
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                ' The choice rests on the runtime type of Value: an Integer or Boolean gets "=",
                ' and a DBNull or Nothing value, not being a String, also gets "=".
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataTableLike = New clsDttblProduct
                    da.Fill(GetDataTableLike)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Combines the LIKE filtering of GetDataTableLike with the validated ORDER BY of
    ''' GetDataTableSort, in that order in the SQL.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            strSQL = String.Concat(strSQL, " ORDER BY ", BuildOrderBy(strOrderBy))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataTableLikeSort = New clsDttblProduct
                    da.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#Region "Get All Records by Key as a DataTable"

    ''' <summary>
    ''' Key overload: fetches the rows whose ProductID equals intProductID, and the table comes back
    ''' empty rather than Nothing when none match. Passing an Integer selects this overload instead
    ''' of the ParamArray one.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, ByVal intProductID As Integer) As clsDttblProduct
        Try
            ' The SQL can be a constant because the only variable part is the @ProductID
            ' parameter.
            Const strSQL As String = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]" & _
                " WHERE [ProductID] = @ProductID"
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Integer argument, giving an int
                ' parameter.
                cmd.Parameters.AddWithValue("@ProductID", intProductID)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataTable = New clsDttblProduct
                    da.Fill(GetDataTable)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with a validated sort; the constant ends with " ORDER BY " so that its trailing
    ''' space separates the keyword from the first column that BuildOrderBy appends.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal intProductID As Integer) As clsDttblProduct
        Try
            Const strSQLSort As String = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]" & _
                " WHERE [ProductID] = @ProductID" & _
                " ORDER BY "
            Dim strSQL As String = strSQLSort & BuildOrderBy(strOrderBy)
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@ProductID", intProductID)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataTableSort = New clsDttblProduct
                    da.Fill(GetDataTableSort)
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region "Dataset Retrievers"

#Region "Get All Records as a Dataset"

    ''' <summary>
    ''' Loads the whole table into a new clsDstblProduct; the name passed to Fill selects the table
    ''' within the set that receives the rows, which is created if the set has none of that name.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection) As clsDstblProduct
        Try
            Const strSQL As String = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataSet = New clsDstblProduct
                    da.Fill(GetDataSet, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Whole-table load with the validated sort; the constant query has no WHERE, so ORDER BY
    ''' follows FROM directly.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDstblProduct
        Try
            Const strSQLSort As String = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]" & _
                " ORDER BY "
            Dim strSQL As String = strSQLSort & BuildOrderBy(strOrderBy)
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataSetSort = New clsDstblProduct
                    da.Fill(GetDataSetSort, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#Region "Get Records as a Dataset Using a Command Builder"

    ''' <summary>
    ''' Data-set counterpart of the parameter-list GetDataTable: same '@' check, same AND-joined
    ''' equality filter, with the rows loaded into the set's "tblProduct" table. With no parameters
    ''' it loads every row.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataSet = New clsDstblProduct
                    da.Fill(GetDataSet, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Equality filter plus validated ORDER BY, returned as a data set; the WHERE and ORDER BY are
    ''' built exactly as in GetDataTableSort.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            strSQL = String.Concat(strSQL, " ORDER BY ", BuildOrderBy(strOrderBy))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataSetSort = New clsDstblProduct
                    da.Fill(GetDataSetSort, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Data-set counterpart of GetDataTableLike; only String values are compared with LIKE, all
    ''' others with "=".
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataSetLike = New clsDstblProduct
                    da.Fill(GetDataSetLike, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' LIKE filtering and validated ORDER BY together, returned in the set's "tblProduct" table.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            strSQL = String.Concat(strSQL, " ORDER BY ", BuildOrderBy(strOrderBy))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataSetLikeSort = New clsDstblProduct
                    da.Fill(GetDataSetLikeSort, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#Region "Get Records as a Dataset by Key Using a Data Adapter"

    ''' <summary>
    ''' Key lookup returned as a data set; the query is the same as in the key overload of
    ''' GetDataTable.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, ByVal intProductID As Integer) As clsDstblProduct
        Try
            Const strSQL As String = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]" & _
                " WHERE [ProductID] = @ProductID"
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@ProductID", intProductID)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataSet = New clsDstblProduct
                    da.Fill(GetDataSet, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Key lookup with a validated sort, returned as a data set; BuildOrderBy is called inside the
    ''' Try, so its errors are wrapped like database errors.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, ByVal intProductID As Integer) As clsDstblProduct
        Try
            Const strSQLSort As String = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]" & _
                " WHERE [ProductID] = @ProductID" & _
                " ORDER BY "
            Dim strSQL As String = strSQLSort & BuildOrderBy(strOrderBy)
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@ProductID", intProductID)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetDataSetSort = New clsDstblProduct
                    da.Fill(GetDataSetSort, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

#Region "Single Record Retrievers"

#Region "Get a Single Record Using a Command Builder"

    ''' <summary>
    ''' Runs the same keyed SELECT as the key overload of GetDataSet and returns a data set whose
    ''' "tblProduct" table holds the matching rows; nothing here checks how many rows came back, so
    ''' an absent key gives an empty table.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal intProductID As Integer) As clsDstblProduct
        Try
            Const strSQL As String = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]" & _
                " WHERE [ProductID] = @ProductID"
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddWithValue("@ProductID", intProductID)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetRecord = New clsDstblProduct
                    da.Fill(GetRecord, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    ''' <summary>
    ''' Parameter-list form of GetRecord: the filter is built exactly as in the parameter-list
    ''' GetDataSet, and again nothing limits the result to one row.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetRecord = New clsDstblProduct
                    da.Fill(GetRecord, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct
        Try
            Dim strSQL As String
            Dim spParam As SqlClient.SqlParameter
            Dim listWhere As New List(Of String)
            strSQL = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp]" & _
                " FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then Throw New ApplicationException( _
                    "Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                If TypeOf spParam.Value Is String Then
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] LIKE " & spParam.ParameterName)
                Else
                    listWhere.Add("[" & spParam.ParameterName.Trim("@") & "] = " & spParam.ParameterName)
                End If
            Next
            If listWhere.Count > 0 Then strSQL = String.Concat(strSQL, " WHERE ", Join(listWhere.ToArray, " AND "))
            Using cmd As New SqlClient.SqlCommand(strSQL, scConnection)
                cmd.Parameters.AddRange(aspParams)
                Using da As New SqlClient.SqlDataAdapter(cmd)
                    GetRecordLike = New clsDstblProduct
                    da.Fill(GetRecordLike, "tblProduct")
                End Using
            End Using
        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: Error retrieving data from table ""tblProduct"": " & _
                ex.Message, ex)
        End Try
    End Function

#End Region

#End Region

End Class
