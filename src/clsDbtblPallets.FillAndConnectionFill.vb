Imports System.Data.SqlClient

Partial Friend NotInheritable Class clsDbtblPallets

    '------------------------------------------------------------------------------------------
    ' GENERAL FILL FUNCTIONS APPLIED TO ALL TABLES
    '------------------------------------------------------------------------------------------
#Region "General Fill Functions"

    ''' <summary>
    ''' Fills a dataset with a select containing all columns.  Optionally allows user to constrain the rows with parameters.
    ''' Without parameters all rows are returned.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="aspParams">Optional variable list of parameter/value pairs.  Exact equality is applied. Example intParam1, strParam2  paramN</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)
        ' Builds a SELECT of every pallet column and runs it on its own connection from the global
        ' connection string, disposing that connection when done. Parameters become equality
        ' conditions joined with AND; with no parameters, every row is loaded.
        Try
            Dim strSQL As String
            Dim asp As SqlParameter
            Dim arrstrWhereParams As New List(Of String)

            strSQL = "SELECT " & _
                     "[PalletID], " & _
                     "[PalletDestinationID], " & _
                     "[PalletFishSpeciesID], " & _
                     "[PalletFishSpecies], " & _
                     "[PalletProductID], " & _
                     "[PalletMinWeight], " & _
                     "[PalletMaxWeight], " & _
                     "[PalletDate], " & _
                     "[PalletTime], " & _
                     "[PalletFinished], " & _
                     "[PalletStatus], " & _
                     "[PalletSelect], " & _
                     "[SSMA_TimeStamp] " & _
                     "FROM [tblPallets]"

            ' Each parameter name doubles as a column name, so "@PalletStatus" filters on
            ' [PalletStatus]. Names that do not match a column make the server reject the query.
            ' If aspParams is passed as Nothing rather than empty, the loop throws and the error
            ' is wrapped below.
            For Each asp In aspParams
                If Not asp.ParameterName.StartsWith("@") Then
                    ' This is raised inside the Try, so callers receive it wrapped by the general
                    ' Catch below, with this exception as InnerException.
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                End If
                ' Trim strips '@' from both ends, so "@PalletID" becomes "PalletID". Only the name
                ' enters the SQL text; the value travels separately as a parameter.
                arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] = " & asp.ParameterName)
            Next

            If arrstrWhereParams.Count > 0 Then
                ' Example: @PalletStatus and @PalletFinished give " WHERE [PalletStatus] =
                ' @PalletStatus AND [PalletFinished] = @PalletFinished", so a row must satisfy
                ' every condition.
                strSQL &= " WHERE " & Join(arrstrWhereParams.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' The same SqlParameter objects are attached to this command and remain
                    ' attached after it is disposed. A parameter therefore cannot be passed to a
                    ' second call, because ADO.NET throws when a parameter already belongs to
                    ' another collection. Create new parameters for each call.
                    scCommand.Parameters.AddRange(aspParams)
                    Using daDataAdapter As New SqlDataAdapter(scCommand)
                        ' Rows go into the table named "tblPallets". In a typed dataset this name
                        ' must match the typed table, or a new untyped table is created instead.
                        ' If the table has a primary key, rows with matching keys are refreshed
                        ' rather than duplicated; otherwise they are appended.
                        daDataAdapter.Fill(dsDataSet, "tblPallets")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            ' This Catch must stay before the general one. It lets a thread abort pass through as
            ' itself instead of being turned into an ApplicationException.
            Throw
        Catch exError As Exception
            ' Every other failure becomes an ApplicationException with the original as
            ' InnerException. That covers the '@' check, an unknown column name, a bad sort
            ' expression and a failed connection.
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a sorted dataset with a select containing all columns.  Optionally allows user to constrain the rows with parameters.
    ''' To Fill or FillSort in descending order consider adding "DESC" after the field in the $OrderBy parameter
    ''' Example: FillSort(MyDataSet, "MyTable.SomeField DESC, OtherField")
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="strOrderBy">Field(s) to sort the data by</param>
    ''' <param name="aspParams">Optional variable list of parameter/value pairs.  Exact equality is applied. Example intParam1, strParam2  paramN</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)
        ' Same as the parameter-based Fill, with strOrderBy appended as an ORDER BY clause after
        ' any WHERE clause.
        Try
            Dim strSQL As String
            Dim asp As SqlParameter
            Dim arrstrWhereParams As New List(Of String)

            strSQL = "SELECT " & _
                     "[PalletID], " & _
                     "[PalletDestinationID], " & _
                     "[PalletFishSpeciesID], " & _
                     "[PalletFishSpecies], " & _
                     "[PalletProductID], " & _
                     "[PalletMinWeight], " & _
                     "[PalletMaxWeight], " & _
                     "[PalletDate], " & _
                     "[PalletTime], " & _
                     "[PalletFinished], " & _
                     "[PalletStatus], " & _
                     "[PalletSelect], " & _
                     "[SSMA_TimeStamp] " & _
                     "FROM [tblPallets]"

            For Each asp In aspParams
                If Not asp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                End If
                arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] = " & asp.ParameterName)
            Next

            If arrstrWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(arrstrWhereParams.ToArray, " AND ")
            End If

            ' strOrderBy is inserted as SQL text, not as a parameter, so it must be a complete
            ' sort list such as "PalletDate DESC, PalletTime". An empty or Nothing value leaves "
            ' ORDER BY " with nothing after it, and the server rejects the statement.
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daDataAdapter As New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "tblPallets")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a dataset with a select.  Optionally allows user to constrain the rows with parameters.
    ''' 
    ''' In the WHERE clause strings will use LIKE comparison, other data types will use equals comparison.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="aspParams">Optional variable list of parameter/value pairs.  String comparisons will use LIKE, others equality.  Example intParam1, strParam2  paramN</param>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlParameter)
        ' Same as the parameter-based Fill, except that string values are matched with LIKE rather
        ' than equality.
        Try
            Dim strSQL As String
            Dim asp As SqlParameter
            Dim arrstrWhereParams As New List(Of String)

            strSQL = "SELECT " & _
                     "[PalletID], " & _
                     "[PalletDestinationID], " & _
                     "[PalletFishSpeciesID], " & _
                     "[PalletFishSpecies], " & _
                     "[PalletProductID], " & _
                     "[PalletMinWeight], " & _
                     "[PalletMaxWeight], " & _
                     "[PalletDate], " & _
                     "[PalletTime], " & _
                     "[PalletFinished], " & _
                     "[PalletStatus], " & _
                     "[PalletSelect], " & _
                     "[SSMA_TimeStamp] " & _
                     "FROM [tblPallets]"

            For Each asp In aspParams
                If Not asp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                End If
                ' The choice depends on the runtime type of Value, not on the parameter's
                ' SqlDbType. A DBNull or any non-string value takes the equality branch, and under
                ' the default ANSI_NULLS setting "= NULL" matches no row.
                If TypeOf (asp.Value) Is String Then
                    ' The value itself is the pattern, so the caller supplies any wildcards. For
                    ' example, "H%" matches every species name that starts with H. Without
                    ' wildcards only the exact text matches, and any "_", "%" or "[" in the value
                    ' is still read as pattern syntax.
                    arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] LIKE " & asp.ParameterName)
                Else
                    arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] = " & asp.ParameterName)
                End If
            Next

            If arrstrWhereParams.Count > 0 Then
                ' Example: @PalletFishSpecies = "H%" and @PalletStatus = 1 give " WHERE
                ' [PalletFishSpecies] LIKE @PalletFishSpecies AND [PalletStatus] = @PalletStatus".
                strSQL &= " WHERE " & Join(arrstrWhereParams.ToArray, " AND ")
            End If

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daDataAdapter As New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "tblPallets")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a sorted dataset with a select.  Optionally allows user to constrain the rows with parameters.
    ''' 
    ''' In the WHERE clause strings will use LIKE comparison, other data types will use equals comparison.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="strOrderBy">Field(s) to sort the data by</param>
    ''' <param name="aspParams">Optional variable list of parameter/value pairs.  String comparisons will use LIKE, others equality.  Example intParam1, strParam2  paramN</param>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlParameter)
        ' Combines the LIKE matching of FillLike with the ORDER BY of FillSort on its own
        ' connection.
        Try
            Dim strSQL As String
            Dim asp As SqlParameter
            Dim arrstrWhereParams As New List(Of String)

            strSQL = "SELECT " & _
                     "[PalletID], " & _
                     "[PalletDestinationID], " & _
                     "[PalletFishSpeciesID], " & _
                     "[PalletFishSpecies], " & _
                     "[PalletProductID], " & _
                     "[PalletMinWeight], " & _
                     "[PalletMaxWeight], " & _
                     "[PalletDate], " & _
                     "[PalletTime], " & _
                     "[PalletFinished], " & _
                     "[PalletStatus], " & _
                     "[PalletSelect], " & _
                     "[SSMA_TimeStamp] " & _
                     "FROM [tblPallets]"

            For Each asp In aspParams
                If Not asp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                End If
                If TypeOf (asp.Value) Is String Then
                    arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] LIKE " & asp.ParameterName)
                Else
                    arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] = " & asp.ParameterName)
                End If
            Next

            If arrstrWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(arrstrWhereParams.ToArray, " AND ")
            End If

            ' The sort follows the WHERE clause, and strOrderBy must be a non-empty sort list, as
            ' in FillSort.
            strSQL &= " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using daDataAdapter As New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "tblPallets")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

#End Region

    '------------------------------------------------------------------------------------------
    ' TABLE SPECIFIC FILL FUNCTIONS
    '------------------------------------------------------------------------------------------
#Region "Table Specific Fill Functions"

    ''' <summary>
    ''' Fills a dataset with a select by the primary key (PalletID).
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="intPalletID">Value to use in the constraint.  Only one value is accepted.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intPalletID As Integer)
        ' Loads the rows whose PalletID equals intPalletID, using its own connection. An ID that
        ' matches no row adds nothing and raises no error.
        Try
            Dim strSQL As String _
                = "SELECT " & _
                  "[PalletID], " & _
                  "[PalletDestinationID], " & _
                  "[PalletFishSpeciesID], " & _
                  "[PalletFishSpecies], " & _
                  "[PalletProductID], " & _
                  "[PalletMinWeight], " & _
                  "[PalletMaxWeight], " & _
                  "[PalletDate], " & _
                  "[PalletTime], " & _
                  "[PalletFinished], " & _
                  "[PalletStatus], " & _
                  "[PalletSelect], " & _
                  "[SSMA_TimeStamp] " & _
                  "FROM [tblPallets] " & _
                  "WHERE [PalletID] = @PalletID"

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    ' AddWithValue with an Integer gives an Int parameter, so the comparison is
                    ' integer equality.
                    scCommand.Parameters.AddWithValue("@PalletID", intPalletID)

                    Using daDataAdapter As New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "tblPallets")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fill a dataset with a sorted select by the primary key (PalletID).
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="strOrderBy">Field(s) to sort the data by</param>
    ''' <param name="intPalletID">Value to use in the constraint.  Only one value is accepted.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal intPalletID As Integer)
        Try
            ' The ORDER BY follows the fixed WHERE clause, so strOrderBy must hold only a sort
            ' list; an empty value makes the statement invalid.
            Dim strSQL As String _
                = "SELECT " & _
                  "[PalletID], " & _
                  "[PalletDestinationID], " & _
                  "[PalletFishSpeciesID], " & _
                  "[PalletFishSpecies], " & _
                  "[PalletProductID], " & _
                  "[PalletMinWeight], " & _
                  "[PalletMaxWeight], " & _
                  "[PalletDate], " & _
                  "[PalletTime], " & _
                  "[PalletFinished], " & _
                  "[PalletStatus], " & _
                  "[PalletSelect], " & _
                  "[SSMA_TimeStamp] " & _
                  "FROM [tblPallets] " & _
                  "WHERE [PalletID] = @PalletID" & _
                  " ORDER BY " & strOrderBy

            Using scConnection As New SqlConnection(mdlDeclaration.g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSQL, scConnection)
                    scCommand.Parameters.AddWithValue("@PalletID", intPalletID)

                    Using daDataAdapter As New SqlDataAdapter(scCommand)
                        daDataAdapter.Fill(dsDataSet, "tblPallets")
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a dataset with a select that contains all rows and columns in the table.
    ''' Potentially useful for dropdown lists, but not recommended since there is no way 
    ''' to set the DisplayMember or ValueMember.  It is strongly suggested that a where 
    ''' clause be used (as opposed to simply calling this with no args) or a specialized 
    ''' select procedure be employeed if dealing with large rowsets.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="scConnection">Connection to be used</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection)
        ' Uses the caller's connection and leaves closing and disposal to the caller.
        ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards, and it
        ' leaves an already open connection open. Every row is loaded, with no filter.
        Try
            Dim strSQL As String _
                = "SELECT " & _
                  "[PalletID], " & _
                  "[PalletDestinationID], " & _
                  "[PalletFishSpeciesID], " & _
                  "[PalletFishSpecies], " & _
                  "[PalletProductID], " & _
                  "[PalletMinWeight], " & _
                  "[PalletMaxWeight], " & _
                  "[PalletDate], " & _
                  "[PalletTime], " & _
                  "[PalletFinished], " & _
                  "[PalletStatus], " & _
                  "[PalletSelect], " & _
                  "[SSMA_TimeStamp] " & _
                  "FROM [tblPallets]"

            ' No transaction is set on this command. If the connection has a pending local
            ' transaction, the command throws InvalidOperationException, so use the overload that
            ' takes a SqlTransaction in that case.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a dataset with a sorted select that contains all rows and columns in the table.
    ''' Potentially useful for dropdown lists, but not recommended since there is no way 
    ''' to set the DisplayMember or ValueMember.  It is strongly suggested that a where 
    ''' clause be used (as opposed to simply calling this with no args) or a specialized 
    ''' select procedure be employeed if dealing with large rowsets.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="strOrderBy">Field(s) to sort the data by</param>
    ''' <param name="scConnection">Connection to be used</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection)
        ' Same connection ownership as Fill with a supplied connection: the caller keeps the
        ' connection, and no transaction is attached.
        Try
            Dim strSQL As String _
                = "SELECT " & _
                  "[PalletID], " & _
                  "[PalletDestinationID], " & _
                  "[PalletFishSpeciesID], " & _
                  "[PalletFishSpecies], " & _
                  "[PalletProductID], " & _
                  "[PalletMinWeight], " & _
                  "[PalletMaxWeight], " & _
                  "[PalletDate], " & _
                  "[PalletTime], " & _
                  "[PalletFinished], " & _
                  "[PalletStatus], " & _
                  "[PalletSelect], " & _
                  "[SSMA_TimeStamp] " & _
                  "FROM [tblPallets]" & _
                  " ORDER BY " & strOrderBy

            ' This command carries no transaction either, so it fails on a connection with a
            ' pending local transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a dataset with a select.  Optionally allows user to constrain the rows with parameters.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="scConnection">Connection to be used</param>
    ''' <param name="aspParams">Optional variable list of parameter/value pairs.  Exact equality is applied. Example intParam1, strParam2  paramN</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        ' Same filtering as the parameter-based Fill, but on the caller's connection. A call with
        ' only a dataset and a connection binds to the overload without a ParamArray; both load
        ' every row.
        Try
            Dim strSQL As String _
               = "SELECT " & _
                 "[PalletID], " & _
                 "[PalletDestinationID], " & _
                 "[PalletFishSpeciesID], " & _
                 "[PalletFishSpecies], " & _
                 "[PalletProductID], " & _
                 "[PalletMinWeight], " & _
                 "[PalletMaxWeight], " & _
                 "[PalletDate], " & _
                 "[PalletTime], " & _
                 "[PalletFinished], " & _
                 "[PalletStatus], " & _
                 "[PalletSelect], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblPallets]"

            Dim arrstrWhereParams As New List(Of String)

            Dim asp As SqlParameter

            For Each asp In aspParams
                If Not asp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                End If
                arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] = " & asp.ParameterName)
            Next

            If arrstrWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(arrstrWhereParams.ToArray, " AND ")
            End If

            ' With a pending transaction on scConnection this command throws, since no transaction
            ' is assigned to it.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                ' Parameters passed here must be new objects that no other command holds.
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a dataset with a sorted select.  Optionally allows user to constrain the rows with parameters.
    ''' To Fill or FillSort in descending order consider adding "DESC" after the field in the $OrderBy parameter
    ''' Example: FillSort(MyDataSet, "MyTable.SomeField DESC, OtherField")
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="strOrderBy">Field(s) to sort the data by</param>
    ''' <param name="scConnection">Connection to be used</param>
    ''' <param name="aspParams">Optional variable list of parameter/value pairs.  Exact equality is applied. Example intParam1, strParam2  paramN</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        ' Equality filtering plus sorting on the caller's connection; the caller still owns the
        ' connection.
        Try
            Dim strSQL As String _
               = "SELECT " & _
                 "[PalletID], " & _
                 "[PalletDestinationID], " & _
                 "[PalletFishSpeciesID], " & _
                 "[PalletFishSpecies], " & _
                 "[PalletProductID], " & _
                 "[PalletMinWeight], " & _
                 "[PalletMaxWeight], " & _
                 "[PalletDate], " & _
                 "[PalletTime], " & _
                 "[PalletFinished], " & _
                 "[PalletStatus], " & _
                 "[PalletSelect], " & _
                 "[SSMA_TimeStamp] " & _
                 "FROM [tblPallets]"

            Dim arrstrWhereParams As New List(Of String)

            Dim asp As SqlParameter

            For Each asp In aspParams
                If Not asp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                End If
                arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] = " & asp.ParameterName)
            Next

            If arrstrWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(arrstrWhereParams.ToArray, " AND ")
            End If

            ' As in FillSort, strOrderBy must be a non-empty sort list because it goes into the
            ' statement as text.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fill a dataset with a select.  Optionally allows user to constrain the rows with parameters.
    ''' 
    ''' In the WHERE clause strings will use LIKE comparison, other data types will use equals comparison.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="scConnection">Connection to be used</param>
    ''' <param name="aspParams">Optional variable list of parameter/value pairs.  String comparisons will use LIKE, others equality.  Example intParam1, strParam2  paramN</param>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        ' LIKE matching for strings and equality for everything else, on the caller's connection.
        Try
            Dim strSQL As String _
              = "SELECT " & _
                "[PalletID], " & _
                "[PalletDestinationID], " & _
                "[PalletFishSpeciesID], " & _
                "[PalletFishSpecies], " & _
                "[PalletProductID], " & _
                "[PalletMinWeight], " & _
                "[PalletMaxWeight], " & _
                "[PalletDate], " & _
                "[PalletTime], " & _
                "[PalletFinished], " & _
                "[PalletStatus], " & _
                "[PalletSelect], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblPallets]"

            Dim arrstrWhereParams As New List(Of String)

            Dim asp As SqlParameter

            For Each asp In aspParams
                If Not asp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                End If
                ' Only a String value selects LIKE, so a date or number written as text is also
                ' matched as a pattern.
                If TypeOf (asp.Value) Is String Then
                    arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] LIKE " & asp.ParameterName)
                Else
                    arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] = " & asp.ParameterName)
                End If
            Next

            If arrstrWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(arrstrWhereParams.ToArray, " AND ")
            End If

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fill a dataset with a sorted select.  Optionally allows user to constrain the rows with parameters.
    ''' 
    ''' In the WHERE clause strings will use LIKE comparison, other data types will use equals comparison.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="strOrderBy">Field(s) to sort the data by</param>
    ''' <param name="scConnection">Connection to be used</param>
    ''' <param name="aspParams">Optional variable list of parameter/value pairs.  String comparisons will use LIKE, others equality.  Example intParam1, strParam2  paramN</param>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal ParamArray aspParams() As SqlParameter)
        ' LIKE filtering plus sorting on the caller's connection.
        Try
            Dim strSQL As String _
              = "SELECT " & _
                "[PalletID], " & _
                "[PalletDestinationID], " & _
                "[PalletFishSpeciesID], " & _
                "[PalletFishSpecies], " & _
                "[PalletProductID], " & _
                "[PalletMinWeight], " & _
                "[PalletMaxWeight], " & _
                "[PalletDate], " & _
                "[PalletTime], " & _
                "[PalletFinished], " & _
                "[PalletStatus], " & _
                "[PalletSelect], " & _
                "[SSMA_TimeStamp] " & _
                "FROM [tblPallets]"

            Dim arrstrWhereParams As New List(Of String)

            Dim asp As SqlParameter

            For Each asp In aspParams
                If Not asp.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & asp.ParameterName)
                End If
                If TypeOf (asp.Value) Is String Then
                    arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] LIKE " & asp.ParameterName)
                Else
                    arrstrWhereParams.Add("[" & asp.ParameterName.Trim("@") & "] = " & asp.ParameterName)
                End If
            Next

            If arrstrWhereParams.Count > 0 Then
                strSQL &= " WHERE " & Join(arrstrWhereParams.ToArray, " AND ")
            End If

            ' Appended after the WHERE clause; an empty strOrderBy produces invalid SQL.
            strSQL &= " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddRange(aspParams)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a dataset with a select by the primary key (PalletID).
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="scConnection">Connection to be used</param>
    ''' <param name="intPalletID">Value to use in the constraint.  Only one value is accepted.</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal intPalletID As Integer)
        ' Loads the rows for one PalletID on the caller's connection; no matching row adds
        ' nothing.
        Try
            Dim strSQL As String _
                = "SELECT " & _
                  "[PalletID], " & _
                  "[PalletDestinationID], " & _
                  "[PalletFishSpeciesID], " & _
                  "[PalletFishSpecies], " & _
                  "[PalletProductID], " & _
                  "[PalletMinWeight], " & _
                  "[PalletMaxWeight], " & _
                  "[PalletDate], " & _
                  "[PalletTime], " & _
                  "[PalletFinished], " & _
                  "[PalletStatus], " & _
                  "[PalletSelect], " & _
                  "[SSMA_TimeStamp] " & _
                  "FROM [tblPallets] " & _
                  "WHERE [PalletID] = @PalletID"

            ' No transaction is set, so this fails on a connection with a pending local
            ' transaction.
            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PalletID", intPalletID)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fill a dataset with a sorted select by the primary key (PalletID).
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="strOrderBy">Field(s) to sort the data by</param>
    ''' <param name="scConnection">Connection to be used</param>
    ''' <param name="intPalletID">Value to use in the constraint.  Only one value is accepted.</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal intPalletID As Integer)
        ' Same single-ID load with sorting on the caller's connection; strOrderBy must be a
        ' non-empty sort list.
        Try
            Dim strSQL As String _
                = "SELECT " & _
                  "[PalletID], " & _
                  "[PalletDestinationID], " & _
                  "[PalletFishSpeciesID], " & _
                  "[PalletFishSpecies], " & _
                  "[PalletProductID], " & _
                  "[PalletMinWeight], " & _
                  "[PalletMaxWeight], " & _
                  "[PalletDate], " & _
                  "[PalletTime], " & _
                  "[PalletFinished], " & _
                  "[PalletStatus], " & _
                  "[PalletSelect], " & _
                  "[SSMA_TimeStamp] " & _
                  "FROM [tblPallets] " & _
                  "WHERE [PalletID] = @PalletID" & _
                  " ORDER BY " & strOrderBy

            Using scCommand As New SqlCommand(strSQL, scConnection)
                scCommand.Parameters.AddWithValue("@PalletID", intPalletID)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a dataset with a select that contains all rows and columns in the table, within a transaction.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="scConnection">Connection to be used</param>
    ''' <param name="stTransaction">Transaction to be used</param>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' Loads every row on the caller's connection inside the caller's transaction; the
        ' connection must already hold that transaction.
        Try
            Dim strSQL As String _
                = "SELECT " & _
                  "[PalletID], " & _
                  "[PalletDestinationID], " & _
                  "[PalletFishSpeciesID], " & _
                  "[PalletFishSpecies], " & _
                  "[PalletProductID], " & _
                  "[PalletMinWeight], " & _
                  "[PalletMaxWeight], " & _
                  "[PalletDate], " & _
                  "[PalletTime], " & _
                  "[PalletFinished], " & _
                  "[PalletStatus], " & _
                  "[PalletSelect], " & _
                  "[SSMA_TimeStamp] " & _
                  "FROM [tblPallets]"

            ' The transaction must belong to scConnection, or the command is rejected when it
            ' runs. The select reads inside that transaction, so rows it has changed but not yet
            ' committed are visible here. Commit and rollback stay with the caller.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

    ''' <summary>
    ''' Fills a dataset with a sorted select that contains all rows and columns in the table, within a transaction.
    ''' Potentially useful for dropdown lists, but not recommended since there is no way 
    ''' to set the DisplayMember or ValueMember.  It is strongly suggested that a where 
    ''' clause be used (as opposed to simply calling this with no args) or a specialized 
    ''' select procedure be employeed if dealing with large rowsets.
    ''' </summary>
    ''' <param name="dsDataSet">Name of the Dataset to fill, strongly typed DataSet)</param>
    ''' <param name="strOrderBy">Field(s) to sort the data by</param>
    ''' <param name="scConnection">Connection to be used</param>
    ''' <param name="stTransaction">Transaction to be used</param>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        ' Sorted full load inside the caller's transaction. strOrderBy follows the same text rule
        ' as the other sorted overloads.
        Try
            Dim strSQL As String _
                = "SELECT " & _
                  "[PalletID], " & _
                  "[PalletDestinationID], " & _
                  "[PalletFishSpeciesID], " & _
                  "[PalletFishSpecies], " & _
                  "[PalletProductID], " & _
                  "[PalletMinWeight], " & _
                  "[PalletMaxWeight], " & _
                  "[PalletDate], " & _
                  "[PalletTime], " & _
                  "[PalletFinished], " & _
                  "[PalletStatus], " & _
                  "[PalletSelect], " & _
                  "[SSMA_TimeStamp] " & _
                  "FROM [tblPallets]" & _
                  " ORDER BY " & strOrderBy

            ' The transaction must belong to scConnection; uncommitted changes made in it are
            ' visible to this read.
            Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
                Using daDataAdapter As New SqlDataAdapter(scCommand)
                    daDataAdapter.Fill(dsDataSet, "tblPallets")
                End Using
            End Using
        Catch exError As System.Threading.ThreadAbortException
            Throw
        Catch exError As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Fill: Error retrieving data from table ""tblPallets"": " & exError.Message, exError)
        End Try
    End Sub

#End Region

End Class
