Option Strict On
Imports System.Data.SqlClient
Imports System.Text.RegularExpressions

Partial Friend NotInheritable Class clsDbtblPalletSetup

#Region "Table Data Methods"

    ''' <summary>
    ''' Retrieve data as a typed DataTable ordered by the specified order by clause. For best performance, only retrieve records you need
    ''' </summary>
    ''' <param name="strOrderBy">SQL text to be placed after the ORDER BY SQL syntax. (IE Name DESC, Date  - "ORDER BY" automatically added)</param>
    ''' <param name="scConnection">Active SQLConnection to database. Connection state will be preserved</param>
    ''' <param name="aspParams">Zero or more SQLParameters used to perform an equals query</param>
    ''' <returns>Zero or more record in a strongly typed DataTable object</returns>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDttblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            ' The ORDER BY text is concatenated into the SQL rather than passed as a parameter, so
            ' it has to be checked before it is used.
            ValidateOrderByClause(strOrderBy)
            For Each sp In aspParams
                ' The same name serves as both column and placeholder, and SQL Server only treats
                ' it as a variable with the leading '@'. This exception is caught below and
                ' wrapped again like any other failure.
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' The column name is the parameter name with '@' trimmed from both ends. For
                ' example "@PalletSetupBins" becomes "[PalletSetupBins] = @PalletSetupBins", so
                ' each parameter name must match a column of tblPalletSetup exactly.
                lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            ' With no parameters there is no WHERE clause and every row is returned. With several,
            ' all conditions must hold, because they are joined with AND.
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            ' The ORDER BY has to come after the optional WHERE for the statement to be valid.
            strSQL = strSQL & " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                ' The caller's own parameter objects are attached, so their names must match the
                ' placeholders built in the loop above.
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataTableSort = New clsDttblPalletSetup
                    ' If the connection is closed, Fill opens it and closes it again afterwards;
                    ' an open connection is left open. This is how the caller's connection state
                    ' is preserved.
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            ' Rethrown as is, so a thread abort keeps its own type instead of being wrapped in the
            ' ApplicationException below.
            Throw
        Catch eEx As Exception
            ' Every other failure is wrapped here with the original kept as InnerException. This
            ' includes a rejected ORDER BY clause, a bad parameter name and SQL errors.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>
    ''' Retrieve data as a typed DataTable that matches the parameters
    ''' </summary>
    ''' <param name="scConnection">Active SQLConnection to database. Connection state will be preserved</param>
    ''' <param name="aspParams">Zero or more SQLParameters used to perform a LIKE query on strings and an equals query otherwise</param>
    ''' <returns>Zero or more record in a strongly typed DataTable object</returns>
    Friend Shared Function GetDataTableLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDttblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Only a String value gets LIKE, and no wildcards are added here. The caller must
                ' put % or _ into the value itself, for example "Sal%". A value without wildcards
                ' gives a LIKE test against the literal text.
                If TypeOf sp.Value Is String Then
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    ' Numbers, dates, DBNull.Value and any other non-string values get an equals
                    ' test. An equals test against NULL matches no rows under SQL Server's default
                    ' ANSI_NULLS setting.
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            ' Zero parameters returns the whole table, as in the equals-only methods.
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataTableLike = New clsDttblPalletSetup
                    sdaAdapter.Fill(GetDataTableLike)
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>
    ''' Retrieve data as a typed DataTable that matches the parameters  ordered by the specified order by clause.
    ''' </summary>
    ''' <param name="strOrderBy">SQL text to be placed after the ORDER BY SQL syntax. (IE Name DESC, Date  - "ORDER BY" automatically added)</param>
    ''' <param name="scConnection">Active SQLConnection to database. Connection state will be preserved</param>
    ''' <param name="aspParams">Zero or more SQLParameters used to perform a LIKE query on strings and an equals query otherwise</param>
    ''' <returns>Zero or more record in a strongly typed DataTable object</returns>
    Friend Shared Function GetDataTableLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDttblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            ' Validation runs before the WHERE clause is built, so a rejected ORDER BY fails
            ' before any command is created.
            ValidateOrderByClause(strOrderBy)
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            ' The ORDER BY is appended after the WHERE clause, which SQL requires.
            strSQL = strSQL & " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataTableLikeSort = New clsDttblPalletSetup
                    sdaAdapter.Fill(GetDataTableLikeSort)
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as a typed DataTable</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataTable object</returns>
    Friend Shared Function GetDataTable(scConnection As SqlConnection, intPalletSetupSpecies As Integer, intPalletSetupDestination As Integer) As clsDttblPalletSetup
        Try
            Dim strSQL As String
            ' Both keys are required and matched exactly. More than one row can come back if the
            ' table holds duplicate species/destination pairs.
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                ' AddWithValue infers the SQL type from the Integer argument, so both keys are
                ' sent as int parameters.
                scmSelect.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scmSelect.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataTable = New clsDttblPalletSetup
                    sdaAdapter.Fill(GetDataTable)
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as a typed DataTable ordered by the specified order by clause. For best performance, only retrieve records you need</summary> 
    ''' <param name="strOrderBy">SQL text to be placed after the ORDER BY SQL syntax. (IE Name DESC, Date  - "ORDER BY" automatically added)</param>
    ''' <returns>Zero to several record(s) in a strongly typed DataTable object</returns>
    Friend Shared Function GetDataTableSort(strOrderBy As String, scConnection As SqlConnection, intPalletSetupSpecies As Integer, intPalletSetupDestination As Integer) As clsDttblPalletSetup
        Try
            ' Checked first because the clause is spliced into the fixed statement below.
            ValidateOrderByClause(strOrderBy)
            Dim strSQL As String
            ' The sort text goes after the fixed WHERE on species and destination.
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scmSelect.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataTableSort = New clsDttblPalletSetup
                    sdaAdapter.Fill(GetDataTableSort)
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataTable: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function
#End Region

