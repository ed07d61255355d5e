Partial Friend NotInheritable Class clsDbtblBoat

    ''' <summary>
    ''' Returns a data row object filled with the record from the database that matches the specified
    ''' primary key value.
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <param name="aspParams">One or more parameters delimiting individual records to retrieve</param>
    ''' <returns>Data row object containing retrieved record if successful, Nothing otherwise</returns>
    ''' <remarks>This routine returns the first retrieved record and throws away any others that may 
    ''' also have been retrieved.</remarks>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataRow( _
                   ByVal scConnection As SqlClient.SqlConnection, _
                   ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                   ) As clsDrtblBoat


        'Return value
        Dim drReturn As clsDrtblBoat = Nothing

        ' The ThreadAbortException handler must stay ahead of the System.Exception handler.
        ' Otherwise an abort would be caught by the general handler and rethrown as an
        ' ApplicationException with a different type.
        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            ' The same five columns are selected in every method of this class, so every table and
            ' row type filled here receives the same shape.
            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                ' Each name is used twice: as the placeholder in the SQL text and, without the
                ' '@', as the column name. A name without the leading '@' would leave the
                ' generated text referring to a variable that SQL Server never declares.
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                ' The parameter name decides which column is compared, so callers must name each
                ' parameter after a tblBoat column. For example, "@BoatName" becomes "[BoatName] =
                ' @BoatName". Trim removes '@' from both ends of the name.
                lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
            Next parameter
            ' With no parameters there is no WHERE clause, so every row is read and only the first
            ' one is kept. Several parameters are joined with AND, so a row must match all of
            ' them.
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")


            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                ' Fill opens the connection itself if it is closed and closes it again afterwards.
                ' A connection that is already open is left open.
                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    ' Only row 0 is kept and any further matches are dropped. The order of rows is
                    ' not defined because no ORDER BY is sent.
                    Using dtTable As New clsDttblBoat

                        'Fill dataset
                        daAdapter.Fill(dtTable)

                        'Pass back first row of data
                        If dtTable.Rows.Count > 0 Then drReturn = CType(dtTable.Rows(0), clsDrtblBoat)

                    End Using

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            ' The original exception is kept as InnerException, so the SqlException details are
            ' still there under the wrapper.
            Throw New System.ApplicationException("clsDbtblBoat.GetDataRow: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        ' Nothing here means no row matched, not that an error happened, because every error
        ' throws.
        Return drReturn

    End Function


    ''' <summary>
    ''' Returns a data row object filled with the record from the database that matches the specified
    ''' WHERE condition. If more than one record meets the WHERE condition, the first record is returned.
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <param name="aspParams">One or more parameters delimiting individual records to retrieve</param>
    ''' <returns>Data row object containing retrieved record if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataRowLike( _
                   ByVal scConnection As SqlClient.SqlConnection, _
                   ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                   ) As clsDrtblBoat


        'Return value
        Dim drReturn As clsDrtblBoat = Nothing

        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                ' LIKE is used only for String values, and the value is sent as given. The caller
                ' must supply any wildcards: "%Star%" finds names containing "Star", while "Star"
                ' without wildcards behaves like an equality test.
                If TypeOf parameter.Value Is String Then
                    lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
                Else
                    ' Numbers, dates and DBNull values are compared with "=". Under default ANSI
                    ' null handling, "= NULL" matches no rows.
                    lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
                End If
            Next parameter
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    Using dtTable As New clsDttblBoat

                        'Fill dataset
                        daAdapter.Fill(dtTable)

                        'Pass back first row of data
                        If dtTable.Rows.Count > 0 Then drReturn = CType(dtTable.Rows(0), clsDrtblBoat)

                    End Using

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataRow: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        ' Returns the first match only, or Nothing when no row satisfies the conditions.
        Return drReturn

    End Function


    ''' <summary>
    ''' Returns a data row filled with the record from the database that matches the specified primary key
    ''' value
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve the data</param>
    ''' <param name="intBoatID">BoatID primary key value to search for</param>
    ''' <returns>Data row object containing retrieved record if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataRow( _
                    ByVal scConnection As SqlClient.SqlConnection, _
                    ByVal intBoatID As Integer _
                    ) As clsDrtblBoat

        'Return value
        Dim drReturn As clsDrtblBoat = Nothing

        Try

            Dim strSelectCmd As String = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                  "[BoatReal], [SSMA_TimeStamp] " & _
                  "FROM [tblBoat] WHERE [BoatID] = @BoatID"


            ' AddWithValue infers SqlDbType.Int from the Integer argument, so the key is compared
            ' as an int and not as text.
            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Define and set parameter for query
                cmSelect.Parameters.AddWithValue("@BoatID", intBoatID)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    Using dtTable As New clsDttblBoat

                        'Fill dataset
                        daAdapter.Fill(dtTable)

                        'Pass back first row of data
                        If dtTable.Rows.Count > 0 Then drReturn = CType(dtTable.Rows(0), clsDrtblBoat)

                    End Using

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataRow: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return drReturn

    End Function


    ''' <summary>
    ''' Returns a strongly-typed data table object filled with all the records in the database
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <returns>Data table object containing all retrieved records if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataTable( _
                   ByVal scConnection As SqlClient.SqlConnection _
                   ) As clsDttblBoat

        'Return value
        Dim dtReturn As clsDttblBoat

        Try

            Dim strSelectCmd As String

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    ' The table is created inside the Try block. On failure no partly filled table
                    ' reaches the caller, because the exception propagates instead.
                    dtReturn = New clsDttblBoat

                    'Fill table
                    daAdapter.Fill(dtReturn)

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        ' When this line is reached, dtReturn always holds a table, which is empty if tblBoat has
        ' no rows.
        Return dtReturn

    End Function
    ''' <summary>
    ''' Returns all rows sorted by strOrderBy, which is checked by BuildOrderBy. A Nothing, empty or
    ''' unknown sort expression throws an ApplicationException before any query runs.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDttblBoat

        'Return value
        Dim dtReturn As clsDttblBoat

        Try

            Dim strSelectCmd As String

            ' Only the text rebuilt by BuildOrderBy goes after ORDER BY. The caller's string is
            ' never appended as written.
            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat] ORDER BY " & BuildOrderBy(strOrderBy)
            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dtReturn = New clsDttblBoat

                    'Fill table
                    daAdapter.Fill(dtReturn)

                End Using

            End Using


        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dtReturn

    End Function


    ''' <summary>
    ''' Returns a strongly-typed data table object filled with all the records in the database
    ''' that meet the specified WHERE condition
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <param name="aspParams">One or more parameters delimiting individual records to retrieve</param>
    ''' <returns>Data table object containing all retrieved records if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataTable( _
                   ByVal scConnection As SqlClient.SqlConnection, _
                   ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                   ) As clsDttblBoat

        'Return value
        Dim dtReturn As clsDttblBoat

        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
            Next parameter
            ' An empty parameter list leaves out the WHERE clause, so this returns the same rows
            ' as the parameterless overload.
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")


            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dtReturn = New clsDttblBoat

                    'Fill table
                    daAdapter.Fill(dtReturn)

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dtReturn

    End Function
    ''' <summary>
    ''' Filters with exact matches built from the parameter names, then sorts. Both the name rules
    ''' of the filter and the sort rules of BuildOrderBy apply.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDttblBoat

        'Return value
        Dim dtReturn As clsDttblBoat

        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
            Next parameter
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            ' ORDER BY is added last because SQL requires it after the WHERE clause.
            strSelectCmd &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dtReturn = New clsDttblBoat

                    'Fill table
                    daAdapter.Fill(dtReturn)

                End Using

            End Using


        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns a strongly-typed data table object filled with all the records in the database
    ''' that meet the specified LIKE condition
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <param name="aspParams">One or more parameters delimiting individual records to retrieve</param>
    ''' <returns>Data table object containing all retrieved records if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataTableLike( _
                   ByVal scConnection As SqlClient.SqlConnection, _
                   ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                   ) As clsDttblBoat

        'Return value
        Dim dtReturn As clsDttblBoat

        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                ' The comparison is chosen per parameter, so one call can mix LIKE on text columns
                ' with "=" on other columns.
                If TypeOf parameter.Value Is String Then
                    lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
                Else
                    lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
                End If
            Next parameter
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dtReturn = New clsDttblBoat

                    'Fill table
                    daAdapter.Fill(dtReturn)

                End Using

            End Using


        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dtReturn

    End Function
    ''' <summary>
    ''' Like GetDataTableLike, but sorted. String values use LIKE, other values use "=", and
    ''' strOrderBy must pass BuildOrderBy.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
                   ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                   ) As clsDttblBoat

        'Return value
        Dim dtReturn As clsDttblBoat

        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                If TypeOf parameter.Value Is String Then
                    lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
                Else
                    lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
                End If
            Next parameter
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            ' The sort is appended after the WHERE clause is complete, and only after every
            ' parameter name has passed the '@' check.
            strSelectCmd &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dtReturn = New clsDttblBoat

                    'Fill table
                    daAdapter.Fill(dtReturn)

                End Using

            End Using


        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dtReturn

    End Function

    ''' <summary>
    ''' Returns a strongly-typed data table filled with the record from the database that matches the specified
    ''' primary key value
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <param name="intBoatID">BoatID primary key value to search for</param>
    ''' <returns>Data table object containing retrieved record if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataTable( _
                   ByVal scConnection As SqlClient.SqlConnection, _
                   ByVal intBoatID As Integer _
                   ) As clsDttblBoat

        'Return value
        Dim dtReturn As clsDttblBoat

        Try

            Dim strSelectCmd As String

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat] WHERE [BoatID] = @BoatID"

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Define and set parameter for query
                cmSelect.Parameters.AddWithValue("@BoatID", intBoatID)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dtReturn = New clsDttblBoat

                    'Fill table
                    daAdapter.Fill(dtReturn)

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dtReturn

    End Function
    ''' <summary>
    ''' Filters on a single BoatID and then sorts. A Nothing or empty strOrderBy still throws, even
    ''' though at most the rows for one id are returned.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
                                            ByVal intBoatID As Integer _
                                            ) As clsDttblBoat

        'Return value
        Dim dtReturn As clsDttblBoat

        Try

            Dim strSelectCmd As String

            ' The id is always sent as the @BoatID parameter. Only the ORDER BY part is built from
            ' text.
            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat] WHERE [BoatID] = @BoatID ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Define and set parameter for query
                cmSelect.Parameters.AddWithValue("@BoatID", intBoatID)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dtReturn = New clsDttblBoat

                    'Fill table
                    daAdapter.Fill(dtReturn)

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataTable: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dtReturn

    End Function


    ''' <summary>
    ''' Returns a strongly-typed data set filled with all the records in the database
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <returns>Data set object containing all retrieved records if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataSet( _
                   ByVal scConnection As SqlClient.SqlConnection _
                   ) As clsDstblBoat

        'Return value
        Dim dsReturn As clsDstblBoat

        Try

            Dim strSelectCmd As String

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    ' Fill puts the rows into the data set table named "tblBoat", creating it if
                    ' the set has none by that name. The name must match the data set's table for
                    ' the typed table to receive the rows.
                    dsReturn = New clsDstblBoat

                    'Fill dataset
                    daAdapter.Fill(dsReturn, "tblBoat")

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dsReturn

    End Function
    ''' <summary>
    ''' Returns a data set holding every row, sorted by strOrderBy. Sort errors throw before the
    ''' connection is used.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection) As clsDstblBoat

        'Return value
        Dim dsReturn As clsDstblBoat

        Try

            Dim strSelectCmd As String

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat] ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dsReturn = New clsDstblBoat

                    'Fill dataset
                    daAdapter.Fill(dsReturn, "tblBoat")

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' Returns a strongly-typed data set filled with all the records in the database
    ''' that meet the specified WHERE condition
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <param name="aspParams">One or more parameters delimiting individual records to retrieve</param>
    ''' <returns>Data set object containing all retrieved records if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataSet( _
                   ByVal scConnection As SqlClient.SqlConnection, _
                   ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                   ) As clsDstblBoat

        'Return value
        Dim dsReturn As clsDstblBoat

        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
            Next parameter
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")


            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dsReturn = New clsDstblBoat

                    'Fill dataset
                    daAdapter.Fill(dsReturn, "tblBoat")

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dsReturn

    End Function
    ''' <summary>
    ''' Filters with exact matches on the parameter names and sorts by strOrderBy. The rows go into
    ''' the "tblBoat" table of a new data set.
    ''' </summary>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection, _
                                          ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblBoat

        'Return value
        Dim dsReturn As clsDstblBoat

        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
            Next parameter
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            strSelectCmd &= " ORDER BY " & BuildOrderBy(strOrderBy)

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dsReturn = New clsDstblBoat

                    'Fill dataset
                    daAdapter.Fill(dsReturn, "tblBoat")

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dsReturn

    End Function


    ''' <summary>
    ''' Returns a strongly-typed data set filled with all the records in the database
    ''' that meet the specified LIKE condition
    ''' </summary>
    ''' <param name="scConnection">Connection object to use to retrieve data</param>
    ''' <param name="aspParams">One or more parameters delimiting individual records to retrieve</param>
    ''' <returns>Data set object containing all retrieved records if successful, Nothing otherwise</returns>
    ''' <exception cref="System.ApplicationException">Thrown to indicate any errors encountered</exception>
    Friend Shared Function GetDataSetLike( _
                   ByVal scConnection As SqlClient.SqlConnection, _
                   ByVal ParamArray aspParams() As SqlClient.SqlParameter _
                   ) As clsDstblBoat

        'Return value
        Dim dsReturn As clsDstblBoat

        Try

            Dim strSelectCmd As String
            Dim lstWhere As New List(Of String)
            Dim parameter As SqlClient.SqlParameter

            strSelectCmd = "SELECT [BoatID], [BoatName], [BoatLicenseNo], " & _
                           "[BoatReal], [SSMA_TimeStamp] " & _
                           "FROM [tblBoat]"

            'Specific query logic handlers
            For Each parameter In aspParams
                If Not parameter.ParameterName.StartsWith("@") Then _
                    Throw New System.ApplicationException("Parameter name missing leading '@'. Parameter: " & parameter.ParameterName)
                ' Only String values get LIKE. A text column filtered with a non-string value,
                ' such as DBNull, falls back to "=".
                If TypeOf parameter.Value Is String Then
                    lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] LIKE " & parameter.ParameterName)
                Else
                    lstWhere.Add("[" & parameter.ParameterName.Trim("@"c) & "] = " & parameter.ParameterName)
                End If
            Next parameter
            If lstWhere.Count > 0 Then strSelectCmd &= " WHERE " & Join(lstWhere.ToArray, " AND ")

            Using cmSelect As New SqlClient.SqlCommand(strSelectCmd, scConnection)

                'Add parameters to command, if any
                cmSelect.Parameters.AddRange(aspParams)

                Using daAdapter As New SqlClient.SqlDataAdapter(cmSelect)

                    dsReturn = New clsDstblBoat

                    'Fill dataset
                    daAdapter.Fill(dsReturn, "tblBoat")

                End Using

            End Using

        Catch excpThrown As System.Threading.ThreadAbortException

            'Do not process or respond to this exception in any way (not even logging)
            Throw

        Catch excpThrown As System.Exception

            Throw New System.ApplicationException("clsDbtblBoat.GetDataSet: Error retrieving data from table ""tblBoat"": " & excpThrown.Message, excpThrown)

        End Try

        Return dsReturn

    End Function

    ''' <summary>
    ''' These are the only column names BuildOrderBy accepts, and they match the SELECT list. A
    ''' column added to the query must also be added here before it can be sorted on.
    ''' </summary>
    Private Shared ReadOnly astrSortColumns() As String = {"BoatID", "BoatName", "BoatLicenseNo", "BoatReal", "SSMA_TimeStamp"}

    ''' <summary>
    ''' Checks a comma-separated sort expression and rebuilds it from known column names. For
    ''' example, "tblBoat.boatname desc, [BoatID]" becomes "[BoatName] DESC, [BoatID]". Any term
    ''' that fails a check throws an ApplicationException that quotes the whole expression.
    ''' </summary>
    Private Shared Function BuildOrderBy(ByVal strOrderBy As String) As String
        Dim lstTerms As New List(Of String)
        ' Nothing becomes "", which splits into one empty term and then throws. A Nothing or empty
        ' expression is therefore rejected, and so is a trailing or doubled comma, as in
        ' "BoatName,".
        For Each strTerm As String In If(strOrderBy, "").Split(","c)
            ' A term is split on spaces, tabs and line breaks, and must have one or two parts: a
            ' column and an optional direction. "BoatName DESC X" has three parts and is rejected.
            Dim astrParts() As String = strTerm.Split(New Char() {" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
            If astrParts.Length < 1 OrElse astrParts.Length > 2 Then _
                Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
            Dim strColumn As String = astrParts(0)
            ' 10 is the length of "[tblBoat].", so "[tblBoat].BoatID" becomes "BoatID".
            If strColumn.StartsWith("[tblBoat].", StringComparison.OrdinalIgnoreCase) Then
                strColumn = strColumn.Substring(10)
            ElseIf strColumn.StartsWith("tblBoat.", StringComparison.OrdinalIgnoreCase) Then
                ' 8 is the length of "tblBoat.", so "tblBoat.BoatName" becomes "BoatName".
                strColumn = strColumn.Substring(8)
            End If
            ' The length check stops "[]" from being cut down to an empty name. It stays "[]" and
            ' then fails the lookup.
            If strColumn.StartsWith("[") AndAlso strColumn.EndsWith("]") AndAlso strColumn.Length > 2 Then _
                strColumn = strColumn.Substring(1, strColumn.Length - 2)
            Dim strMatch As String = Nothing
            For Each strKnown As String In astrSortColumns
                ' The comparison ignores case, and the list spelling is kept. The names in the
                ' list are distinct, so at most one can match.
                If String.Equals(strKnown, strColumn, StringComparison.OrdinalIgnoreCase) Then strMatch = strKnown
            Next strKnown
            ' A name that is not in astrSortColumns throws here, before any SQL is built.
            If strMatch Is Nothing Then Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
            ' The output uses the list entry with fresh brackets, so only listed column names
            ' reach the ORDER BY text.
            Dim strResult As String = "[" & strMatch & "]"
            ' When no direction is given, none is written, and SQL Server sorts that column in
            ' ascending order.
            If astrParts.Length = 2 Then
                If String.Equals(astrParts(1), "ASC", StringComparison.OrdinalIgnoreCase) Then
                    strResult &= " ASC"
                ElseIf String.Equals(astrParts(1), "DESC", StringComparison.OrdinalIgnoreCase) Then
                    strResult &= " DESC"
                Else
                    ' Only ASC and DESC are accepted as a direction, in any letter case.
                    Throw New System.ApplicationException("Invalid sort expression: " & strOrderBy)
                End If
            End If
            lstTerms.Add(strResult)
        Next strTerm
        ' Terms keep the order they were given, so the first term is the primary sort key.
        Return Join(lstTerms.ToArray, ", ")
    End Function

End Class
