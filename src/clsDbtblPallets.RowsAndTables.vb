' Reads and writes rows of the tblPallets table in SQL Server for the strongly typed pallet
' DataTable and DataRow classes. Each read method opens its own connection from the shared
' connection string and fills a fresh clsDttblPallets through a SqlDataAdapter. It then returns
' either the whole table or just its first row. The two Update overloads instead run on a
' connection and transaction the caller already holds. Filtered overloads turn each SqlParameter's
' name into a column condition, so the parameter name doubles as the column name, and the sort
' overloads pass the caller's ORDER BY text through CheckOrderByClause first. Any failure other
' than a thread abort is rethrown as an ApplicationException that names the method and table.
Imports System.Data.SqlClient
Partial Friend NotInheritable Class clsDbtblPallets

#Region "Methods"

    ''' <summary>
    ''' Writes every editable column of one row back to tblPallets, matching on PalletID. The caller
    ''' must supply an open connection and, if a transaction is active on it, that transaction,
    ''' because SqlCommand refuses to run on a connection with a pending transaction it was not
    ''' given. The connection is neither opened nor closed here, so several updates can share one
    ''' transaction and be committed or rolled back together.
    ''' </summary>
    Friend Shared Sub Update(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction,
 ByVal drRow As clsDrtblPallets)
        Try
            ' The statement names eleven SET columns, one per parameter added below. Adding a
            ' column means extending both the SQL text and the parameter list, since a placeholder
            ' without a matching parameter makes the server reject the command. PalletID appears
            ' only in WHERE, so the key itself is never changed.
            Dim strSql As String = "UPDATE [tblPallets] SET " &
 "[PalletDestinationID] = @PalletDestinationID, " &
 "[PalletFishSpeciesID] = @PalletFishSpeciesID, " &
 "[PalletFishSpecies] = @PalletFishSpecies, " &
 "[PalletProductID] = @PalletProductID, " &
 "[PalletMinWeight] = @PalletMinWeight, " &
 "[PalletMaxWeight] = @PalletMaxWeight, " &
 "[PalletDate] = @PalletDate, " &
 "[PalletTime] = @PalletTime, " &
 "[PalletFinished] = @PalletFinished, " &
 "[PalletStatus] = @PalletStatus, " &
 "[PalletSelect] = @PalletSelect " &
 "WHERE [PalletID] = @PalletID"
            Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
                ' Values are read from the row by column name, so a column holding DBNull is sent
                ' as NULL. The SqlDbType given to each parameter fixes the server type instead of
                ' letting it be inferred from the boxed value.
                scCommand.Parameters.Add("@PalletID", SqlDbType.Int).Value = drRow("PalletID")
                scCommand.Parameters.Add("@PalletDestinationID", SqlDbType.Int).Value = drRow("PalletDestinationID")
                scCommand.Parameters.Add("@PalletFishSpeciesID", SqlDbType.Int).Value = drRow("PalletFishSpeciesID")
                scCommand.Parameters.Add("@PalletFishSpecies", SqlDbType.NVarChar).Value = drRow("PalletFishSpecies")
                scCommand.Parameters.Add("@PalletProductID", SqlDbType.Int).Value = drRow("PalletProductID")
                ' Real maps to a 4-byte floating point type, so both weights are sent at single
                ' precision.
                scCommand.Parameters.Add("@PalletMinWeight", SqlDbType.Real).Value = drRow("PalletMinWeight")
                scCommand.Parameters.Add("@PalletMaxWeight", SqlDbType.Real).Value = drRow("PalletMaxWeight")
                ' Date and time are separate DateTime2 columns, and each parameter carries the
                ' full DateTime value stored in its own column of the row.
                scCommand.Parameters.Add("@PalletDate", SqlDbType.DateTime2).Value = drRow("PalletDate")
                scCommand.Parameters.Add("@PalletTime", SqlDbType.DateTime2).Value = drRow("PalletTime")
                scCommand.Parameters.Add("@PalletFinished", SqlDbType.Bit).Value = drRow("PalletFinished")
                scCommand.Parameters.Add("@PalletStatus", SqlDbType.Int).Value = drRow("PalletStatus")
                scCommand.Parameters.Add("@PalletSelect", SqlDbType.Bit).Value = drRow("PalletSelect")
                ' The returned row count is ignored, so a PalletID that matches no row leaves the
                ' table unchanged without raising an error.
                scCommand.ExecuteNonQuery()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            ' A thread abort is rethrown as is, so it reaches callers with its own type rather
            ' than being wrapped as a data error by the next catch.
            Throw
        Catch exAny As Exception
            ' Any other failure, such as a SQL error or a column name missing from drRow, is
            ' wrapped with the method and table name, and the original is kept as InnerException.
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error" &
                " updating record in table ""tblPallets"": " & exAny.Message, exAny)
        End Try

    End Sub

    Friend Shared Sub Update(ByVal scConnection As SqlConnection,
        ByVal stTransaction As SqlTransaction, ByVal intPalletID As Integer,
        ByVal ParamArray aspParams() As SqlParameter)
        Dim strSql As String
        Dim lstSet As New List(Of String)
        Try
            ' The order of the parameters sets the order of the SET assignments; values are bound
            ' by name, so the order has no other effect.
            For Each spParam As SqlParameter In aspParams
                ' Names must start with '@' because the same string serves both as the placeholder
                ' in the SQL and, once stripped, as the column name.
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " &
                        "Parameter: " & spParam.ParameterName)
                End If
                ' TrimStart removes every leading '@', so '@PalletStatus' becomes [PalletStatus].
                lstSet.Add("[" & spParam.ParameterName.TrimStart(New Char() {"@"c}) _
                    & "] = " & spParam.ParameterName)
            Next
            ' With no parameters the SET list is empty, the statement is invalid, and the server
            ' error comes back wrapped in the ApplicationException below.
            strSql = "UPDATE [tblPallets] SET " &
            String.Join(", ", lstSet.ToArray) &
            " WHERE [PalletID] = @PalletID"
            Using cmdSql As New SqlCommand(strSql, scConnection, stTransaction)
                ' @PalletID is always added from intPalletID. A caller parameter also named
                ' @PalletID would declare the same variable twice and be rejected by the server,
                ' so the key must be given only through intPalletID.
                cmdSql.Parameters.Add("@PalletID", SqlDbType.Int).Value = intPalletID

                ' AddRange attaches the caller's own SqlParameter objects, and ADO.NET lets a
                ' parameter belong to only one collection at a time. The same instances therefore
                ' cannot be passed to another command unless they are first removed from this
                ' one's collection.
                cmdSql.Parameters.AddRange(aspParams)
                cmdSql.ExecuteNonQuery()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.Update: Error" &
                " updating record in table ""tblPallets"": " & exAny.Message, exAny)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the first row of the unfiltered query, or Nothing when the table is empty. With no
    ''' ORDER BY, which row comes first is up to the server.
    ''' </summary>
    Friend Shared Function GetDataRow() As clsDrtblPallets
        Dim drRow As clsDrtblPallets = Nothing
        Try
            Dim strSql As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            ' Each read opens and disposes its own connection from the shared connection string,
            ' so reads in this class never take part in a caller's transaction.
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDttblPallets ' Strongly typed DataTable class
                            ' Fill matches result columns to the typed table's columns by name,
                            ' and the whole result is loaded even though only the first row is
                            ' kept.
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drRow = dtTable.Rows(0) ' Return first record
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataRow: Error" &
                " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
        ' Nothing is returned only when the query produced no rows; errors never reach this line
        ' because they are rethrown above.
        Return drRow
    End Function

    Friend Shared Function GetDataRow(
         ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPallets
        Dim drRow As clsDrtblPallets = Nothing
        Try
            Dim strSql As String
            Dim lstWhere As New List(Of String)
            strSql = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " _
                        & "Parameter: " & spParam.ParameterName)
                End If
                ' Trim strips '@' from both ends of the name, so '@PalletSelect' gives the column
                ' [PalletSelect].
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                    & "] = " & spParam.ParameterName)
            Next
            ' This check keeps an empty parameter list from producing a WHERE keyword with nothing
            ' after it.
            If lstWhere.Count > 0 Then
                ' Join is the Visual Basic string function and puts " AND " between the
                ' conditions, so a single condition is used alone.
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' Each placeholder written into the SQL text is matched here by name. A
                    ' parameter whose value is DBNull produces an '= NULL' comparison, which
                    ' matches no rows under SQL Server's default null handling.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDttblPallets
                            sdaAdapter.Fill(dtTable)
                            ' Rows(0) is the first row in the order the server returned them. With
                            ' no ORDER BY that order is not fixed, so when a filter matches
                            ' several rows, any one of them may come back.
                            If dtTable.Rows.Count > 0 Then
                                drRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataRow: Error" _
                        & " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
        Return drRow
    End Function

    Friend Shared Function GetDataRowLike(
         ByVal ParamArray aspParams() As SqlParameter) As clsDrtblPallets
        Dim drRow As clsDrtblPallets = Nothing
        Try
            Dim strSql As String
            Dim lstWhere As New List(Of String)
            strSql = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " _
                        & "Parameter: " & spParam.ParameterName)
                End If
                ' The choice rests on the runtime type of Value. Nothing, DBNull, numbers, dates
                ' and Booleans all take the '=' branch.
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                        & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                        & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDttblPallets
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataRow: Error" _
                        & " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
        Return drRow
    End Function

    ''' <summary>
    ''' Looks up one pallet by its key and returns Nothing when no row has that PalletID.
    ''' </summary>
    Friend Shared Function GetDataRow(ByVal intPalletID As Integer) As clsDrtblPallets
        Dim drRow As clsDrtblPallets = Nothing
        Try
            Dim strSql As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] " _
 & "WHERE [PalletID] = @PalletID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' AddWithValue infers Int from the Integer argument, the same type Update
                    ' binds to PalletID.
                    scCommand.Parameters.AddWithValue("@PalletID", intPalletID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        Using dtTable As New clsDttblPallets
                            sdaAdapter.Fill(dtTable)
                            If dtTable.Rows.Count > 0 Then
                                drRow = dtTable.Rows(0)
                            End If
                        End Using
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataRow: Error" &
                " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
        Return drRow
    End Function

    ''' <summary>
    ''' Loads all rows of tblPallets into a new typed table. When the table is empty, the result is
    ''' a table with zero rows rather than Nothing.
    ''' </summary>
    Friend Shared Function GetDataTable() As clsDttblPallets
        Try
            Dim strSql As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        ' Assigning to the function name makes the filled table the return value.
                        ' If Fill throws, the exception is rewrapped and no partly filled table is
                        ' returned.
                        GetDataTable = New clsDttblPallets
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataTable: Error" &
                " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
    End Function

    ''' <summary>
    ''' Returns all rows sorted by strOrderBy. SQL Server cannot take column names in ORDER BY as
    ''' parameters, so the text is inserted directly and is checked by CheckOrderByClause before the
    ''' SQL is built or a connection is opened.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String) As clsDttblPallets
        Try
            ' A rejected sort expression throws inside the Try, so the caller receives it wrapped
            ' by the catch below, with the method prefix added to the message.
            CheckOrderByClause(strOrderBy)
            Dim strSql As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableSort = New clsDttblPallets
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataTable: Error" &
                " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
    End Function

    ''' <summary>
    ''' Returns every row that satisfies all the given column equalities, using the same
    ''' name-to-column rule as the filtered GetDataRow; with no parameters it returns the whole
    ''' table.
    ''' </summary>
    Friend Shared Function GetDataTable(
         ByVal ParamArray aspParams() As SqlParameter) As clsDttblPallets
        Try
            Dim strSql As String
            Dim lstWhere As New List(Of String)
            strSql = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " _
                        & "Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                    & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    ' An empty parameter array adds nothing here, matching the statement built
                    ' without a WHERE clause.
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTable = New clsDttblPallets
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataTable: Error" _
                        & " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
    End Function

    ''' <summary>
    ''' Combines the equality filter with a sort. The WHERE clause is built first because ORDER BY
    ''' has to come after it in the statement.
    ''' </summary>
    Friend Shared Function GetDataTableSort(ByVal strOrderBy As String,
         ByVal ParamArray aspParams() As SqlParameter) As clsDttblPallets
        Try
            Dim strSql As String
            Dim lstWhere As New List(Of String)
            strSql = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " _
                        & "Parameter: " & spParam.ParameterName)
                End If
                lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                    & "] = " & spParam.ParameterName)
            Next
            If lstWhere.Count > 0 Then
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            ' The check runs after the filter is built but before the connection opens, so an
            ' invalid sort never reaches the server.
            CheckOrderByClause(strOrderBy)
            strSql &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableSort = New clsDttblPallets
                        sdaAdapter.Fill(GetDataTableSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataTable: Error" _
                        & " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
    End Function

    Friend Shared Function GetDataTableLike(
         ByVal ParamArray aspParams() As SqlParameter) As clsDttblPallets
        Try
            Dim strSql As String
            Dim lstWhere As New List(Of String)
            strSql = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " _
                        & "Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                        & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                        & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableLike = New clsDttblPallets
                        sdaAdapter.Fill(GetDataTableLike)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataTable: Error" _
                        & " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
    End Function

    ''' <summary>
    ''' Applies LIKE filtering plus a checked ORDER BY. The sort text is validated only after the
    ''' parameter names are checked, so a name without '@' is reported before a bad sort expression.
    ''' </summary>
    Friend Shared Function GetDataTableLikeSort(ByVal strOrderBy As String,
         ByVal ParamArray aspParams() As SqlParameter) As clsDttblPallets
        Try
            Dim strSql As String
            Dim lstWhere As New List(Of String)
            strSql = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets]"
            For Each spParam As SqlParameter In aspParams
                If Not spParam.ParameterName.StartsWith("@") Then
                    Throw New ApplicationException("Parameter name missing leading '@'. " _
                        & "Parameter: " & spParam.ParameterName)
                End If
                If TypeOf spParam.Value Is String Then
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                        & "] LIKE " & spParam.ParameterName)
                Else
                    lstWhere.Add("[" & spParam.ParameterName.Trim(New Char() {"@"c}) _
                        & "] = " & spParam.ParameterName)
                End If
            Next
            If lstWhere.Count > 0 Then
                strSql &= " WHERE " & Join(lstWhere.ToArray, " AND ")
            End If
            CheckOrderByClause(strOrderBy)
            strSql &= " ORDER BY " & strOrderBy
            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddRange(aspParams)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTableLikeSort = New clsDttblPallets
                        sdaAdapter.Fill(GetDataTableLikeSort)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataTable: Error" _
                        & " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
    End Function

    ''' <summary>
    ''' Returns a typed table holding the pallet with this key, or an empty table if none exists,
    ''' for callers that need a table rather than a single row.
    ''' </summary>
    Friend Shared Function GetDataTable(ByVal intPalletID As Integer) As clsDttblPallets
        Try
            Dim strSql As String = "SELECT [PalletID], [PalletDestinationID], [PalletFishSpeciesID], " _
                & "[PalletFishSpecies], [PalletProductID], [PalletMinWeight], [PalletMaxWeight], " _
                & "[PalletDate], [PalletTime], [PalletFinished], [PalletStatus], " _
                & "[PalletSelect], [SSMA_TimeStamp] FROM [tblPallets] " _
 & "WHERE [PalletID] = @PalletID"

            Using scConnection As New SqlConnection(g_strConnectionString)
                scConnection.Open()
                Using scCommand As New SqlCommand(strSql, scConnection)
                    scCommand.Parameters.AddWithValue("@PalletID", intPalletID)
                    Using sdaAdapter As New SqlDataAdapter(scCommand)
                        GetDataTable = New clsDttblPallets
                        sdaAdapter.Fill(GetDataTable)
                    End Using
                End Using
                scConnection.Close()
            End Using
        Catch exThreadEx As System.Threading.ThreadAbortException
            Throw
        Catch exAny As Exception
            Throw New System.ApplicationException("clsDbtblPallets.GetDataTable: Error" &
                " retrieving data from table ""tblPallets"": " & exAny.Message, exAny)
        End Try
    End Function

    ' Allows only column names, brackets, commas, dots and sort keywords in an ORDER BY clause
    Private Shared Sub CheckOrderByClause(ByVal strOrderBy As String)
        ' IsNullOrWhiteSpace is tested first, and OrElse short-circuits, so Regex.IsMatch never
        ' receives Nothing, which it would reject with ArgumentNullException; an empty or blank
        ' sort is refused as well.
        If String.IsNullOrWhiteSpace(strOrderBy) OrElse
            Not System.Text.RegularExpressions.Regex.IsMatch(strOrderBy, g_strOrderByPattern) Then
            ' The message includes the rejected expression. Callers in this class catch it and
            ' wrap it again with their own method prefix.
            Throw New ApplicationException("Invalid sort expression: " & strOrderBy)
        End If
    End Sub
#End Region

End Class
