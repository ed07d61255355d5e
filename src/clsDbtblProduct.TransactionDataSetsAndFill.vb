' Reads rows of tblProduct into datasets. Each method builds a SELECT of the same four columns and
' runs it through a SqlDataAdapter. Filters come from SqlParameter arrays: each parameter name,
' minus its '@', names a column, and the conditions are joined with AND. The methods with Like in
' their names compare string values with LIKE, while the other parameter-array methods always use
' equality; the Sort variants append an ORDER BY that first passes through SafeOrderBy.
' GetDataSet, GetDataSetLike(Sort), GetRecord and GetRecordLike return a new clsDstblProduct using
' the caller's connection and optional transaction, while the Fill family adds rows to a caller's
' DataSet, over either its own connection from g_strConnectionString or one the caller passes. Any
' failure except a thread abort is rethrown as an ApplicationException that wraps the original
' error.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlTypes
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions
Partial Friend NotInheritable Class clsDbtblProduct

#Region "Methods"

#Region "SafeOrderBy"
    ''' <summary>
    ''' Checks an ORDER BY text before it is pasted into the SQL. Only word characters,
    ''' whitespace, square brackets, commas and dots may appear. "[ProductDescription] DESC,
    ''' ProductID" passes, but "LEN(ProductDescription)" fails on the parentheses. Nothing gives
    ''' the primary key.
    ''' </summary>
    Private Shared Function SafeOrderBy(ByVal strOrderBy As String) As String
        ' An empty, blank or Nothing value sorts by the primary key.
        If String.IsNullOrWhiteSpace(strOrderBy) Then Return "[ProductID]"
        ' Text that fails g_strOrderByPattern throws here. Every caller in this file calls
        ' SafeOrderBy inside its own Try block, so the caller's Catch wraps this exception again
        ' and the "Invalid ORDER BY clause" message ends up nested inside the outer message.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
        ' The accepted text is returned exactly as given, with no trimming or bracketing, so it is
        ' pasted into the ORDER BY as the caller wrote it.
        Return strOrderBy
    End Function 'SafeOrderBy
#End Region

