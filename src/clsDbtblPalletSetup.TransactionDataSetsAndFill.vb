' Reads the four columns of tblPalletSetup into a new clsDstblPalletSetup or into a DataSet the
' caller passes in, always loading them into a table named tblPalletSetup. The Get methods run on
' a connection and transaction the caller supplies and return a new dataset. Most Fill methods
' open their own connection from g_strConnectionString; one Fill overload instead uses a
' connection the caller supplies. Filters come either from two integer arguments or from a
' ParamArray of SqlParameters: each name, minus its '@', becomes a bracketed column, and the tests
' are joined with AND, with the Like variants using LIKE for String values. Sort text passes
' ValidatePalletSetupOrderBy before it is appended, and a blank sort orders by [PalletSetupID];
' any failure other than a thread abort comes out as an ApplicationException that keeps the
' original as InnerException.
Option Explicit On
Option Strict On

Imports System.Text.RegularExpressions
Imports System.Threading

Partial Friend NotInheritable Class clsDbtblPalletSetup
#Region "Methods"

    'Only column names, brackets, commas, dots and ASC/DESC may be used in an ORDER BY
    Private Shared Sub ValidatePalletSetupOrderBy(ByVal strOrderBy As String)
        ' Nothing and an empty string pass this check and sort by [PalletSetupID]. Otherwise only letters, digits,
        ' underscores, whitespace, brackets, commas and dots are accepted. Example:
        ' "[PalletSetupSpecies], [PalletSetupBins] DESC" passes, while text holding a quote,
        ' semicolon, dash or parenthesis throws.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            ' The throw happens before the text is appended to any command, so rejected sort text
            ' never reaches the server. Every caller invokes this inside its own Try, so its
            ' caller receives this exception as the InnerException of a further
            ' ApplicationException.
            Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
        End If
    End Sub

    'To get the dataset with the sort method
    Friend Shared Function GetDataSetSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection,
                                          ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletSetup
        ' Set only just before Fill; any failure is rethrown, so the Return below is reached only
        ' after a successful Fill and never hands back Nothing.
        Dim objBlDstblPalletSetup As clsDstblPalletSetup = Nothing
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " &
                "FROM [tblPalletSetup]"
            ' Each parameter adds one equality test, and its name picks the column. For example,
            ' '@PalletSetupBins' yields '[PalletSetupBins] = @PalletSetupBins'. An empty
            ' ParamArray adds nothing, and the query then returns every row.
            For Each apsParamEach In aspParams
                With apsParamEach
                    ' The name is used twice, as the bracketed column and as the placeholder bound
                    ' by AddRange below, so a name without '@' would give a placeholder SQL Server
                    ' cannot resolve; it is rejected before any command is built.
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    ' Trim strips '@' from both ends of the name; everything else in the name goes
                    ' inside the brackets as given.
                    alsParams.Add( _
                     "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName _
                    )
                End With
            Next apsParamEach
            ' Two parameters named @PalletSetupSpecies and @PalletSetupDestination give ' WHERE
            ' [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] =
            ' @PalletSetupDestination', so each added parameter narrows the result.
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")
            ' Runs after the parameter loop, so a bad parameter name is reported before a bad sort
            ' clause.
            ValidatePalletSetupOrderBy(strOrderBy)
            ' WHERE must come before ORDER BY in SQL, so this append stays after the filter
            ' clause.
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)

            ' The caller's connection and transaction are used as given. Setting the transaction
            ' lets the command run on a connection that holds a pending local transaction.
            ' SqlDataAdapter.Fill opens a closed connection and closes it again afterwards, and
            ' leaves an open one open.
            Using objCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Binds the same SqlParameter objects whose names were written into the WHERE
                ' text, so each placeholder finds its value.
                objCommand.Parameters.AddRange(aspParams)
                Using objAdapter = New SqlClient.SqlDataAdapter(objCommand)
                    objBlDstblPalletSetup = New clsDstblPalletSetup()
                    ' Rows go into a DataTable named tblPalletSetup inside the new dataset; the
                    ' adapter adds that table if the dataset does not already define it.
                    objAdapter.Fill(objBlDstblPalletSetup, "tblPalletSetup")
                End Using
            End Using
        Catch exExcept As ThreadAbortException
            ' Rethrown unchanged so a thread abort is not wrapped by the general catch below; this
            ' clause must stay first, or the general one would match it.
            Throw
        Catch exExcept As Exception
            ' Wraps every other failure, including the parameter-name check above, with the table
            ' name, and keeps the original exception as InnerException.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
        Return objBlDstblPalletSetup
    End Function

    'To get the data back for similar records
    Friend Shared Function GetDataSetLike(ByVal scConnection As SqlClient.SqlConnection,
                                          ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletSetup
        Dim objBlDstblPalletSetup As clsDstblPalletSetup = Nothing
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            ' No ORDER BY is added here, so rows arrive in whatever order the server returns them.
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            ' Build WHERE clause.
            For Each apsParamEach In aspParams
                With apsParamEach
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    ' The choice depends on the runtime type of Value, not on the parameter's
                    ' DbType. For example, a String value 'A%' on a parameter named @X gives '[X]
                    ' LIKE @X' and matches every X that begins with A; the caller supplies any
                    ' wildcards.
                    If TypeOf .Value Is String Then
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & .ParameterName _
                        )
                    Else
                        ' Numbers and every other non-String value get an exact match, so one call
                        ' may mix LIKE and = tests.
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName _
                        )
                    End If
                End With
            Next apsParamEach
            ' Conditions are always joined with AND; there is no way to ask for OR through these
            ' parameters.
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")
            Using objCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                objCommand.Parameters.AddRange(aspParams)
                Using objAdapter = New SqlClient.SqlDataAdapter(objCommand)
                    objBlDstblPalletSetup = New clsDstblPalletSetup()
                    ' Returns a fresh dataset for each call; nothing is shared between calls.
                    objAdapter.Fill(objBlDstblPalletSetup, "tblPalletSetup")
                End Using
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
        Return objBlDstblPalletSetup
    End Function

    'To get the data back for similar records WITH SORTING !
    Friend Shared Function GetDataSetLikeSort(ByVal strOrderBy As String, ByVal scConnection As SqlClient.SqlConnection,
                                              ByVal stTransaction As SqlClient.SqlTransaction, ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletSetup
        Dim objBlDstblPalletSetup As clsDstblPalletSetup = Nothing
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            ' Build WHERE clause.
            For Each apsParamEach In aspParams
                With apsParamEach
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    ' Same per-parameter split as GetDataSetLike: String values use LIKE and all
                    ' others use =.
                    If TypeOf .Value Is String Then
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & .ParameterName _
                        )
                    Else
                        alsParams.Add(
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName
                        )
                    End If
                End With
            Next apsParamEach
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")
            ' Validated only after the WHERE text is complete, so a bad parameter name fails
            ' first; a rejected order aborts the call before any command exists.
            ValidatePalletSetupOrderBy(strOrderBy)
            ' The ORDER BY goes after the WHERE text. A Nothing or whitespace-only order that
            ' passes validation falls back to [PalletSetupID], so row order is always defined.
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using objCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                objCommand.Parameters.AddRange(aspParams)
                Using objAdapter = New SqlClient.SqlDataAdapter(objCommand)
                    objBlDstblPalletSetup = New clsDstblPalletSetup()
                    objAdapter.Fill(objBlDstblPalletSetup, "tblPalletSetup")
                End Using
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
        Return objBlDstblPalletSetup
    End Function

    'To get the dataset
    Friend Shared Function GetDataSet(ByVal scConnection As SqlClient.SqlConnection,
                                      ByVal stTransaction As SqlClient.SqlTransaction,
                                      ByVal intPalletSetupSpecies As Integer, ByVal intPalletSetupDestination As Integer) As clsDstblPalletSetup
        Dim objBlDstblPalletSetup As clsDstblPalletSetup = Nothing
        Try
            Dim strSQL As String
            ' Both filters are fixed in the text and no column names come from input. No sort is
            ' applied, so row order is left to the server.
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"
            Using objCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' AddWithValue infers SqlDbType.Int from the Integer arguments, so the comparison
                ' is done on integer values.
                objCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                objCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using objAdapter = New SqlClient.SqlDataAdapter(objCommand)
                    objBlDstblPalletSetup = New clsDstblPalletSetup()
                    ' Zero, one or many matching rows all land in the table, and nothing here
                    ' checks the count.
                    objAdapter.Fill(objBlDstblPalletSetup, "tblPalletSetup")
                End Using
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
        Return objBlDstblPalletSetup
    End Function

    ''' <summary>
    ''' Runs the same query as GetDataSet with the two integers and returns a whole dataset rather
    ''' than a single row. The caller takes the row from tblPalletSetup and must allow for the table
    ''' holding none or several.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection,
                                     ByVal stTransaction As SqlClient.SqlTransaction, ByVal intPalletSetupSpecies As Integer,
                                     ByVal intPalletSetupDestination As Integer) As clsDstblPalletSetup
        Dim objBlDstblPalletSetup As clsDstblPalletSetup = Nothing
        Try
            Dim strSQL As String
            strSQL = _
             "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
             "FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"
            Using objCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                ' Both values are bound by name to the placeholders in the fixed WHERE text.
                objCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                objCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using objAdapter = New SqlClient.SqlDataAdapter(objCommand)
                    objBlDstblPalletSetup = New clsDstblPalletSetup()
                    objAdapter.Fill(objBlDstblPalletSetup, "tblPalletSetup")
                End Using
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
        Return objBlDstblPalletSetup
    End Function

    ''' <summary>
    ''' Equality-only filtering from the ParamArray, built the same way as in GetDataSetSort but
    ''' without a sort. With no parameters the whole table comes back.
    ''' </summary>
    Friend Shared Function GetRecord(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction,
                                     ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletSetup
        Dim objBlDstblPalletSetup As clsDstblPalletSetup = Nothing
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            For Each apsParamEach In aspParams
                With apsParamEach
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    alsParams.Add( _
                     "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName _
                    )
                End With
            Next apsParamEach
            ' With no parameters this adds no WHERE at all.
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")
            Using objCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                objCommand.Parameters.AddRange(aspParams)
                Using objAdapter = New SqlClient.SqlDataAdapter(objCommand)
                    objBlDstblPalletSetup = New clsDstblPalletSetup()
                    objAdapter.Fill(objBlDstblPalletSetup, "tblPalletSetup")
                End Using
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
        Return objBlDstblPalletSetup
    End Function

    ''' <summary>
    ''' Builds the same SQL as GetDataSetLike: LIKE for String values and = for all others, joined
    ''' with AND. It differs only in the prefix of its error message.
    ''' </summary>
    Friend Shared Function GetRecordLike(ByVal scConnection As SqlClient.SqlConnection, ByVal stTransaction As SqlClient.SqlTransaction,
                                         ByVal ParamArray aspParams() As SqlClient.SqlParameter) As clsDstblPalletSetup
        Dim objBlDstblPalletSetup As clsDstblPalletSetup = Nothing
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            For Each apsParamEach In aspParams
                With apsParamEach
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    ' The LIKE or = choice is made separately for each parameter, so one call may
                    ' mix both kinds of test.
                    If TypeOf .Value Is String Then
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & .ParameterName _
                        )
                    Else
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName _
                        )
                    End If
                End With
            Next apsParamEach
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")
            Using objCommand = New SqlClient.SqlCommand(strSQL, scConnection, stTransaction)
                objCommand.Parameters.AddRange(aspParams)
                Using objAdapter = New SqlClient.SqlDataAdapter(objCommand)
                    objBlDstblPalletSetup = New clsDstblPalletSetup()
                    objAdapter.Fill(objBlDstblPalletSetup, "tblPalletSetup")
                End Using
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
        Return objBlDstblPalletSetup
    End Function
    ''' <summary>
    ''' Loads the whole table, unfiltered and unsorted, on a connection of its own that is given no
    ''' SqlTransaction. Rows are added to tblPalletSetup in the given DataSet and existing rows are
    ''' kept. Without a primary key on that table, a second call appends the same rows again; with a
    ''' key, matching rows are updated instead.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet)
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            ' A new connection is built from the shared connection string on every call and
            ' disposed at End Using.
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                        objAdapter.Fill(dsDataSet, "tblPalletSetup")
                    End Using
                End Using
                ' Reached only on success; on an exception the Using block still disposes, and so
                ' closes, the connection.
                objConnection.Close()
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub

    ''' <summary>
    ''' Validates the order before any SQL text exists. It then sorts the whole table by that order,
    ''' or by [PalletSetupID] when the order is blank.
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String)
        Try
            Dim strSQL As String
            ValidatePalletSetupOrderBy(strOrderBy)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] " & _
                "ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                        objAdapter.Fill(dsDataSet, "tblPalletSetup")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub

    ''' <summary>
    ''' Equality filter from the ParamArray, as in GetRecord, but run on its own connection and
    ''' loaded into the caller's DataSet.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            For Each apsParamEach In aspParams
                With apsParamEach
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    alsParams.Add( _
                     "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName _
                    )
                End With
            Next apsParamEach
            ' An empty ParamArray leaves the query unfiltered, the same as Fill(dsDataSet).
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")

            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    ' Parameters are bound after the connection is open but before the adapter
                    ' runs the command.
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                        objAdapter.Fill(dsDataSet, "tblPalletSetup")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub

    'Get the datasets with sorting 
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        ' Mirrors GetDataSetSort: equality filters joined with AND, a validated sort after them,
        ' and [PalletSetupID] when the order is blank. It runs on its own connection and loads
        ' into the caller's DataSet.
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            For Each apsParamEach In aspParams
                With apsParamEach
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    alsParams.Add( _
                     "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName _
                    )
                End With
            Next apsParamEach
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")
            ' Checked after the parameter names, so a bad name is reported before a bad order.
            ValidatePalletSetupOrderBy(strOrderBy)
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)

            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                        objAdapter.Fill(dsDataSet, "tblPalletSetup")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same String-means-LIKE rule as GetDataSetLike. It runs on a connection it opens
    ''' itself, and the caller's DataSet receives the rows.
    ''' </summary>
    Friend Shared Sub FillLike(ByVal dsDataSet As DataSet, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            For Each apsParamEach In aspParams
                With apsParamEach
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    ' Only a String value turns the test into LIKE; numbers and other types still
                    ' use =.
                    If TypeOf .Value Is String Then
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & .ParameterName _
                        )
                    Else
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName _
                        )
                    End If
                End With
            Next apsParamEach
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")

            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                        objAdapter.Fill(dsDataSet, "tblPalletSetup")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub
    ''' <summary>
    ''' Combines FillLike's per-parameter LIKE or = tests with FillSort's validated ORDER BY, which
    ''' defaults to [PalletSetupID].
    ''' </summary>
    Friend Shared Sub FillLikeSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal ParamArray aspParams() As SqlClient.SqlParameter)
        Try
            Dim strSQL As String
            Dim apsParamEach As SqlClient.SqlParameter
            Dim alsParams As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            For Each apsParamEach In aspParams
                With apsParamEach
                    If Not .ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & .ParameterName)
                    If TypeOf .Value Is String Then
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] LIKE " & .ParameterName _
                        )
                    Else
                        alsParams.Add( _
                         "[" & .ParameterName.Trim(New Char() {"@"c}) & "] = " & .ParameterName _
                        )
                    End If
                End With
            Next apsParamEach
            If alsParams.Count > 0 Then strSQL &= " WHERE " & Join(alsParams.ToArray(), " AND ")
            ValidatePalletSetupOrderBy(strOrderBy)
            ' Appended after the WHERE text, which SQL requires.
            strSQL &= " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddRange(aspParams)
                    Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                        objAdapter.Fill(dsDataSet, "tblPalletSetup")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub

    ''' <summary>
    ''' Runs the same fixed species and destination query as GetDataSet, on its own connection and
    ''' into the caller's DataSet.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal intPalletSetupSpecies As Integer, ByVal intPalletSetupDestination As Integer)
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    ' AddWithValue types both values as SqlDbType.Int from the Integer arguments.
                    objCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                    objCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                    Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                        objAdapter.Fill(dsDataSet, "tblPalletSetup")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub

    ''' <summary>
    ''' The same fixed two-integer filter as the Fill overload above, with a validated ORDER BY that
    ''' defaults to [PalletSetupID].
    ''' </summary>
    Friend Shared Sub FillSort(ByVal dsDataSet As DataSet, ByVal strOrderBy As String, ByVal intPalletSetupSpecies As Integer, ByVal intPalletSetupDestination As Integer)
        Try
            Dim strSQL As String
            ' Checked before the SQL string is built, so rejected text is never concatenated into
            ' it.
            ValidatePalletSetupOrderBy(strOrderBy)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using objConnection As New SqlClient.SqlConnection(g_strConnectionString)
                objConnection.Open()
                Using objCommand As New SqlClient.SqlCommand(strSQL, objConnection)
                    objCommand.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                    objCommand.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                    Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                        objAdapter.Fill(dsDataSet, "tblPalletSetup")
                    End Using
                End Using
                objConnection.Close()
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the whole table on the caller's connection without setting a transaction on the
    ''' command. SqlClient refuses to run a command without its Transaction set on a connection with
    ''' a pending local transaction, so this suits only connections without one. The adapter opens a
    ''' closed connection and closes it again, and leaves an open one open.
    ''' </summary>
    Friend Shared Sub Fill(ByVal dsDataSet As DataSet, ByVal scConnection As SqlClient.SqlConnection)
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] " & _
                "FROM [tblPalletSetup]"
            Using objCommand As New SqlClient.SqlCommand(strSQL, scConnection)
                Using objAdapter As New SqlClient.SqlDataAdapter(objCommand)
                    ' Rows are added to any already in tblPalletSetup of the given DataSet, as in
                    ' the other Fill overloads.
                    objAdapter.Fill(dsDataSet, "tblPalletSetup")
                End Using
            End Using
        Catch exExcept As ThreadAbortException
            Throw
        Catch exExcept As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.Fill: Error retrieving data from table ""tblPalletSetup"": " & exExcept.Message, exExcept)
        End Try
    End Sub

#End Region
End Class
