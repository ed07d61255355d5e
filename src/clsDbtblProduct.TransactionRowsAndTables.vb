Partial Friend NotInheritable Class clsDbtblProduct

    #Region " Public Methods "

    ''' <summary>
    ''' Retrieves all records from table "tblProduct" and returns
    ''' the first row.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <returns>First clsDrtblProduct row.</returns>
    ''' <remarks>If the table retrieves zero records then Nothing is returned.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) _
        As clsDrtblProduct
        ' Reads the whole table to return one row. An empty table gives Nothing rather than an
        ' exception.
        Dim drRecord As clsDrtblProduct = Nothing
        ' Any failure below leaves through the general handler. It is wrapped in an
        ' ApplicationException whose message starts with the method name and whose InnerException
        ' keeps the original. ThreadAbortException is rethrown as it is, so callers still see the
        ' abort type.
        Try
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Can store multiple records.
                    Using dtData As New clsDttblProduct
                        ' Fill opens the connection if it is closed and closes it again
                        ' afterwards; an open connection is left open. If the connection has a
                        ' pending local transaction, stTransaction must be that transaction, or
                        ' SqlClient refuses to run the command.
                        adData.Fill(dtData)
                        'Get first record, if exists
                        If dtData.Rows.Count > 0 Then
                            ' No ORDER BY is sent, so the first row is whatever SQL Server returns
                            ' first. Every row of the table is still fetched before this one is
                            ' taken.
                            drRecord = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataRow: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        ' Nothing here means no row was read; a failed query never reaches this line.
        Return drRecord

    End Function

    ''' <summary>
    ''' Retrieves records that meet the passed parameters and returns the first row.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="aspParams">Array of one or more SqlParameter objects</param>
    ''' <returns>First clsDrtblProduct row.</returns>
    ''' <remarks>If the table retrieves zero records then Nothing is returned.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As clsDrtblProduct
        ' Filters by equality on every parameter. Nothing is returned when no row matches.
        Dim drRecord As clsDrtblProduct = Nothing
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Build WHERE clause from passed parameters
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check that leading "@" exists.  If not throw error
                If spParam.ParameterName.StartsWith("@") = False Then
                    ' This throw is inside the Try, so the caller receives it wrapped in a second
                    ' ApplicationException that holds this one as InnerException.
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If
                ' The column name is the parameter name with '@' removed from both ends, so
                ' "@ProductDescription" yields "[ProductDescription] = @ProductDescription".
                ' Parameter names must therefore equal tblProduct column names, and a name that
                ' matches no column makes SQL Server reject the statement.
                lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            'If WHERE clause exists add it
            If lstWhereClause.Count > 0 Then
                ' All conditions must hold, since they are joined with AND. An empty parameter
                ' array adds no WHERE clause, so the whole table is read. Two parameters with the
                ' same name would repeat the condition and declare the same SQL parameter twice,
                ' which SQL Server rejects, so one column cannot be tested twice in one call.
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddRange(aspParams)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Can store multiple records.
                    Using dtData As New clsDttblProduct
                        adData.Fill(dtData)
                        'Get first record, if exists
                        If dtData.Rows.Count > 0 Then
                            ' When several rows match, the rest are read and discarded. Without
                            ' ORDER BY, which of them comes first is not fixed.
                            drRecord = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataRow: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' Retrieves records that meet the passed parameters and returns the first row.
    ''' Uses the LIKE operator with string criteria and the equal operator with all others.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="aspParams">Array of one or more SqlParameter objects</param>
    ''' <returns>First clsDrtblProduct row.</returns>
    ''' <remarks>If the table retrieves zero records then Nothing is returned.</remarks>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) _
        As clsDrtblProduct
        ' Like GetDataRow with parameters, except that String values are compared with LIKE.
        Dim drRecord As clsDrtblProduct = Nothing
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Build WHERE clause from passed parameters
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check that leading "@" exists.  If not throw error
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If
                ' Only a value whose runtime type is System.String gets LIKE. SqlString, Char,
                ' DBNull.Value and numbers all take the equality branch. The caller supplies the
                ' wildcards: "%Prawn%" matches anywhere in the column. "%" and "_" inside the
                ' value are always treated as wildcards.
                If TypeOf spParam.Value Is String Then
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    ' A DBNull.Value parameter lands here. Under SQL Server's default ANSI_NULLS
                    ' setting, "= NULL" matches no rows, so this cannot select rows whose column
                    ' is empty.
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            'If WHERE clause exists add it
            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddRange(aspParams)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Can store multiple records.
                    Using dtData As New clsDttblProduct
                        adData.Fill(dtData)
                        'Get first record, if exists
                        If dtData.Rows.Count > 0 Then
                            ' Only one of possibly many pattern matches is returned, and without
                            ' ORDER BY which one is not fixed.
                            drRecord = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataRow: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return drRecord

    End Function

    ''' <summary>
    ''' Retrieves records from table "tblProduct" that match
    ''' parameter given and returns the first row.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="intProductID">Variable used to retrieve records.</param>
    ''' <returns>First clsDrtblProduct row.</returns>
    ''' <remarks>If the table retrieves zero records then Nothing is returned.</remarks>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal intProductID As Integer) As clsDrtblProduct
        ' Returns the row whose ProductID equals the argument, or Nothing when there is none. The
        ' Integer argument is sent as an int parameter through AddWithValue.
        Dim drwData As clsDrtblProduct = Nothing
        Try
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct] " & _
                "WHERE [ProductID] = @ProductID"
            'Instantiate SqlCommand object
            Using cmSelect _
                    As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddWithValue("@ProductID", intProductID)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Can store multiple records.
                    Using dtData As New clsDttblProduct
                        adData.Fill(dtData)
                        'Get first record, if exists
                        If dtData.Rows.Count > 0 Then
                            ' The first matching row is kept even if more than one row carries
                            ' this ProductID.
                            drwData = dtData.Rows(0)
                        End If
                    End Using
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataRow: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return drwData

    End Function

    ''' <summary>
    ''' Retrieves all records from table "tblProduct".
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <returns>clsDttblProduct object.</returns>
    ''' <remarks>If the table retrieves zero records then a default instantiated
    ''' clsDttblProduct object is returned.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) As clsDttblProduct
        ' Unlike the row overloads, an empty result gives an empty table, never Nothing.
        Dim dtData As clsDttblProduct
        Try
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data table
                    'so null is not returned if zero records
                    dtData = New clsDttblProduct
                    adData.Fill(dtData)
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        ' dtData is assigned on every path that reaches here, because any failure before Fill
        ' leaves through the Catch.
        Return dtData

    End Function

    ''' <summary>
    ''' Retrieves all records from table "tblProduct".
    ''' </summary>
    ''' <param name="strOrderBy">Sort expression that must consist of
    ''' table field name(s) and an optional ASC (default) or DESC keyword.</param>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <returns>clsDttblProduct object.</returns>
    ''' <remarks>This overload allows sort expressions.  If the table retrieves zero records
    ''' then a default instantiated clsDttblProduct object is returned.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) As clsDttblProduct
        Dim dtData As clsDttblProduct
        Try
            ' The sort expression is checked before any SQL is built, so an invalid one throws
            ' before the database is touched.
            Dim strSelect As String
            'Check sort expression
            ValidateOrderBy(strOrderBy)
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]" & _
                " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data table
                    'so null is not returned if zero records
                    dtData = New clsDttblProduct
                    ' Rows arrive in the order set by strOrderBy, for example ProductDescription
                    ' ascending when "ProductDescription" is passed.
                    adData.Fill(dtData)
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Retrieves records that meet the passed parameters.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="aspParams">Array of one or more SqlParameter objects</param>
    ''' <returns>clsDttblProduct object.</returns>
    ''' <remarks>If the table retrieves zero records then a default instantiated
    ''' clsDttblProduct object is returned.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblProduct
        ' Same filter rules as GetDataRow with parameters, but every matching row is returned.
        Dim dtData As clsDttblProduct
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Build WHERE clause from passed parameters
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check that leading "@" exists.  If not throw error
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If
                lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            'If WHERE clause exists add it
            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddRange(aspParams)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data table
                    'so null is not returned if zero records
                    dtData = New clsDttblProduct
                    ' An empty parameter array reaches here with no WHERE clause and fills the
                    ' table with every row.
                    adData.Fill(dtData)
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Retrieves records that meet the passed parameters.
    ''' </summary>
    ''' <param name="strOrderBy">Sort expression that must consist of
    ''' table field name(s) and an optional ASC (default) or DESC keyword.</param>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="aspParams">Array of one or more SqlParameter objects</param>
    ''' <returns>clsDttblProduct object.</returns>
    ''' <remarks>This overload allows sort expressions.  If the table retrieves zero records
    ''' then a default instantiated clsDttblProduct object is returned.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblProduct
        ' Equality filter plus a validated sort.
        Dim dtData As clsDttblProduct
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Build WHERE clause from passed parameters
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check that leading "@" exists.  If not throw error
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If
                lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            'If WHERE clause exists add it
            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            'Add sort expression. 
            ValidateOrderBy(strOrderBy)
            ' ORDER BY must follow WHERE, which is why it is appended only after the filter is
            ' built.
            strSelect &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddRange(aspParams)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data table
                    'so null is not returned if zero records
                    dtData = New clsDttblProduct
                    adData.Fill(dtData)
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Retrieves records that meet the passed parameters.  Uses the
    ''' LIKE operator with string criteria and the equal operator with all others.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="aspParams">Array of one or more SqlParameter objects</param>
    ''' <returns>clsDttblProduct object.</returns>
    ''' <remarks>If the table retrieves zero records then a default instantiated
    ''' clsDttblProduct object is returned.</remarks>
    Friend Shared Function GetDataTableLike(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblProduct
        ' String values use LIKE with the caller's wildcards, other values use equality, and all
        ' conditions are joined with AND.
        Dim dtData As clsDttblProduct
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Build WHERE clause from passed parameters
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check that leading "@" exists.  If not throw error
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            'If WHERE clause exists add it
            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddRange(aspParams)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data table
                    'so null is not returned if zero records
                    dtData = New clsDttblProduct
                    ' The table may hold many rows for a broad pattern such as "%"; a String value
                    ' of "%" matches every row whose column is not NULL.
                    adData.Fill(dtData)
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Retrieves records that meet the passed parameters.  Uses the
    ''' LIKE operator with string criteria and the equal operator with all others.
    ''' </summary>
    ''' <param name="strOrderBy">Sort expression that must consist of
    ''' table field name(s) and an optional ASC (default) or DESC keyword.</param>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="aspParams">Array of one or more SqlParameter objects</param>
    ''' <returns>clsDttblProduct object.</returns>
    ''' <remarks>This overload allows sort expressions.  If the table retrieves zero records
    ''' then a default instantiated clsDttblProduct object is returned.</remarks>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblProduct
        ' Combines the LIKE filter with a validated sort.
        Dim dtData As clsDttblProduct
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Build WHERE clause from passed parameters
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check that leading "@" exists.  If not throw error
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
                End If
            Next spParam
            'If WHERE clause exists add it
            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            'Add sort expression. 
            ValidateOrderBy(strOrderBy)
            ' The sort goes after the WHERE clause. ValidateOrderBy has already rejected anything
            ' outside the field-list pattern.
            strSelect &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddRange(aspParams)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data table
                    'so null is not returned if zero records
                    dtData = New clsDttblProduct
                    adData.Fill(dtData)
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Retrieves records from table "tblProduct" that match
    ''' parameter given.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="intProductID">Variable used to retrieve records.</param>
    ''' <returns>clsDttblProduct object.</returns>
    ''' <remarks>If the table retrieves zero records
    ''' then a default instantiated clsDttblProduct object is returned.</remarks>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal intProductID As Integer) As clsDttblProduct
        ' Returns a table that is empty when no row has this ProductID.
        Dim dtData As clsDttblProduct
        Try
            Dim strSelect As String
            'Construct SELECT statement.
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct] " & _
                "WHERE [ProductID] = @ProductID"
            'Instantiate SqlCommand object
            Using cmSelect _
                    As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddWithValue("@ProductID", intProductID)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data table
                    'so null is not returned if zero records
                    dtData = New clsDttblProduct
                    adData.Fill(dtData)
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dtData

    End Function

    ''' <summary>
    ''' Retrieves records from table "tblProduct" that match
    ''' parameter given.
    ''' </summary>
    ''' <param name="strOrderBy">Sort expression that must consist of
    ''' table field name(s) and an optional ASC (default) or DESC keyword.</param>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="intProductID">Variable used to retrieve records.</param>
    ''' <returns>clsDttblProduct object.</returns>
    ''' <remarks>This overload allows sort expressions.
    ''' If the table retrieves zero records
    ''' then a default instantiated clsDttblProduct object is returned.</remarks>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal intProductID As Integer) As clsDttblProduct
        ' The sort is validated before the statement is built. Any selected column may be named,
        ' even though every returned row shares one ProductID.
        Dim dtData As clsDttblProduct
        Try
            Dim strSelect As String
            'Check sort expression
            ValidateOrderBy(strOrderBy)
            'Construct SELECT statement.
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct] " & _
                "WHERE [ProductID] = @ProductID" & _
                " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)
            'Instantiate SqlCommand object
            Using cmSelect _
                    As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddWithValue("@ProductID", intProductID)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data table
                    'so null is not returned if zero records
                    dtData = New clsDttblProduct
                    adData.Fill(dtData)
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dtData

    End Function

#End Region

#Region " Public Methods Creating Datasets "

    ''' <summary>
    ''' Retrieves all records from table "tblProduct".
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <returns>clsDstblProduct object.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) As clsDstblProduct
        ' On success a data set is always returned, even when no rows are read.
        Dim dsData As clsDstblProduct
        Try
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Instantiate SqlCommand object
            Using cmSelect _
                    As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data set
                    'so null is not returned if zero records
                    dsData = New clsDstblProduct
                    ' Rows go into the data set table named "tblProduct". If clsDstblProduct held
                    ' no table by that name, Fill would add a new untyped table instead of filling
                    ' a typed one.
                    adData.Fill(dsData, "tblProduct")
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Retrieves all records from table "tblProduct".
    ''' </summary>
    ''' <param name="strOrderBy">Sort expression that must consist of
    ''' table field name(s) and an optional ASC (default) or DESC keyword.</param>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <returns>clsDstblProduct object.</returns>
    ''' <remarks>This overload allows sort expressions.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction) As clsDstblProduct
        ' The sort expression is checked first, so an invalid one throws before a command is
        ' created.
        Dim dsData As clsDstblProduct
        Try
            Dim strSelect As String
            'Check sort expression
            ValidateOrderBy(strOrderBy)
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]" & _
                " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)
            'Instantiate SqlCommand object
            Using cmSelect _
                    As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data set
                    'so null is not returned if zero records
                    dsData = New clsDstblProduct
                    ' The table name given here must match the one inside clsDstblProduct for the
                    ' sorted rows to land in the typed table.
                    adData.Fill(dsData, "tblProduct")
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Retrieves records that meet the passed parameters.
    ''' </summary>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="aspParams">Array of one or more SqlParameter objects</param>
    ''' <returns>clsDstblProduct object.</returns>
    ''' <remarks>If the table retrieves zero records then a default instantiated
    ''' clsDstblProduct object is returned.</remarks>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct
        ' Equality filter on every parameter, returned as a data set. An empty parameter array
        ' reads every row.
        Dim dsData As clsDstblProduct
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Build WHERE clause from passed parameters
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check that leading "@" exists.  If not throw error
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If
                lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            'If WHERE clause exists add it
            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddRange(aspParams)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data set
                    'so null is not returned if zero records
                    dsData = New clsDstblProduct
                    ' Filtered rows fill the "tblProduct" table of the new data set; zero matches
                    ' leave that table empty.
                    adData.Fill(dsData, "tblProduct")
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dsData

    End Function

    ''' <summary>
    ''' Retrieves records that meet the passed parameters.
    ''' </summary>
    ''' <param name="strOrderBy">Sort expression that must consist of
    ''' table field name(s) and an optional ASC (default) or DESC keyword.</param>
    ''' <param name="scConnection">SqlConnection object used to connect to SQL database.</param>
    ''' <param name="stTransaction">SqlTransaction object used to provide transaction support.</param>
    ''' <param name="aspParams">Array of one or more SqlParameter objects</param>
    ''' <returns>clsDstblProduct object.</returns>
    ''' <remarks>This overload allows sort expressions.  If the table retrieves zero records
    ''' then a default instantiated clsDstblProduct object is returned.</remarks>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal stTransaction As SqlClient.SqlTransaction, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct
        ' Equality filter and validated sort, returned as a data set.
        Dim dsData As clsDstblProduct
        Try
            Dim lstWhereClause As New List(Of String)
            Dim strSelect As String
            'Construct SELECT statement using field names
            strSelect = _
                "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] " & _
                "FROM [tblProduct]"
            'Build WHERE clause from passed parameters
            For Each spParam As SqlClient.SqlParameter In aspParams
                'Check that leading "@" exists.  If not throw error
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException( _
                        "Parameter name missing leading '@'. " & _
                        "Parameter: " & spParam.ParameterName)
                End If
                lstWhereClause.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) & "] = " & spParam.ParameterName)
            Next spParam
            'If WHERE clause exists add it
            If lstWhereClause.Count > 0 Then
                strSelect &= " WHERE " & Join(lstWhereClause.ToArray, " AND ")
            End If
            'Add sort expression. 
            ValidateOrderBy(strOrderBy)
            ' ORDER BY is appended after WHERE, using only an expression that passed
            ' ValidateOrderBy.
            strSelect &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)
            'Instantiate SqlCommand object
            Using cmSelect _
                As New SqlClient.SqlCommand(strSelect, scConnection, stTransaction)
                'Add parameters
                cmSelect.Parameters.AddRange(aspParams)
                'Instantiate SqlDataAdapter and fill data table
                Using adData As New SqlClient.SqlDataAdapter(cmSelect)
                    'Specifically instantiate data set
                    'so null is not returned if zero records
                    dsData = New clsDstblProduct
                    adData.Fill(dsData, "tblProduct")
                End Using
            End Using
        Catch exAbort As Threading.ThreadAbortException
            'Ignore thread abort exception
            Throw
        Catch exApp As Exception
            'Wrap and pass on
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: " & _
                "Error retrieving data from table ""tblProduct"": " & _
                exApp.Message, exApp)
        End Try

        Return dsData

    End Function

#End Region

#Region " Helper Functions "


#End Region

End Class