#Region "GetDataSetLike"
    ''' <summary>
    ''' Returns a new clsDstblProduct holding every row that matches all the given parameters, using
    ''' the caller's connection and, when it is not Nothing, the caller's transaction. The parameter
    ''' names are part of the SQL text, so each one must be '@' followed by a real column name, or
    ''' the query fails at the server. With no parameters the WHERE clause is left out and the whole
    ''' table is read.
    ''' </summary>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray ByVal aspParams As SqlParameter()) As clsDstblProduct
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            ' Builds one condition per parameter. For example, @ProductDescription = "Wid%" (a
            ' String) and @ProductFrozen = True give "WHERE [ProductDescription] LIKE
            ' @ProductDescription AND [ProductFrozen] = @ProductFrozen".
            For Each spParam In aspParams
                ' The column name is made by trimming '@' from the parameter name, and the same
                ' name is used as the placeholder. A name without '@' would produce a placeholder
                ' that SQL Server reads as a column, so it is rejected before any SQL is built.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                ' Only a value of type String gets LIKE, and no wildcards are added, so "Widget"
                ' matches only the exact text while "Wid%" matches by prefix. Nothing, DBNull and
                ' every other type go to the '=' branch. With SQL Server's default ANSI_NULLS
                ' setting, "= NULL" matches no rows.
                If TypeOf spParam.Value Is String Then
                    'Use LIKE wildcard comparison for strings.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "LIKE " & spParam.ParameterName)
                Else 'spParam.Value IS NOT System.String.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "= " & spParam.ParameterName)
                End If 'end of if block spParam.Value Is String.
            Next spParam
            ' When there are no parameters, no WHERE clause is added and the SELECT returns every
            ' row.
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            '-- End of SELECT statement construction ---------------------------
            '-- Use the connection passed in by the caller, and enlist in the 
            '-- caller's transaction, if given.
            Using sqlcmdSELECT As SqlCommand = _
                    New SqlCommand(strSelect, scConnection, stTransaction)
                ' The parameters are attached to the command from the same array the WHERE text
                ' was built from, so each placeholder has a matching value.
                sqlcmdSELECT.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    '-- Fill stuct with data from table
                    GetDataSetLike = New clsDstblProduct
                    ' If the caller's connection is closed, SqlDataAdapter.Fill opens it and
                    ' closes it again afterwards; if it is already open, Fill leaves it open. A
                    ' command on a connection with a pending local transaction must carry that
                    ' transaction, which is why stTransaction is passed to the SqlCommand.
                    sdaAdapter.Fill(GetDataSetLike, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
            '-- End of database operations ------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            ' A thread abort is rethrown unchanged so that it is not turned into the
            ' ApplicationException below.
            Throw
        Catch e As Exception
            ' Everything else, including the '@' check above, is wrapped with the original kept as
            ' InnerException, so callers need to catch only ApplicationException. No dataset is
            ' returned on failure.
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Function 'GetDataSetLike
#End Region

#Region "GetDataSetLikeSort"
    ''' <summary>
    ''' Works like GetDataSetLike, with the same LIKE-for-strings WHERE clause, and adds an ORDER BY
    ''' after it. A strOrderBy of Nothing or blank sorts by [ProductID]; text that fails the pattern
    ''' aborts the call before the database is touched.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort( _
                ByVal strOrderBy As String, _
                ByVal scConnection As SqlConnection, _
                ByVal stTransaction As SqlTransaction, _
                ParamArray ByVal aspParams() As SqlParameter) As clsDstblProduct
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            ' The parameter rules are the same as in GetDataSetLike: the '@' prefix is required,
            ' String values get LIKE and all other values get '='.
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                If TypeOf spParam.Value Is String Then
                    'Use LIKE wildcard comparison for strings.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "LIKE " & spParam.ParameterName)
                Else 'spParam.Value IS NOT System.String.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "= " & spParam.ParameterName)
                End If 'end of if block spParam.Value Is String.
            Next spParam
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            ' ORDER BY has to come after the optional WHERE clause, so it is appended last. For
            ' example, one string parameter @ProductDescription and an empty strOrderBy give "...
            ' WHERE [ProductDescription] LIKE @ProductDescription ORDER BY [ProductID]".
            strSelect = strSelect & " ORDER BY " & SafeOrderBy(strOrderBy)
            '-- End of SELECT statement construction ---------------------------
            '-- Use the connection passed in by the caller, and enlist in the 
            '-- caller's transaction, if given.
            Using sqlcmdSELECT As SqlCommand = _
                    New SqlCommand(strSelect, scConnection, stTransaction)
                sqlcmdSELECT.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    '-- Fill stuct with data from table
                    GetDataSetLikeSort = New clsDstblProduct
                    ' The adapter returns rows in the sorted order, so the rows in the table
                    ' follow the ORDER BY.
                    sdaAdapter.Fill(GetDataSetLikeSort, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
            '-- End of database operations ------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Function 'GetDataSetLikeSort
#End Region

#Region "GetDataSet"
    ''' <summary>
    ''' Loads the rows whose ProductID equals intProductID into a new clsDstblProduct, on the
    ''' caller's connection and optional transaction. An ID with no matching row gives a dataset
    ''' whose tblProduct table has zero rows, not an error.
    ''' </summary>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intProductID As Integer) As clsDstblProduct
        Try
            Dim strSelect As String
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct] " & _
                        "WHERE [ProductID] = @ProductID"
            '-- End of SELECT statement construction --------------------------
            '-- Use the connection passed in by the caller, and enlist in the 
            '-- caller's transaction, if given.
            Using sqlcmdSELECT As SqlCommand = _
                    New SqlCommand(strSelect, scConnection, stTransaction)
                ' AddWithValue infers SqlDbType.Int from the Integer argument, so the comparison
                ' is typed and no text conversion happens.
                sqlcmdSELECT.Parameters.AddWithValue("@ProductID", intProductID)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    '-- Fill stuct with data from table
                    GetDataSet = New clsDstblProduct
                    ' Fill maps the results into the table named "tblProduct", adding that table
                    ' to the dataset if it does not already have one.
                    sdaAdapter.Fill(GetDataSet, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
            '-- End of database operations -----------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Function 'GetDataSet
#End Region

#Region "GetRecord"
    ''' <summary>
    ''' Runs the same single-ID query as GetDataSet against the same connection and transaction;
    ''' only the method name in the error message differs.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intProductID As Integer) As clsDstblProduct
        Try
            Dim strSelect As String
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct] " & _
                        "WHERE [ProductID] = @ProductID"
            '-- End of SELECT statement construction --------------------------
            '-- Use the connection passed in by the caller, and enlist in the 
            '-- caller's transaction, if given.
            Using sqlcmdSELECT As SqlCommand = _
                    New SqlCommand(strSelect, scConnection, stTransaction)
                sqlcmdSELECT.Parameters.AddWithValue("@ProductID", intProductID)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    '-- Fill stuct with data from table
                    GetRecord = New clsDstblProduct
                    sdaAdapter.Fill(GetRecord, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
            '-- End of database operations -----------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Function 'GetRecord
#End Region

#Region "GetRecord"
    ''' <summary>
    ''' Filters by any combination of columns, like GetDataSetLike, except that every parameter is
    ''' compared with '=', strings included.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray ByVal aspParams As SqlParameter()) As clsDstblProduct
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                ' No type test here, so a string value is matched exactly. For example,
                ' @ProductDescription = "Wid%" finds only a description that is literally "Wid%",
                ' with the % treated as an ordinary character.
                astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                    "= " & spParam.ParameterName)
            Next spParam
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            '-- End of SELECT statement construction ---------------------------
            '-- Use the connection passed in by the caller, and enlist in the 
            '-- caller's transaction, if given.
            Using sqlcmdSELECT As SqlCommand = _
                    New SqlCommand(strSelect, scConnection, stTransaction)
                ' Each '@Name = @Name' placeholder built above is bound here from the same array,
                ' in the same order.
                sqlcmdSELECT.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    '-- Fill stuct with data from table
                    GetRecord = New clsDstblProduct
                    sdaAdapter.Fill(GetRecord, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
            '-- End of database operations ------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Function 'GetRecord
#End Region

#Region "GetRecordLike"
    ''' <summary>
    ''' Behaves the same as GetDataSetLike: String values are matched with LIKE and other values
    ''' with '='. It returns a new clsDstblProduct loaded over the caller's connection and optional
    ''' transaction.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ParamArray ByVal aspParams As SqlParameter()) As clsDstblProduct
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                ' The same type test as in GetDataSetLike decides between LIKE and '=' for each
                ' parameter.
                If TypeOf spParam.Value Is String Then
                    'Use LIKE wildcard comparison for strings.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "LIKE " & spParam.ParameterName)
                Else 'spParam.Value IS NOT System.String.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "= " & spParam.ParameterName)
                End If 'end of if block spParam.Value Is String.
            Next spParam
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            '-- End of SELECT statement construction ---------------------------
            '-- Use the connection passed in by the caller, and enlist in the 
            '-- caller's transaction, if given.
            Using sqlcmdSELECT As SqlCommand = _
                    New SqlCommand(strSelect, scConnection, stTransaction)
                sqlcmdSELECT.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    '-- Fill stuct with data from table
                    GetRecordLike = New clsDstblProduct
                    sdaAdapter.Fill(GetRecordLike, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
            '-- End of database operations ------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Function 'GetRecordLike
#End Region

#Region "Fill"
    ''' <summary>
    ''' Adds every row of tblProduct to the caller's DataSet over a connection that this method
    ''' opens from g_strConnectionString and disposes at the end, so no caller connection or
    ''' transaction is involved.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        Try
            Dim strSelect As String
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            '-- End of SELECT statement construction ----------------------------
            '-- Create connection to database -----------------------------------
            Using sqlcnDBConnection As _
                    New SqlConnection(g_strConnectionString)
                ' The connection is opened explicitly, so Fill leaves it open for the adapter, and
                ' the Using block closes it even if Fill throws.
                sqlcnDBConnection.Open()
                Using sqlcmdSELECT As _
                        SqlCommand = New SqlCommand(strSelect, sqlcnDBConnection)
                    Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                        ' Fill adds to whatever is already in the table "tblProduct" of dsDataSet.
                        ' If that table has a primary key, incoming rows with matching keys update
                        ' the existing rows; without one, calling the method twice gives each row
                        ' twice.
                        sdaAdapter.Fill(dsDataSet, "tblProduct")
                    End Using 'sdaAdapter
                End Using 'sqlcmdSELECT
                sqlcnDBConnection.Close()
            End Using 'sqlcnDBConnection
            '-- End of database connection --------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'Fill
#End Region

#Region "FillSort"
    ''' <summary>
    ''' Adds all rows of tblProduct, sorted by strOrderBy, to the caller's DataSet over a connection
    ''' opened from g_strConnectionString. Nothing or blank sorts by [ProductID].
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
        Try
            Dim strSelect As String
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct] " & _
                        "ORDER BY " & SafeOrderBy(strOrderBy)
            '-- End of SELECT statement construction ---------------------------
            '-- Create connection to database --------------------------------------
            Using sqlcnDBConnection As _
                    New SqlConnection(g_strConnectionString)
                ' SafeOrderBy has already run while the SELECT text was built, so rejected sort
                ' text throws before this connection is opened.
                sqlcnDBConnection.Open()
                Using sqlcmdSELECT As _
                        SqlCommand = New SqlCommand(strSelect, sqlcnDBConnection)
                    Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                        sdaAdapter.Fill(dsDataSet, "tblProduct")
                    End Using 'sdaAdapter
                End Using 'sqlcmdSELECT
                sqlcnDBConnection.Close()
            End Using 'sqlcnDBConnection
            '-- End of database connection --------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'FillSort
#End Region

#Region "Fill"
    ''' <summary>
    ''' Adds to dsDataSet the rows that equal every parameter value, using its own connection from
    ''' g_strConnectionString. Strings are compared with '=' here, not LIKE, and an empty parameter
    ''' list loads the whole table.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ParamArray ByVal aspParams As SqlParameter())
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                ' The column name is the parameter name with '@' trimmed, so @ProductFrozen
                ' becomes "[ProductFrozen] = @ProductFrozen".
                astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                    "= " & spParam.ParameterName)
            Next spParam
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            '-- End of SELECT statement construction ---------------------------
            '-- Create connection to database -----------------------------------
            Using sqlcnDBConnection As _
                    New SqlConnection(g_strConnectionString)
                sqlcnDBConnection.Open()
                Using sqlcmdSELECT As SqlCommand = _
                        New SqlCommand(strSelect, sqlcnDBConnection)
                    ' The parameters are bound after the command exists but before the adapter
                    ' runs it, so every placeholder in the WHERE text has a value when Fill
                    ' executes.
                    sqlcmdSELECT.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                        sdaAdapter.Fill(dsDataSet, "tblProduct")
                    End Using 'sdaAdapter
                End Using 'sqlcmdSELECT
                sqlcnDBConnection.Close()
            End Using 'sqlcnDBConnection
            '-- End of database connection --------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'Fill
#End Region

#Region "FillSort"
    ''' <summary>
    ''' Combines the equality filter of Fill(dsDataSet, aspParams) with a validated ORDER BY and
    ''' adds the rows to dsDataSet over a new connection. Because strOrderBy comes before the
    ''' ParamArray, it must always be passed, even as Nothing.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ParamArray ByVal aspParams As SqlParameter())
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                    "= " & spParam.ParameterName)
            Next spParam
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            ' With no parameters this gives "SELECT ... FROM [tblProduct] ORDER BY [ProductID]"
            ' when strOrderBy is blank, because the WHERE step adds nothing.
            strSelect = strSelect & " ORDER BY " & SafeOrderBy(strOrderBy)
            '-- End of SELECT statement construction ---------------------------
            '-- Create connection to database -----------------------------------
            Using sqlcnDBConnection As _
                    New SqlConnection(g_strConnectionString)
                sqlcnDBConnection.Open()
                Using sqlcmdSELECT As SqlCommand = _
                        New SqlCommand(strSelect, sqlcnDBConnection)
                    sqlcmdSELECT.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                        sdaAdapter.Fill(dsDataSet, "tblProduct")
                    End Using 'sdaAdapter
                End Using 'sqlcmdSELECT
                sqlcnDBConnection.Close()
            End Using 'sqlcnDBConnection
            '-- End of database connection --------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'FillSort
#End Region

#Region "FillLike"
    ''' <summary>
    ''' The Fill version of GetDataSetLike: String values are matched with LIKE and others with '='.
    ''' The rows are added to the caller's DataSet over a connection opened from
    ''' g_strConnectionString.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ParamArray ByVal aspParams As SqlParameter())
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                ' The value's runtime type decides the operator. A parameter created with a String
                ' value gets LIKE even if its SqlDbType was set to something else.
                If TypeOf spParam.Value Is String Then
                    'Use LIKE wildcard comparison for strings.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "LIKE " & spParam.ParameterName)
                Else 'spParam.Value IS NOT System.String.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "= " & spParam.ParameterName)
                End If 'end of if block spParam.Value Is String.
            Next spParam
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            '-- End of SELECT statement construction ---------------------------
            '-- Create connection to database -----------------------------------
            Using sqlcnDBConnection As _
                    New SqlConnection(g_strConnectionString)
                sqlcnDBConnection.Open()
                Using sqlcmdSELECT As SqlCommand = _
                        New SqlCommand(strSelect, sqlcnDBConnection)
                    sqlcmdSELECT.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                        ' The rows are appended to or merged into the table "tblProduct" of the
                        ' caller's DataSet, following the same key rules as the other Fill
                        ' overloads.
                        sdaAdapter.Fill(dsDataSet, "tblProduct")
                    End Using 'sdaAdapter
                End Using 'sqlcmdSELECT
                sqlcnDBConnection.Close()
            End Using 'sqlcnDBConnection
            '-- End of database connection --------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'FillLike
#End Region

#Region "FillLikeSort"
    ''' <summary>
    ''' LIKE filtering as in FillLike, followed by a validated ORDER BY, loaded into dsDataSet over
    ''' a new connection.
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ParamArray ByVal aspParams As SqlParameter())
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                If TypeOf spParam.Value Is String Then
                    'Use LIKE wildcard comparison for strings.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "LIKE " & spParam.ParameterName)
                Else 'spParam.Value IS NOT System.String.
                    astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                        "= " & spParam.ParameterName)
                End If 'end of if block spParam.Value Is String.
            Next spParam
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            ' The sort is appended after the WHERE. For example, @ProductDescription = "A%" with
            ' strOrderBy "[ProductDescription] DESC" gives "... WHERE [ProductDescription] LIKE
            ' @ProductDescription ORDER BY [ProductDescription] DESC".
            strSelect = strSelect & " ORDER BY " & SafeOrderBy(strOrderBy)
            '-- End of SELECT statement construction ---------------------------
            '-- Create connection to database -----------------------------------
            Using sqlcnDBConnection As _
                    New SqlConnection(g_strConnectionString)
                sqlcnDBConnection.Open()
                Using sqlcmdSELECT As SqlCommand = _
                        New SqlCommand(strSelect, sqlcnDBConnection)
                    sqlcmdSELECT.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                        sdaAdapter.Fill(dsDataSet, "tblProduct")
                    End Using 'sdaAdapter
                End Using 'sqlcmdSELECT
                sqlcnDBConnection.Close()
            End Using 'sqlcnDBConnection
            '-- End of database connection --------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'FillLikeSort
