Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblDestination

#Region "Public Methods"

    '''<summary>
    ''' Method to fill a DataSet (clsDstblDestination) with data from tblDestination and include the
    ''' sort criteria.
    '''</summary>
    '''<remarks>
    ''' Optionally can take SqlParameter objects to control the rows returned. The parameter names
    ''' must start with "@" symbol and be the name "[FieldName]". The WHERE clause will be made
    ''' up of the prarmeters combined with the AND operator.
    ''' </remarks>
    ''' <param name="strOrderBy">The criteria to sort by. This must not be null or empty and must
    ''' use valid SQL syntax.</param>
    ''' <param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="aspParams">An optional list of SqlParameter objects to define what rows to 
    ''' return.</param>
    ''' <returns>A clsDstblDestination filled with the data from tblDestination that matches the
    ''' filter SqlParameter objects if provided.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        ' Everything, including the '@' check, runs inside this Try, so callers only ever see
        ' ApplicationException, except for a thread abort.
        Try

            ' Create the SQL statement
            Dim strSQL As String
            ' This list holds one condition per parameter. If it is empty, there is no WHERE and
            ' every row is returned.
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' Each parameter is used twice: its name builds the WHERE text here, and the same
            ' object is added to the command below, so names and values stay paired. A
            ' SqlParameter can belong to only one command's collection at a time, so callers pass
            ' new SqlParameter objects for each call. Passing Nothing instead of an array fails in
            ' this loop and comes back wrapped as an ApplicationException.
            For Each spParam As SqlParameter In aspParams
                ' The name is placed into the SQL text as the placeholder, so without the leading
                ' '@' it would not be a valid SQL variable. Checking here gives a clear message
                ' before any SQL is sent.
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' The parameter name doubles as the column name. Trim removes every '@' at either
                ' end, so "@DestinationName" gives "[DestinationName] = @DestinationName". A name
                ' that matches no column of tblDestination fails at the server, not here.
                lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                ' The WHERE must come before the ORDER BY added next. Two parameters give " WHERE
                ' [DestinationName] = @DestinationName AND [DestinationStock] =
                ' @DestinationStock".
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'And then the sort
            strSQL &= " ORDER BY " & strOrderBy

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the DataSet
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    ' The data set is not inside a Using block, so it outlives the command and
                    ' adapter that are disposed below.
                    Dim dsDestination As New clsDstblDestination()
                    ' The source table name decides which DataTable in the set receives the rows.
                    ' If no table of that name exists, Fill adds a new one. Fill leaves an already
                    ' open connection open, and a closed one is opened and closed again for this
                    ' call only.
                    sdaSqlDataAdapter.Fill(dsDestination, "tblDestination")
                    ' The result is set through the function name, and the Using blocks then
                    ' dispose the command and adapter but not the data set.
                    GetDataSetSort = dsDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            ' This handler sits after the ThreadAbortException handler on purpose. If their order
            ' were swapped, an abort would be wrapped here too instead of passing out unchanged.
            ' Every other failure, including the missing '@' error thrown above, is wrapped, and
            ' the original is kept as InnerException.
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Method to fill a DataSet (clsDstblDestination) with data from tblDestination.
    '''</summary>
    '''<remarks>
    ''' Optionally can take SqlParameter objects to control the rows returned. The parameter names
    ''' must start with "@" symbol and be the name "[FieldName]". The WHERE clause will be made
    ''' up of the prarmeters combined with the AND operator. String values are matched with LIKE,
    ''' all other values with equals.
    ''' </remarks>
    ''' <param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="aspParams">An optional list of SqlParameter objects to define what rows to 
    ''' return.</param>
    ''' <returns>A clsDstblDestination filled with the data from tblDestination that matches the
    ''' filter SqlParameter objects if provided.</returns>
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        ' Everything, including the '@' check, runs inside this Try, so callers only ever see
        ' ApplicationException, except for a thread abort.
        Try

            ' Create the SQL statement
            Dim strSQL As String
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' Only a String value gets LIKE. Nothing, DBNull, numbers and dates all get "=",
            ' because TypeOf ... Is String is False for them. With LIKE the pattern lives in the
            ' value: "Hob%" matches names starting with Hob, and a value with no % or _ matches
            ' like plain equality.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add to the WHERE statement
                If TypeOf spParam.Value Is String Then
                    'Make it a LIKE search for strings
                    lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    'Otherwise equals
                    lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                ' There is no ORDER BY, so the row order is whatever the server returns.
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the DataSet
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDestination As New clsDstblDestination()
                    sdaSqlDataAdapter.Fill(dsDestination, "tblDestination")
                    GetDataSetLike = dsDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Method to fill a DataSet (clsDstblDestination) with data from tblDestination.
    '''</summary>
    '''<remarks>
    ''' Optionally can take SqlParameter objects to control the rows returned. The parameter names
    ''' must start with "@" symbol and be the name "[FieldName]". The WHERE clause will be made
    ''' up of the prarmeters combined with the AND operator. String values are matched with LIKE,
    ''' all other values with equals.
    ''' </remarks>
    ''' <param name="strOrderBy">The criteria to sort by. This must not be null or empty and must
    ''' use valid SQL syntax.</param>
    ''' <param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="aspParams">An optional list of SqlParameter objects to define what rows to 
    ''' return.</param>
    ''' <returns>A clsDstblDestination filled with the data from tblDestination that matches the
    ''' filter SqlParameter objects if provided.</returns>
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        Try

            ' Create the SQL statement
            Dim strSQL As String
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' This is the same filter rule as GetDataSetLike, and the sort is added only after the
            ' WHERE.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add to the WHERE statement
                If TypeOf spParam.Value Is String Then
                    'Make it a LIKE search for strings
                    lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    'Otherwise equals
                    lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                ' Full example: "... FROM [tblDestination] WHERE [DestinationName] LIKE
                ' @DestinationName ORDER BY [DestinationName]". strOrderBy is appended as given,
                ' after the WHERE.
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'And then the sort
            strSQL &= " ORDER BY " & strOrderBy

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the DataSet
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDestination As New clsDstblDestination()
                    sdaSqlDataAdapter.Fill(dsDestination, "tblDestination")
                    GetDataSetLikeSort = dsDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Method to fill a DataSet (clsDstblDestination) with data from tblDestination.
    '''</summary>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    '''<param name="intDestinationID">A field to use in the filter - DestinationID</param>
    '''<returns>A clsDstblDestination filled with the data from tblDestination.</returns>
    Friend Shared Function GetDataSet(ByVal scConnection As SqlConnection, ByVal intDestinationID As Integer) As clsDstblDestination

        Try

            'Command text
            Dim strSQL As String
            ' An unknown DestinationID gives a data set with an empty table, not Nothing.
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters
                scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)

                'Fill the DataSet
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDestination As New clsDstblDestination()
                    sdaSqlDataAdapter.Fill(dsDestination, "tblDestination")
                    GetDataSet = dsDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Method to fill a DataSet (clsDstblDestination) with data from tblDestination and include the
    ''' sort criteria.
    '''</summary>
    ''' <param name="strOrderBy">The criteria to sort by. This must not be null or empty and must
    ''' use valid SQL syntax.</param>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    '''<param name="intDestinationID">A field to use in the filter - DestinationID</param>
    '''<returns>A clsDstblDestination filled with the data from tblDestination.</returns>
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intDestinationID As Integer) As clsDstblDestination

        Try

            'Command text
            Dim strSQL As String
            ' The sort text follows the DestinationID filter directly, and strOrderBy must be a
            ' complete, valid ORDER BY list.
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID" & " ORDER BY " & strOrderBy

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters
                scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)

                'Fill the DataSet
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDestination As New clsDstblDestination()
                    sdaSqlDataAdapter.Fill(dsDestination, "tblDestination")
                    GetDataSetSort = dsDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataSet: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Method to return a single record from tblDestination as a DataSet (clsDstblDestination).
    '''</summary>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    '''<param name="intDestinationID">A field to use in the filter - DestinationID</param>
    '''<returns>A clsDstblDestination containing the record from tblDestination.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal intDestinationID As Integer) As clsDstblDestination

        Try

            'Command text
            Dim strSQL As String
            ' This is the same query as GetDataSet(Integer). A missing ID still returns a data
            ' set, just with no rows.
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                'Create the parameters
                scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)

                'Fill the DataSet
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDestination As New clsDstblDestination()
                    sdaSqlDataAdapter.Fill(dsDestination, "tblDestination")
                    GetRecord = dsDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Method to fill a DataSet (clsDstblDestination) with data from tblDestination. It takes a list
    ''' of SqlParameter objects to control what rows are returned.
    '''</summary>
    '''<remarks>
    ''' The parameter names must start with "@" symbol and be the name "[FieldName]". The WHERE
    ''' clause will be made up of the prarmeters combined with the AND operator.
    ''' </remarks>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="aspParams">A list of SqlParameter objects to define what rows to return.</param>
    ''' <returns>A clsDstblDestination filled with the data from tblDestination that matches the
    ''' filter SqlParameter objects.</returns>
    Friend Shared Function GetRecord(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        Try

            ' Create the SQL statement
            Dim strSQL As String
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' With no parameters this returns every row, even though the method is named
            ' GetRecord.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' All values here are matched with "=", never LIKE.
                lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the DataSet
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDestination As New clsDstblDestination()
                    sdaSqlDataAdapter.Fill(dsDestination, "tblDestination")
                    GetRecord = dsDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Method to fill a DataSet (clsDstblDestination) with data from tblDestination. It takes a list
    ''' of SqlParameter objects to control what rows are returned.
    '''</summary>
    '''<remarks>
    ''' The parameter names must start with "@" symbol and be the name "[FieldName]". The WHERE
    ''' clause will be made up of the prarmeters combined with the AND operator. String values
    ''' are matched with LIKE, all other values with equals.
    ''' </remarks>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="aspParams">A list of SqlParameter objects to define what rows to return.</param>
    ''' <returns>A clsDstblDestination filled with the data from tblDestination that matches the
    ''' filter SqlParameter objects.</returns>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter) As clsDstblDestination

        Try

            ' Create the SQL statement
            Dim strSQL As String
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' As in GetDataSetLike, String values get LIKE and other values get "=". The result
            ' can hold any number of rows, including none.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add to the WHERE statement
                If TypeOf spParam.Value Is String Then
                    'Make it a LIKE search for strings
                    lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    'Otherwise equals
                    lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the DataSet
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dsDestination As New clsDstblDestination()
                    sdaSqlDataAdapter.Fill(dsDestination, "tblDestination")
                    GetRecordLike = dsDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetRecord: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function


    '''<summary>
    ''' Fills a clsDttblDestination with all the records in tblDestination and returns the first row.
    '''</summary>
    '''<remarks>
    ''' Nothing should be changed after fill otherwise it could cause a concurrency violation
    ''' if the record is saved.
    '''</remarks>
    '''<param name="scConnection">A connected SqlConnection object. </param>
    '''<param name="stTransaction">A SqlTransaction object.</param>
    ''' <returns>A clsDrtblDestination containing the record from tblDestination.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDbtblDestination.clsDrtblDestination

        ' Sets the default result. Every path below either returns a row, returns Nothing or
        ' throws.
        GetDataRow = Nothing

        Try

            'Create the SQL statement
            Dim strSQL As String
            ' The command must carry stTransaction when scConnection has an open local
            ' transaction, because SqlClient refuses to run a command on that connection
            ' otherwise. Nothing is accepted when no transaction is open. There is no WHERE, so
            ' the whole table is read just to return one row.
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Fill the datatable
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)
                    ' Only the first row leaves this block. The table itself is disposed at End
                    ' Using.
                    Using dttblDestination As New clsDttblDestination()

                        'Fill the DataTable
                        sdaSqlDataAdapter.Fill(dttblDestination)

                        'Return the first row in the table
                        If dttblDestination.Rows.Count > 0 Then
                            ' DirectCast only succeeds if the typed table creates
                            ' clsDrtblDestination rows. A plain DataRow would raise
                            ' InvalidCastException, which is wrapped below.
                            Return DirectCast(dttblDestination.Rows(0),  _
                                clsDrtblDestination)
                        Else
                            ' An empty result gives Nothing rather than an exception, so callers
                            ' must check before using the row.
                            Return Nothing
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Fills a clsDttblDestination with the records in tblDestination and returns the first row.
    ''' It takes a list of SqlParameter objects to control what rows are returned.
    '''</summary>
    '''<remarks>
    ''' Nothing should be changed after fill otherwise it could cause a concurrency violation
    ''' if the record is saved.
    ''' The parameter names must start with "@" symbol and be the name "[FieldName]". The WHERE
    ''' clause will be made up of the prarmeters combined with the AND operator.
    ''' </remarks>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    '''<param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="aspParams">A list of SqlParameter objects to define what rows to return.</param>
    ''' <returns>A clsDrtblDestination containing the record from tblDestination.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbtblDestination.clsDrtblDestination

        ' Sets the default result. Every path below either returns a row, returns Nothing or
        ' throws.
        GetDataRow = Nothing

        Try

            ' Create the SQL statement
            Dim strSQL As String
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' With no parameters there is no WHERE, so the whole table is read and only its first
            ' row is returned.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' All values here are matched with "=", never LIKE.
                lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the datatable
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)
                    Using dttblDestination As New clsDttblDestination()

                        'Fill the DataTable
                        sdaSqlDataAdapter.Fill(dttblDestination)

                        'Return the first row in the table
                        If dttblDestination.Rows.Count > 0 Then
                            ' When several rows match, only the first is returned. Without an
                            ' ORDER BY, which row comes first is not fixed.
                            Return DirectCast(dttblDestination.Rows(0),  _
                                clsDrtblDestination)
                        Else
                            ' No match gives Nothing, so callers must check before using the row.
                            Return Nothing
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Fills a clsDttblDestination with the records in tblDestination and returns the first row.
    ''' It takes a list of SqlParameter objects to control what rows are returned.
    '''</summary>
    '''<remarks>
    ''' Nothing should be changed after fill otherwise it could cause a concurrency violation
    ''' if the record is saved.
    ''' The parameter names must start with "@" symbol and be the name "[FieldName]". The WHERE
    ''' clause will be made up of the prarmeters combined with the AND operator. String values
    ''' are matched with LIKE, all other values with equals.
    ''' </remarks>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    '''<param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="aspParams">A list of SqlParameter objects to define what rows to return.</param>
    ''' <returns>A clsDrtblDestination containing the record from tblDestination.</returns>
    Friend Shared Function GetDataRowLike(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbtblDestination.clsDrtblDestination

        ' Sets the default result. Every path below either returns a row, returns Nothing or
        ' throws.
        GetDataRowLike = Nothing

        Try

            ' Create the SQL statement
            Dim strSQL As String
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' Strings get LIKE and other values get "=". Wildcards in a string value can match
            ' several rows here.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                'Add to the WHERE statement
                If TypeOf spParam.Value Is String Then
                    'Make it a LIKE search for strings
                    lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] LIKE " & spParam.ParameterName)
                Else
                    'Otherwise equals
                    lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
                End If
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the datatable
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)
                    Using dttblDestination As New clsDttblDestination()

                        'Fill the DataTable
                        sdaSqlDataAdapter.Fill(dttblDestination)

                        'Return the first row in the table
                        If dttblDestination.Rows.Count > 0 Then
                            ' A pattern such as "%" can match many rows, but only the first comes
                            ' back, and its order is not fixed.
                            Return DirectCast(dttblDestination.Rows(0),  _
                                clsDrtblDestination)
                        Else
                            ' No match gives Nothing, so callers must check before using the row.
                            Return Nothing
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Method to return a single record from tblDestination as a clsDrtblDestination.
    '''</summary>
    '''<remarks>
    ''' Nothing should be changed after fill otherwise it could cause a concurrency violation
    ''' if the record is saved.
    '''</remarks>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    '''<param name="stTransaction">A SqlTransaction object.</param>
    '''<param name="intDestinationID">A field to use in the filter - DestinationID</param>
    ''' <returns>A clsDrtblDestination containing the record from tblDestination.</returns>
    Friend Shared Function GetDataRow(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal intDestinationID As Integer) As clsDbtblDestination.clsDrtblDestination

        ' Sets the default result. Every path below either returns a row, returns Nothing or
        ' throws.
        GetDataRow = Nothing

        Try

            'Command text
            Dim strSQL As String
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination] WHERE [DestinationID] = @DestinationID"

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Create the parameters
                scCommand.Parameters.AddWithValue("@DestinationID", intDestinationID)

                'Fill the datatable
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)
                    Using dttblDestination As New clsDttblDestination()

                        'Fill the DataTable
                        sdaSqlDataAdapter.Fill(dttblDestination)

                        'Return the first row in the table
                        If dttblDestination.Rows.Count > 0 Then
                            Return DirectCast(dttblDestination.Rows(0),  _
                                clsDrtblDestination)
                        Else
                            ' An unknown DestinationID gives Nothing, not an exception.
                            Return Nothing
                        End If

                    End Using
                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataRow: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Fills a clsDttblDestination with all the records in tblDestination
    '''</summary>
    '''<remarks>
    ''' Nothing should be changed after fill otherwise it could cause a concurrency violation
    ''' if the record is saved.
    '''</remarks>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    '''<returns>A clsDttblDestination filled with all the records in tblDestination.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDbtblDestination.clsDttblDestination

        Try

            'Command text
            Dim strSQL As String
            ' There is no WHERE and no ORDER BY, so every row comes back in server order.
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Fill the datatable
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    ' Unlike in GetDataRow, this table is not in a Using block, because it is the
                    ' value returned.
                    Dim dttblDestination As New clsDttblDestination()
                    sdaSqlDataAdapter.Fill(dttblDestination)
                    GetDataTable = dttblDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Fills a clsDttblDestination with all the records in tblDestination
    '''</summary>
    '''<remarks>
    ''' Nothing should be changed after fill otherwise it could cause a concurrency violation
    ''' if the record is saved.
    '''</remarks>
    ''' <param name="strOrderBy">The criteria to sort by. This must not be null or empty and must
    ''' use valid SQL syntax.</param>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    '''<returns>A clsDttblDestination filled with all the records in tblDestination.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As clsDbtblDestination.clsDttblDestination

        Try

            'Command text
            Dim strSQL As String
            ' strOrderBy is appended as given, so an empty string leaves a bare ORDER BY, which
            ' the server rejects. That SqlException comes back wrapped.
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]" & " ORDER BY " & strOrderBy

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                'Fill the datatable
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dttblDestination As New clsDttblDestination()
                    sdaSqlDataAdapter.Fill(dttblDestination)
                    GetDataTableSort = dttblDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Fills a clsDttblDestination with the records in tblDestination. It takes a list
    ''' of SqlParameter objects to control what rows are returned.
    '''</summary>
    '''<remarks>
    ''' Nothing should be changed after fill otherwise it could cause a concurrency violation
    ''' if the record is saved.
    ''' The parameter names must start with "@" symbol and be the name "[FieldName]". The WHERE
    ''' clause will be made up of the prarmeters combined with the AND operator.
    ''' </remarks>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="aspParams">A list of SqlParameter objects to define what rows to return.</param>
    ''' <returns>A clsDttblDestination containing the records from tblDestination.</returns>
    Friend Shared Function GetDataTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbtblDestination.clsDttblDestination

        Try

            'Create the SQL statement
            Dim strSQL As String
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' With no parameters every row is returned, and all values are matched with "=", never
            ' LIKE.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                ' All values here are matched with "=", never LIKE.
                lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the datatable
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dttblDestination As New clsDttblDestination()
                    sdaSqlDataAdapter.Fill(dttblDestination)
                    GetDataTable = dttblDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

    '''<summary>
    ''' Fills a clsDttblDestination with the records in tblDestination and includes the sort
    ''' criteria.
    '''</summary>
    '''<remarks>
    ''' Nothing should be changed after fill otherwise it could cause a concurrency violation
    ''' if the record is saved.
    ''' The parameter names must start with "@" symbol and be the name "[FieldName]". The WHERE
    ''' clause will be made up of the prarmeters combined with the AND operator.
    ''' </remarks>
    ''' <param name="strOrderBy">The criteria to sort by. This must not be null or empty and must
    ''' use valid SQL syntax.</param>
    '''<param name="scConnection">A connected SqlConnection object.</param>
    ''' <param name="stTransaction">A SqlTransaction object.</param>
    ''' <param name="aspParams">A list of SqlParameter objects to define what rows to return.</param>
    ''' <returns>A clsDttblDestination containing the records from tblDestination.</returns>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction, ByVal ParamArray aspParams() As SqlParameter) As clsDbtblDestination.clsDttblDestination

        Try

            ' Create the SQL statement
            Dim strSQL As String
            Dim lsWhere As New List(Of String)
            strSQL = "SELECT [DestinationID], [DestinationName], [DestinationLocal], [DestinationStock], [SSMA_TimeStamp], [DestinationWeightResolution] FROM [tblDestination]"
            ' All values here are matched with "=", never LIKE.
            For Each spParam As SqlParameter In aspParams
                If spParam.ParameterName.StartsWith("@") = False Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & spParam.ParameterName)
                End If
                lsWhere.Add("[" & spParam.ParameterName.Trim(New Char() {CChar("@")}) & "] = " & spParam.ParameterName)
            Next

            'If there were any parameters then add the WHERE statement
            If lsWhere.Count > 0 Then
                ' This must stay before the ORDER BY appended next, or the SQL is invalid.
                strSQL &= " WHERE " & Join(lsWhere.ToArray(), " AND ")
            End If

            'And then the sort
            strSQL &= " ORDER BY " & strOrderBy

            'Create the SqlCommand object
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)

                ' Add parameters to run search
                scCommand.Parameters.AddRange(aspParams)

                'Fill the datatable
                Using sdaSqlDataAdapter As New SqlDataAdapter(scCommand)

                    Dim dttblDestination As New clsDttblDestination()
                    sdaSqlDataAdapter.Fill(dttblDestination)
                    GetDataTableSort = dttblDestination

                End Using
            End Using

        Catch ex As System.Threading.ThreadAbortException
            ' Ignore ThreadAbort exceptions
            Throw

        Catch ex As Exception
            Throw New ApplicationException("clsDbtblDestination.GetDataTable: Error retrieving data from table ""tblDestination"": " & ex.Message, ex)

        End Try

    End Function

#End Region

End Class