#Region "DataSet Methods"

    ''' <summary>Retrieve data in a strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetDataSet(scConnection As SqlConnection) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataSet = New clsDstblPalletSetup
                    ' The table name passed to Fill routes the rows into the typed DataSet's
                    ' tblPalletSetup table. Under a different name, Fill would create a separate
                    ' untyped table and leave the typed one empty.
                    sdaAdapter.Fill(GetDataSet, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            ' The message names GetDataSet for all DataSet methods; the InnerException carries the
            ' actual cause.
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data in a strongly typed DataSet</summary> 
    ''' <param name="strOrderBy">SQL text to be placed after the ORDER BY SQL syntax. (IE Name DESC, Date  - "ORDER BY" automatically added)</param>
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection) As clsDstblPalletSetup
        Try
            ' Must run before concatenation, because the clause goes straight into the SQL text.
            ValidateOrderByClause(strOrderBy)
            Dim strSQL As String
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup] ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataSetSort = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetDataSetSort, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            ' Same rule as the DataTable methods: each parameter name, minus '@', is the column it
            ' is compared to with equals.
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            ' No parameters means every row of tblPalletSetup is loaded into the DataSet.
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataSet = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetDataSet, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            ' Validated before the loop, so a bad clause is reported ahead of a bad parameter
            ' name.
            ValidateOrderByClause(strOrderBy)
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            strSQL = strSQL & " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataSetSort = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetDataSetSort, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetDataSetLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Strings use LIKE and other values use equals, with wildcards supplied by the
                ' caller.
                If TypeOf sp.Value Is String Then
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataSetLike = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetDataSetLike, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetDataSetLikeSort(strOrderBy As String, scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            ' ORDER BY is checked before any parameter handling, as in the other Sort methods.
            ValidateOrderByClause(strOrderBy)
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                If TypeOf sp.Value Is String Then
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            ' Appended after the WHERE clause, or directly after the table name when there are no
            ' parameters.
            strSQL = strSQL & " ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataSetLikeSort = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetDataSetLikeSort, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data in a strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetDataSet(scConnection As SqlConnection, intPalletSetupSpecies As Integer, intPalletSetupDestination As Integer) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            ' Same exact two-key filter as the DataTable version, filled into the typed DataSet
            ' instead.
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scmSelect.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataSet = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetDataSet, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data in a strongly typed DataSet</summary> 
    ''' <param name="strOrderBy">SQL text to be placed after the ORDER BY SQL syntax. (IE Name DESC, Date  - "ORDER BY" automatically added)</param>
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetDataSetSort(strOrderBy As String, scConnection As SqlConnection, intPalletSetupSpecies As Integer, intPalletSetupDestination As Integer) As clsDstblPalletSetup
        Try
            ValidateOrderByClause(strOrderBy)
            Dim strSQL As String
            ' The validated sort clause follows the fixed two-key WHERE.
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination ORDER BY " & If(String.IsNullOrWhiteSpace(strOrderBy), "[PalletSetupID]", strOrderBy)
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scmSelect.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetDataSetSort = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetDataSetSort, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetDataSet: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetRecord(scConnection As SqlConnection, intPalletSetupSpecies As Integer, intPalletSetupDestination As Integer) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            ' There is no TOP or uniqueness check, so every row matching both keys is returned in
            ' the DataSet.
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup] WHERE [PalletSetupSpecies] = @PalletSetupSpecies AND [PalletSetupDestination] = @PalletSetupDestination"
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddWithValue("@PalletSetupSpecies", intPalletSetupSpecies)
                scmSelect.Parameters.AddWithValue("@PalletSetupDestination", intPalletSetupDestination)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetRecord = New clsDstblPalletSetup
                    ' Filled under the name tblPalletSetup so the rows land in the typed table.
                    sdaAdapter.Fill(GetRecord, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetRecord(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' An equals test per parameter. Zero parameters returns every row, even though the
                ' method is named for a single record.
                lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
            Next
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetRecord = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetRecord, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

    ''' <summary>Retrieve data as strongly typed DataSet</summary> 
    ''' <returns>Zero to several record(s) in a strongly typed DataSet object</returns>
    Friend Shared Function GetRecordLike(scConnection As SqlConnection, ParamArray aspParams() As SqlParameter) As clsDstblPalletSetup
        Try
            Dim strSQL As String
            Dim lstColumns As New List(Of String)
            strSQL = "SELECT [PalletSetupID], [PalletSetupSpecies], [PalletSetupDestination], [PalletSetupBins] FROM [tblPalletSetup]"
            For Each sp In aspParams
                If Not sp.ParameterName.StartsWith("@") Then Throw New ApplicationException("Parameter name missing leading '@'. Parameter: " & sp.ParameterName)
                ' Strings use LIKE, so a value such as "%" matches every non-null entry in that
                ' column.
                If TypeOf sp.Value Is String Then
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] LIKE " & sp.ParameterName)
                Else
                    lstColumns.Add("[" & sp.ParameterName.Trim("@"c) & "] = " & sp.ParameterName)
                End If
            Next
            ' Conditions are ANDed, so each added parameter can only narrow the result.
            If lstColumns.Count > 0 Then strSQL = strSQL & " WHERE " & Join(lstColumns.ToArray, " AND ")
            Using scmSelect As New SqlCommand(strSQL, scConnection)
                scmSelect.Parameters.AddRange(aspParams)
                Using sdaAdapter As New SqlDataAdapter(scmSelect)
                    GetRecordLike = New clsDstblPalletSetup
                    sdaAdapter.Fill(GetRecordLike, "tblPalletSetup")
                End Using
            End Using
        Catch eEx As Threading.ThreadAbortException
            Throw
        Catch eEx As Exception
            Throw New ApplicationException("clsDbtblPalletSetup.GetRecord: Error retrieving data from table ""tblPalletSetup"": " & eEx.Message, eEx)
        End Try
    End Function

#End Region

    ''' <summary>Allows only column names, brackets, dots, commas, spaces and ASC/DESC in an ORDER BY clause</summary>
    Private Shared Sub ValidateOrderByClause(strOrderBy As String)
        ' Nothing and an empty string both pass this check, and the Sort methods then sort by
        ' [PalletSetupID]. Letters, digits, underscore, whitespace, brackets, dots and
        ' commas are allowed; ASC and DESC pass as ordinary words. For example "PalletSetupSpecies
        ' DESC, [PalletSetupBins]" passes, while anything with ';', '-', quotes or parentheses is
        ' rejected.
        If strOrderBy IsNot Nothing AndAlso Not Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then Throw New ApplicationException("Invalid ORDER BY clause: " & strOrderBy)
    End Sub

End Class