#End Region

#Region "Fill"
    ''' <summary>
    ''' Adds the rows whose ProductID equals intProductID to dsDataSet, over a connection opened
    ''' from g_strConnectionString. A missing ID adds nothing and raises no error.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intProductID As Integer)
        Try
            Dim strSelect As String
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct] " & _
                        "WHERE [ProductID] = @ProductID"
            '-- End of SELECT statement construction ----------------------------
            '-- Create connection to database -----------------------------------
            Using sqlcnDBConnection As _
                    New SqlConnection(g_strConnectionString)
                sqlcnDBConnection.Open()
                Using sqlcmdSELECT As _
                        SqlCommand = New SqlCommand(strSelect, sqlcnDBConnection)
                    ' The ID travels as a typed Int parameter instead of being concatenated into
                    ' the SQL text.
                    sqlcmdSELECT.Parameters.AddWithValue("@ProductID", intProductID)
                    Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                        sdaAdapter.Fill(dsDataSet, "tblProduct")
                    End Using 'sdaAdapter
                End Using 'sqlcmdSELECT
                sqlcnDBConnection.Close()
            End Using 'sqlcnDBConnection
            '-- End of database connection --------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'Fill
#End Region

#Region "FillSort"
    ''' <summary>
    ''' Single-ID lookup as in Fill(dsDataSet, intProductID), with a validated ORDER BY that applies
    ''' only to the rows having that ID.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal intProductID As Integer)
        Try
            Dim strSelect As String
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct] " & _
                        "WHERE [ProductID] = @ProductID " & _
                        "ORDER BY " & SafeOrderBy(strOrderBy)
            '-- End of SELECT statement construction ---------------------------
            '-- Create connection to database --------------------------------------
            Using sqlcnDBConnection As _
                    New SqlConnection(g_strConnectionString)
                sqlcnDBConnection.Open()
                Using sqlcmdSELECT As _
                        SqlCommand = New SqlCommand(strSelect, sqlcnDBConnection)
                    ' "@ProductID" must match the placeholder written into the WHERE clause above;
                    ' the ORDER BY text has no placeholders.
                    sqlcmdSELECT.Parameters.AddWithValue("@ProductID", intProductID)
                    Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                        sdaAdapter.Fill(dsDataSet, "tblProduct")
                    End Using 'sdaAdapter
                End Using 'sqlcmdSELECT
                sqlcnDBConnection.Close()
            End Using 'sqlcnDBConnection
            '-- End of database connection --------------------------------------
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'FillSort
#End Region

