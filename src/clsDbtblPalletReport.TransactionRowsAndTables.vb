Partial Class clsDbtblPalletReport


#Region "Fill, FillBy, and GetData"

    ''' <summary>
    ''' Combines the LIKE filter of GetRecordLike with a caller-supplied sort and returns the rows
    ''' in a typed DataSet. Unlike the GetDataTable and GetDataRow methods, it takes no transaction.
    ''' </summary>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        'Name:              GetDataSetLikeSort
        'Purpose:           Fill a dynamic strongly-typed DataSet with records from the [tblPalletReport] table
        '                   in the database. The dataset object returned contains a DataTable named [tblPalletReport]. 
        'Inputs:            strOrderBy
        '                       A string containing column(s) to sort by, and optionally append 'DESC' to change the 
        '                       sort direction to 'Descending'. Use format: 
        '                       ColumnName[ DESC][, ColumnName[ DESC]]
        '                   scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. 
        '                       A 'LIKE' condition will be used for String parameter values to allow wildcard searches. 
        '                       An '=' condition will be used for other parameter types. 
        'Returns:           A strongly-typed DataSet containing the required data. Data is contained in object
        '                   returned.Tables("tblPalletReport").
        'Exceptions:        System.ApplicationException

        Try

            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)
            Dim dsDataSet As clsDstblPalletReport

            ' The same ten-column list is repeated in every method of this region. A column added
            ' to or removed from the table must be changed in each copy for that method's results
            ' to follow.
            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                ' The name is spliced into the SQL text as the placeholder, so it needs the '@'
                ' for SQL Server to read it as a parameter. This exception is raised inside the
                ' Try, so the general handler below catches it. Callers therefore receive it
                ' wrapped in a second ApplicationException, with this message as the inner
                ' exception.
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If

                ' Only a String value gets LIKE. Integers, decimals, DBNull and Nothing all take
                ' the '=' branch. The caller supplies any wildcards, for example "%" & strText &
                ' "%" for a contains match. A string with no '%' or '_' matches the same rows as
                ' an equality test.
                If TypeOf spCurr.Value Is String Then
                    ' Trim removes every leading and trailing '@', so "@fldPalletReportSpeciesID"
                    ' becomes the column "[fldPalletReportSpeciesID]". The clause then reads
                    ' "[fldPalletReportSpeciesID] LIKE @fldPalletReportSpeciesID". Once its '@' is
                    ' removed, each parameter name must equal a real column name, or the server
                    ' rejects the query.
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurr.ParameterName)
                Else
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
                End If
            Next
            ' An empty ParamArray leaves the list empty, so no WHERE clause is added and every row
            ' in the table is returned.
            If lstrWhereClauses.Count > 0 Then
                ' A row is returned only if every clause holds. Two parameters
                ' @fldPalletReportSpeciesID = 3 and @fldPalletReportDestinationID = 7 give " WHERE
                ' [fldPalletReportSpeciesID] = @fldPalletReportSpeciesID AND
                ' [fldPalletReportDestinationID] = @fldPalletReportDestinationID". Clauses appear
                ' in the order the parameters were passed.
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If
            ' strOrderBy is appended as literal SQL text, not as a parameter. It has to come after
            ' the WHERE clause because ORDER BY must be last in the statement. An empty or Nothing
            ' value leaves "ORDER BY" with nothing after it, and the query fails as an
            ' ApplicationException.
            strSQL += " ORDER BY " & strOrderBy

            ' This command takes no transaction. On a connection with a pending local transaction
            ' it fails, and the caller sees an ApplicationException.
            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                ' AddRange attaches the caller's own parameter objects to this command. A
                ' SqlParameter can belong to only one command's collection, so callers should
                ' build new parameter objects for each call rather than pass the same instances
                ' again.
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dsDataSet = New clsDstblPalletReport
                    ' Naming the table makes the adapter load rows into the typed DataSet's
                    ' "tblPalletReport" table. Without the name, Fill maps to its default source
                    ' table name "Table". Columns are matched by name, so the SELECT order need
                    ' not follow the typed table's column order.
                    daAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

            Return dsDataSet

        Catch ex As Threading.ThreadAbortException
            ' ThreadAbortException is rethrown unchanged so that a thread abort is not turned into
            ' an ApplicationException by the general handler below.
            Throw
        Catch ex As Exception
            ' All other failures are wrapped in an ApplicationException that keeps the original as
            ' InnerException. This includes the missing-'@' check above, bad column names and SQL
            ' errors.
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Despite the name, the query has no WHERE clause, so the DataSet holds every row of
    ''' tblPalletReport. It also takes no transaction.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlClient.SqlConnection) As clsDstblPalletReport
        'Name:              GetRecord
        'Purpose:           Retrieve a record from the [tblPalletReport] table and fill a strongly-typed DataSet Object 
        '                   with its values. The DataSet object returned contains a DataTable named [tblPalletReport]. 
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        'Returns:           A strongly-typed DataSet containing the required data. Data is contained in object
        '                   returned.Tables("tblPalletReport").
        'Exceptions:        System.ApplicationException

        Try

            Dim strSQL As String
            Dim dsDataSet As clsDstblPalletReport

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            ' No transaction is given to this command, so it only runs on a connection with no
            ' pending local transaction. Otherwise SqlClient throws, and the error comes back
            ' wrapped in an ApplicationException.
            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dsDataSet = New clsDstblPalletReport
                    daAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

            Return dsDataSet

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Every parameter is compared with '=', whatever its type. GetRecordLike gives wildcard
    ''' matching on String values.
    ''' </summary>
    Friend Shared Function GetRecord(scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        'Name:              GetRecord
        'Purpose:           Retrieve a record from the [tblPalletReport] table and fill a strongly-typed DataSet object 
        '                   with its values. The DataSet object returned contains a DataTable named [tblPalletReport]. 
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. An '=' condition 
        '                       will be used for parameters. 
        'Returns:           A strongly-typed DataSet containing the required data. Data is contained in object
        '                   returned.Tables("tblPalletReport").
        'Exceptions:        System.ApplicationException

        Try

            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)
            Dim dsDataSet As clsDstblPalletReport

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If
                ' Here even a String value is compared with '=', so a '%' or '_' in the value is
                ' matched as a literal character rather than a wildcard.
                lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
            Next
            If lstrWhereClauses.Count > 0 Then
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dsDataSet = New clsDstblPalletReport
                    daAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

            Return dsDataSet

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' This behaves the same as the filtered GetRecord, except that String values are matched with
    ''' LIKE and may carry wildcards.
    ''' </summary>
    Friend Shared Function GetRecordLike(scConnection As SqlClient.SqlConnection, ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletReport
        'Name:              GetRecordLike
        'Purpose:           Retrieve a record from the [tblPalletReport] table and fill a strongly-typed DataSet object 
        '                   with its values. The DataSet object returned contains a DataTable named [tblPalletReport]. 
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. 
        '                       A 'LIKE' condition will be used for String parameter values to allow wildcard searches. 
        '                       An '=' condition will be used for other parameter types. 
        'Returns:           A strongly-typed DataSet containing the required data. Data is contained in object
        '                   returned.Tables("tblPalletReport").
        'Exceptions:        System.ApplicationException

        Try

            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)
            Dim dsDataSet As clsDstblPalletReport

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If

                ' A pattern as broad as "%" on its own matches every non-null value in that
                ' column, so the filter can return the whole table.
                If TypeOf spCurr.Value Is String Then
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurr.ParameterName)
                Else
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
                End If
            Next
            If lstrWhereClauses.Count > 0 Then
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dsDataSet = New clsDstblPalletReport
                    daAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

            Return dsDataSet

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetRecord: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' With no filter, this returns the first row of the whole table, or Nothing when the table is
    ''' empty.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction) As clsDbtblPalletReport.clsDrtblPalletReport
        'Name:              GetDataRow
        'Purpose:           Get a single data row from the [tblPalletReport] table and return it as
        '                   a strongly-typed DataRow object. If the record cannot be found
        '                   then return Nothing, or throw an exception.
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        'Returns:           A strongly-typed DataRow containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim strSQL As String
            Dim drDataRow As clsDbtblPalletReport.clsDrtblPalletReport = Nothing

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            ' The transaction is passed to the command because SqlClient will not run a command on
            ' a connection with a pending local transaction unless the command is enlisted in it.
            ' Nothing is accepted when no transaction is open.
            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    Using dtDataTable As New clsDbtblPalletReport.clsDttblPalletReport
                        daAdapter.Fill(dtDataTable)
                        ' There is no ORDER BY, so the server decides which row comes first. When
                        ' several rows exist, the row returned is not predictable. An empty result
                        ' leaves drDataRow as Nothing and raises no error.
                        If dtDataTable.Rows.Count > 0 Then drDataRow = dtDataTable.Rows(0)
                    End Using
                End Using
            End Using

            ' Nothing is returned when no row matched, so callers must check for it before reading
            ' any field.
            Return drDataRow

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter. Only the first matching row is returned, or Nothing when none match.
    ''' </summary>
    Friend Shared Function GetDataRow(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblPalletReport.clsDrtblPalletReport
        'Name:              GetDataRow
        'Purpose:           Get a single data row from the [tblPalletReport] table and fill a
        '                   strongly-typed DataRow Object with its values. If the record cannot be 
        '                   found then return Nothing, or throw an exception.
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. An '=' condition 
        '                       will be used for parameters. 
        'Returns:           A strongly-typed DataRow object containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)
            Dim drDataRow As clsDbtblPalletReport.clsDrtblPalletReport = Nothing

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If
                lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
            Next
            If lstrWhereClauses.Count > 0 Then
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    Using dtDataTable As New clsDbtblPalletReport.clsDttblPalletReport
                        daAdapter.Fill(dtDataTable)
                        ' When more than one row matches, the remaining rows are read and then
                        ' discarded with the table.
                        If dtDataTable.Rows.Count > 0 Then drDataRow = dtDataTable.Rows(0)
                    End Using
                End Using
            End Using

            Return drDataRow

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' LIKE filter for String values. A wildcard can match several rows, but only the first one the
    ''' server returns comes back.
    ''' </summary>
    Friend Shared Function GetDataRowLike(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblPalletReport.clsDrtblPalletReport
        'Name:              GetDataRowLike
        'Purpose:           Get a single data row from the [tblPalletReport] table and fill a 
        '                   strongly-typed DataRow object with its values. If the record cannot  
        '                   be found then return Nothing, or throw an exception.
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. 
        '                       A 'LIKE' condition will be used for String parameter values to allow wildcard searches. 
        '                       An '=' condition will be used for other parameter types. 
        'Returns:           A strongly-typed DataRow object containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)
            Dim drDataRow As clsDbtblPalletReport.clsDrtblPalletReport = Nothing

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If

                ' Because a pattern can match many rows, pass a value without wildcards when
                ' exactly one row is expected.
                If TypeOf spCurr.Value Is String Then
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurr.ParameterName)
                Else
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
                End If
            Next
            If lstrWhereClauses.Count > 0 Then
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    Using dtDataTable As New clsDbtblPalletReport.clsDttblPalletReport
                        daAdapter.Fill(dtDataTable)
                        If dtDataTable.Rows.Count > 0 Then drDataRow = dtDataTable.Rows(0)
                    End Using
                End Using
            End Using

            Return drDataRow

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataRow: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns every row, with no filter and no sort.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction) As clsDbtblPalletReport.clsDttblPalletReport
        'Name:              GetDataTable
        'Purpose:           Get records from the [tblPalletReport] table and return them
        '                   as a strongly-typed DataTable object.
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        'Returns:           A strongly-typed DataTable object containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim dtDataTable As clsDbtblPalletReport.clsDttblPalletReport
            Dim strSQL As String

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dtDataTable = New clsDbtblPalletReport.clsDttblPalletReport
                    ' Fill opens the connection if it is closed and closes it again afterwards. A
                    ' connection that was already open is left open.
                    daAdapter.Fill(dtDataTable)
                End Using
            End Using

            Return dtDataTable

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' There is no WHERE clause here. The sort text is placed straight after the FROM clause.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction) As clsDbtblPalletReport.clsDttblPalletReport
        'Name:              GetDataTableSort
        'Purpose:           Get records from the [tblPalletReport] table and return them
        '                   as a strongly-typed DataTable object.
        'Inputs:            strOrderBy
        '                       A string containing column(s) to sort by, and optionally append 'DESC' to change the 
        '                       sort direction to 'Descending'. Use format: 
        '                       ColumnName[ DESC][, ColumnName[ DESC]]
        '                   scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        'Returns:           A strongly-typed DataTable object containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim dtDataTable As clsDbtblPalletReport.clsDttblPalletReport
            Dim strSQL As String

            ' The leading space in " ORDER BY " keeps it from running into "[tblPalletReport]".
            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]" & _
                       " ORDER BY " & strOrderBy

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dtDataTable = New clsDbtblPalletReport.clsDttblPalletReport
                    daAdapter.Fill(dtDataTable)
                End Using
            End Using

            Return dtDataTable

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter returning all matching rows, in whatever order the server produces.
    ''' </summary>
    Friend Shared Function GetDataTable(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblPalletReport.clsDttblPalletReport
        'Name:              GetDataTable
        'Purpose:           Get records from the [tblPalletReport] table and return them
        '                   as a strongly-typed DataTable object.
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. An '=' condition 
        '                       will be used for parameters. 
        'Returns:           A strongly-typed DataTable object containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim dtDataTable As clsDbtblPalletReport.clsDttblPalletReport
            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If
                lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
            Next
            If lstrWhereClauses.Count > 0 Then
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dtDataTable = New clsDbtblPalletReport.clsDttblPalletReport
                    daAdapter.Fill(dtDataTable)
                End Using
            End Using

            Return dtDataTable

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Equality filter plus sort. The ORDER BY is added only after the WHERE clause is complete.
    ''' </summary>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblPalletReport.clsDttblPalletReport
        'Name:              GetDataTableSort
        'Purpose:           Get records from the [tblPalletReport] table and return them
        '                   as a strongly-typed DataTable object.
        'Inputs:          strOrderBy
        '                       A string containing column(s) to sort by, and optionally append 'DESC' to change the 
        '                       sort direction to 'Descending'. Use format: 
        '                       ColumnName[ DESC][, ColumnName[ DESC]]
        '                   scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. An '=' condition 
        '                       will be used for parameters. 
        'Returns:           A strongly-typed DataTable object containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim dtDataTable As clsDbtblPalletReport.clsDttblPalletReport
            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If
                lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
            Next
            If lstrWhereClauses.Count > 0 Then
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If
            ' strOrderBy goes into the statement as it stands, so its column names must exist in
            ' tblPalletReport.
            strSQL += " ORDER BY " & strOrderBy

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dtDataTable = New clsDbtblPalletReport.clsDttblPalletReport
                    daAdapter.Fill(dtDataTable)
                End Using
            End Using

            Return dtDataTable

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' String values use LIKE and other types use '='. The result is unsorted.
    ''' </summary>
    Friend Shared Function GetDataTableLike(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblPalletReport.clsDttblPalletReport
        'Name:              GetDataTableLike
        'Purpose:           Get records from the [tblPalletReport] table and return them
        '                   as a strongly-typed DataTable object.
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. 
        '                       A 'LIKE' condition will be used for String parameter values to allow wildcard searches. 
        '                       An '=' condition will be used for other parameter types. 
        'Returns:           A strongly-typed DataTable object containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim dtDataTable As clsDbtblPalletReport.clsDttblPalletReport
            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If

                ' Only the runtime type of Value is checked, so a numeric value held in a String
                ' is matched with LIKE, not '='.
                If TypeOf spCurr.Value Is String Then
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurr.ParameterName)
                Else
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
                End If
            Next
            If lstrWhereClauses.Count > 0 Then
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dtDataTable = New clsDbtblPalletReport.clsDttblPalletReport
                    daAdapter.Fill(dtDataTable)
                End Using
            End Using

            Return dtDataTable

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' LIKE filter plus a caller-supplied sort. With no parameters, it returns the whole table
    ''' sorted.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction, ParamArray aspParams() As SqlClient.SqlParameter) As clsDbtblPalletReport.clsDttblPalletReport
        'Name:              GetDataTableLikeSort
        'Purpose:           Get records from the [tblPalletReport] table and return them
        '                   as a strongly-typed DataTable object.
        'Inputs:          strOrderBy
        '                       A string containing column(s) to sort by, and optionally append 'DESC' to change the 
        '                       sort direction to 'Descending'. Use format: 
        '                       ColumnName[ DESC][, ColumnName[ DESC]]
        '                   scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        '                   aspParams
        '                       One or more SqlParameter objects which will be applied in a 'WHERE' clause to filter 
        '                       records returned. Parameter names must match column names in the table. 
        '                       A 'LIKE' condition will be used for String parameter values to allow wildcard searches. 
        '                       An '=' condition will be used for other parameter types. 
        'Returns:           A strongly-typed DataTable object containing the required data.
        'Exceptions:        System.ApplicationException

        Try

            Dim dtDataTable As clsDbtblPalletReport.clsDttblPalletReport
            Dim strSQL As String
            Dim lstrWhereClauses As New Generic.List(Of String)

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            For Each spCurr In aspParams
                If Not spCurr.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spCurr.ParameterName)
                End If

                ' The branch depends on each parameter's own Value, so one call can mix LIKE and
                ' '=' clauses.
                If TypeOf spCurr.Value Is String Then
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & spCurr.ParameterName)
                Else
                    lstrWhereClauses.Add("[" & spCurr.ParameterName.Trim(New Char() {"@"c}) & "] = " & spCurr.ParameterName)
                End If
            Next
            If lstrWhereClauses.Count > 0 Then
                strSQL += " WHERE " & Join(lstrWhereClauses.ToArray(), " AND ")
            End If
            ' The sort is appended after the WHERE clause, or straight after FROM when no
            ' parameters were passed.
            strSQL += " ORDER BY " & strOrderBy

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                cmCommand.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dtDataTable = New clsDbtblPalletReport.clsDttblPalletReport
                    daAdapter.Fill(dtDataTable)
                End Using
            End Using

            Return dtDataTable

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataTable: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function

    ''' <summary>
    ''' Unfiltered and unsorted typed DataSet. It is the only DataSet method in this region that
    ''' accepts a transaction.
    ''' </summary>
    Friend Shared Function GetDataSet(scConnection As SqlClient.SqlConnection, stTransaction As SqlClient.SqlTransaction) As clsDstblPalletReport
        'Name:              GetDataSet
        'Purpose:           Fill a dynamic strongly-typed DataSet with records from the [tblPalletReport] table
        '                   in the database. The dataset object returned contains a DataTable named [tblPalletReport]. 
        'Inputs:            scConnection
        '                       The connection on which to execute this database operation. Typically this is
        '                       clsDbConnections.DataConnection but can also be created programmatically or by
        '                       using clsDbConnections.GetDataConnection(...).
        'Returns:           A strongly-typed DataSet containing the required data. Data is contained in object
        '                   returned.Tables("tblPalletReport").
        'Exceptions:        System.ApplicationException

        Try

            Dim strSQL As String
            Dim dsDataSet As clsDstblPalletReport

            strSQL = "SELECT " & _
                           "[PalletReportID], " & _
                           "[fldPalletReportDestinationID], " & _
                           "[fldPalletReportSpeciesID], " & _
                           "[fldPalletReportProductID], " & _
                           "[fldPalletReportMinSize], " & _
                           "[fldPalletReportMaxSize], " & _
                           "[fldPalletReportBinCount], " & _
                           "[fldPalletReportBinKG], " & _
                           "[fldPalletReportCostPriceKG], " & _
                           "[fldPalletReportSellPriceKG] " & _
                       "FROM [tblPalletReport]"

            Using cmCommand As New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                Using daAdapter As New SqlClient.SqlDataAdapter(cmCommand)
                    dsDataSet = New clsDstblPalletReport
                    daAdapter.Fill(dsDataSet, "tblPalletReport")
                End Using
            End Using

            Return dsDataSet

        Catch ex As Threading.ThreadAbortException
            Throw
        Catch ex As Exception
            Throw New ApplicationException("clsDbtblPalletReport.GetDataSet: Error retrieving data from table ""tblPalletReport"": " & _
                ex.Message, ex)
        End Try

    End Function


#End Region


End Class
