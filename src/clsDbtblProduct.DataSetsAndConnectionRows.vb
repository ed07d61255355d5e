Partial Friend NotInheritable Class clsDbtblProduct

#Region " Public Methods "


    ''' <summary>
    ''' Retrieves all records in the table 'tblProduct' 
    ''' </summary>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetDataSet()
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''     Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataSet() As clsDstblProduct

        ' Returns every row, unfiltered and in whatever order the server produces, because the
        ' statement has no ORDER BY.
        Dim strCommand As String
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        ' Callers look the rows up as Tables("tblProduct"), so the source-table
                        ' name given to Fill must stay in step with that lookup.
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                ' The Using block also closes the connection when Fill throws; this call covers
                ' only the normal path.
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            ' This catch must stay ahead of the general one, which would otherwise wrap a thread
            ' abort in an ApplicationException. A bare Throw passes the original exception on with
            ' its stack intact.
            Throw

        Catch Exc As Exception

            ' Every other failure is wrapped here, including an ApplicationException thrown by a
            ' check earlier in this Try. The original message follows the prefix, and the original
            ' exception is kept as InnerException.
            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        ' This line is reached only after Fill succeeded, because every failure inside the Try
        ' ends in a Throw. The DataSet is new on each call and belongs to the caller.
        Return dsDstblProduct

    End Function

    ''' <summary>
    ''' Returns a DataSet containing all records in the table tblProduct
    ''' sorted by the specified order by clause.
    ''' </summary>
    ''' <param name="strOrderBy">Columns by which to sort, e.g. "ProductDescription ASC, ProductID DESC".</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetDataSetSort("ProductDescription ASC, ProductID DESC")
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''      Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String) As clsDstblProduct

        ' An empty table still yields a DataSet holding no rows, not Nothing.
        Dim strCommand As String
        Dim dsDstblProduct As clsDstblProduct

        Try

            ' Only word characters (letters, digits, underscore), whitespace, commas, square
            ' brackets and dots pass this pattern. So "ProductDescription ASC, [ProductID] DESC"
            ' is accepted, while a quote, semicolon, hyphen or parenthesis is rejected before any
            ' SQL is built. The check runs only when the clause is not Nothing.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid order by clause: " & strOrderBy)
            End If
            ' The sort clause is appended as raw text rather than passed as a parameter, because
            ' SQL Server cannot take column names or sort directions as parameters. The pattern
            ' check above is the only limit on what reaches this point.
            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function


    ''' <summary>
    ''' Returns a DataSet containing all records in the table 'tblProduct' which match the specified criteria.
    ''' </summary>
    ''' <param name="aspParams">Array of params made up of column names and values.</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' All records in the database for which the value of the 'ProductID' column is '12'.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetDataSet(New SqlClient.SqlParameter("@ProductID", 12))
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataSet( _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDstblProduct

        Dim strCommand As String
        Dim lstrWhere As New List(Of String)
        Dim sbpParam As SqlClient.SqlParameter
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
            For Each sbpParam In aspParams
                ' A name without the leading '@' is rejected here, before any connection is
                ' opened, because the generated clause refers to the parameter by that exact name.
                If Not sbpParam.ParameterName.StartsWith("@") Then
                    ' The exception names the offending parameter, and the general catch below
                    ' wraps it again.
                    Throw New ApplicationException("Parameter name missing" & _
                        " leading '@'. Parameter: " & _
                        sbpParam.ParameterName)
                End If
                ' The column name is the parameter name with every leading and trailing '@'
                ' trimmed off, so "@ProductID" yields "[ProductID] = @ProductID". Each parameter
                ' name must therefore be a tblProduct column name with '@' in front.
                lstrWhere.Add( _
                    "[" + sbpParam.ParameterName.Trim(New Char() {"@"c}) _
                    + "] = " + sbpParam.ParameterName)
            Next
            ' The conditions are joined with AND, so a row must meet all of them. With no
            ' parameters the WHERE clause is left out and every row in the table is returned.
            If lstrWhere.Count > 0 Then
                strCommand &= " WHERE " & _
                     Join(lstrWhere.ToArray, " AND ")
            End If


            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    ' The caller's own parameter objects are attached to this command and supply
                    ' the values named in the WHERE clause. ADO.NET lets a parameter belong to
                    ' only one parameter collection at a time.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            ' Rethrown unchanged for the same reason as in the other methods: a thread abort must
            ' not be turned into an ApplicationException.
            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function

    ''' <summary>
    ''' Returns a DataSet containing all records in the table tblProduct which match the
    ''' specified criteria, sorted by the specified order by clause.
    ''' </summary>
    ''' <param name="strOrderBy">Columns by which to sort, e.g. "ProductDescription ASC, ProductID DESC"</param>
    ''' <param name="aspParams">Array of params made up of column names and values</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' All records in the database for which the value of the 'ProductID' column is '12'.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetDataSetSort("ProductDescription ASC, ProductID DESC", New SqlClient.SqlParameter("@ProductID", 12))
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataSetSort( _
            ByVal strOrderBy As String, _
            ByVal ParamArray aspParams() As SqlClient.SqlParameter _
            ) As clsDstblProduct

        Dim strCommand As String
        Dim lstrWhere As New List(Of String)
        Dim sbpParam As SqlClient.SqlParameter
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
            For Each sbpParam In aspParams
                If Not sbpParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing" & _
                        " leading '@'. Parameter: " & _
                        sbpParam.ParameterName)
                End If
                lstrWhere.Add( _
                    "[" + sbpParam.ParameterName.Trim(New Char() {"@"c}) _
                    + "] = " + sbpParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then
                strCommand &= " WHERE " & _
                     Join(lstrWhere.ToArray, " AND ")
            End If
            ' The sort clause is checked only after the WHERE text is built, but still before
            ' anything is sent. ORDER BY has to follow WHERE in the statement, which is why it is
            ' appended last.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid order by clause: " & strOrderBy)
            End If
            ' With parameters given, the statement reads SELECT ... WHERE [a] = @a AND [b] = @b
            ' ORDER BY <clause>.
            strCommand &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function


    ''' <summary>
    ''' Returns a DataSet containing all records in the table 'tblProduct' where the 
    ''' columns that contain string values match the LIKE patterns specified in the 
    ''' parameter array.
    ''' </summary>
    '''<param name="aspParams">Array of params made up of column names and values.</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' Selects records from the database where the 'ProductDescription' field contains 
    ''' 'Marlin', where the 'ProductFrozen' field contains 's'.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetDataSetLike(New SqlClient.SqlParameter("@ProductDescription", "%Marlin%"), New SqlClient.SqlParameter("@ProductFrozen", "%s%"))
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataSetLike( _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct

        Dim strCommand As String
        Dim lstrWhere As New List(Of String)
        Dim sbpParam As SqlClient.SqlParameter
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
            For Each sbpParam In aspParams
                If Not sbpParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing" & _
                        " leading '@'. Parameter: " & _
                        sbpParam.ParameterName)
                End If
                ' Only a String value becomes a LIKE test, so "%Marlin%" matches any description
                ' containing "Marlin". A value of any other type, such as the Integer 12, is
                ' compared with "=". A string with no % or _ wildcard acts as a whole-value match.
                If TypeOf sbpParam.Value Is String Then
                    lstrWhere.Add("[" & _
                        sbpParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & sbpParam.ParameterName)
                Else
                    lstrWhere.Add("[" & _
                        sbpParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & sbpParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strCommand &= " WHERE " & _
                     Join(lstrWhere.ToArray, " AND ")
            End If


            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function

    ''' <summary>
    ''' Returns a DataSet containing all records in the table 'tblProduct' where the 
    ''' columns that contain string values match the LIKE patterns specified in the 
    ''' parameter array, sorted by the specified order by clause.
    ''' </summary>
    ''' <param name="strOrderBy">Columns by which to sort, e.g. "ProductDescription ASC, ProductID DESC".</param>
    ''' <param name="aspParams">Array of params made up of column names and values.</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' Selects records from the database where the 'ProductDescription' field contains 
    ''' 'Marlin', where the 'ProductFrozen' field contains 's', sorted by ProductDescription 
    '''  in ascending order then ProductID in descending order.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetDataSetLikeSort("ProductDescription ASC, ProductID DESC", New SqlClient.SqlParameter("@ProductDescription", "%Marlin%"), New SqlClient.SqlParameter("@ProductFrozen", "%s%"))
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataSetLikeSort( _
           ByVal strOrderBy As String, _
           ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct

        Dim strCommand As String
        Dim lstrWhere As New List(Of String)
        Dim sbpParam As SqlClient.SqlParameter
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
            For Each sbpParam In aspParams
                If Not sbpParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing" & _
                        " leading '@'. Parameter: " & _
                        sbpParam.ParameterName)
                End If
                ' The type of each value, not its column, decides between LIKE and "=". A number
                ' passed as a String is therefore matched with LIKE.
                If TypeOf sbpParam.Value Is String Then
                    lstrWhere.Add("[" & _
                        sbpParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & sbpParam.ParameterName)
                Else
                    lstrWhere.Add("[" & _
                        sbpParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & sbpParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strCommand &= " WHERE " & _
                     Join(lstrWhere.ToArray, " AND ")
            End If
            ' This is the same pattern as in the other sort methods; only word characters,
            ' whitespace, commas, brackets and dots get past it.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid order by clause: " & strOrderBy)
            End If
            ' The LIKE filters and the sort combine, e.g. WHERE [ProductDescription] LIKE
            ' @ProductDescription ORDER BY ProductDescription ASC, ProductID DESC.
            strCommand &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function


    ''' <summary>
    ''' Returns a DataSet containing records in the table 'tblProduct' for which 
    ''' the value of the 'ProductID' column matches that specified in the parameters.
    ''' </summary>
    ''' <param name="intProductID">The value to match in the 'ProductID' column.</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' All records in the database for which the value of the 'ProductID' column is '12'.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetDataSet(12)
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataSet(ByVal intProductID As Integer) As clsDstblProduct

        Dim strCommand As String
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] WHERE [ProductID] = @ProductID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    ' AddWithValue infers the SQL type from the Integer, so @ProductID is sent as
                    ' int.
                    scCommand.Parameters.AddWithValue("@ProductID", intProductID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function

    ''' <summary>
    ''' Returns a DataSet containing records in the table 'tblProduct' for which 
    ''' the value of the 'ProductID' column matches that specified in the parameters, sorted by 
    ''' the specified order by clause.
    ''' </summary>
    ''' <param name="strOrderBy">Columns by which to sort, e.g. "ProductDescription ASC, ProductID DESC".</param>
    ''' <param name="intProductID">The value to match in the 'ProductID' column.</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' All records in the database for which the value of the 'ProductID' column is '12'.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetDataSetSort("ProductDescription ASC, ProductID DESC", 12)
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String _
                                          , ByVal intProductID As Integer _
                                          ) As clsDstblProduct

        Dim strCommand As String
        Dim dsDstblProduct As clsDstblProduct

        Try

            ' The sort clause is validated before the statement is assembled, so a rejected clause
            ' never reaches the server.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid order by clause: " & strOrderBy)
            End If
            ' The ProductID filter is fixed in the text and is always parameterised; only the sort
            ' clause is concatenated.
            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] WHERE [ProductID] = @ProductID ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    scCommand.Parameters.AddWithValue("@ProductID", intProductID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataSet: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function

    ''' <summary>
    ''' Returns a strongly typed DataSet containing a single record from the table 
    ''' 'tblProduct', the record being that for which the value of the 'ProductID' column 
    ''' matches the specified value.
    ''' </summary>
    ''' <param name="intProductID">The value to match in the 'ProductID' column</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' All records in the database for which the value of the 'ProductID' column is '12'.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetRecord(12)
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetRecord( _
        ByVal intProductID As Integer _
        ) As clsDstblProduct

        ' This filters on ProductID alone. When nothing matches, the result is an empty table
        ' inside a DataSet, never Nothing.
        Dim strCommand As String
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] WHERE [ProductID] = @ProductID"

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    scCommand.Parameters.AddWithValue("@ProductID", intProductID)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function

    ''' <summary>
    ''' Returns a DataSet containing records in the table 'tblProduct' for which 
    ''' the values of column(s) match those specified in the parameter array.
    ''' </summary>
    ''' <param name="aspParams">Array of params made up of column names and values.</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' All records in the database for which the value of the 'ProductID' column is '12'.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetRecord(New SqlClient.SqlParameter("@ProductID", 12))
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetRecord( _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter _
        ) As clsDstblProduct

        Dim strCommand As String
        Dim lstrWhere As New List(Of String)
        Dim sbpParam As SqlClient.SqlParameter
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
            ' Each parameter becomes an equality test, so a string value here is compared exactly,
            ' with no wildcard handling.
            For Each sbpParam In aspParams
                If Not sbpParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing" & _
                        " leading '@'. Parameter: " & _
                        sbpParam.ParameterName)
                End If
                lstrWhere.Add( _
                    "[" + sbpParam.ParameterName.Trim(New Char() {"@"c}) _
                    + "] = " + sbpParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then
                strCommand &= " WHERE " & _
                     Join(lstrWhere.ToArray, " AND ")
            End If

            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function

    ''' <summary>
    ''' Returns a DataSet containing records in the table 'tblProduct' for which 
    ''' the values of columns that contain string values match the LIKE patterns
    ''' specified in the parameters array.
    ''' </summary>
    ''' <param name="aspParams">Array of params made up of column names and values.</param>
    ''' <returns>Strongly typed DataSet containing the results.</returns>
    ''' <example>
    ''' Selects records from the database where the 'ProductDescription' field ends 
    ''' with 'Marlin', where the 'ProductFrozen' field ends with 's'.
    ''' <code>
    ''' Dim dsProduct As DataSet = clsDbtblProduct.GetRecordLike(New SqlClient.SqlParameter("@ProductDescription", "%Marlin"), New SqlClient.SqlParameter("@ProductFrozen", "%s"))
    ''' For Each drProduct As DataRow In dsProduct.Tables("tblProduct").Rows
    '''        Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetRecordLike( _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblProduct

        Dim strCommand As String
        Dim lstrWhere As New List(Of String)
        Dim sbpParam As SqlClient.SqlParameter
        Dim dsDstblProduct As clsDstblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
            For Each sbpParam In aspParams
                If Not sbpParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing" & _
                        " leading '@'. Parameter: " & _
                        sbpParam.ParameterName)
                End If
                ' Strings become LIKE patterns here as well, so "%Marlin" matches descriptions
                ' ending in "Marlin".
                If TypeOf sbpParam.Value Is String Then
                    lstrWhere.Add("[" & _
                        sbpParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & sbpParam.ParameterName)
                Else
                    lstrWhere.Add("[" & _
                        sbpParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & sbpParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strCommand &= " WHERE " & _
                     Join(lstrWhere.ToArray, " AND ")
            End If


            Using scConnection As New SqlClient.SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                        dsDstblProduct = New clsDstblProduct()
                        sdaAdapter.Fill(dsDstblProduct, "tblProduct")
                    End Using
                End Using
                scConnection.Close()
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetRecord: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dsDstblProduct

    End Function


    ''' <summary>
    ''' Returns a DataRow object containing the first record from the table 'tblProduct'.
    ''' If the table is empty, the method returns Nothing.
    ''' </summary>
    ''' <param name="scConnection">A valid, open connection to a SQL Server database.</param>
    ''' <returns>Instance of clsDbtblProduct.clsDrtblProduct containing results, or Nothing.</returns>
    ''' <example>
    ''' <code>
    ''' Dim drProduct As clsDbtblProduct.clsDrtblProduct = clsDbtblProduct.GetDataRow(cnDatabase)
    ''' If Not drProduct Is Nothing Then
    '''     Console.WriteLine(drProduct("ProductID"))
    ''' End If
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataRow( _
        ByVal scConnection As SqlClient.SqlConnection) As clsDrtblProduct

        ' The caller owns the connection, and it is not closed here. Fill opens a connection that
        ' was passed in closed and closes it again afterwards; an open connection is left open.
        Dim strCommand As String
        Dim drDrtblProduct As clsDrtblProduct = Nothing

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Declared inside using block as DataTable instance needs
                    ' to be disposed, otherwise memory leak will occur.
                    Using dtDttblProduct As New clsDttblProduct
                        sdaAdapter.Fill(dtDttblProduct)
                        ' An empty result leaves the row as Nothing, which is what callers are
                        ' expected to test for.
                        If dtDttblProduct.Rows.Count > 0 Then
                            ' Only the first row is kept, and the rest are dropped with the table.
                            ' With no ORDER BY, which row comes first is up to the server.
                            drDrtblProduct = CType(dtDttblProduct.Rows(0), clsDrtblProduct)
                        End If
                    End Using
                End Using
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataRow: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return drDrtblProduct

    End Function

    ''' <summary>
    ''' Returns a DataRow object containing a single record from the table 'tblProduct' 
    ''' for which the values of column(s) match those specified in the parameter 
    ''' array.  If no matching record is found, the method returns Nothing.
    ''' </summary>
    ''' <param name="scConnection">A valid, open connection to a SQL Server database.</param>
    ''' <param name="aspParams">Array of params made up of column names and values.</param>
    ''' <returns>Instance of clsDbtblProduct.clsDrtblProduct containing results, or Nothing.</returns>
    ''' <example>
    ''' All records in the database for which the value of the 'ProductID' column is '12'.
    ''' <code>
    ''' Dim drProduct As clsDbtblProduct.clsDrtblProduct = clsDbtblProduct.GetDataRow(cnDatabase, New SqlClient.SqlParameter("@ProductID", 12))
    ''' If Not drProduct Is Nothing Then
    '''     Console.WriteLine(drProduct("ProductID"))
    ''' End If    
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataRow( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblProduct

        Dim strCommand As String
        Dim lstrWhere As New List(Of String)
        Dim sbpParam As SqlClient.SqlParameter
        Dim drDrtblProduct As clsDrtblProduct = Nothing

        Try

            ' Equality filters are built the same way as in GetDataSet, so a parameter set
            ' matching several rows still yields just one.
            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
            For Each sbpParam In aspParams
                If Not sbpParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing" & _
                        " leading '@'. Parameter: " & _
                        sbpParam.ParameterName)
                End If
                lstrWhere.Add( _
                    "[" + sbpParam.ParameterName.Trim(New Char() {"@"c}) _
                    + "] = " + sbpParam.ParameterName)
            Next
            If lstrWhere.Count > 0 Then
                strCommand &= " WHERE " & _
                     Join(lstrWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                ' The caller's parameters join this command, on the caller's connection, for the
                ' duration of the Fill.
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Declared inside using block as DataTable instance needs
                    ' to be disposed, otherwise memory leak will occur.
                    Using dtDttblProduct As New clsDttblProduct
                        sdaAdapter.Fill(dtDttblProduct)
                        If dtDttblProduct.Rows.Count > 0 Then
                            ' The cast assumes the typed table creates clsDrtblProduct rows. A row
                            ' of another type would fail here and be wrapped by the general catch.
                            drDrtblProduct = CType(dtDttblProduct.Rows(0), clsDrtblProduct)
                        End If
                    End Using
                End Using
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataRow: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return drDrtblProduct

    End Function

    ''' <summary>
    ''' Returns a DataRow object containing a single record from the table 'tblProduct' 
    ''' for which the values of column(s) that contain string match the LIKE patterns
    ''' specified in the parameter array.  If no matching record is found, the method
    ''' returns Nothing.
    ''' </summary>
    ''' <param name="scConnection">A valid, open connection to a SQL Server database.</param>
    ''' <param name="aspParams">Array of params made up of column names and values.</param>
    ''' <returns>Instance of clsDbtblProduct.clsDrtblProduct containing results, or Nothing.</returns>
    ''' <example>
    ''' Selects records from the database where the 'ProductDescription' field contains 
    ''' 'Marlin', where the 'ProductFrozen' field contains 's'.
    ''' <code>
    ''' Dim drProduct As clsDbtblProduct.clsDrtblProduct = clsDbtblProduct.GetDataRowLike(cnDatabase, New SqlClient.SqlParameter("@ProductDescription", "%Marlin%"), New SqlClient.SqlParameter("@ProductFrozen", "%s%"))
    ''' If Not drProduct Is Nothing Then
    '''     Console.WriteLine(drProduct("ProductID"))
    ''' End If
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataRowLike( _
        ByVal scConnection As SqlClient.SqlConnection, _
        ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDrtblProduct

        Dim strCommand As String
        Dim lstrWhere As New List(Of String)
        Dim sbpParam As SqlClient.SqlParameter
        Dim drDrtblProduct As clsDrtblProduct = Nothing

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"
            For Each sbpParam In aspParams
                If Not sbpParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing" & _
                        " leading '@'. Parameter: " & _
                        sbpParam.ParameterName)
                End If
                ' A String value means LIKE and anything else means "=", so one call can mix a
                ' pattern on ProductDescription with an exact ProductID.
                If TypeOf sbpParam.Value Is String Then
                    lstrWhere.Add("[" & _
                        sbpParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] LIKE " & sbpParam.ParameterName)
                Else
                    lstrWhere.Add("[" & _
                        sbpParam.ParameterName.Trim(New Char() {"@"c}) & _
                        "] = " & sbpParam.ParameterName)
                End If
            Next
            If lstrWhere.Count > 0 Then
                strCommand &= " WHERE " & _
                     Join(lstrWhere.ToArray, " AND ")
            End If

            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Declared inside using block as DataTable instance needs
                    ' to be disposed, otherwise memory leak will occur.
                    Using dtDttblProduct As New clsDttblProduct
                        sdaAdapter.Fill(dtDttblProduct)
                        ' A pattern that matches many rows still returns only the first one the
                        ' server sends back.
                        If dtDttblProduct.Rows.Count > 0 Then
                            drDrtblProduct = CType(dtDttblProduct.Rows(0), clsDrtblProduct)
                        End If
                    End Using
                End Using
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataRow: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return drDrtblProduct

    End Function

    ''' <summary>
    ''' Returns a DataRow object containing a single record from the table 'tblProduct' for 
    ''' which the value of the 'ProductID' column matches that specified in the parameters.
    ''' If no matching record is found, the method returns Nothing.
    ''' </summary>
    ''' <param name="scConnection">A valid, open connection to a SQL Server database.</param>
    ''' <param name="intProductID">The value to match in the 'ProductID' column.</param>
    ''' <returns>Instance of clsDbtblProduct.clsDrtblProduct containing results, or Nothing.</returns>
    ''' <example>
    ''' All records in the database for which the value of the 'ProductID' column is '12'.
    ''' <code>
    ''' Dim drProduct As clsDbtblProduct.clsDrtblProduct =  clsDbtblProduct.GetDataRow(cnDatabase, 12)
    ''' If Not drProduct Is Nothing Then
    '''     Console.WriteLine(drProduct("ProductID"))
    ''' End If    
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataRow( _
        ByVal scConnection As SqlClient.SqlConnection _
        , ByVal intProductID As Integer _
        ) As clsDrtblProduct

        ' This uses the caller's connection, with the same ownership rule as the other GetDataRow
        ' overloads: the connection is not closed here.
        Dim strCommand As String
        Dim drDrtblProduct As clsDrtblProduct = Nothing

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] WHERE [ProductID] = @ProductID"

            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                scCommand.Parameters.AddWithValue("@ProductID", intProductID)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' Declared inside using block as DataTable instance needs
                    ' to be disposed, otherwise memory leak will occur.
                    Using dtDttblProduct As New clsDttblProduct
                        sdaAdapter.Fill(dtDttblProduct)
                        ' No match leaves the result as Nothing rather than raising an error.
                        If dtDttblProduct.Rows.Count > 0 Then
                            drDrtblProduct = CType(dtDttblProduct.Rows(0), clsDrtblProduct)
                        End If
                    End Using
                End Using
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataRow: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return drDrtblProduct

    End Function


    ''' <summary>
    ''' Returns a DataTable containing all records in the table 'tblProduct'
    ''' </summary>
    ''' <param name="scConnection">A valid, open connection to a SQL Server database.</param>
    ''' <returns>Instance of clsDbtblProduct.clsDttblProduct containing results.</returns>
    ''' <example>
    ''' <code>
    ''' Dim dtProduct As clsDbtblProduct.clsDttblProduct = clsDbtblProduct.GetDataTable(cnDatabase)
    ''' For Each drProduct As clsDbtblProduct.clsDrtblProduct in dtProduct
    '''     Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlClient.SqlConnection) As clsDttblProduct

        ' The caller's connection is used as given, and Fill leaves it open if it arrived open.
        Dim strCommand As String
        Dim dtDttblProduct As clsDttblProduct

        Try

            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct]"

            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' The table is created on each call and returned, so the caller owns it and is
                    ' responsible for disposing it. That is why it is not inside a Using block
                    ' like the tables in GetDataRow.
                    dtDttblProduct = New clsDttblProduct
                    sdaAdapter.Fill(dtDttblProduct)
                End Using
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        ' This line is reached only after a successful Fill; an empty source table gives a table
        ' with zero rows, not Nothing.
        Return dtDttblProduct

    End Function

    ''' <summary>
    ''' Returns a DataTable containing all records in the table 'tblProduct' sorted
    ''' by the specified order by clause.
    ''' </summary>
    ''' <param name="strOrderBy">Columns by which to sort, e.g. "ProductDescription ASC, ProductID DESC"</param>
    ''' <param name="scConnection">A valid, open connection to a SQL Server database.</param>
    ''' <returns>Instance of clsDbtblProduct.clsDttblProduct containing results.</returns>
    ''' <example>
    ''' <code>
    ''' Dim dtProduct As clsDbtblProduct.clsDttblProduct = clsDbtblProduct.GetDataTableSort("ProductDescription ASC, ProductID DESC", cnDatabase)
    ''' For Each drProduct As clsDbtblProduct.clsDrtblProduct in dtProduct
    '''     Console.WriteLine(drProduct("ProductID"))
    ''' Next
    ''' </code>
    ''' </example>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String _
                                            , ByVal scConnection As SqlClient.SqlConnection) _
                                            As clsDttblProduct

        ' The sort clause comes first in the argument list here, unlike the connection-first order
        ' of the other DataTable and DataRow methods.
        Dim strCommand As String
        Dim dtDttblProduct As clsDttblProduct

        Try

            ' The same character whitelist guards this concatenated ORDER BY, so a clause such as
            ' "ProductID DESC" passes and "ProductID; DROP" does not.
            If strOrderBy IsNot Nothing AndAlso Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
                Throw New ApplicationException("Invalid order by clause: " & strOrderBy)
            End If
            strCommand = "SELECT [ProductID], [ProductDescription], [ProductFrozen], [SSMA_TimeStamp] FROM [tblProduct] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[ProductID]", strOrderBy)

            Using scCommand As New SqlClient.SqlCommand(strCommand, scConnection)
                Using sdaAdapter As New SqlClient.SqlDataAdapter(scCommand)
                    ' The result is a new table for each call, handed to the caller, who owns it.
                    dtDttblProduct = New clsDttblProduct
                    sdaAdapter.Fill(dtDttblProduct)
                End Using
            End Using

        Catch Exc As Threading.ThreadAbortException

            Throw

        Catch Exc As Exception

            Throw New ApplicationException( _
                "clsDbtblProduct.GetDataTable: Error retrieving data from" & _
                " table ""tblProduct"": " & Exc.Message, _
                Exc)

        End Try

        Return dtDttblProduct

    End Function


#End Region

End Class