#Region "Fill"
    ''' <summary>
    ''' Adds all rows of tblProduct to dsDataSet using the caller's connection. The command is given
    ''' no transaction, so if that connection has a pending local transaction, execution fails and
    ''' is wrapped below.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)
        Try
            Dim strSelect As String
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            '-- End of SELECT statement construction ----------------------------
            Using sqlcmdSELECT As _
                    SqlCommand = New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    ' The connection's state is left as it was found: the adapter opens and closes
                    ' a closed connection, and leaves an open one open.
                    sdaAdapter.Fill(dsDataSet, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'Fill
#End Region

#Region "FillSort"
    ''' <summary>
    ''' Sorted version of Fill(dsDataSet, scConnection). It runs on the caller's connection without
    ''' a transaction, and rejected sort text throws before the adapter touches the connection.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)
        Try
            Dim strSelect As String
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct] " & _
                        "ORDER BY " & SafeOrderBy(strOrderBy)
            '-- End of SELECT statement construction ---------------------------
            Using sqlcmdSELECT As _
                    SqlCommand = New SqlCommand(strSelect, scConnection)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    sdaAdapter.Fill(dsDataSet, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'FillSort
#End Region

#Region "Fill"
    ''' <summary>
    ''' Equality filter on the caller's connection, without a transaction. Strings are compared with
    ''' '=', and an empty parameter list reads the whole table.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ParamArray ByVal aspParams As SqlParameter())
        Try
            Dim strSelect As String
            Dim spParam As SqlParameter
            Dim astrFields As New List(Of String)
            '-- Construct SELECT statement -------------------------------------
            strSelect = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                        "FROM [tblProduct]"
            For Each spParam In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. Parameter: " & _
                        spParam.ParameterName)
                End If 'end of if block spParam.ParameterName.
                astrFields.Add("[" & spParam.ParameterName.Trim("@"c) & "] " & _
                                    "= " & spParam.ParameterName)
            Next spParam
            If astrFields.Count > 0 Then
                strSelect = strSelect & " WHERE " + _
                            VB.Join(astrFields.ToArray, " AND ")
            End If 'end of if block astrFields.Count > 0.
            '-- End of SELECT statement construction ---------------------------
            Using sqlcmdSELECT As _
                    SqlCommand = New SqlCommand(strSelect, scConnection)
                ' The caller's parameter objects are bound to this command so that the
                ' placeholders built in the loop receive their values.
                sqlcmdSELECT.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(sqlcmdSELECT)
                    ' The rows land in the table "tblProduct" of dsDataSet. The caller keeps
                    ' ownership of scConnection, which this method never closes or disposes.
                    sdaAdapter.Fill(dsDataSet, "tblProduct")
                End Using 'sdaAdapter
            End Using 'sqlcmdSELECT
        Catch eThreadAbortException As System.Threading.ThreadAbortException
            Throw
        Catch e As Exception
            Throw New ApplicationException( _
                "clsDbtblProduct.Fill: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                e.Message, e)
        End Try
    End Sub 'Fill
#End Region

#End Region

End Class 'clsDbtblProduct
